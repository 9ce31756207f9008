' Provides two helpers for the main window: downloadFile saves a URL's body to disk, and
' checkCloudMsg turns a notification text file in the user's documents folder into a message box.
' The file is scanned line by line for bracketed tokens that choose the buttons, the icon and a
' link, or insert line breaks; any other line becomes message text. If the user answers OK or Yes,
' the link is opened through AppReports.
Imports System.Data.SQLite
Imports System.Windows.Forms
Imports System.Net
Imports System.IO
Imports Microsoft.VisualBasic
Public Class AppCloudMsg
    Const EXPIREDTOKEN As String = "[EXPIRED]"
    Const ACTIVETOKEN As String = "[ACTIVE]"
    Const WEBSITETOKEN As String = "[WEBSITE]"
    Const YESNOTOKEN As String = "[YESNO]"
    Const OKTOKEN As String = "[OK]"

    Const OKCANCELTOKEN As String = "[OKCANCEL]"
    Const NEWLINETOKEN As String = "[NEWLINE]"

    Const ENDTOKEN As String = "[END]"
    Const INFORMATIONTOKEN As String = "[INFORMATION]"
    Const QUERYTOKEN As String = "[QUERY]"
    Const EXCLAMATIONTOKEN As String = "[EXCLAMATION]"

    Public Function downloadFile(fileToDownload As String, savePath As String) As Boolean
        Dim totalBytes As Integer
        ' DoEvents calls between the blocking network steps keep the form responsive during the
        ' download.
        Application.DoEvents()
        ' Without a working connection, or when the request fails, False is returned and nothing
        ' is written.
        If Not isInternetWorking Then
            Return False
        End If

        Dim response As HttpWebResponse
        Try
            Dim request As HttpWebRequest = WebRequest.Create(fileToDownload)
            Application.DoEvents()
            response = request.GetResponse
            Application.DoEvents()
        Catch exp As Exception
            Return False
        End Try

        Dim fs As FileStream = Nothing
        Try
            ' Any existing file at savePath is removed first, so a failure partway through the
            ' copy leaves a partial file and returns False.
            If FileIO.FileSystem.FileExists(savePath) Then
                FileIO.FileSystem.DeleteFile(savePath)
            End If
            Dim totalBytesToCopy As Long = response.ContentLength
            fs = New FileStream(savePath, FileMode.Create)
            Do
                Application.DoEvents()
                Dim buffer As Byte() = New Byte(4095) {}
                ' Reads up to 4096 bytes at a time; a Read that returns 0 marks the end of the
                ' body.
                Dim read As Integer = response.GetResponseStream.Read(buffer, 0, 4096)
                totalBytes += read
                If read = 0 Then
                    Exit Do
                End If
                fs.Write(buffer, 0, read)
            Loop
            response.GetResponseStream.Close()
            fs.Close()
            Return True
        Catch
            response.Close()
            If fs IsNot Nothing Then
                Try
                    fs.Close()
                Catch
                End Try
            End If
            Return False
        End Try
    End Function


    'Function to read messages in Window cloud 
    Public Sub checkCloudMsg()
        Dim fullMsg As String = ""
        Dim continueReadingLinesFromFile As Boolean = True
        ' Precondition: the file must exist, since the reader is opened without a check or a Try.
        Dim reader As New System.IO.StreamReader(frmNewMainMenu.myDocumentPath + "\WindowsCloudNotification.txt")
        Dim line As String = ""
        Dim clickedMsgBoxButton As Integer = 0
        Dim URLString As String = ""
        Dim icon As Integer = -1

        Do
            line = ""
            ' Tokens are matched with Contains, so a token anywhere in a trimmed line counts, and
            ' the ElseIf order decides which token wins when a line has several.
            line = Trim(reader.ReadLine)
            If (IsNothing(line)) Then
                Exit Do
            ElseIf (line.Contains(EXPIREDTOKEN)) Then
                ' An EXPIRED line discards any text read so far, so no message is shown.
                fullMsg = ""
                Exit Do
            ElseIf (line.Contains(ACTIVETOKEN)) Then
            ElseIf (line.Contains(YESNOTOKEN)) Then
                ' Button values are MsgBoxStyle numbers: 4 is YesNo, 1 is OKCancel and 0 is
                ' OKOnly. The icon values 64, 48 and 32 are Information, Exclamation and Question.
                clickedMsgBoxButton = 4
            ElseIf (line.Contains(OKCANCELTOKEN)) Then
                clickedMsgBoxButton = 1
            ElseIf (line.Contains(OKTOKEN)) Then
                clickedMsgBoxButton = 0
            ElseIf (line.Contains(INFORMATIONTOKEN)) Then
                icon = 64
            ElseIf (line.Contains(EXCLAMATIONTOKEN)) Then
                icon = 48
            ElseIf (line.Contains(QUERYTOKEN)) Then
                icon = 32
            ElseIf (line.Contains(WEBSITETOKEN)) Then
                ' Takes everything after the token's length, so the token is expected at the start
                ' of the line; e.g. "[WEBSITE]abc" yields "abc".
                URLString = line.Substring(WEBSITETOKEN.Length)
            ElseIf (line.Contains(NEWLINETOKEN)) Then
                fullMsg += vbCrLf
            ElseIf (line.Contains(ENDTOKEN)) Then
                ' Reading stops at END, at a blank line or at end of file, so lines after a blank
                ' line are ignored.
                Exit Do
            ElseIf (line = "") Then
                Exit Do
            Else
                ' Each text line is prefixed with a line break, so the message begins with an
                ' empty line.
                fullMsg += vbCrLf + line
            End If
        Loop While line <> ""
        reader.Close()

        If fullMsg <> "" Then
            Dim msgboxClickedButton As Integer = -1

            If (icon = -1) Then
                msgboxClickedButton = MsgBox(fullMsg, clickedMsgBoxButton, convertToSecondryLanguage("1419"))
            Else
                ' Styles are combined by adding, e.g. YESNO with QUERY gives 4 + 32 = 36, a Yes/No
                ' box with a question icon.
                msgboxClickedButton = MsgBox(fullMsg, clickedMsgBoxButton + icon, convertToSecondryLanguage("1419"))
            End If

            ' MsgBox returns 1 for OK and 6 for Yes, so the link opens only on an affirmative
            ' answer.
            If (msgboxClickedButton = 1 OrElse msgboxClickedButton = 6) Then
                If Not URLString = "" Then
                    Dim reportODJ As New AppReports
                    reportODJ.displayInIE(URLString)
                End If
            End If
        End If
    End Sub

End Class
