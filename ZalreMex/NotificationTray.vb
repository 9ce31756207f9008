' Runs a tray icon with an About item and a Settings submenu that toggles the shared
' enableDebugLogs flag. Main builds the icon and menu first, then Application.Run starts a message
' loop with no form, which keeps the program alive and dispatches menu clicks. Each handler
' catches its own exceptions and writes them to the log rather than letting them escape.
Imports System
Imports System.Windows.Forms
Imports System.Diagnostics

Module NotificationTray

    Dim log As New LogFile
    Public enableDebugLogs As Boolean
    Dim WithEvents zalreMexNotifyIcon As NotifyIcon
    Dim WithEvents zalreMexContextMenu As ContextMenu
    Dim WithEvents zalreMexTimer As System.Timers.Timer
    ''' <summary>
    ''' Holds the Settings submenu items so serverSettings can update the check mark later, so
    ''' CreateMenu must have run first.
    ''' </summary>
    Dim mItem() As MenuItem

    Sub Main()
        ShowNotificationTray()
        Try
            Application.Run()
        Catch ex As Exception
            log.writetolog("Exception:- Notification Tray " & ex.Message, True, False)
        End Try
    End Sub

    Public Sub ShowNotificationTray()
        Try
            zalreMexNotifyIcon = New NotifyIcon
            ' The icon path is relative to the working directory; if loading fails, the rest of
            ' the setup is skipped and no menu is attached.
            zalreMexNotifyIcon.Icon = New Icon("BK.ico")
            zalreMexNotifyIcon.Visible = True
            zalreMexNotifyIcon.Text = "Book Keeper Server"
            zalreMexContextMenu = New ContextMenu
            CreateMenu()
            zalreMexNotifyIcon.ContextMenu = zalreMexContextMenu
        Catch ex As Exception
            log.writetolog("Exception:- Notification Tray " & ex.Message, True, False)
        End Try
    End Sub

    Private Sub CreateMenu()
        Try
            zalreMexContextMenu.MenuItems.Add(New MenuItem("About", AddressOf aboutServer))
            mItem = {New MenuItem("Enable Debug Logs", AddressOf serverSettings)}
            ' The initial check state comes from enableDebugLogs, which is False unless it was set
            ' before this runs.
            mItem(0).Checked = enableDebugLogs
            zalreMexContextMenu.MenuItems.Add(New MenuItem("Settings", mItem))
        Catch ex As Exception
            log.writetolog("Exception:- Menu " & ex.Message, True, False)
        End Try
    End Sub

    Private Sub aboutServer(sender As Object, e As EventArgs)
        Try
            zalreMexNotifyIcon.BalloonTipText = "ZalreMex Version: " & My.Application.Info.Version.ToString()
            zalreMexNotifyIcon.ShowBalloonTip(100)
        Catch ex As Exception
            log.writetolog("Exception:- About " & ex.Message, True, False)
        End Try
    End Sub

    Private Sub serverSettings(sender As Object, e As EventArgs)
        Try
            ' Flipping the flag and then copying it keeps the flag and the check mark in step, and
            ' each click alternates between them.
            enableDebugLogs = Not enableDebugLogs
            mItem(0).Checked = enableDebugLogs
        Catch ex As Exception
            log.writetolog("Exception:- Enable Debug " & ex.Message, True, False)
        End Try
    End Sub

    Private Sub stopServer(sender As Object, e As EventArgs)
        Try
            Dim myProcess() As System.Diagnostics.Process
            ' No match gives an empty array, so index 0 throws and the error is logged; only the
            ' first matching process is killed.
            myProcess = System.Diagnostics.Process.GetProcessesByName("ZalreMex")
            myProcess(0).Kill()
        Catch ex As Exception
            log.writetolog("Exception:- Stop server " & ex.Message, True, False)
        End Try
    End Sub

End Module
