' Runs the main settings and account window. The constructor sets the thread's UI culture from the
' saved language before building the controls, and the Load handler then fills each tab from the
' Utils readers, the shared Main form's thread state and the resource strings. The save handlers
' write the same settings back through Utils, and one of them restarts the application so that the
' constructor applies a new language. Account recovery copies a chosen file to a fixed path, reads
' it on a worker thread that sets the shared resp field, and polls that field on the UI thread.
' Other buttons hand control to Main or to other forms and then hide or close this one.
Imports System.Globalization
Imports System.ComponentModel
Imports System.Resources
Public Class ControlPanel
    ''' <summary>
    ''' Shared Utils instance used by the Load handler for every read; the save handlers create
    ''' their own.
    ''' </summary>
    Dim MyUtils As New Utils
    Dim test As Boolean = False
    Dim Status As Integer = 0
    Public ServerVersion As String = ""
    ''' <summary>
    ''' Reply of the recovery worker thread, written by startRecovery and polled by btnSend_Click.
    ''' Empty means no reply yet, and "NODATA" means the lookup found nothing.
    ''' </summary>
    Dim resp As String = ""
    ''' <summary>
    ''' Loop flag of the polling in btnSend_Click, cleared when a reply arrives or the wait runs
    ''' out.
    ''' </summary>
    Dim LoadingInfos As Boolean
    ''' <summary>
    ''' Read once when the form is built, because field initializers run before the constructor
    ''' body. It is used for the recovery file's default name and for the purchase page query.
    ''' </summary>
    Dim username As String = MyUtils.ReadAccountInfos.username
    Dim password As String = ""
    ''' <summary>
    ''' Last path confirmed in the save dialog.
    ''' </summary>
    Dim path As String = ""
    ''' <summary>
    ''' Looks up each string by the thread's CurrentUICulture at every GetString call, so the
    ''' culture set in the constructor decides the language of every message. A key missing from the
    ''' resources gives Nothing.
    ''' </summary>
    Dim LocRM As New System.Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)
    ''' <summary>
    ''' The culture must be set before InitializeComponent, because the designer code loads
    ''' localized control resources with the current UI culture.
    ''' </summary>
    Public Sub New()
        Dim mylang As String
        Dim MyU As Utils
        MyU = New Utils
        mylang = MyU.ReadLanguage
        If mylang = "" Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            InitializeComponent()
        Else
            ' "en" and an empty setting both give en-US, and "fr" gives fr-FR. Any other value
            ' leaves the thread's culture as it was.
            Select Case mylang
                Case "fr"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                Case "en"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            End Select
            InitializeComponent()
        End If

    End Sub
    Private Sub ControlPanel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub
    Private Sub ControlPanel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    ''' <summary>
    ''' Fills the tabs in a fixed order: account pages, tab visibility, connection state, saved
    ''' options, proxy mode, versions, disclaimer, identifier and recovery dialog. Main is used
    ''' through its default instance, so its LaunchThread and MonitorThread must not be Nothing when
    ''' this form loads.
    ''' </summary>
    Private Sub ControlPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The trial button is offered only to an authorized client; otherwise a label is shown in
        ' its place.
        If Main.ClientAuthorized = True Then
            trialBtn.Enabled = True
            lblNoNewTrial.Visible = False
        Else
            trialBtn.Enabled = False
            lblNoNewTrial.Visible = True
        End If

        lblLang.Enabled = True
        lblred.Enabled = True


        'On vérifie si le compte est connecté
        If MyUtils.CheckAccount = "" Then
            TabPage1.Dispose()
            TabPage3.Dispose()
            TabPage4.Show()
            TabPage6.Show()
            TabPage7.Dispose()
        Else
            'ici on vas changer les infos de la page Account

            lblUsername.Text = StrConv(MyUtils.ReadAccountInfos.username, VbStrConv.ProperCase)

            'On verifie le type de compte utilisé pour indiquer "paid" ou "trial"
            Dim typeAccount As String = ""
            ' Status "1" marks a trial account: its type text comes from strTrial, MirandaBtn is
            ' disabled and the buy button is shown. Any other value counts as paid.
            If MyUtils.ReadAccountStatus.status = "1" Then
                typeAccount = LocRM.GetString("strTrial")
                'le user est sous trial
                MirandaBtn.Enabled = False
                BtnBuyHome.Visible = True
            Else
                typeAccount = LocRM.GetString("strPaid")
                'le user est deja sous premium
                MirandaBtn.Enabled = True
                BtnBuyHome.Visible = False
            End If
            'affichage du status activated du compte
            If MyUtils.ReadAccountStatus.activated = "1" Then
                lblExpDateAcc.Text = LocRM.GetString("strActive")
                lblExpDateAcc.ForeColor = Color.Green
                lblAccAccountStatus.Text = LocRM.GetString("strActive")
                lblAccAccountStatus.ForeColor = Color.Green
            Else
                lblExpDateAcc.Text = LocRM.GetString("strNotActive")
                lblExpDateAcc.ForeColor = Color.Red
                lblAccAccountStatus.Text = LocRM.GetString("strNotActive")
                lblAccAccountStatus.ForeColor = Color.Red
            End If
            'description du compte sur la page My Account
            lblAccUsername.Text = StrConv(MyUtils.ReadAccountInfos.username, VbStrConv.ProperCase)
            ' The creation and expiry dates are shown exactly as the strings returned, with no
            ' formatting.
            lblAccCreationDate.Text = MyUtils.ReadAccountStatus.creaDate
            lblAccExpDate.Text = MyUtils.ReadAccountStatus.expDate
            lblAccAccountType.Text = typeAccount
            lblAccType.Text = typeAccount
            'on masque les pages pour se connecter et pour créer un compte
            TabPage4.Dispose()
            TabPage7.Show()
            TabPage1.Show()
            TabPage3.Show()
            TabPage6.Dispose()
        End If
        ' Mono draws a shown page even when its tab is not selected, over the selected one: the
        ' other pages are hidden again, as the tab control then keeps them.
        For Each page As TabPage In TabControl1.TabPages
            If page IsNot TabControl1.SelectedTab Then page.Hide()
        Next
        'verifie si le compte user est trial pour afficher le boutton de miranda securisé
        If MyUtils.ReadAccountStatus.status = "1" Then
            'c'est un acc trial
            MirandaBtn.Enabled = False
        Else
            MirandaBtn.Enabled = True
        End If
        'on verifie si on arrive a se connecter au server
        If MyUtils.CheckConnect = True Then
            lblInternetStatus.Text = "Ok"
            lblInternetStatus.ForeColor = Color.Green
        Else
            lblInternetStatus.Text = LocRM.GetString("strError")
            lblInternetStatus.ForeColor = Color.Red
        End If

        'On verifie si le client se connecte ou non
        If Main.LaunchThread.IsAlive Then 'Si launchthread est demarre alors
            PictureBox1.Image = Nothing
            btnLaunch.ForeColor = Color.Red
            openBrowserBtn.Visible = True

            MirandaBtn.Visible = True
            lblVPnConn.Text = LocRM.GetString("strConnecting") & " ..."
            lblVPnConn.ForeColor = Color.Orange
            lblSecured.Text = LocRM.GetString("strWaitingConnec")
            lblSecured.ForeColor = Color.Orange
            lblMainStatus.Text = LocRM.GetString("strWaitingConnec")
            lblMainStatus.ForeColor = Color.Orange
            btnLaunch.Text = LocRM.GetString("strStopLorlevo")
            btnLaunch.Image = My.Resources.DrakStopMini
        ElseIf Main.MonitorThread.IsAlive Then 'Et si monitorThread l'est aussi = connexion etablie
            PictureBox1.Image = My.Resources.DrakOKNormal
            btnLaunch.ForeColor = Color.Red
            openBrowserBtn.Visible = True
            MirandaBtn.Visible = True
            lblVPnConn.Text = LocRM.GetString("strEstablished")
            lblVPnConn.ForeColor = Color.Green
            lblSecured.Text = "Ok"
            lblSecured.ForeColor = Color.Green
            lblMainStatus.Text = LocRM.GetString("strReadyUse")
            lblMainStatus.ForeColor = Color.Green
            btnLaunch.Visible = True
            btnLaunch.Text = LocRM.GetString("strStopLorlevo")
            btnLaunch.Image = My.Resources.DrakStopMini
        Else 'Sinon connexion inactive
            PictureBox1.Image = My.Resources.DrakNoReadyNormal
            btnLaunch.ForeColor = Color.Green
            openBrowserBtn.Visible = False
            MirandaBtn.Visible = False
            lblVPnConn.Text = LocRM.GetString("strNotEstablished")
            lblVPnConn.ForeColor = Color.Red
            lblSecured.Text = "No"
            lblSecured.ForeColor = Color.Red
            lblMainStatus.Text = LocRM.GetString("strOffline")
            lblMainStatus.ForeColor = Color.Red
            btnLaunch.Text = LocRM.GetString("strStartLorlevo")
            btnLaunch.Image = My.Resources.DrakStartMini
        End If

        If MyUtils.ReadAutoCheckUpdate = True Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        If MyUtils.ReadAutoConnect = True Then
            CheckAutoConnect.Checked = True
        Else
            CheckAutoConnect.Checked = False
        End If

        ' Items are added in a fixed order, so index 0 is English and index 1 is French. The save
        ' handlers map the index back to "en" or "fr" in the same order.
        LangSelect.Items.Add(LocRM.GetString("strEnglish"))
        LangSelect.Items.Add(LocRM.GetString("strFrench"))
        Dim chosenlang As String

        chosenlang = MyUtils.ReadLanguage
        ' An empty setting selects English, like the constructor's default. A value other than
        ' "fr" or "en" leaves no item selected, and saving then writes no language.
        If chosenlang <> "" Then
            Select Case chosenlang
                Case "fr"
                    LangSelect.SelectedIndex = 1
                Case "en"
                    LangSelect.SelectedIndex = 0
            End Select
        Else
            LangSelect.SelectedIndex = 0
        End If

        Dim Ptcl As Utils.ProxyConf
        Ptcl = MyUtils.ReadProxyConfProxy()
        Dim res As Integer
        ' The stored proxy mode is 1 for the default option, 2 for RadioButton1 and 3 for a custom
        ' proxy, as written by the save handlers. Only mode 3 fills the address, port and
        ' authentication fields from the saved proxy, and any other number leaves the radio
        ' buttons as designed.
        res = CInt(MyUtils.ReadLorlevoClientConf())
        If res = 1 Then
            radioUseCustomProxy.Checked = False
            txtProxyAdress.Enabled = False
            txtProxyPort.Enabled = False
            CheckProxyNeedAuth.Enabled = False
            radioUseDefault.Checked = True
        ElseIf res = 2 Then
            radioUseCustomProxy.Checked = False
            txtProxyAdress.Enabled = False
            txtProxyPort.Enabled = False
            CheckProxyNeedAuth.Enabled = False
            RadioButton1.Checked = True
        ElseIf res = 3 Then
            radioUseCustomProxy.Checked = True
            txtProxyAdress.Enabled = True
            txtProxyPort.Enabled = True
            CheckProxyNeedAuth.Enabled = True
            radioUseDefault.Checked = False
            txtProxyAdress.Text = Ptcl.ProxyAdress
            txtProxyPort.Text = Ptcl.ProxyPort
            ' If the saved NeedAuth is True, setting Checked raises
            ' CheckProxyNeedAuth_CheckedChanged, which shows the not-supported message and
            ' unchecks the box during load.
            CheckProxyNeedAuth.Checked = Ptcl.NeedAuth
        End If

        lblCurrentVersion.Text = LocRM.GetString("strCurrentVersion") & " : " & Application.ProductVersion
        ' The version shown comes from Main.ServerVersion, not from this form's own ServerVersion
        ' field.
        LblServerVersion.Text = LocRM.GetString("strAvailVersion") & " : " & Main.ServerVersion

        ' On Mono a browser is loaded by its first navigation, and one still unloaded when another
        ' window's browser closes never loads: its page is opened now, though its tab is not shown.
        WebBrowser1.Navigate("about:blank")
        WebBrowser1.DocumentText = LocRM.GetString("strDisclaimer")

        Dim MyClientHelper As ClientHelper
        MyClientHelper = New ClientHelper
        ' The identifier text carries a label prefix, and btnCopy_Click copies the whole text,
        ' prefix included.
        UniqueID.Text = "Soft Ref : " & MyClientHelper.GetUniqueIdentifierMD5

        OpenFileDialog1.DefaultExt = "drak"
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Title = LocRM.GetString("strDrkRecov")
        ' The filter comes from resources and is shared with the save dialog set up in
        ' RecoverySave_Load.
        OpenFileDialog1.Filter = LocRM.GetString("strDialogFilter")

        btnBrowse.Focus()
    End Sub
    '' Bouton Save dans l'onglet Settings
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Writes the same settings as btnSaveSettings_Click, then hides the form and restarts the
        ' application so the new language takes effect through the constructor. An exception from
        ' Restart is ignored, which leaves the form hidden.
        Dim myU As New Utils
        If CheckAutoConnect.Checked = True Then
            myU.SaveAutoConnect(True)
        Else
            myU.SaveAutoConnect(False)
        End If

        If CheckBox1.Checked = True Then
            myU.SaveAutoCheckUpdates(True)
        Else
            myU.SaveAutoCheckUpdates(False)
        End If

        Select Case LangSelect.SelectedIndex
            Case 0
                myU.SaveLanguage("en")
            Case 1
                myU.SaveLanguage("fr")
        End Select
        ' The options are tested in the order default, custom, RadioButton1, and the modes are
        ' saved as 1, 3 and 2. If none is checked, nothing about the proxy is saved. Modes 1 and 2
        ' also clear the stored proxy address and port.
        If radioUseDefault.Checked = True Then
            myU.SaveProxy("", "", False)
            myU.SaveLorlevoClientProxyConf(1)
        ElseIf radioUseCustomProxy.Checked = True Then
            If CheckProxyNeedAuth.Checked = True Then
                myU.SaveProxy(txtProxyAdress.Text, txtProxyPort.Text, True)
            Else
                myU.SaveProxy(txtProxyAdress.Text, txtProxyPort.Text, False)
            End If
            myU.SaveLorlevoClientProxyConf(3)
        ElseIf RadioButton1.Checked = True Then
            myU.SaveLorlevoClientProxyConf(2)
            myU.SaveProxy("", "", False)
        End If
        Me.Hide()
        Try
            Application.Restart()
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Authentication is refused: checking the box shows the not-supported message and unchecks it.
    ''' The unchecking raises this handler again, but Checked is then False, so it stops after one
    ''' round.
    ''' </summary>
    Private Sub CheckProxyNeedAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckProxyNeedAuth.CheckedChanged
        If CheckProxyNeedAuth.Checked = True Then
            MsgBox(LocRM.GetString("strNotSupp"), MsgBoxStyle.Exclamation)
            CheckProxyNeedAuth.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The address, port and authentication fields are editable only while the custom option is
    ''' selected.
    ''' </summary>
    Private Sub radioUseCustomProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioUseCustomProxy.CheckedChanged
        If radioUseCustomProxy.Checked = True Then
            CheckProxyNeedAuth.Enabled = True
            txtProxyAdress.Enabled = True
            txtProxyPort.Enabled = True
        Else
            CheckProxyNeedAuth.Enabled = False
            txtProxyAdress.Enabled = False
            txtProxyPort.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rejects any typed character that is neither a digit nor a control key. For example, "8" and
    ''' Backspace get through, but "a" or ":" does not.
    ''' </summary>
    Private Sub txtProxyPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProxyPort.KeyPress

        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Starts a browser executable by its bare name with a fixed page in a new tab. Process.Start
    ''' raises an exception if that executable cannot be found.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim proc As Process
        Dim pi As ProcessStartInfo
        pi = New ProcessStartInfo
        proc = New Process

        pi.FileName = "firefox.exe"
        pi.Arguments = "-new-tab http://www.vpnclient.example/"
        proc.StartInfo = pi
        proc.Start()
    End Sub

    ''' <summary>
    ''' Saves the same settings as Button1_Click without hiding or restarting, so a changed language
    ''' applies only after the next start.
    ''' </summary>
    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        Dim myU As New Utils
        If CheckAutoConnect.Checked = True Then
            myU.SaveAutoConnect(True)
        Else
            myU.SaveAutoConnect(False)
        End If

        If CheckBox1.Checked = True Then
            myU.SaveAutoCheckUpdates(True)
        Else
            myU.SaveAutoCheckUpdates(False)
        End If

        Select Case LangSelect.SelectedIndex
            Case 0
                myU.SaveLanguage("en")

            Case 1
                myU.SaveLanguage("fr")
        End Select

        If radioUseDefault.Checked = True Then
            myU.SaveProxy("", "", False)
            myU.SaveLorlevoClientProxyConf(1)
        ElseIf radioUseCustomProxy.Checked = True Then
            If CheckProxyNeedAuth.Checked = True Then
                myU.SaveProxy(txtProxyAdress.Text, txtProxyPort.Text, True)
            Else
                myU.SaveProxy(txtProxyAdress.Text, txtProxyPort.Text, False)
            End If
            myU.SaveLorlevoClientProxyConf(3)
        ElseIf RadioButton1.Checked = True Then
            myU.SaveLorlevoClientProxyConf(2)
            myU.SaveProxy("", "", False)
        End If
    End Sub

    ''' <summary>
    ''' Hides rather than closes, so the instance and its unsaved control values remain.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Hide()

    End Sub

    Private Sub loginBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loginBtn.Click
        Me.Hide()
        Login.Show()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' FileOk fires only when the user confirms a file. btnSend_Click later reads the path from the
    ''' dialog itself, not from this text box.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        txtFileDiag.Text = OpenFileDialog1.FileName
        btnSend.Focus()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        Dim thr As System.Threading.Thread
        Dim RecoveryHelper As RecoveryHelper
        RecoveryHelper = New RecoveryHelper
        ' A name needs more than five characters. For example, "C:\a.drak" passes, while the empty
        ' name left by a cancelled dialog gives the need-file message.
        If OpenFileDialog1.FileName.Length > 5 Then
            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' The file is copied, with overwriting, to a fixed path under the startup folder,
                ' where ReadRecovery reads it from the worker thread.
                System.IO.File.Copy(OpenFileDialog1.FileName, Application.StartupPath & "\DATA\App\bin\recovery.drak", True) 'bin\recovery.drak
                Dim counter As Integer = 0
                thr = New System.Threading.Thread(AddressOf startRecovery)
                ' An earlier send's reply must not count as this one's.
                resp = ""
                LoadingInfos = True
                thr.Start()
                ' This polls on the UI thread every 500 ms until startRecovery sets resp. The loop
                ' gives up once counter passes 60, which is 62 sleeps, or about 31 s. The form's
                ' messages are handled between sleeps, so it still paints.
                Do While LoadingInfos = True
                    If counter > 60 Then
                        LoadingInfos = False
                    ElseIf resp <> "" Then
                        LoadingInfos = False
                    End If
                    System.Threading.Thread.Sleep(500)
                    Application.DoEvents()
                    counter = counter + 1
                Loop
                ' Any reply other than empty or "NODATA" is taken as the recovered username and
                ' handed to Recovery_NewPass. The temporary copy is deleted only in this case.
                If Not resp = "" And Not resp = "NODATA" Then
                    Recovery_NewPass.username = resp
                    Threading.Thread.Sleep(1000)
                    System.IO.File.Delete(Application.StartupPath & "\DATA\App\bin\recovery.drak")
                    Me.Hide()
                    Recovery_NewPass.Show()
                Else
                    Me.Hide()
                    MsgBox(LocRM.GetString("strUnableToRecovery"))
                End If
                thr.Abort()
            Catch
                MsgBox(LocRM.GetString("strSpecifyValidFile"))
            End Try
        Else
            MsgBox(LocRM.GetString("strSpecifyNeedFile"))
        End If

        ' The cursor is reset on every path, including the failures above.
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Its local resp hides the form's field, so reading the file does not change the reply being
    ''' polled.
    ''' </summary>
    Function ReadRecovery() As String

        Dim resp As String
        Dim RecoveryHelper As RecoveryHelper
        RecoveryHelper = New RecoveryHelper
        resp = RecoveryHelper.ReadDrakFile(Application.StartupPath & "\DATA\App\bin\recovery.drak")
        Return resp
    End Function

    Private Sub txtFileDiag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileDiag.Click
        OpenFileDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Runs on the thread started by btnSend_Click. Its only output is the resp field, which the
    ''' polling loop reads.
    ''' </summary>
    Private Sub startRecovery()
        Dim RecoveryHelper As RecoveryHelper
        RecoveryHelper = New RecoveryHelper
        resp = RecoveryHelper.RecoveryUsername(ReadRecovery())
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveFileDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' The chosen path is kept in the path field. An empty name shows a message instead of writing
    ''' a file.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        path = SaveFileDialog1.FileName
        If path <> "" Then
            Dim RecoveryHelper As RecoveryHelper
            RecoveryHelper = New RecoveryHelper
            RecoveryHelper.CreateDrakFile(path)
            MsgBox(LocRM.GetString("strSaveSuccess"))
        Else
            MsgBox(LocRM.GetString("strSaveValidPlaceSave"))
        End If

    End Sub

    ''' <summary>
    ''' A second handler of the form's Load event. It builds the save dialog's default name from the
    ''' username read when the form was built, for example "Lorlevo_Recovery_bob.drak".
    ''' </summary>
    Private Sub RecoverySave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SaveFileDialog1.FileName = "Lorlevo_Recovery_" & username & ".drak"

        SaveFileDialog1.DefaultExt = ".drak"

        SaveFileDialog1.Filter = LocRM.GetString("strDialogFilter")

        Button2.Focus()
    End Sub

    ''' <summary>
    ''' The button is disabled first so that a second click cannot call demarrerSUB again before the
    ''' form closes.
    ''' </summary>
    Private Sub btnLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaunch.Click
        btnLaunch.Enabled = False
        Main.demarrerSUB()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opening the browser, the Miranda action, quitting and logging out are all delegated to
    ''' handlers on Main, called directly without a sender or arguments.
    ''' </summary>
    Private Sub openBrowserBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openBrowserBtn.Click
        Main.BrowserToolStripMenuItem_Click()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Clipboard.SetText(UniqueID.Text)
    End Sub

    Private Sub btnMoreInfoAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TabPage3.Show()
    End Sub

    ''' <summary>
    ''' The form is closed before Main's logout handler runs.
    ''' </summary>
    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogout.Click
        Me.Close()
        Main.LogoutToolStripMenuItem_Click()
    End Sub

    Private Sub trialBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trialBtn.Click
        Me.Hide()
        CreateTrial.Show()
    End Sub

    Private Sub buyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buyBtn.Click
        Me.Hide()
        CreatePaid.Show()
    End Sub

    Private Sub BtnBuyHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuyHome.Click
        ' Opens the purchase page through the shell's default handler, with the username appended
        ' to the query string, then hides this form.
        Process.Start("http://www.vpnclient.example/index.php?option=com_jumi&fileid=9&Itemid=26&username=" & username)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Waits in three stages, polling every 500 ms: until LaunchThread starts, until it ends, and
    ''' then until MonitorThread ends. It returns only after all three stages have passed.
    ''' </summary>
    Private Sub BGWork_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Do Until Main.LaunchThread.IsAlive = True
            Threading.Thread.Sleep(500)
        Loop
        e.Result = 1
        Do Until Main.LaunchThread.IsAlive = False
            Threading.Thread.Sleep(500)
        Loop
        e.Result = 2
        Do Until Main.MonitorThread.IsAlive = False
            Threading.Thread.Sleep(500)

        Loop

    End Sub

    ''' <summary>
    ''' Progress 1 shows the connecting state and progress 2 the established state, matching the
    ''' first two branches of the Load handler. Progress 2 also re-enables btnLaunch after
    ''' btnLaunch_Click has disabled it.
    ''' </summary>
    Private Sub BGWork_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

        If e.ProgressPercentage = 1 Then
            PictureBox1.Image = Nothing
            btnLaunch.ForeColor = Color.Red
            openBrowserBtn.Visible = True
            lblVPnConn.Text = LocRM.GetString("strConnecting") & " ..."
            lblVPnConn.ForeColor = Color.Orange
            lblSecured.Text = LocRM.GetString("strWaitingConnec")
            lblSecured.ForeColor = Color.Orange
            lblMainStatus.Text = LocRM.GetString("strWaitingConnec")
            lblMainStatus.ForeColor = Color.Orange
            btnLaunch.Text = LocRM.GetString("strStopLorlevo")
            btnLaunch.Image = My.Resources.DrakStopMini

        ElseIf e.ProgressPercentage = 2 Then
            PictureBox1.Image = My.Resources.DrakOKNormal
            btnLaunch.ForeColor = Color.Red

            openBrowserBtn.Visible = True

            lblVPnConn.Text = LocRM.GetString("strEstablished")
            lblVPnConn.ForeColor = Color.Green
            lblSecured.Text = "Ok"
            lblSecured.ForeColor = Color.Green
            lblMainStatus.Text = LocRM.GetString("strReadyUse")
            lblMainStatus.ForeColor = Color.Green
            btnLaunch.Visible = True
            btnLaunch.Enabled = True
            btnLaunch.Text = LocRM.GetString("strStopLorlevo")
            btnLaunch.Image = My.Resources.DrakStopMini
        End If
    End Sub

    ''' <summary>
    ''' Shows the offline state, the same one set by the Load handler's last branch.
    ''' </summary>
    Private Sub BGWork_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        PictureBox1.Image = My.Resources.DrakNoReadyNormal
        btnLaunch.ForeColor = Color.Green

        openBrowserBtn.Visible = False

        lblVPnConn.Text = LocRM.GetString("strNotEstablished")
        lblVPnConn.ForeColor = Color.Red
        lblSecured.Text = "No"
        lblSecured.ForeColor = Color.Red
        lblMainStatus.Text = LocRM.GetString("strOffline")
        lblMainStatus.ForeColor = Color.Red
        btnLaunch.Text = LocRM.GetString("strStartLorlevo")
        btnLaunch.Image = My.Resources.DrakStartMini
    End Sub

    Private Sub MirandaBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MirandaBtn.Click
        Main.OuvrirChatToolStripMenuItem_Click()
    End Sub

    Private Sub btnExitApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitApp.Click
        Main.QuitterToolStripMenuItem_Click()
    End Sub
End Class
