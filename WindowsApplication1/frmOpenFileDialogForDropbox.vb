' Lets the user pick a company database to open from one of several tabs: local backup files in
' the desktop folder, a Dropbox folder, or a company list fetched from a server, plus a separate
' browse dialog. Switching tabs reloads the grid through loadCompanyInListView, which rebuilds the
' columns with setDataGrid, and sets currentSelection to record which source the grid is showing.
' cmdOpenCompany_Click uses currentSelection to turn the selected row into a file path, which it
' passes to frmNewMainMenu.fname. DialogResult tells the caller the outcome: OK when a path was
' chosen, Cancel, Yes for a new company, or Retry for subscription login. Along the way it also
' sets the shared isBKWebModeEnabled and companyKeyForBKWeb values.
Imports System.IO
Imports System.Data
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System
Imports System.ComponentModel
Imports System.Data.SQLite
Imports VB = Microsoft.VisualBasic
Imports WindowsApplication1.AppAPIs

Public Class frmOpenFileDialogForDropbox

    ''' <summary>
    ''' Passed to getErrorCode when building the error code shown for a rejected browse file.
    ''' </summary>
    Public Const OpenFileDialogForDropbox_FormCode As Integer = 1077

    ''' <summary>
    ''' Set by loadCompanyInListView to the folder being listed; cmdOpenCompany_Click joins it with
    ''' the selected file name. Loading the server list does not change it.
    ''' </summary>
    Public InitialDirectory As String
    Public Filter As String

    ''' <summary>
    ''' These four strings are the only non-empty values currentSelection takes. The Dropbox value
    ''' is also matched as a substring of the folder path to decide whether that tab can list files.
    ''' </summary>
    Private Const _DROPBOX_COMPANY As String = "Dropbox"
    Private Const _LOCAL_COMPANY As String = "Local"
    Private Const _BKW_COMPANY As String = "Book Keeper Web"
    Private Const _BROWSE_COMPANY As String = "Browse"

    ''' <summary>
    ''' Empty when the current tab has no usable source. It decides which branch
    ''' cmdOpenCompany_Click takes and which cells returnSelectedFileName reads.
    ''' </summary>
    Private currentSelection As String = ""

    Private Sub frmOpenFileDialogForDropbox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Tab indexes are fixed as 0 local, 1 Dropbox, 2 server list. Removing index 2 means
        ' SelectedIndexChanged never sees that index.
        If isBKWebModuleEnabled = False Then
            tabControl1.TabPages.RemoveAt(2)
        End If

        lblInstallDropboxMsg.Text = _open_company_from_dropbox_not_installed
        lblBuyBookkeeperSubscription.Text = convertToSecondryLanguage("you_need_to_login_with_subscription_id_first_to_open_company_from_bkweb") + vbNewLine + convertToSecondryLanguage("login_now?")

        Call loadControlsLanguage(Me)

        ' No change event fires for the tab that is selected at load, so the handler is called
        ' directly to fill the grid for it.
        Call tabControl1_SelectedIndexChanged(sender, e)

        DataGridView1.DefaultCellStyle.SelectionBackColor = Color.Yellow
        DataGridView1.DefaultCellStyle.SelectionForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Has three modes: a path with no list lists files; a non-Nothing list shows server companies
    ''' and ignores the path; an empty path with no list runs neither branch, so the grid keeps its
    ''' rows and only the focus and first-row selection steps run.
    ''' </summary>
    Private Sub loadCompanyInListView(ByVal path As String, ByVal filterBy As String, Optional ByVal bkWebCompanyList As JArray = Nothing)
        If path <> "" AndAlso IsNothing(bkWebCompanyList) = True Then

            Me.setDataGrid()

            InitialDirectory = path
            Dim di As New IO.DirectoryInfo(path)
            Dim aryFi As IO.FileInfo() = di.GetFiles(filterBy)
            Dim fi As IO.FileInfo
            Dim strCount As Integer

            ' Newest files come first, ordered by last write time.
            For Each fi In aryFi.OrderByDescending(Function(x) x.LastWriteTime)
                ' Any file whose name contains "conflicted" is left out of the list.
                If fi.Name.Contains("conflicted") Then
                    Continue For
                End If
                Try
                    Dim fileName As String = fi.Name
                    ' Counts the underscores in the name. For example, "a_b_c.db" splits into 3
                    ' parts, giving 2. Names with more than 10 underscores are skipped.
                    strCount = fileName.Split("_").Length - 1
                    If strCount > 10 Then
                        Continue For
                    End If
                Catch ex As Exception

                End Try

                Dim row_index As Integer = DataGridView1.Rows().Add()

                DataGridView1.Rows(row_index).Cells("file_name").Value = fi.Name
                DataGridView1.Rows(row_index).Cells("date_modified").Value = fi.LastWriteTime.ToShortDateString() + " " + fi.LastWriteTime.ToShortTimeString
                ' The / operator divides as Double, so the size is not rounded: 1536 bytes shows
                ' as "1.5KB" and 1000 bytes as "0.9765625KB".
                DataGridView1.Rows(row_index).Cells("file_size").Value = (fi.Length / 1024) & "KB"
                ' Every row fills all five columns so that hidden cells never stay unset.
                DataGridView1.Rows(row_index).Cells("dbName").Value = "" 'Just to hide bcz need this column too
                DataGridView1.Rows(row_index).Cells("company_key").Value = "" 'Just to hide bcz need this column too
            Next

        ElseIf IsNothing(bkWebCompanyList) = False Then

            ' Passing False hides the date and size columns and widens the name column from 400 to
            ' 670.
            Me.setDataGrid(False)

            For Each cmp As JObject In bkWebCompanyList
                ' An entry missing any of the three keys throws on .ToString before Rows.Add, so
                ' it is skipped without leaving a partial row.
                Try
                    Dim companyKey = cmp("company_key").ToString
                    Dim companyName = cmp("c_name").ToString
                    Dim databaseName = cmp("dbname").ToString

                    Dim row_index As Integer = DataGridView1.Rows().Add()

                    DataGridView1.Rows(row_index).Cells("file_name").Value = companyName
                    DataGridView1.Rows(row_index).Cells("date_modified").Value = ""
                    DataGridView1.Rows(row_index).Cells("file_size").Value = ""
                    DataGridView1.Rows(row_index).Cells("dbName").Value = databaseName
                    DataGridView1.Rows(row_index).Cells("company_key").Value = companyKey
                Catch ex As Exception

                End Try

            Next
            ' Server companies are sorted by name ascending, while files keep their newest-first
            ' order.
            DataGridView1.Sort(DataGridView1.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        End If


        DataGridView1.Focus()

        ' Selecting the first row lets Enter or Open act at once. With no rows,
        ' returnSelectedFileName returns "" and nothing opens.
        If DataGridView1.Rows.Count > 0 Then
            DataGridView1.Rows(0).Selected = True
        End If

    End Sub
    ''' <summary>
    ''' Adds five columns in a fixed order, so number always matches the index of the column just
    ''' added. Column 0 must stay file_name because returnSelectedFileName reads Cells(0) and the
    ''' server list is sorted on Columns(0).
    ''' </summary>
    Private Sub setDataGrid(Optional ByVal displayDateModifiedAndFileSize As Boolean = True)
        ' The data source is cleared first because a data-bound grid does not allow Rows.Clear.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        Me.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        Dim obj As New AppDataHelper
        Dim number As Integer = 0

        'Create column names
        Dim colName = New DataGridViewTextBoxColumn
        colName.Name = "file_name"
        colName.HeaderText = convertToSecondryLanguage("file_name")
        colName.MinimumWidth = IIf(displayDateModifiedAndFileSize, 400, 670)
        colName.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        colName.ReadOnly = True
        DataGridView1.Columns.Add(colName)
        DataGridView1.Columns(number).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns(number).Visible = True
        number += 1

        Dim colModified = New DataGridViewTextBoxColumn
        colModified.Name = "date_modified"
        colModified.HeaderText = convertToSecondryLanguage("date_modified")
        colModified.MinimumWidth = 150
        colModified.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        colModified.ReadOnly = True
        DataGridView1.Columns.Add(colModified)
        DataGridView1.Columns(number).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns(number).Visible = displayDateModifiedAndFileSize
        number += 1

        Dim colSize = New DataGridViewTextBoxColumn
        colSize.Name = "file_size"
        colSize.HeaderText = convertToSecondryLanguage("file_size")
        colSize.MinimumWidth = 120
        colSize.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        colSize.ReadOnly = True
        DataGridView1.Columns.Add(colSize)
        DataGridView1.Columns(number).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns(number).Visible = displayDateModifiedAndFileSize
        number += 1

        Dim colDBName = New DataGridViewTextBoxColumn
        colDBName.Name = "dbName"
        colDBName.HeaderText = "dbName"
        colDBName.MinimumWidth = 120
        colDBName.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        colDBName.ReadOnly = True
        DataGridView1.Columns.Add(colDBName)
        DataGridView1.Columns(number).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' The two hidden columns carry the server database name and company key that
        ' returnSelectedFileName reads.
        DataGridView1.Columns(number).Visible = False 'has to just for reading, dont display on UI
        number += 1

        Dim colKey = New DataGridViewTextBoxColumn
        colKey.Name = "company_key"
        colKey.HeaderText = "company_key"
        colKey.MinimumWidth = 120
        colKey.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        colKey.ReadOnly = True
        DataGridView1.Columns.Add(colKey)
        DataGridView1.Columns(number).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns(number).Visible = False 'has to just for reading, dont display on UI

    End Sub
    Private Sub frmOpenFileDialogForDropbox_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'Call custom function to resize and re-position all the objects on the form.
        Call adjustForm(Me, False, True)
    End Sub

    ''' <summary>
    ''' Also handles the menu Exit item; the caller's ShowDialog receives Cancel.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click, cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdOpenCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenCompany.Click
        Dim filePath As String = ""
        ' The logo and signature globals are reset on every Open click, even when nothing ends up
        ' being opened.
        company_Logo = ""
        company_Signature = ""
        Cursor = Cursors.WaitCursor

        Dim appData As New AppDataHelper
        Dim lf As New LogFile
        ' For local and Dropbox rows, the path is the listed folder plus the selected file name.
        If currentSelection = _LOCAL_COMPANY OrElse currentSelection = _DROPBOX_COMPANY Then
            Dim fileName As String = returnSelectedFileName()
            If fileName <> "" Then
                filePath = System.IO.Path.Combine(InitialDirectory, fileName)
            Else
                DataGridView1.Focus()
                filePath = ""
            End If

            isBKWebModeEnabled = False

        ElseIf currentSelection = _BROWSE_COMPANY Then
            filePath = ""
            isBKWebModeEnabled = False

        ElseIf currentSelection = _BKW_COMPANY Then
            ' returnSelectedFileName returns the dbName cell here and also sets
            ' companyKeyForBKWeb. The path returned by generateCompanyDbForBKWebWithLatestData is
            ' then used, and isBKWebModeEnabled is set only when a row was selected.
            Dim dbName As String = returnSelectedFileName()
            If dbName <> "" Then
                filePath = generateCompanyDbForBKWebWithLatestData(dbName, False)
                isBKWebModeEnabled = True
            End If
        Else
            filePath = ""
            isBKWebModeEnabled = False
        End If

        Cursor = Cursors.Default

        ' An empty path keeps the dialog open instead of returning OK.
        If filePath <> "" Then
            frmNewMainMenu.fname = filePath
            Me.DialogResult = DialogResult.OK
            Me.Hide()
            Me.Close()
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Returns "" when no row is selected. As a side effect it sets companyKeyForBKWeb: the row's
    ''' key on the server tab, otherwise empty.
    ''' </summary>
    Private Function returnSelectedFileName() As String
        Dim fileName As String = ""

        If DataGridView1.SelectedRows.Count > 0 Then
            If currentSelection = _BKW_COMPANY Then
                companyKeyForBKWeb = DataGridView1.SelectedRows(0).Cells("company_key").Value.ToString
                fileName = DataGridView1.SelectedRows(0).Cells("dbName").Value.ToString
            Else
                fileName = DataGridView1.SelectedRows(0).Cells(0).Value.ToString
                companyKeyForBKWeb = ""
            End If
        End If
        Return fileName
    End Function
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        sendAnalytics("Company", "OpenCompany", "")

        currentSelection = _BROWSE_COMPANY 'Browse Company selected from above options

        OpenFileDialog1.Filter = "Book Keeper company database|*.db_BookKeeper_Backup;*.db"
        OpenFileDialog1.FileName = "company.db_BookKeeper_Backup"
        Dim bkPath As String = VB.FileIO.SpecialDirectories.Desktop

        ' The dialog starts on the Desktop, unless the last opened company is outside
        ' myDocumentBackupPath and both that file and its folder still exist; then it starts in
        ' that folder.
        If My.Settings.LastOpenedCompany <> "" AndAlso My.Settings.LastOpenedCompany.ToString.Contains(frmNewMainMenu.myDocumentBackupPath) = False Then
            If IO.File.Exists(My.Settings.LastOpenedCompany) = True Then
                Dim bkfileInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(My.Settings.LastOpenedCompany)
                Dim lastOpenBk = bkfileInfo.DirectoryName
                If IO.Directory.Exists(lastOpenBk) = True Then
                    bkPath = lastOpenBk
                End If
            End If

        End If

        OpenFileDialog1.InitialDirectory = bkPath

        Dim resultCode As Integer = OpenFileDialog1.ShowDialog()
        If resultCode <> DialogResult.Cancel Then
            Dim fExt As String = System.IO.Path.GetExtension(OpenFileDialog1.FileName)
            ' The extension comparison is case-sensitive, which is why both casings of the backup
            ' suffix are listed. A file ending in ".DB" would be rejected.
            If fExt = ".db" OrElse fExt = ".db_BookKeeper_Backup" OrElse fExt = ".db_BookKeeper_backup" Then
                isBKWebModeEnabled = False
                frmNewMainMenu.fname = OpenFileDialog1.FileName
                Me.DialogResult = DialogResult.OK
                Me.Hide()
                Me.Close()
                Me.Dispose()
            Else
                MsgBox(convertToSecondryLanguage("1277") + vbNewLine + vbNewLine + "ERRCODE: " + getErrorCode("1277", OpenFileDialogForDropbox_FormCode), MsgBoxStyle.Exclamation,
                       _msgBoxOperationFailed)
            End If
        End If

        ' Runs for every outcome, including cancel, so browsing always leaves isBKWebModeEnabled
        ' False.
        isBKWebModeEnabled = False

    End Sub

    Private Sub btnNewCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewCompany.Click
        ' Yes tells the caller to create a new company instead of opening one.
        Me.DialogResult = DialogResult.Yes 'Don't add code here
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub tabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControl1.SelectedIndexChanged


        Cursor = Cursors.WaitCursor

        Try
            ' Each branch sets currentSelection and reloads the grid. A missing source hides the
            ' grid instead of showing stale rows.
            If tabControl1.SelectedIndex = 0 Then
                'Desktop bookkeeper tab
                DataGridView1.Visible = True
                currentSelection = _LOCAL_COMPANY
                loadCompanyInListView(desktopBKPath, "*.db_BookKeeper_Backup")
                currentSelection = _LOCAL_COMPANY

            ElseIf tabControl1.SelectedIndex = 1 Then
                'Dropbox tab
                sendAnalytics("Company", "OpenCompanyDropbox", "") ' when we enter this screen for opening company from this source

                ' A result containing "Dropbox" is taken to mean the folder is available; any
                ' other result hides the grid.
                Dim put As String = findDropboxBookKeeperPath()
                'Dropbox is installed and Dropbox\Apps\BookKeeper\companies folder exists.
                If put.Contains(_DROPBOX_COMPANY) Then
                    DataGridView1.Visible = True
                    currentSelection = _DROPBOX_COMPANY
                    loadCompanyInListView(put, "*.db")
                Else
                    currentSelection = ""
                    loadCompanyInListView("", "")
                    DataGridView1.Visible = False
                End If
            ElseIf tabControl1.SelectedIndex = 2 Then
                'BKW Tab
                If My.Settings.loginEmail <> "" Then
                    DataGridView1.Visible = True
                    loadCompanyInListView("", "")
                    currentSelection = _BKW_COMPANY

                    Dim serverApis As New ConnectServerAPIs

                    Dim jObjectResult As New JObject
                    ' On True, the "data" token of jObjectResult is parsed as the company array.
                    ' On False, nothing is loaded and the grid keeps its previous rows.
                    Dim companylist As Boolean = serverApis.getBKWebComapnyList(jObjectResult)
                    If companylist = True Then
                        Dim bkCompanyList As New JArray
                        bkCompanyList = JsonConvert.DeserializeObject(jObjectResult("data").ToString)
                        Call loadCompanyInListView("", "", bkCompanyList)
                    End If
                Else
                    currentSelection = ""
                    loadCompanyInListView("", "")
                    DataGridView1.Visible = False
                End If
            End If

        Catch exp As Exception
            Dim lf As New LogFile
            ' Any failure while loading is logged, the grid is left as far as it got, and the
            ' Finally block restores the cursor.
            lf.writeExceptionToLogFile(exp, convertToSecondryLanguage("1143") + vbNewLine + exp.Message + vbNewLine + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub
    Private Sub btnDownloadDropbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadDropbox.Click
        Dim appReports = New AppReports
        ' Opens the Dropbox download page through AppReports.displayInIE.
        appReports.displayInIE(dropboxDownloadURL)
    End Sub

    Private Sub btnSubscriptionLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubscriptionLogin.Click
        ' Retry asks the caller to run the subscription login.
        Me.DialogResult = DialogResult.Retry 'Don't add code here
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        ' Tab is suppressed so it never moves focus out of the grid; only the Ctrl combinations
        ' below act on it.
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If

        ' Enter opens the selected row exactly as the Open button does.
        If e.KeyCode = Keys.Enter Then
            cmdOpenCompany_Click(sender, e)

        ElseIf e.KeyCode = Keys.Tab AndAlso e.Modifiers = (Keys.Shift Or Keys.Control) Then
            If tabControl1.SelectedIndex = 0 Then
                ' Going back from the first tab wraps to the last tab.
                tabControl1.SelectedIndex = tabControl1.TabPages.Count - 1
            Else
                tabControl1.SelectedIndex = tabControl1.SelectedIndex - 1
            End If

        ElseIf e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.Tab Then
            ' Going forward from the last tab wraps to the first tab.
            If tabControl1.SelectedIndex = tabControl1.TabPages.Count - 1 Then
                tabControl1.SelectedIndex = 0
            Else
                tabControl1.SelectedIndex = tabControl1.SelectedIndex + 1
            End If
        End If
    End Sub

    Private Sub frmOpenFileDialogForDropbox_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

    End Sub
End Class
