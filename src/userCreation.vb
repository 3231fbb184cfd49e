' Collects a user's login details or sends them to the trial form, with its display language set
' from the saved preference before its controls are built. Pressing next passes the username and
' password fields to Main.StartAuthentication and closes the form. The trial button opens
' CreateTrial instead.
Imports System.Resources
Imports System.Globalization
Imports System.Threading

Public Class userCreation
    Public Sub New()
        Dim lang As String
        Dim util As New Utils
        lang = util.ReadLanguage
        ' The culture must be set before InitializeComponent so localized control text loads in
        ' that language. An empty setting means en-US, and a value other than fr or en leaves the
        ' thread's current culture as it is.
        If lang = "" Then
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
            InitializeComponent()
        Else
            Select Case lang
                Case "fr"
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("fr-Fr")
                Case "en"
                    Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
            End Select
            InitializeComponent()
        End If
    End Sub
    Dim LocRM As New System.Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)
    Dim resp As String
    Dim loadingInfos As Boolean
    Dim CreaSuccess As Boolean = False

    Private Sub cancelWiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelWiz.Click
        Me.Close()
    End Sub

    Private Sub userCreation_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub userCreation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Main.ClientAuthorized Then


        End If

    End Sub

    Private Sub nextBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nextBtn.Click

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The form stays hidden while authentication runs and is closed once StartAuthentication
        ' returns.
        Me.Hide()

        Main.StartAuthentication(txtUsernameOk.Text, txtPassOk.Text)
        Me.Close()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Leaving the first tab makes Enter press nextBtn and clears stale error marks.
        If TabControl1.SelectedIndex <> 0 Then
            Me.AcceptButton = Me.nextBtn
            ErrorProvider1.Clear()
            ErrorProvider2.Clear()
            txtUsernameOk.Focus()


        End If
    End Sub

    Private Sub btnTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrial.Click
        CreateTrial.Show()
        Me.Close()

    End Sub


End Class
