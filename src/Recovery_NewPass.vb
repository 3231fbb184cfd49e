''' <summary>
''' Lets a user set a new password after account recovery. The constructor picks the UI culture from
''' the saved language before it builds the controls. The validate button checks the entry and
''' passes it, with username, to RecoveryHelper.UpdatePassword.
''' </summary>
Public Class Recovery_NewPass
    Private LocRM As New System.Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)
    ''' <summary>
    ''' Set by the recovery windows to the user name that the daemon gave for the recovery file.
    ''' </summary>
    Public username As String = ""

    Sub New()
        MyBase.New()
        Dim frmLang As String
        Dim util As New Utils
        frmLang = util.ReadLanguage()

        ' The culture is set before InitializeComponent so the form's localized resources load in
        ' that language. No saved language falls back to English.
        If frmLang = "" Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            InitializeComponent()
        Else
            ' A saved code other than fr or en matches no case and leaves the thread's current UI
            ' culture unchanged.
            Select Case frmLang
                Case "fr"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                Case "en"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            End Select
            InitializeComponent()
        End If
    End Sub

    Private Sub btnValid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValid.Click
        ' The same rule as CreateTrial.ValidatePass: at least 6 characters, letters and digits only.
        If txtPass.Text.Length < 6 Or txtPass.Text Like "*[!A-Za-z0-9]*" Then
            MsgBox(LocRM.GetString("strPassRequires"))
        ElseIf txtPass.Text <> txtPassVerif.Text Then
            MsgBox(LocRM.GetString("strWrongPassValid"))
        Else
            Dim rec As New RecoveryHelper
            ' Only the reply "1" counts as success and closes the form. Any other reply leaves the
            ' form open for another try.
            If rec.UpdatePassword(username, txtPass.Text) = "1" Then
                MsgBox(LocRM.GetString("strPassOk"))
                Me.Close()
            Else
                MsgBox(LocRM.GetString("strWrongPassError"))
            End If
        End If
    End Sub
End Class
