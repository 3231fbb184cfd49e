Imports System.ComponentModel
Imports System.Resources

''' <summary>
''' Form shown after an account is created. It displays the new credentials, lets the user save a
''' recovery file, and hands control back to Main when the user continues.
''' </summary>
Public Class AccountCheckout
    ''' <summary>
    ''' CreateAndCheckout sets these on the default instance before Show, and the Load handler reads
    ''' them, so values assigned after Load has run are not displayed.
    ''' </summary>
    Public username As String = ""
    Public password As String = ""
    
    Dim path As String = ""

    ''' <summary>
    ''' The UI culture must be set before InitializeComponent, because localized form resources are
    ''' read from CurrentUICulture at that point. An empty saved value falls back to en-US.
    ''' </summary>
    Public Sub New()
        'Gestion du culturel
        Dim savedLanguage As String
        Dim util As New Utils()
        savedLanguage = util.ReadLanguage()

        If savedLanguage = "" Then

            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            InitializeComponent()
        Else

            ' "fr" selects fr-FR and "en" selects en-US. Any other saved value matches no Case, so
            ' the thread keeps the culture it already had.
            Select Case savedLanguage

                Case "fr"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                Case "en"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            End Select
            InitializeComponent()
        End If
    End Sub

    ''' <summary>
    ''' The steps that CreateTrial and CreatePaid share once their own field rules passed: the
    ''' confirmation, the client's right to create, the name check and the creation. On success
    ''' the creating form and the Control Panel close, the new user is logged in and this window
    ''' shows the account.
    ''' </summary>
    Public Shared Sub CreateAndCheckout(ByVal creator As Form, ByVal user As String, ByVal pass As String, ByVal passVerif As String, ByVal lblFeedback As Label, ByVal errorPicture As PictureBox)
        Dim LocRM As New ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)
        Dim MyAccountHelper As New AccountHelper
        ' The error icon starts visible and is hidden only once both preconditions pass, so the
        ' two early failure branches need not set it.
        errorPicture.Visible = True
        If pass <> passVerif Then
            lblFeedback.Text = LocRM.GetString("strWrongPassValid")
        ElseIf New ClientHelper().AllowedToCreateAccount() = False Then
            lblFeedback.Text = LocRM.GetString("strNotAllowedToCreateAcc")
        Else
            errorPicture.Visible = False
            lblFeedback.Text = LocRM.GetString("strCheckingUsername")
            ' Refresh repaints the label now; the checks below run on the UI thread and would
            ' otherwise keep the status text from showing until they finish.
            lblFeedback.Refresh()
            ' Only the exact string "no" stops here. CheckUsername answers "yes" when the server
            ' cannot be reached, so creation is still attempted in that case.
            If MyAccountHelper.CheckUsername(user) = "no" Then
                lblFeedback.Text = LocRM.GetString("strUsernameNotAvailable")
                errorPicture.Visible = True
                Return
            End If
            lblFeedback.Text = LocRM.GetString("strCreatingAccount")
            lblFeedback.Refresh()
            ' CreateAccount returns the server's first reply field, and anything other than "yes"
            ' counts as failure.
            If MyAccountHelper.CreateAccount(user, pass) = "yes" Then
                creator.Close()
                My.Forms.ControlPanel.Close()
                My.Forms.Main.StartAuthentication(user, pass)
                ' The credentials are copied onto the default AccountCheckout instance before Show
                ' so that its Load handler can put them in the labels.
                My.Forms.AccountCheckout.username = user
                My.Forms.AccountCheckout.password = pass
                My.Forms.AccountCheckout.Show()
            Else
                lblFeedback.Text = LocRM.GetString("strAccountFailed")
                errorPicture.Visible = True
            End If
        End If
    End Sub

    Private Sub AccountCheckout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUsername.Text = username
        lblPass.Text = password
        ' The default file name is built from the username: "bob" gives Lorlevo_Recovery_bob.drak.
        SaveFileDialog1.FileName = "Lorlevo_Recovery_" + username + ".drak"
        SaveFileDialog1.DefaultExt = ".drak"
        SaveFileDialog1.Filter = "Fichiers Lorlevo (*.drak)|*.drak|Tous les fichiers (*.*)|*.*"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        ' The launch thread starts only when the window is closed through Button1; Button3 closes
        ' it without starting anything.
        My.Forms.Main.StartLorlevoLaunchThread()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveFileDialog1.ShowDialog()
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        ' FileOk fires only when the dialog is confirmed, so path is normally non-empty here.
        path = SaveFileDialog1.FileName
        If Not path = "" Then
            Dim recov As New RecoveryHelper
            recov.CreateDrakFile(path)
            MsgBox("Successfully saved !")
        Else
            MsgBox("You have to specify a valid place")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
