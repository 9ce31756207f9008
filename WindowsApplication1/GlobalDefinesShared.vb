Partial Module GlobalDefines
    ''' <summary>
    ''' The company file that AppDataHelper, shared with the server program, opens: the one open in
    ''' the main window.
    ''' </summary>
    Public ReadOnly Property dbFile As String
        Get
            Return frmNewMainMenu.fname
        End Get
    End Property

    ''' <summary>
    ''' LogFile's debug switch: the Debugging Mode menu item of the main window. Nothing is logged
    ''' before the main window is open unless the caller forces it.
    ''' </summary>
    Public ReadOnly Property enableDebugLogs As Boolean
        Get
            Dim mainMenu As frmNewMainMenu = Application.OpenForms.OfType(Of frmNewMainMenu)().FirstOrDefault()
            Return mainMenu IsNot Nothing AndAlso mainMenu.DebuggingModeToolStripMenuItem.Checked
        End Get
    End Property

    ''' <summary>
    ''' Message box titles kept in the bkres resource.
    ''' </summary>
    Public rm As New Resources.ResourceManager("WindowsApplication1.bkres", Reflection.Assembly.GetExecutingAssembly())
End Module
