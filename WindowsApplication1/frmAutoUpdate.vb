''' <summary>
''' The notice of a newer version that the update check opens: frmBetaSoftwareProgram in its update
''' mode, which shows what is new and opens the download link. Nothing is installed here.
''' </summary>
Public Class frmAutoUpdate
    Inherits frmBetaSoftwareProgram

    Public Sub New()
        isBeta = False
    End Sub

End Class
