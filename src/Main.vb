''' <summary>
''' Keeps a hidden form behind a tray icon that signs an account in, opens an OpenVPN tunnel,
''' watches it and drives everything from the icon's context menu. Load kills stray OpenVPN
''' processes and waits for the client-status check. It then shows a language dialog or the login
''' panel, or calls StartAuthentication, which polls a StartAuthenticated worker until that worker
''' clears LoadingInfos. Connecting runs on LaunchThread (LaunchLorlevo), which on success starts
''' MonitorThread (LaunchMonitor); Stop, Log out and Quit abort both threads and kill OpenVPN. The
''' threads share plain fields such as IsAccountSync, LoadingInfos, DrakkStarted and isLoading, and
''' reach the tray through UpdateTray.
''' </summary>
Public Class Main

    ''' <summary>
    ''' UI text looked up in the calling thread's CurrentUICulture, which is why each worker thread
    ''' below sets its own culture from the saved language before reading strings.
    ''' </summary>
    Dim LocRM As System.Resources.ResourceManager = New System.Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)
    ''' <summary>
    ''' Read only for its OSVersion entry, which picks the TAP driver folder in LaunchLorlevo.
    ''' </summary>
    Dim LorlevoStrings As System.Resources.ResourceManager = New System.Resources.ResourceManager("Lorlevo.GlobalStrings", GetType(Main).Assembly)
    ''' <summary>
    ''' Compared by plain string equality with the server's answer in CheckVersion, so any
    ''' difference, older or newer, shows the update item.
    ''' </summary>
    Dim CurrentVersion As String = Application.ProductVersion
    ''' <summary>
    ''' The OpenVPN process; LaunchLorlevo gives it a new StartInfo and starts it on each launch.
    ''' </summary>
    Dim MyProcess As System.Diagnostics.Process = New System.Diagnostics.Process
    ''' <summary>
    ''' Replaced by the object that Process.Start returns when the TAP installer runs; its HasExited
    ''' ends the adapter wait.
    ''' </summary>
    Dim MyProcessDriver As System.Diagnostics.Process = New System.Diagnostics.Process
    ''' <summary>
    ''' Shared by the browser, lost-page tab and chat launches: each sets a fresh StartInfo and then
    ''' calls Start on this same object.
    ''' </summary>
    Dim MyProcess2 As System.Diagnostics.Process = New System.Diagnostics.Process
    Public Event LaunchEnd(ByVal NeedRestart As Boolean)
    ''' <summary>
    ''' True once the tunnel is up; cleared on failure, on a lost connection and on logout.
    ''' </summary>
    Dim DrakkStarted As Boolean = False
    Dim AleatNbr As Integer = 0
    Public ServerVersion As String = ""
    ''' <summary>
    ''' These threads are created unstarted so that IsAlive (False before Start) and Abort can be
    ''' called before any launch; each Start method builds a fresh Thread, because a started Thread
    ''' cannot be started again.
    ''' </summary>
    Public LaunchThread As Threading.Thread = New Threading.Thread(AddressOf LaunchLorlevo)
    Public MonitorThread As Threading.Thread = New Threading.Thread(AddressOf LaunchMonitor)
    Dim CheckThread As Threading.Thread = New Threading.Thread(AddressOf CheckVersion)
    Dim CheckClientStatus As Threading.Thread = New Threading.Thread(AddressOf CheckClient)
    ''' <summary>
    ''' Set by StartAuthentication on the calling thread and read by StartAuthenticated on its own
    ''' thread, so they must be assigned before that thread starts.
    ''' </summary>
    Dim UserName As String = ""
    Dim PassWord As String = ""
    ''' <summary>
    ''' True means signed in and ready. StartAuthentication sets it True before the worker runs, and
    ''' the worker only lowers it, so a path that changes nothing leaves it True.
    ''' </summary>
    Dim IsAccountSync As Boolean = False
    Dim AccActivated As String = ""
    Dim Status As String = ""
    ''' <summary>
    ''' Done-signal between threads: set True before the authentication worker starts and cleared by
    ''' it as its last step; while True the tray menu shows the loading text.
    ''' </summary>
    Dim LoadingInfos As Boolean = False
    Dim DrakkardsValid As Boolean = False
    ''' <summary>
    ''' Chooses between the wrong-credentials balloon and the generic cannot-authenticate balloon.
    ''' </summary>
    Dim LoginFailed As Boolean = False
    ''' <summary>
    ''' Starts True; CheckClient sets it False only when the server answers "0".
    ''' </summary>
    Public ClientAuthorized As Boolean = True
    ''' <summary>
    ''' True while LaunchLorlevo runs; its Finally clears it. The control panel will not open while
    ''' it is set.
    ''' </summary>
    Public isLoading As Boolean = False

    Public Sub New()
        ' Together with Main_VisibleChanged this keeps the form itself hidden, leaving only the
        ' tray icon.
        Me.Visible = False
        Dim userLang As String
        Dim Util As New Utils
        ' An empty language means none chosen yet, so English is used; the culture is set before
        ' InitializeComponent so the form's localized resources load in that language.
        userLang = Util.ReadLanguage()
        If (userLang = "") Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            InitializeComponent()
        Else
            ' A saved code other than "fr" or "en" leaves the thread's current culture as it is.
            Select Case userLang
                Case "fr"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                Case "en"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            End Select
            InitializeComponent()
        End If
    End Sub

    ''' <summary>
    ''' Any attempt to show the form hides it again at once.
    ''' </summary>
    Private Sub Main_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Me.Visible = False
    End Sub

    Public Sub SetAccountSynch(ByVal val As Boolean)
        IsAccountSync = val
    End Sub
    ''' <summary>
    ''' Called by StartAuthentication when auto-connect is on and the account is active.
    ''' </summary>
    Public Sub StartLorlevoLaunchThread()
        LaunchThread = New Threading.Thread(AddressOf LaunchLorlevo)
        LaunchThread.Start()
    End Sub

    ''' <summary>
    ''' Join blocks the caller, Load on the UI thread, until CheckClient ends, so ClientAuthorized
    ''' is settled before Load goes on. This does not deadlock because CheckClient reaches the tray
    ''' through UpdateTray, which queues rather than waits.
    ''' </summary>
    Public Sub StartLorlevoCheckClientStatus()
        CheckClientStatus = New Threading.Thread(AddressOf CheckClient)
        CheckClientStatus.Start()
        CheckClientStatus.Join()
    End Sub
    ''' <summary>
    ''' Errors starting the thread are swallowed; the result arrives later through ServerVersion and
    ''' the update menu item.
    ''' </summary>
    Private Sub StartLorlevoCheckVersion()
        Try
            CheckThread = New Threading.Thread(AddressOf CheckVersion)
            CheckThread.Start()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Changes the tray icon, its text or its balloon on the UI thread, for the worker threads.
    ''' Mono's NotifyIcon rebuilds the bitmap that the UI thread paints, and a balloon shown from a
    ''' thread with no message loop never closes. The changes are queued in order without waiting,
    ''' as the UI thread may itself be waiting for the worker; Mono's InvokeRequired reads False
    ''' while Load runs, so the handle is what is asked.
    ''' </summary>
    Private Sub UpdateTray(ByVal Change As MethodInvoker)
        ' With a handle the change is queued to the UI thread; before one exists it runs directly
        ' on the caller.
        If IsHandleCreated Then
            BeginInvoke(Change)
        Else
            Change()
        End If
    End Sub
    Private Sub StartLorlevoMonitoring()
        'Start the Monitor
        MonitorThread = New Threading.Thread(AddressOf LaunchMonitor)
        MonitorThread.Name = "Monitor"
        ' It ends with the program, so a restart leaves no old process watching the new tunnel.
        MonitorThread.IsBackground = True
        MonitorThread.Start()

    End Sub
    ''' <summary>
    ''' Runs on its own thread started by StartAuthentication. It clears the stored drakkards, logs
    ''' in and, when needed, downloads them again, leaving the outcome in LoginFailed, IsAccountSync
    ''' and DrakkardsValid. Clearing LoadingInfos at the end is what releases the polling loop.
    ''' </summary>
    Private Sub StartAuthenticated()
        Dim utilAuthenticated As New Utils
        Dim userLang As String = utilAuthenticated.ReadLanguage()
        If (userLang = "") Then
            ' Culture is per thread, so this worker sets its own before reading localized strings
            ' for its balloon.
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
        Else
            Select Case userLang
                Case "fr"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                Case "en"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            End Select
        End If
        Dim MyDrakkardManager As New DrakkardManager
        MyDrakkardManager.DeleteAllDrakkards()
        Dim MyHelper As New AccountHelper
        If MyHelper.LoginAccount(UserName, PassWord) Then
            LoginFailed = False
            ' "NODATA" from the account-status query means no usable status: the account is marked
            ' unsynced and nothing is fetched.
            If MyHelper.GetAccountStatus(UserName).status = "NODATA" Then
                IsAccountSync = False
            Else
                ' Drakkards are fetched only when the saved complete-flag is False. When it is
                ' True, nothing here changes IsAccountSync, which keeps the True set by
                ' StartAuthentication.
                If utilAuthenticated.ReadDrakkardComplete() = False Then
                    UpdateTray(Sub()
                                   MyNotifyIcon.BalloonTipText = LocRM.GetString("strRetrieveDrakkards")
                                   MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                                   MyNotifyIcon.ShowBalloonTip(500)
                               End Sub)
                    ' The drakkard id comes from the saved account status. On failure any partial
                    ' set is deleted again, and the account is marked unsynced.
                    If MyDrakkardManager.getDrakkards(utilAuthenticated.ReadAccountStatus.drakkid) = False Then
                        MyDrakkardManager.DeleteAllDrakkards()
                        DrakkardsValid = False
                        IsAccountSync = False
                    Else
                        ' Credentials are saved only after the drakkards were retrieved, and an
                        ' update check is started here when auto-check is on.
                        utilAuthenticated.SaveAccountInfos(UserName, PassWord)
                        If utilAuthenticated.ReadAutoCheckUpdate() = True Then
                            StartLorlevoCheckVersion()
                        End If
                        IsAccountSync = True
                        DrakkardsValid = True
                    End If
                End If
            End If
        Else
            LoginFailed = True
            IsAccountSync = False
        End If

        ' Last step: the poller in StartAuthentication sees False and stops waiting.
        LoadingInfos = False
    End Sub

    ''' <summary>
    ''' Blocks its caller, Load on the UI thread, for up to about 31 s while a worker authenticates;
    ''' tray members are set directly because it runs where the icon lives. Passing Nothing for the
    ''' user name means the saved account is used.
    ''' </summary>
    Public Sub StartAuthentication(ByVal ValUsername As String, ByVal ValpPass As String)
        Dim auth As Boolean
        Dim Util As New Utils
        Cursor.Current = Cursors.WaitCursor
        ' Set True up front; the worker or the timeout below lowers it on failure.
        IsAccountSync = True
        LogoutToolStripMenuItem.Visible = True
        MyNotifyIcon.BalloonTipIcon = ToolTipIcon.None
        MyNotifyIcon.BalloonTipText = LocRM.GetString("strBalloonAuth")
        MyNotifyIcon.BalloonTipTitle = "Lorlevo"
        MyNotifyIcon.ShowBalloonTip(1000)
        Dim j As Integer = 0
        auth = False
        ' Only the user name is tested for Nothing, and the saved password is taken together with
        ' it.
        If ValUsername Is Nothing Then
            UserName = Util.ReadAccountInfos.username
            PassWord = Util.ReadAccountInfos.password
        Else
            UserName = ValUsername
            PassWord = ValpPass
        End If

        Threading.Thread.Sleep(1500)

        ' Offline skips the worker entirely and marks the account unsynced.
        If Util.CheckConnect = True Then
            Dim Authenticate As New Threading.Thread(AddressOf StartAuthenticated)
            LoadingInfos = True
            Authenticate.Start()
            ' Each pass lasts 500 ms. j > 60 is first true on the 62nd pass, about 31 s in, and a
            ' timeout forces IsAccountSync False. A timeout leaves LoginFailed as it was, so a
            ' fresh start shows the generic cannot-authenticate text.
            While auth = False
                ' Even passes show the stop icon and odd passes show the blue one, so the icon
                ' blinks once a second while waiting.
                If j Mod 2 = 0 Then
                    MyNotifyIcon.Icon = My.Resources.LorlevoStopIcon
                Else
                    MyNotifyIcon.Icon = My.Resources.LorlevoIconBlue
                End If

                If LoadingInfos = False Then
                    'Daemon ready
                    auth = True
                ElseIf j > 60 Then
                    '30 Sec Before Timeout
                    auth = True
                    IsAccountSync = False
                End If

                Threading.Thread.Sleep(500)
                j = j + 1
            End While

            If IsAccountSync = True Then
                MyNotifyIcon.Icon = My.Resources.LorlevoStopIcon
                MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Info
                MyNotifyIcon.BalloonTipText = LocRM.GetString("strBaloonAuthOK") & UserName
                MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                MyNotifyIcon.ShowBalloonTip(500)
                ' With auto-connect on, an account whose activated field reads "0" gets the
                ' outdated message; any other value starts LaunchThread.
                If Util.ReadAutoConnect() = True Then
                    If Util.ReadAccountStatus().activated = "0" Then
                        'Account Outdated
                        Dim AccountType As String = ""
                        ' Status "1" is labelled Trial; every other value is labelled Paid.
                        If Util.ReadAccountStatus.status = "1" Then
                            AccountType = "Trial"
                        Else
                            AccountType = "Paid"
                        End If
                        MsgBox("Your " + AccountType + " Version of Lorlevo is outdated")
                    Else
                        StartLorlevoLaunchThread()
                    End If
                End If

            Else
                MyNotifyIcon.Icon = My.Resources.LorlevoStopIcon
                MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Warning
                ' LoginFailed is True only when LoginAccount itself refused the credentials.
                If LoginFailed = True Then
                    MyNotifyIcon.BalloonTipText = LocRM.GetString("strWrongUserOrPass")
                Else
                    MyNotifyIcon.BalloonTipText = LocRM.GetString("strUnableToAuth")
                End If

                MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                MyNotifyIcon.ShowBalloonTip(500)
            End If
        Else
            ' No connectivity: error balloon and the account is left unsynced.
            MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Error
            MyNotifyIcon.Icon = My.Resources.LorlevoStopIcon
            MyNotifyIcon.BalloonTipText = LocRM.GetString("strNoInternetConn")
            MyNotifyIcon.BalloonTipTitle = "Lorlevo"
            MyNotifyIcon.ShowBalloonTip(500)
            IsAccountSync = False
        End If
        Cursor.Current = Cursors.Default

    End Sub

    Public Sub Main_Load() Handles Me.Load
        ' Ends any OpenVPN left running before anything else, so a new launch never meets an old
        ' tunnel.
        KillOpenVPN()
        'Check if Connected to Internet
        '-------------------------------
        StartLorlevoCheckClientStatus()
        '-------------------------------

        'Create New Instance if Utils Module Class for Profile Management (found in Utils.vb)
        Dim Util As New Utils

        'Hide Panel
        MiseÀJourToolStripMenuItem.Visible = False

        'Mise à jour du NotifyIcon
        MyNotifyIcon.ContextMenuStrip = ContextMenuStrip1

        ' With no language chosen only the language dialog opens; sign-in waits for a later start.
        If (Util.ReadLanguage() = "") Then
            SelectDefaultLang.Show()

        Else


            ' An empty CheckAccount means no saved account, so the login panel opens and the menu
            ' drops Start and Log out; otherwise the saved credentials are used.
            If (Util.CheckAccount() = "") Then
                ControlPanel.Show()
                DémarrerToolStripMenuItem.Visible = False
                LogoutToolStripMenuItem.Visible = False
                IsAccountSync = False
                ValToolStripMenuItem.Text = LocRM.GetString("strLoginStrip")
                DrakkStarted = False
            Else
                StartAuthentication(Nothing, Nothing)
            End If


        End If
    End Sub


    ''' <summary>
    ''' Runs on LaunchThread. It checks connectivity, makes sure the TAP adapter exists (installing
    ''' it if needed), waits for any update check, then starts OpenVPN and polls the local addresses
    ''' until the tunnel address appears. On success it opens the browser and starts the monitor; on
    ''' each failure path it kills OpenVPN and clears DrakkStarted.
    ''' </summary>
    Private Sub LaunchLorlevo()
        'We launch the Client
        isLoading = True
        Dim MyNodeHelper As New NodeHelper
        Dim MyUtilsInstance As New Utils
        'Reset Connection Statues
        Dim NewProfile As Boolean
        ' Only the process started below should own the tunnel, so older ones are killed first.
        KillOpenVPN()
        Dim userLang As String = MyUtilsInstance.ReadLanguage()
        If (userLang = "") Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
        Else
            Select Case userLang
                Case "fr"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                Case "en"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            End Select
        End If

        Try

            NewProfile = False
            Dim j As Integer = 0
            Dim IsConnected As Boolean = False
            'CheckConnectivity
            If (MyUtilsInstance.CheckConnect()) Then

                UpdateTray(Sub()
                               MyNotifyIcon.BalloonTipText = LocRM.GetString("strInitializing")
                               MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                               MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Info
                               MyNotifyIcon.ShowBalloonTip(1000)
                           End Sub)
                ' An adapter already reported by WMI costs only a one-second pause; otherwise the
                ' TAP driver is installed and polled.
                If MyUtilsInstance.wmiNetAdapterInfo() = True Then
                    Threading.Thread.Sleep(1000)
                Else
                    UpdateTray(Sub()
                                   MyNotifyIcon.BalloonTipText = LocRM.GetString("strConfigureTap")
                                   MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                                   MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Info
                                   MyNotifyIcon.ShowBalloonTip(1000)
                               End Sub)
                    ' Check if TAP Device is correctly Installed
                    '--------------------------------------------
                    Dim startinfo2 As New ProcessStartInfo
                    startinfo2.CreateNoWindow = True
                    startinfo2.WindowStyle = ProcessWindowStyle.Hidden
                    startinfo2.FileName = "tapinstall.exe"
                    startinfo2.Arguments = "install ""OemWin2k.inf"" tap0901"
                    Dim MyTapDrv As String = ""
                    ' "32" selects the x86 driver folder; any other value selects x64.
                    If (LorlevoStrings.GetString("OSVersion") = "32") Then
                        MyTapDrv = "tapx86"
                    Else
                        MyTapDrv = "tapx64"
                    End If
                    ' The installer runs from the driver folder, where the .inf file named in its
                    ' arguments lies.
                    startinfo2.WorkingDirectory = Application.StartupPath & "\DATA\App\bin\" & MyTapDrv
                    MyProcessDriver = Process.Start(startinfo2)

                    ' Polls every second until WMI reports the adapter, or until the installer
                    ' has ended without one (it failed), when the launch goes on and fails.
                    While MyUtilsInstance.wmiNetAdapterInfo() = False And Not MyProcessDriver.HasExited
                        Threading.Thread.Sleep(1000)
                    End While
                End If
                'TAP Device is correctly Installed
                '--------------------------------------------
                If MyUtilsInstance.ReadAutoCheckUpdate() = True Then
                    ' When auto-check is on, the launch waits until the update check ends, then 3
                    ' s more. If no check was ever started, CheckThread is the unstarted initial
                    ' one, whose IsAlive is False.
                    While CheckThread.IsAlive = True
                        Threading.Thread.Sleep(500)
                    End While
                    Threading.Thread.Sleep(3000)
                End If


                'Executing OpenVPN Path
                Dim Startinfo As New System.Diagnostics.ProcessStartInfo
                Startinfo.CreateNoWindow = True
                ' Redirecting a stream requires UseShellExecute False, and CreateNoWindow takes
                ' effect only with it False.
                Startinfo.RedirectStandardInput = True
                Startinfo.UseShellExecute = False
                Startinfo.FileName = Application.StartupPath & "\DATA\App\bin\openvpn.exe"

                UpdateTray(Sub()
                               MyNotifyIcon.BalloonTipText = LocRM.GetString("strAuthToSRV")
                               MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                               MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Info
                               MyNotifyIcon.ShowBalloonTip(1000)
                           End Sub)

                ' Returns the node name shown in the connected balloon, or "NODATA" when no node
                ' is available, in which case OpenVPN is not started.
                Dim NodeName As String = MyNodeHelper.GetParamStringForNode("")

                UpdateTray(Sub()
                               MyNotifyIcon.Icon = My.Resources.LorlevoLoadIcon
                               MyNotifyIcon.Text = "Lorlevo - " + LocRM.GetString("strConnecting") + "...."
                               MyNotifyIcon.BalloonTipText = LocRM.GetString("strConnectingToDrakNet") + "... "
                               MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                               MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Info
                               MyNotifyIcon.ShowBalloonTip(1000)
                           End Sub)
                Threading.Thread.Sleep(1000)
                'LaunchProxyDetection
                '-------------------------------
                If Not NodeName = "NODATA" Then
                    'Command to launch openVPN work is (Proxy authentation is ok through openVPN) openvpn --cd C:\Lorlevo\DATA\App\bin --config drakconnec.ovpn --auto-proxy
                    If NewProfile Then
                        Startinfo.Arguments = "--cd " + """" + Application.StartupPath + "\DATA\App\bin" + """" + " --config drakconnec.ovpn" & " --auto-proxy"
                    Else
                        ' --cd makes OpenVPN work in the bin folder, so the bare config name is
                        ' found there; the path is quoted in case it contains spaces.
                        Startinfo.Arguments = "--cd " + """" + Application.StartupPath + "\DATA\App\bin" + """" + " --config drakconnec.ovpn"
                    End If
                    '----------------------------------
                    'Launch of OpenVPN
                    MyProcess.StartInfo = Startinfo
                    ' The same Process object is reused on every launch with the StartInfo just
                    ' built.
                    MyProcess.Start()

                    ' Success means any local address in 10.8. The j > 100
                    ' branch forces an exit after about 50 s of 500 ms passes.
                    While IsConnected = False

                        ' Same even/odd blink as during authentication, queued to the UI thread
                        ' once per 500 ms pass.
                        UpdateTray(Sub()
                                       If j Mod 2 = 0 Then
                                           MyNotifyIcon.Icon = My.Resources.LorlevoStopIcon
                                       Else
                                           MyNotifyIcon.Icon = My.Resources.LorlevoLoadIcon
                                       End If
                                   End Sub)

                        Dim MyAddresses() As System.Net.IPAddress
                        ' The machine's own addresses are read by resolving its host name on every
                        ' pass.
                        MyAddresses = System.Net.Dns.GetHostAddresses(System.Net.Dns.GetHostName())
                        For Each MyAddress In MyAddresses
                            If MyAddress.ToString().StartsWith("10.8.") Then
                                IsConnected = True
                            ElseIf j > 100 Then
                                IsConnected = True

                            End If
                        Next


                        'We wait for Connexion
                        Threading.Thread.Sleep(500)
                        j = j + 1
                    End While

                    ' The count decides the outcome. If the tunnel address appears on the tenth
                    ' pass, j is 10, below 100, and the connection counts as made. If the forced
                    ' exit fires at j = 101, j becomes 102 and the unreachable branch runs.
                    If j < 100 Then
                        DrakkStarted = True
                        UpdateTray(Sub()
                                       MyNotifyIcon.Icon = My.Resources.LorlevoConnectedIcon
                                       MyNotifyIcon.Text = "Lorlevo - " + LocRM.GetString("strConnected")
                                       MyNotifyIcon.BalloonTipText = LocRM.GetString("strNewConnectedToDrakNet") + NodeName
                                       MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                                       MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Info
                                       MyNotifyIcon.ShowBalloonTip(1000)
                                   End Sub)
                        ' A two-second pause after the connected balloon, then the browser opens
                        ' and the monitor starts watching the tunnel.
                        Threading.Thread.Sleep(2000)
                        LaunchBrowser()
                        DrakkStarted = True
                        StartLorlevoMonitoring()
                    Else

                        UpdateTray(Sub()
                                       MyNotifyIcon.Icon = My.Resources.LorlevoErrorIcon
                                       MyNotifyIcon.Text = "Lorlevo - " + LocRM.GetString("strNotConnected")
                                       MyNotifyIcon.BalloonTipText = LocRM.GetString("strDrakNetUnreachable")
                                       MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                                       MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Warning
                                       MyNotifyIcon.ShowBalloonTip(1000)
                                   End Sub)
                        ' The tunnel never came up, so the OpenVPN process just started is killed.
                        KillOpenVPN()
                        DrakkStarted = False
                    End If
                Else
                    'No Data for a node (server do not respond or not anymore an open node).
                    UpdateTray(Sub()
                                   MyNotifyIcon.Icon = My.Resources.LorlevoErrorIcon
                                   MyNotifyIcon.Text = "Lorlevo - " + LocRM.GetString("strNotConnected")
                                   MyNotifyIcon.BalloonTipText = LocRM.GetString("strDrakNetUnreachable")
                                   MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                                   MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Warning
                                   MyNotifyIcon.ShowBalloonTip(1000)
                               End Sub)
                    KillOpenVPN()
                    DrakkStarted = False
                End If
            Else
                'No Internet Connexion
                DrakkStarted = False
                UpdateTray(Sub()
                               MyNotifyIcon.Icon = My.Resources.LorlevoStopIcon
                               MyNotifyIcon.Text = "Lorlevo - " + LocRM.GetString("strNotConnected")
                               MyNotifyIcon.BalloonTipText = LocRM.GetString("strNoInternetConn")
                               MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                               MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Warning
                               MyNotifyIcon.ShowBalloonTip(1000)
                           End Sub)
                KillOpenVPN()
            End If

        Catch ex As Exception


            ' The inner Try keeps a failing tray update from hiding the original exception's
            ' message below.
            Try
                'Disconnection Proc
                UpdateTray(Sub()
                               MyNotifyIcon.Icon = My.Resources.LorlevoStopIcon
                               MyNotifyIcon.Text = "Lorlevo - " + LocRM.GetString("strError")
                               MyNotifyIcon.BalloonTipText = LocRM.GetString("strCancelConn")
                               MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                               MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Error
                               MyNotifyIcon.ShowBalloonTip(1000)
                           End Sub)
                DrakkStarted = False

            Catch ex2 As Exception
            End Try

            ' A Stop or Log out aborts this thread: that is no error to show.
            If Not TypeOf ex Is Threading.ThreadAbortException Then MsgBox(ex.Message)
        Finally
            ' This runs after the success path, the Catch and an abort, so the temporary node
            ' file is deleted in every case.
            isLoading = False
            'Delete nodes configuration file
            MyNodeHelper.DeleteTempNodeFile()
        End Try


    End Sub
    ''' <summary>
    ''' Runs on CheckThread. It fetches the server version and, when it differs from this build's,
    ''' shows the update menu item and a balloon. Every error is swallowed, and ServerVersion keeps
    ''' whatever was last assigned, "" if no check ran.
    ''' </summary>
    Private Sub CheckVersion()
        Try
            Dim MyUtilsInstance As New Utils
            Dim userLang As String = MyUtilsInstance.ReadLanguage()
            If (userLang = "") Then
                System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            Else
                Select Case userLang
                    Case "fr"
                        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                    Case "en"
                        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
                End Select
            End If

            ServerVersion = MyUtilsInstance.GetVersionValue()
            ' "NODATA" means the server could not be read; the About box turns that into a
            ' localized message.
            If Not ServerVersion = "NODATA" Then
                If Not ServerVersion = CurrentVersion Then
                    'New Version is available
                    MiseÀJourToolStripMenuItem.Visible = True
                    UpdateTray(Sub()
                                   MyNotifyIcon.BalloonTipText = LocRM.GetString("strNewDrakVersion")
                                   MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                                   MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Warning
                                   MyNotifyIcon.ShowBalloonTip(1000)
                               End Sub)
                End If
            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Runs on CheckClientStatus while Load waits on Join. It sets ClientAuthorized from the
    ''' server's answer and registers an unknown client. When offline nothing is asked, and
    ''' ClientAuthorized keeps its current value.
    ''' </summary>
    Private Sub CheckClient()
        Dim MyUtilsInstance As New Utils
        Dim userLang As String = MyUtilsInstance.ReadLanguage()
        If (userLang = "") Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
        Else
            Select Case userLang
                Case "fr"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                Case "en"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            End Select
        End If

        UpdateTray(Sub()
                       MyNotifyIcon.BalloonTipText = LocRM.GetString("strInitClient")
                       MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                       MyNotifyIcon.BalloonTipIcon = ToolTipIcon.None
                       MyNotifyIcon.ShowBalloonTip(1)
                   End Sub)
        Dim Mystatus As String
        Dim MyClientHelper As New ClientHelper
        If MyUtilsInstance.CheckConnect() = True Then
            Mystatus = MyClientHelper.GetClientStatus()
            ' "noreg" registers the client and allows it, and "0" blocks it. "1", "NODATA" and
            ' "admin" allow it, and any other answer leaves the flag unchanged.
            Select Case Mystatus
                Case "noreg"
                    'Register the Client
                    ClientAuthorized = True
                    MyClientHelper.RegisterToServer()

                Case "0"
                    ClientAuthorized = False

                Case "1"
                    ClientAuthorized = True

                Case "NODATA"
                    ClientAuthorized = True

                Case "admin"
                    ClientAuthorized = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs on MonitorThread after a successful launch. It blocks until the tunnel has been missing
    ''' long enough, then opens the lost page, shows the lost balloon and clears DrakkStarted. An
    ''' abort from Stop or Log out ends it through the swallowing Catch.
    ''' </summary>
    Private Sub LaunchMonitor()
        Try
            Dim MyUtilsInstance As New Utils
            Dim userLang As String = MyUtilsInstance.ReadLanguage()
            If (userLang = "") Then
                System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            Else
                Select Case userLang
                    Case "fr"
                        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                    Case "en"
                        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
                End Select
            End If

            Dim MyAddresses() As System.Net.IPAddress
            Dim RetourConnection As Boolean = True
            Dim j As Integer = 0
            ' j counts failed checks, five seconds apart. Within one pass a tunnel address
            ' resets j to 0 and ends the pass; each other address before it adds one. With no
            ' network at all, five passes (about 25 s) end the loop.
            While j < 5
                ' A machine with no network counts as one failed check per pass.
                If My.Computer.Network.IsAvailable = True Then
                    MyAddresses = System.Net.Dns.GetHostAddresses(System.Net.Dns.GetHostName())
                    For Each MyAddress In MyAddresses
                        If MyAddress.ToString().StartsWith("10.8.") Then
                            j = 0
                            Exit For
                        Else
                            j = j + 1
                        End If
                    Next

                Else
                    j = j + 1
                End If
                ' The five-second wait follows every pass, including those that found the tunnel.
                Threading.Thread.Sleep(5000)
            End While

            ' Runs only after the loop has seen the tunnel missing; the lost page opens only if
            ' the browser is already running.
            ErrorBrowser()

            UpdateTray(Sub()
                           MyNotifyIcon.Icon = My.Resources.LorlevoErrorIcon
                           MyNotifyIcon.Text = "Lorlevo - " + LocRM.GetString("strNotConnected")
                           MyNotifyIcon.BalloonTipText = LocRM.GetString("strConnectionLost")
                           MyNotifyIcon.BalloonTipTitle = "Lorlevo"
                           MyNotifyIcon.BalloonTipIcon = ToolTipIcon.Error
                           MyNotifyIcon.ShowBalloonTip(1000)
                       End Sub)
            DrakkStarted = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Attached to the account menu item by MyNotifyIcon_MouseUp when an account is saved but not
    ''' synced.
    ''' </summary>
    Private Sub CreateAccount(ByVal sender As Object, ByVal e As System.EventArgs)
        userCreation.Show()
    End Sub
    ''' <summary>
    ''' Fills the account menu item from the saved status. It reads "UserName : type - activation"
    ''' using the localized strings, green when activated is "1", red otherwise. An inactive account
    ''' also hides the Start item.
    ''' </summary>
    Private Sub ShowAccountStatus()
        Dim MyUtils As New Utils
        Dim Activation As String
        Dim AccountType As String = ""
        Dim MyCurrentAccountStatus As Utils.DataAccountStatus
        MyCurrentAccountStatus = MyUtils.ReadAccountStatus()
        ' Status "1" reads as trial; every other value reads as paid.
        If MyCurrentAccountStatus.status = "1" Then
            AccountType = LocRM.GetString("strTrial")
        Else
            AccountType = LocRM.GetString("strPaid")
        End If
        Activation = ""
        If MyCurrentAccountStatus.activated = "1" Then
            ValToolStripMenuItem.ForeColor = Color.Green
            ValToolStripMenuItem.Image = My.Resources.DrakValidMini
            Activation = LocRM.GetString("strActive")
        Else
            ValToolStripMenuItem.ForeColor = Color.Red
            ValToolStripMenuItem.Image = My.Resources.DrakErrorMini

            Activation = LocRM.GetString("strNotActive")
            DémarrerToolStripMenuItem.Visible = False
        End If
        ' Overwritten two lines below; the combined text is what stays.
        ValToolStripMenuItem.Text = UserName
        ValToolStripMenuItem.Visible = True
        ValToolStripMenuItem.Text = UserName & " : " & AccountType & " - " & Activation



    End Sub
    ''' <summary>
    ''' Kills every process whose name, upper-cased, is either OpenVPN name, so the comparison
    ''' ignores case and covers both the GUI and the core program.
    ''' </summary>
    Private Sub KillOpenVPN()
        Dim MyProcesses As Process() = System.Diagnostics.Process.GetProcesses()
        For i As Integer = 0 To UBound(MyProcesses)
            Try
                If MyProcesses(i).ProcessName.ToUpper = "OPENVPN-GUI" Or MyProcesses(i).ProcessName.ToUpper = "OPENVPN" Then
                    MyProcesses(i).Kill()
                End If
            Catch ex As InvalidOperationException
                ' Mono reads a process's name only when asked: one that has ended since has none.
            Catch ex As System.ComponentModel.Win32Exception
                ' A process of another account may not be stopped from here (see MyApplication).
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Returns True at the first process whose upper-cased name matches the browser's, and False
    ''' when none does.
    ''' </summary>
    Private Function CheckIceWeasel()
        Dim MyProcesses As Process() = System.Diagnostics.Process.GetProcesses()
        Dim i As Integer
        For i = 0 To UBound(MyProcesses)
            Try
                If MyProcesses(i).ProcessName.ToUpper = "ICEWEASEL" Then
                    'Is Opened
                    Return True
                End If
            Catch ex As InvalidOperationException
                ' Ended since the list was taken (see KillOpenVPN).
            End Try
        Next i
        Return False
    End Function
    ''' <summary>
    ''' Starts the bundled browser through the shared MyProcess2, replacing its StartInfo.
    ''' </summary>
    Private Sub LaunchBrowser()
        Dim MyStartInfo As System.Diagnostics.ProcessStartInfo
        MyStartInfo = New System.Diagnostics.ProcessStartInfo
        MyStartInfo.FileName = Application.StartupPath & "\DATA\Lorlevobrowser.exe"
        MyProcess2.StartInfo = MyStartInfo
        MyProcess2.Start()

    End Sub
    ''' <summary>
    ''' Opens a connection-lost page in a new tab, only when the browser is already running. "fr"
    ''' gets the French page, and "" or "en" get the default one. Any other language code leaves
    ''' Arguments empty, so the browser just starts.
    ''' </summary>
    Private Sub ErrorBrowser()
        If CheckIceWeasel() = True Then
            'Is Opened'
            Dim MyUtil As New Utils
            Dim MyStartInfo2 As New System.Diagnostics.ProcessStartInfo
            MyStartInfo2.FileName = Application.StartupPath & "\DATA\Lorlevobrowser.exe"
            Select Case MyUtil.ReadLanguage()
                Case ""
                    MyStartInfo2.Arguments = "-new-tab """ & Application.StartupPath & "\DATA\App\bin\html\lorlevolost.html" & """"
                Case "fr"
                    MyStartInfo2.Arguments = "-new-tab """ & Application.StartupPath & "\DATA\App\bin\html\lorlevolost_fr.html" & """"
                Case "en"
                    MyStartInfo2.Arguments = "-new-tab """ & Application.StartupPath & "\DATA\App\bin\html\lorlevolost.html" & """"
            End Select

            MyProcess2.StartInfo = MyStartInfo2
            MyProcess2.Start()
        End If

    End Sub
    Sub QuitterToolStripMenuItem_Click() Handles QuitterToolStripMenuItem.Click
        ' On Mono, Exit's quit message would end only the loop of a dialog still open: the dialogs
        ' are closed, and Quit comes again once the first, which holds the others, has left its loop.
        Dim dialogs = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToArray()
        If dialogs.Length > 0 Then
            ' The handler re-enters this method when the first dialog's handle is gone; by then
            ' the dialogs list is shorter or empty.
            AddHandler dialogs(0).HandleDestroyed, Sub() QuitterToolStripMenuItem_Click()
            Array.ForEach(dialogs, Sub(f) f.Close())
            Return
        End If
        'Kill Process List (OpenVPN and Browser)
        Try
            ' Errors from Abort are swallowed so that quitting always goes on to kill OpenVPN and
            ' exit.
            CheckThread.Abort()
            LaunchThread.Abort()
            MonitorThread.Abort()
        Catch ex As Exception
        End Try
        If CheckIceWeasel() = True Then
            'Is Opened'
            ErrorBrowser()
        End If
        ' OpenVPN is a separate process and outlives this program unless killed here.
        KillOpenVPN()
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Opens the update page with the shell's default handler for the address.
    ''' </summary>
    Private Sub MiseÀJourToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MiseÀJourToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.lorlevo.example/index.php?option=com_jumi&fileid=7&Itemid=14")
    End Sub
    ''' <summary>
    ''' Same launch as LaunchBrowser, from the menu.
    ''' </summary>
    Sub BrowserToolStripMenuItem_Click() Handles BrowserToolStripMenuItem.Click
        Dim MyStartInfo As System.Diagnostics.ProcessStartInfo
        MyStartInfo = New System.Diagnostics.ProcessStartInfo
        MyStartInfo.FileName = Application.StartupPath & "\DATA\Lorlevobrowser.exe"
        MyProcess2.StartInfo = MyStartInfo
        MyProcess2.Start()
    End Sub
    Private Sub ShowWebAccount(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.lorlevo.example/index.php?option=com_jumi&fileid=5&Itemid=4")
    End Sub
    ' MouseUp, raised on every release as Click is on Windows: Mono stops raising Click after a double-click.
    Private Sub MyNotifyIcon_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyNotifyIcon.MouseUp

        'Reset action button for Panel
        RemoveHandler ValToolStripMenuItem.Click, AddressOf ShowWebAccount
        ' All three handlers are removed before one is added, so each click leaves at most one
        ' attached. Without this, repeated clicks would stack handlers; removing one that is not
        ' attached does nothing.
        RemoveHandler ValToolStripMenuItem.Click, AddressOf CreateAccount
        RemoveHandler ValToolStripMenuItem.Click, AddressOf OpenPanel
        Dim Util As New Utils
        ' No saved account: the item reads as a login entry and clicking it opens the control
        ' panel.
        If Util.CheckAccount() = "" Then
            DémarrerToolStripMenuItem.Visible = False
            LogoutToolStripMenuItem.Visible = False
            ValToolStripMenuItem.ForeColor = Color.Black
            ValToolStripMenuItem.Text = LocRM.GetString("strLoginStrip")
            ValToolStripMenuItem.Image = My.Resources.DrakKeyMini
            RemoveHandler ValToolStripMenuItem.Click, AddressOf ShowWebAccount

            AddHandler ValToolStripMenuItem.Click, AddressOf OpenPanel

            BrowserToolStripMenuItem.Visible = False
            OuvrirChatToolStripMenuItem.Visible = False

        Else
            If IsAccountSync Then
                ' Authentication still running: the item shows the loading text and the start,
                ' browser and chat items stay hidden.
                If LoadingInfos Then
                    ValToolStripMenuItem.Text = LocRM.GetString("strLoading")
                    DémarrerToolStripMenuItem.Visible = False

                    BrowserToolStripMenuItem.Visible = False
                    OuvrirChatToolStripMenuItem.Visible = False
                Else
                    ' Signed in and loaded: everything is shown, the item links to the web account
                    ' and shows the live status.
                    DémarrerToolStripMenuItem.Visible = True
                    LogoutToolStripMenuItem.Visible = True
                    BrowserToolStripMenuItem.Visible = True
                    OuvrirChatToolStripMenuItem.Visible = True
                    RemoveHandler ValToolStripMenuItem.Click, AddressOf OpenPanel
                    AddHandler ValToolStripMenuItem.Click, AddressOf ShowWebAccount
                    ShowAccountStatus()
                End If
            Else
                ' A saved account that is not synced: clicking the item opens account creation
                ' instead.
                BrowserToolStripMenuItem.Visible = False
                DémarrerToolStripMenuItem.Visible = False

                OuvrirChatToolStripMenuItem.Visible = False
                LogoutToolStripMenuItem.Visible = False
                ValToolStripMenuItem.ForeColor = Color.Black
                ValToolStripMenuItem.Text = LocRM.GetString("strLoginStrip")
                ValToolStripMenuItem.Image = My.Resources.DrakKeyMini
                RemoveHandler ValToolStripMenuItem.Click, AddressOf ShowWebAccount
                AddHandler ValToolStripMenuItem.Click, AddressOf CreateAccount


            End If

        End If
        ' Thread state overrides the visibility set above. If either thread is alive, the browser
        ' and chat items show and Start reads as Stop, even for an unsynced account.
        If LaunchThread.IsAlive Then
            BrowserToolStripMenuItem.Visible = True
            OuvrirChatToolStripMenuItem.Visible = True
            DémarrerToolStripMenuItem.Text = LocRM.GetString("strStopLorlevo")
            DémarrerToolStripMenuItem.Image = My.Resources.DrakStopMini
        Else
            If MonitorThread.IsAlive Then
                BrowserToolStripMenuItem.Visible = True
                OuvrirChatToolStripMenuItem.Visible = True
                DémarrerToolStripMenuItem.Text = LocRM.GetString("strStopLorlevo")
                DémarrerToolStripMenuItem.Image = My.Resources.DrakStopMini
            Else
                BrowserToolStripMenuItem.Visible = False
                OuvrirChatToolStripMenuItem.Visible = False
                DémarrerToolStripMenuItem.Text = LocRM.GetString("strStartLorlevo")
                DémarrerToolStripMenuItem.Image = My.Resources.DrakStartMini
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the tunnel. If either worker thread is alive, both are aborted, OpenVPN is killed
    ''' and the lost page is shown. Otherwise an inactive account gets the outdated message, and an
    ''' active one starts a fresh LaunchThread.
    ''' </summary>
    Public Sub demarrerSUB()
        Dim MyUtils As New Utils
        If LaunchThread.IsAlive Then
            ' The abort raises ThreadAbortException inside LaunchLorlevo, whose Catch hides it and
            ' whose Finally clears isLoading and deletes the node file.
            LaunchThread.Abort()
            MonitorThread.Abort()
            KillOpenVPN()
            ErrorBrowser()

            MyNotifyIcon.Icon = My.Resources.LorlevoStopIcon
            Return
        End If

        If MonitorThread.IsAlive Then
            LaunchThread.Abort()
            MonitorThread.Abort()
            KillOpenVPN()
            ErrorBrowser()

            MyNotifyIcon.Icon = My.Resources.LorlevoStopIcon
            Return
        End If

        If MyUtils.ReadAccountStatus.activated = False Then
            Dim AccountType As String = ""
            ' Status "1" is labelled Trial and disables the chat item; any other status is
            ' labelled Paid and enables it.
            If MyUtils.ReadAccountStatus.status = "1" Then
                AccountType = "Trial"
                OuvrirChatToolStripMenuItem.Enabled = False
            Else
                AccountType = "Paid"
                OuvrirChatToolStripMenuItem.Enabled = True
            End If
            MsgBox("Your " + AccountType + " Version of Lorlevo is outdated")
            Return
        End If


        ' A new Thread each time, since the earlier one has already run.
        LaunchThread = New Threading.Thread(AddressOf LaunchLorlevo)
        LaunchThread.Start()
    End Sub

    Public Sub DémarrerToolStripMenuItem_Click_1() Handles DémarrerToolStripMenuItem.Click
        demarrerSUB()


    End Sub

    Private Sub AboutLorlevoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutLorlevoToolStripMenuItem.Click
        ' "NODATA" is shown as a localized could-not-read message; any other value, including ""
        ' when no check ran, is shown as is.
        If ServerVersion = "NODATA" Then
            AboutForm.ServerVersion = LocRM.GetString("strUnableGetVersion")
        Else
            AboutForm.ServerVersion = ServerVersion
        End If

        AboutForm.Show()

    End Sub

    ''' <summary>
    ''' Stops the tunnel and forgets the account. It clears the drakkard complete-flag so the next
    ''' sign-in fetches drakkards again, deletes the saved credentials and aborts both worker
    ''' threads, then shows the login panel.
    ''' </summary>
    Public Sub LogoutToolStripMenuItem_Click() Handles LogoutToolStripMenuItem.Click
        KillOpenVPN()
        ErrorBrowser()
        Dim MyUtils As New Utils
        MyUtils.SaveDrakkardComplete(False)
        DrakkStarted = False
        IsAccountSync = False
        MyUtils.DeleteAccountInfos()
        MyNotifyIcon.Icon = My.Resources.LorlevoStopIcon
        LaunchThread.Abort()
        MonitorThread.Abort()
        ControlPanel.Show()
    End Sub

    Private Sub GeneralToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GlobalToolStripMenuItem.Click
        Settings.Show()
    End Sub

    Private Sub ProxyToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProxyToolStripMenuItem.Click
        ProxyDialog.Show()
    End Sub

    Private Sub LorlevoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LorlevoToolStripMenuItem.Click
        Process.Start("http://www.lorlevo.example")
    End Sub

    ''' <summary>
    ''' Hovering shows the go-to-site text, and leaving restores the plain label.
    ''' </summary>
    Private Sub LorlevoToolStripMenuItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LorlevoToolStripMenuItem.MouseEnter
        LorlevoToolStripMenuItem.ForeColor = Color.Black
        LorlevoToolStripMenuItem.Text = LocRM.GetString("strGoToDrak")
    End Sub

    Private Sub LorlevoToolStripMenuItem_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LorlevoToolStripMenuItem.MouseLeave
        LorlevoToolStripMenuItem.ForeColor = Color.White
        LorlevoToolStripMenuItem.Text = "Lorlevo"
    End Sub

    Private Sub RecoveryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RecoveryToolStripMenuItem.Click
        ' A synced account gets RecoverySave, and any other state gets Recovery.
        If IsAccountSync Then
            RecoverySave.Show()
        Else
            Recovery.Show()
        End If

    End Sub

    Private Sub ControlPanelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ControlPanelToolStripMenuItem.Click
        ' The panel is not opened while LaunchLorlevo is running.
        If Not isLoading Then
            ControlPanel.Show()
        End If

    End Sub

    ''' <summary>
    ''' Closes and disposes the default ControlPanel instance before showing it, so VB recreates the
    ''' default form and a fresh panel opens.
    ''' </summary>
    Private Sub MyNotifyIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyNotifyIcon.DoubleClick
        If Not isLoading Then
            ControlPanel.Close()
            ControlPanel.Dispose()
            ControlPanel.Show()
        End If
    End Sub
    Sub OpenPanel(ByVal sender As Object, ByVal e As System.EventArgs)
        ControlPanel.Show()
    End Sub

    ''' <summary>
    ''' Starts the bundled chat program through the shared MyProcess2.
    ''' </summary>
    Public Sub OuvrirChatToolStripMenuItem_Click() Handles OuvrirChatToolStripMenuItem.Click
        Dim MyStartInfo As System.Diagnostics.ProcessStartInfo
        MyStartInfo = New System.Diagnostics.ProcessStartInfo
        MyStartInfo.FileName = Application.StartupPath & "\DATA\App\Miranda\MirandaPortable.exe"
        MyProcess2.StartInfo = MyStartInfo
        MyProcess2.Start()

    End Sub


End Class
