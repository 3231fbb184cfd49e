Namespace My
Partial Friend Class MyApplication

    <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Sub New()
        MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        ' A second launch hands control to this running instance instead of starting another, so
        ' only one client manages the tunnel processes.
        Me.IsSingleInstance = True
        Me.EnableVisualStyles = True
        Me.SaveMySettingsOnExit = True
        ' Closing Main ends the application and raises Shutdown, which stops the tunnel processes.
        Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
    End Sub

    <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
    Protected Overrides Sub OnCreateMainForm()
        Me.MainForm = My.Forms.Main
        ' Mono's NotifyIcon(IContainer) does not join the container, so disposing Main leaves the
        ' tray icon to its finalizer, which at exit hangs or crashes on the finalizer thread.
        ' Disposing it with Main, on the UI thread, removes it while the message loop still runs.
        Dim trayForm As Main = My.Forms.Main
        AddHandler trayForm.Disposed, Sub() trayForm.MyNotifyIcon.Dispose()
    End Sub

    Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged

    End Sub

    ' This section handle the kill of openvpn process when the GUI crash

    Private Sub KillOpenVPN()
        Dim OVpnProc() As Process
        OVpnProc = Process.GetProcesses
        Dim intLoopVar As Integer
        For intLoopVar = 0 To UBound(OVpnProc)
            ' Names are compared upper-cased, so case is ignored; every process with either name
            ' is stopped.
            Try
                If OVpnProc(intLoopVar).ProcessName.ToUpper = "OPENVPN-GUI" Or _
                   OVpnProc(intLoopVar).ProcessName.ToUpper = "OPENVPN" Then
                    OVpnProc(intLoopVar).Kill()
                End If
            Catch ex As InvalidOperationException
                ' Mono reads a process's name only when asked: one that has ended since has none.
            Catch ex As System.ComponentModel.Win32Exception
                ' A process of another account may not be stopped from here; the others still are.
            End Try
        Next

    End Sub

    Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.Shutdown
        KillOpenVPN()
    End Sub
    Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        ' The processes are stopped before the message box, so no tunnel stays up while it waits.
        KillOpenVPN()
        MsgBox("Lorlevo Crashed and will be Stopped")
    End Sub
End Class
End Namespace
