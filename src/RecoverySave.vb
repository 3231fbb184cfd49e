Imports System.Resources

Public Class RecoverySave

    Private LocRM As New ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)
    Dim MyUtils As New Utils()
    ''' <summary>
    ''' Field initializers run before the constructor body, so the username is read once when the
    ''' form is created and later used in the suggested file name.
    ''' </summary>
    Dim username As String = MyUtils.ReadAccountInfos().username
    Dim password As String = ""

    Dim path As String = ""

    ''' <summary>
    ''' The UI culture is set before InitializeComponent so localized form resources load in the
    ''' chosen language; an empty setting falls back to en-US, and an unrecognized code keeps the
    ''' thread's current culture.
    ''' </summary>
    Sub New()
        Dim MyUtils As Utils = New Utils()
        Dim lang As String = MyUtils.ReadLanguage()

        If lang = "" Then
            Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            InitializeComponent()
        Else
            Select Case lang
                Case "fr"
                    Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                Case "en"
                    Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            End Select

            InitializeComponent()
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Raised only after the user confirms a file name; the recovery file is written to that path
    ''' and the success message follows.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        path = SaveFileDialog1.FileName

        If path <> "" Then
            Dim drakbuilder As New RecoveryHelper()
            drakbuilder.CreateDrakFile(path)
            MsgBox(LocRM.GetString("strSaveSuccess"))
        Else
            MsgBox(LocRM.GetString("strSaveValidPlaceSave"))
        End If

    End Sub

    Private Sub RecoverySave_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Suggests Lorlevo_Recovery_ followed by the username, with the .drak extension.
        SaveFileDialog1.FileName = "Lorlevo_Recovery_" & username & ".drak"
        SaveFileDialog1.DefaultExt = ".drak"
        SaveFileDialog1.Filter = LocRM.GetString("strDialogFilter")

        'Focus sur le bouton de sauvegarde
        Button2.Focus()
    End Sub
End Class
