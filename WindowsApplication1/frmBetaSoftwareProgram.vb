''' <summary>
''' Offers the user either a beta download or a regular update, chosen by isBeta, which must be set
''' before the form loads. Loading sets the labels for the chosen mode and centres the note.
''' Confirming opens a download page and closes with OK; cancelling closes with Cancel.
''' </summary>
Public Class frmBetaSoftwareProgram
    ''' <summary>
    ''' Defaults to beta mode; False switches both the load layout and the confirmed link to the
    ''' regular update.
    ''' </summary>
    Public isBeta As Boolean = True

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click, cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdSaveService_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveService.Click
        If MsgBox(convertToSecondryLanguage("1331"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, convertToSecondryLanguage("1332")) = MsgBoxResult.Yes Then
            Dim clsAppRep As AppReports = New AppReports
            If isBeta Then
                ' Uses the download link only when the matching "what's new" text is not empty;
                ' otherwise it opens the fixed site instead.
                If GlobalDefines.BK_Latest_Beta_Whats_New <> "" Then
                    clsAppRep.displayInIE(GlobalDefines.BK_Latest_Version_Download_Beta_Link)
                Else
                    clsAppRep.displayInIE("https://beta.product.example/windows")
                End If
            Else
                If GlobalDefines.BK_Latest_Whats_New <> "" Then
                    clsAppRep.displayInIE(GlobalDefines.BK_Latest_Version_Download_Link)
                Else
                    clsAppRep.displayInIE("https://www.product.example")
                End If
            End If

            Me.DialogResult = DialogResult.OK
            Me.Hide()
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    Private Sub frmBetaSoftwareProgram_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If isBeta Then

        Else
            lblHeader.Text = "book_keeper_update"
            ' Each "<br>" becomes a CR LF pair, so the label shows line breaks.
            lblNote.Text = "Whats New: " + GlobalDefines.BK_Latest_Whats_New.Replace("<br>", Chr(13) + Chr(10))
            lblIntro.Visible = False
        End If
        Dim xPos As Integer
        loadControlsLanguage(Me)
        xPos = Me.Size.Width
        ' Horizontal centring: a form width of 500 and a note width of 300 give x = 100.
        xPos = CInt((xPos - lblNote.Size.Width) / 2)
        ' In update mode, the note moves up by 150 pixels; in beta mode it keeps its Y position.
        lblNote.Location = New Point(xPos, lblNote.Location.Y - IIf(isBeta = True, 0, 150))
    End Sub

End Class
