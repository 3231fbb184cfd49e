' Lets the user choose how the client reaches the network and saves that choice through Utils. On
' load it reads a mode code (1, 2 or 3) and the saved proxy address, port and auth flag, then sets
' the radios and fields to match. OK writes the mode and proxy values back, and the custom-proxy
' radio decides whether the proxy fields can be edited.
Imports Lorlevo.Utils

Public Class ProxyDialog

    ''' <summary>
    ''' Looks up localized messages in the WinFormStrings resources of the assembly holding Main,
    ''' using the thread's UI culture set in the constructor.
    ''' </summary>
    Private LocRM As New System.Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)
    ''' <summary>
    ''' The UI culture is set before InitializeComponent so the designer's localized resources load
    ''' in that language. An empty saved language falls back to en-US, and any value other than "fr"
    ''' or "en" leaves the current culture unchanged.
    ''' </summary>
    Sub New()
        MyBase.New()
        Dim frmLang As String
        Dim util As New Utils
        frmLang = util.ReadLanguage()

        If frmLang = "" Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            InitializeComponent()
        Else
            Select Case frmLang
                Case "fr"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                Case "en"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            End Select
            InitializeComponent()
        End If
    End Sub


#Region "ProxyEvents"


    ''' <summary>
    ''' Maps the selected radio to a mode: 1 for radioUseDefault, 3 for the custom proxy and 2 for
    ''' RadioButton1. Modes 1 and 2 store an empty address and port with auth off, so only mode 3
    ''' keeps proxy values.
    ''' </summary>
    Private Sub BtnValidProxyForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnValidProxyForm.Click
        Dim conf As New Utils
        If Me.radioUseDefault.Checked = True Then
            conf.SaveProxy("", "", False)
            conf.SaveLorlevoClientProxyConf(1)

        ElseIf Me.radioUseCustomProxy.Checked = True Then
            If Me.CheckProxyNeedAuth.Checked = True Then
                conf.SaveProxy(txtProxyAdress.Text, txtProxyPort.Text, True)
            Else
                conf.SaveProxy(txtProxyAdress.Text, txtProxyPort.Text, False)
            End If
            conf.SaveLorlevoClientProxyConf(3)
        ElseIf RadioButton1.Checked = True Then
            conf.SaveLorlevoClientProxyConf(2)
            conf.SaveProxy("", "", False)
        End If
        Me.Close()
    End Sub


    Private Sub ProxyDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim prxconf As Utils.ProxyConf
        Dim drakconf As Integer
        Dim cnf As New Utils
        Dim value As String
        prxconf = cnf.ReadProxyConfProxy
        value = cnf.ReadLorlevoClientConf

        ' The stored mode arrives as text. A number outside 1 to 3 matches no branch and leaves
        ' the designer's control states.
        drakconf = CInt(value)

        If drakconf = 1 Then
            Me.radioUseCustomProxy.Checked = False
            Me.txtProxyAdress.Enabled = False
            Me.txtProxyPort.Enabled = False
            Me.CheckProxyNeedAuth.Enabled = False
            Me.radioUseDefault.Checked = True
            Me.Label1.Enabled = False
            Me.Label2.Enabled = False
        ElseIf drakconf = 2 Then
            Me.radioUseCustomProxy.Checked = False
            Me.txtProxyAdress.Enabled = False
            Me.txtProxyPort.Enabled = False
            Me.CheckProxyNeedAuth.Enabled = False
            Me.RadioButton1.Checked = True
            Me.Label1.Enabled = False
            Me.Label2.Enabled = False
        ElseIf drakconf = 3 Then
            Me.radioUseCustomProxy.Checked = True
            Me.txtProxyAdress.Enabled = True
            Me.txtProxyPort.Enabled = True
            Me.CheckProxyNeedAuth.Enabled = True
            Me.radioUseDefault.Checked = False
            ' Only mode 3 restores the saved address, port and auth flag. Setting Checked on the
            ' radios also raises radioUseCustomProxy_CheckedChanged.
            Me.txtProxyAdress.Text = prxconf.ProxyAdress
            Me.txtProxyPort.Text = prxconf.ProxyPort
            Me.CheckProxyNeedAuth.Checked = prxconf.NeedAuth
        End If
        Me.BtnValidProxyForm.Focus()
    End Sub

    ''' <summary>
    ''' Checking the box shows the strNotSupp warning and unchecks it at once. That raises this
    ''' handler again with Checked False, which does nothing.
    ''' </summary>
    Private Sub CheckProxyNeedAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckProxyNeedAuth.CheckedChanged
        If CheckProxyNeedAuth.Checked = True Then
            MsgBox(LocRM.GetString("strNotSupp"), MsgBoxStyle.Exclamation)
            CheckProxyNeedAuth.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the address, port, auth box and their labels only while the custom-proxy radio is
    ''' selected.
    ''' </summary>
    Private Sub radioUseCustomProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioUseCustomProxy.CheckedChanged
        If radioUseCustomProxy.Checked Then
            CheckProxyNeedAuth.Enabled = True
            txtProxyAdress.Enabled = True
            txtProxyPort.Enabled = True
            Me.Label1.Enabled = True
            Me.Label2.Enabled = True
        Else
            CheckProxyNeedAuth.Enabled = False
            txtProxyAdress.Enabled = False
            txtProxyPort.Enabled = False
            Me.Label1.Enabled = False
            Me.Label2.Enabled = False
        End If

    End Sub
#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Drops any key that is neither a digit nor a control character, so Backspace still works.
    ''' </summary>
    Private Sub txtProxyPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProxyPort.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
End Class
