Public Class frmCustomerSupplierGroupReport

    ''' <summary>
    ''' Builds the report for the selected node only; with no selection nothing happens. No database
    ''' is opened around the recursion, because fetchBalance opens its own connection for each node.
    ''' The rows in element 1 are prefixed with a table start tag and passed to generateHTMLString
    ''' with the main menu's date range and the chosen group, and the returned path is shown in the
    ''' browser control.
    ''' </summary>
    Private Sub TreeView1_KeyDown(sender As Object, e As KeyEventArgs) Handles TreeView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not IsNothing(TreeView1.SelectedNode) Then
                ' Element 0 holds the subtree total and element 1 its HTML rows.
                Dim htmlOutPut2() As Object = New Object(2) {}
                htmlOutPut2 = PrintRecursive1(TreeView1.SelectedNode)
                Dim path As String = ""
                Dim gn As New AppDataHelper
                Try
                    gn.openDatabase("")
                    path = gn.generateHTMLString(frmNewMainMenu.calFromDate.Value, frmNewMainMenu.calToDate.Value, cmbAccountsName.Text, "<table width='100%' cellpadding=3>" & htmlOutPut2(1))


                Catch ex As Exception
                    Dim l As New LogFile
                    l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    gn.closeDatabase()
                End Try

                ' Runs even when generation failed, in which case path is still empty.
                Dim lo As New AppReports
                lo.displayReport(path, webGroupWiseReport)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns a tree node's full path into an account name and returns its balance as of the main
    ''' menu's end date. The path is split on hyphens and its segments are reversed, so "A-B-C"
    ''' becomes "C-B-A". Then every "-ALL" is removed, so "ALL-Cash" becomes "Cash-ALL" and then
    ''' "Cash". Any failure is logged, and the result stays 0.
    ''' </summary>
    Function fetchBalance(ByVal accName As String) As Decimal
        fetchBalance = 0
        Dim strDay() = accName.Split("-"c)
        Array.Reverse(strDay)
        accName = String.Join("-", strDay)
        accName = accName.Replace("-ALL", "")
        Dim ag As New AppDataHelper

        Try
            ag.openDatabase("")
            fetchBalance = ag.getOpeningOrClosingBalanceGivenDate(accName, "", ag.convertDateFromDisplayToSqliteFormat(frmNewMainMenu.calToDate.Value), False, True)

        Catch ex As Exception
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ag.closeDatabase()
        End Try


    End Function

    ''' <summary>
    ''' Returns a three-element Object array for node n, with element 0 as the subtree balance and
    ''' element 1 as the HTML rows for n and its descendants, parent row first. A leaf's total is
    ''' its own fetched balance. A node with children takes only the sum of its children's totals,
    ''' so its own balance is queried but discarded. Values are late-bound Objects, so the first
    ''' addition and concatenation start from Nothing, which acts as zero and as an empty string.
    ''' </summary>
    Private Function PrintRecursive1(ByVal n As TreeNode)

        Dim htmlOutPut(2), htmlOutPut1(2) As Object
        Dim htmlOutPut2() As Object
        ' Queried for every node, leaf or not, so each node costs one database round trip.
        htmlOutPut1(0) = fetchBalance(n.FullPath)
        Dim childTotals(2) As Object
        For Each tn As TreeNode In n.Nodes
            htmlOutPut2 = PrintRecursive1(tn)
            childTotals(1) &= htmlOutPut2(1)
            childTotals(0) = childTotals(0) + htmlOutPut2(0)
        Next

        ' Example: a group with leaves of 100 and -40 totals 60, and a leaf with a balance of 25
        ' totals 25, because childTotals(0) is still Nothing.
        If n.Nodes.Count = 0 Then
            htmlOutPut(0) = htmlOutPut1(0) + childTotals(0)

        Else
            htmlOutPut(0) = childTotals(0)
        End If
        Dim x As Decimal = 0

        ' The total is converted back to Decimal. If it can't be parsed, x stays 0 and the
        ' zero-balance filter treats it as zero.
        Decimal.TryParse(htmlOutPut(0), x)
        ' A row is emitted when the main menu shows zero balances or when the total is non-zero. A
        ' hidden node still passes its children's rows up, so a group netting to 0 (say 100 and
        ' -100) disappears while both children remain.
        If frmNewMainMenu.DisplayZeroBalanceAccountsToolStripMenuItem.Checked = True OrElse (frmNewMainMenu.DisplayZeroBalanceAccountsToolStripMenuItem.Checked = False AndAlso x <> 0) Then
            ' The indent is 40 pixels per tree level, so level 2 gives 80px. The full path in the
            ' link is what createNewURL later turns back into an account name. The amount is
            ' formatted as currency with cur, and the children's rows follow directly after.
            htmlOutPut(1) = "<tr><td style='padding-left:" & (40 * n.Level) & "px; border-bottom:1px solid #ddd;'>" & "&#8627;" & "<a href='bk://ledger?" & System.Net.WebUtility.HtmlEncode(n.FullPath) & "'>" & System.Net.WebUtility.HtmlEncode(n.Text) & "</a><td align=right style='border-bottom:1px solid #ddd;'>" & x.ToString("c", cur) & childTotals(1)
        Else
            htmlOutPut(1) = childTotals(1)
        End If


        Return htmlOutPut
    End Function

    ''' <summary>
    ''' In tree mode, fills TreeView1 for the date range and chosen group, then selects the first
    ''' root and focuses the tree so that Enter can produce the report. Otherwise it generates the
    ''' group detail report at once from both combos and shows it.
    ''' </summary>
    Private Sub cmdAccountDetails_Click(sender As Object, e As EventArgs) Handles cmdAccountDetails.Click
        If My.Settings.DisplayAccountNameWihtoutSubgroup = True Then

            Dim ag As New AppDataHelper

            Try
                ag.openDatabase("")
                ag.generateTree(frmNewMainMenu.calFromDate.Value, frmNewMainMenu.calToDate.Value, cmbAccountsName.Text, TreeView1)

            Catch ex As Exception
                Dim l As New LogFile
                l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                ag.closeDatabase()
            End Try
            If TreeView1.Nodes.Count > 0 Then
                TreeView1.SelectedNode = TreeView1.Nodes(0)
            End If
            TreeView1.Focus()
        Else
            Dim path As String = ""
            Dim gn As New AppDataHelper
            Try
                gn.openDatabase("")
                path = gn.generateAccountGroupDetail(cmbAccountsName.Text, cmbAccountGroup.Text)


            Catch ex As Exception
                Dim l As New LogFile
                l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                gn.closeDatabase()
            End Try

            Dim lo As New AppReports
            lo.displayReport(path, webGroupWiseReport)
        End If
    End Sub

    Private Sub ChangeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeToolStripMenuItem.Click
        cmbAccountsName.Focus()
    End Sub

    Private Sub ExportAsPDFToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportAsPDFToolStripMenuItem1.Click
        ' The export actions return early when reportUrl gives Nothing, meaning there is no report
        ' file to work on.
        If IsNothing(reportUrl(webGroupWiseReport)) Then
            Return
        End If

        Dim lo As New AppReports
        ' The PDF file name comes from the main menu's report combo text.
        lo.convertToPDF(reportUrl(webGroupWiseReport).AbsolutePath, frmNewMainMenu.cmbReports.Text & ".pdf")
    End Sub

    Private Sub ExportAsHTMLToolStripMenuItem_Click(sender As Object, e As EventArgs)
        webGroupWiseReport.ShowSaveAsDialog()
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        ' Page types containing "Dot Matrix" send the report file to printOnDotMatrix under a wait
        ' cursor, and all others use the browser control's own print preview. Each branch records
        ' a different analytics action.
        If My.Settings.InvoicePageType.Contains("Dot Matrix") Then
            sendAnalytics("Reports", "AccountsGroupBalanceReport", "DotMatrixPrint")
            If IsNothing(reportUrl(webGroupWiseReport)) Then
                Return
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim lo As New AppReports
            lo.printOnDotMatrix(reportUrl(webGroupWiseReport).AbsolutePath, True)
            Me.Cursor = Cursors.Default
        Else
            sendAnalytics("Reports", "AccountsGroupBalanceReport", "Print")
            webGroupWiseReport.ShowPrintPreviewDialog()
        End If
    End Sub
    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click
        sendAnalytics("Reports", "AccountsGroupBalanceReport", "Print")
        webGroupWiseReport.ShowPrintDialog()
    End Sub

    Private Sub PreviewInInternetExplorerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewInInternetExplorerToolStripMenuItem.Click
        If IsNothing(reportUrl(webGroupWiseReport)) Then
            Return
        End If

        Dim h As New AppReports
        h.displayInIE(reportUrl(webGroupWiseReport).AbsolutePath)

    End Sub

    Private Sub OpenInMSWordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenInMSWordToolStripMenuItem.Click
        If IsNothing(reportUrl(webGroupWiseReport)) Then
            Return
        End If

        Dim h As New AppReports
        h.openInWord(reportUrl(webGroupWiseReport).AbsolutePath)
    End Sub

    Private Sub OpenInMSExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenInMSExcelToolStripMenuItem.Click
        If IsNothing(reportUrl(webGroupWiseReport)) Then
            Return
        End If

        Dim h As New AppReports
        h.openInExcel(reportUrl(webGroupWiseReport).AbsolutePath)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmCustomerSupplierGroupReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When the permission check fails, the form closes and Dispose is queued with BeginInvoke,
        ' so it runs after this Load handler has returned rather than in the middle of it.
        If Not checkPermisions(Me.Name, "", "", "", True) Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Return
        End If
        Dim gn As New AppDataHelper
        Try
            gn.openDatabase("")
            Dim dr As SQLite.SQLiteDataReader = Nothing
            ' Setting on: the group combo and its label are hidden, and the split container keeps
            ' its tree side. Setting off: Panel1 is collapsed, the group combo gets "ALL" followed
            ' by each group from getAccountGroup, and "ALL" heads the account list.
            If My.Settings.DisplayAccountNameWihtoutSubgroup = True Then
                cmbAccountGroup.Visible = False
                Label1.Visible = False
            Else
                Label9.Visible = False
                SplitContainer1.Panel1Collapsed = True
                Dim drAccountsGroup As SQLite.SQLiteDataReader = Nothing
                gn.getAccountGroup(drAccountsGroup)
                cmbAccountGroup.Items.Add("ALL")
                While drAccountsGroup.Read
                    cmbAccountGroup.Items.Add(drAccountsGroup.Item(0))
                End While
                cmbAccountsName.Items.Add("ALL")
            End If

            gn.getGroups(dr)
            While dr.Read
                cmbAccountsName.Items.Add(dr.Item(0))
            End While

            ' Preselects this group so that the details button works without any typing.
            cmbAccountsName.Text = "Sundry Debtors"
        Catch ex As Exception
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            gn.closeDatabase()
        End Try

        ' Runs after the controls are filled, and also after a logged load failure.
        GlobalDefines.updateShortcutStrings(Me)

        loadControlsLanguage(Me)
    End Sub

    Private Sub frmCustomerSupplierGroupReport_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub quitToolbarButton_Click(sender As Object, e As EventArgs) Handles quitToolbarButton.Click
        ExitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub printToolbarButton_Click(sender As Object, e As EventArgs) Handles printToolbarButton.Click
        PrintPreviewToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub wordToolbarButton_Click(sender As Object, e As EventArgs) Handles wordToolbarButton.Click
        OpenInMSWordToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub excelToolbarButton_Click(sender As Object, e As EventArgs) Handles excelToolbarButton.Click
        OpenInMSExcelToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub pdfToolbarButton_Click(sender As Object, e As EventArgs) Handles pdfToolbarButton.Click
        ExportAsPDFToolStripMenuItem1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The HTML toolbar button opens the report in Internet Explorer rather than saving it.
    ''' </summary>
    Private Sub htmlToolbarButton_Click(sender As Object, e As EventArgs) Handles htmlToolbarButton.Click
        PreviewInInternetExplorerToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub cmbAccountsName_GotFocus(sender As Object, e As EventArgs) Handles cmbAccountsName.GotFocus
        ' Yellow marks the focused combo, and LostFocus restores white.
        cmbAccountsName.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Enter advances only when the typed text matches an item: to the group combo if it is
    ''' visible, otherwise to the details button. Escape goes to the group combo when Panel1 is
    ''' collapsed and to the tree otherwise.
    ''' </summary>
    Private Sub cmbAccountsName_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbAccountsName.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cmbAccountsName.Items.Contains(cmbAccountsName.Text) Then
                If cmbAccountGroup.Visible Then
                    cmbAccountGroup.Focus()
                Else
                    cmdAccountDetails.Focus()
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If SplitContainer1.Panel1Collapsed Then
                cmbAccountGroup.Focus()
            Else
                TreeView1.Focus()
            End If
        End If
    End Sub

    Private Sub cmbAccountsName_LostFocus(sender As Object, e As EventArgs) Handles cmbAccountsName.LostFocus
        cmbAccountsName.BackColor = Color.White
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect

    End Sub

    ''' <summary>
    ''' Arrow keys are flagged as input keys, so the browser control receives them instead of the
    ''' form using them to move focus.
    ''' </summary>
    Private Sub webGroupWiseReport_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles webGroupWiseReport.PreviewKeyDown
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Right Then
            e.IsInputKey = True
        End If
    End Sub

    Private Sub webGroupWiseReport_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles webGroupWiseReport.Navigating
        Dim url As String = e.Url.ToString
        If url.Contains("bk://") Then
            e.Cancel = True
            editVoucher(createNewURL(url))
        End If


    End Sub
    ''' <summary>
    ''' Returns the bk URL to act on, or an empty string when the link should be ignored.
    ''' </summary>
    Private Function createNewURL(ByVal oldURL As String) As String
        Dim newURL As String = ""
        If My.Settings.DisplayAccountNameWihtoutSubgroup = True Then
            If oldURL.Contains("bk://ledger") Then
                ' Mid is 1-based, so this keeps everything from the 14th character onward,
                ' dropping a 13-character prefix ahead of the node path.
                Dim accName = Mid(oldURL, 14)
                ' Uses the same reversal and "-ALL" removal as fetchBalance to turn the node path
                ' into an account name.
                Dim strDay() = accName.Split("-"c)
                Array.Reverse(strDay)
                accName = String.Join("-", strDay)
                accName = accName.Replace("-ALL", "")
                Dim ag As New AppDataHelper

                Try
                    ag.openDatabase("")
                    ' Only an existing account yields a URL. Otherwise newURL stays empty, and
                    ' editVoucher returns without doing anything.
                    If ag.accountExists(accName) Then
                        newURL = "bk://ledger/?" & accName
                    End If


                Catch ex As Exception
                    Dim l As New LogFile
                    l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    ag.closeDatabase()
                End Try
            End If
            Return newURL
        Else
            If oldURL.Contains("bk://ledger") Then
                newURL = oldURL
            End If
            Return newURL
        End If
    End Function
    ''' <summary>
    ''' navigateBKURL turns the URL into an integer code, which is handed to navigateToForms. If a
    ''' database error occurs, the code stays 0 and is still passed on. When navigateToForms returns
    ''' True, the report is rebuilt by simulating Enter on the tree, which only takes effect while a
    ''' node is selected.
    ''' </summary>
    Private Sub editVoucher(ByVal url As String)
        If url = "" Then
            Return
        End If
        Dim g As New AppDataHelper
        Dim returnValue As Integer = 0

        Try
            g.openDatabase("")
            Dim path As String = ""
            returnValue = g.navigateBKURL(url, path)
        Catch ex As Exception
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            g.closeDatabase()
        End Try
        If navigateToForms(returnValue, Me, "") Then
            TreeView1_KeyDown(Nothing, New KeyEventArgs(Keys.Enter))
        End If

    End Sub

    Private Sub cmbAccountGroup_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbAccountGroup.KeyDown
        ' Escape or Shift+Enter returns to the account combo. Plain Enter moves to the details
        ' button only when the typed group is listed.
        If e.KeyCode = Keys.Escape OrElse (e.Shift AndAlso e.KeyCode = Keys.Enter) Then
            cmbAccountsName.Focus()
            Return
        ElseIf e.KeyCode = Keys.Enter Then
            If cmbAccountGroup.Items.Contains(cmbAccountGroup.Text) Then
                cmdAccountDetails.Focus()
            End If
        End If
    End Sub

    Private Sub cmbAccountGroup_LostFocus(sender As Object, e As EventArgs) Handles cmbAccountGroup.LostFocus
        cmbAccountGroup.BackColor = Color.White
    End Sub

    Private Sub cmbAccountGroup_GotFocus(sender As Object, e As EventArgs) Handles cmbAccountGroup.GotFocus
        cmbAccountGroup.BackColor = Color.Yellow
    End Sub

End Class
