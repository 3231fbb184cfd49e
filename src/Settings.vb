' A settings form that sets the thread's UI culture from the stored language before building its
' controls. On load it fills the controls with the stored auto-update, auto-connect and language
' values. Both save buttons write the same three values back through Utils and close the form.
' Button1 also restarts the application, so the constructor runs again and applies the saved
' language.
Imports System.Reflection
Imports System.Globalization
Imports System.Resources
Imports System.Threading

Public Class Settings

    ''' <summary>
    ''' Strings come from the WinFormStrings resource set in the assembly containing Main and are
    ''' looked up under the current UI culture at each call.
    ''' </summary>
    Dim LocRM As ResourceManager = New ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)
    'Initialize Language Setting
    Sub New()
        'Read Language File
        Dim IniLanguage As String
        Dim RU As New Utils
        IniLanguage = RU.ReadLanguage()
        ' An empty stored language falls back to en-US. The culture must be set before
        ' InitializeComponent so that localized designer resources load in that language.
        If IniLanguage = "" Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")

            InitializeComponent()
        Else
            ' Any other non-empty value matches no case and leaves the thread's existing culture
            ' in place.
            Select Case IniLanguage
                Case "fr"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")

                Case "en"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            End Select

            InitializeComponent()
        End If

    End Sub

    Private Sub Settings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub


    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RU As New Utils

        'Ini Section
        If RU.ReadAutoCheckUpdate = True Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        If RU.ReadAutoConnect = True Then
            CheckAutoConnect.Checked = True
        Else
            CheckAutoConnect.Checked = False
        End If

        ' The item order defines the index mapping used below and in both save handlers: 0 is "en"
        ' and 1 is "fr".
        LangSelect.Items.Add(LocRM.GetString("strEnglish"))
        LangSelect.Items.Add(LocRM.GetString("strFrench"))
        Dim RResult As String
        RResult = RU.ReadLanguage
        ' An unrecognized stored value selects no item, so SelectedIndex stays -1.
        If RResult <> "" Then
            'Reading ini Language File
            Select Case RResult
                Case "fr"
                    LangSelect.SelectedIndex = 1
                Case "en"
                    LangSelect.SelectedIndex = 0
            End Select
        Else
            LangSelect.SelectedIndex = 0
        End If
    End Sub


    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        Dim RU As New Utils
        If CheckAutoConnect.Checked = True Then
            RU.SaveAutoConnect(True)
        Else
            RU.SaveAutoConnect(False)
        End If

        If CheckBox1.Checked = True Then
            RU.SaveAutoCheckUpdates(True)
        Else
            RU.SaveAutoCheckUpdates(False)
        End If

        ' When SelectedIndex is -1, neither case runs and the stored language is left unchanged.
        Select Case LangSelect.SelectedIndex
            Case 0
                RU.SaveLanguage("en")

            Case 1
                RU.SaveLanguage("fr")

        End Select

        ' A saved language is applied only when a form's constructor next runs, not to forms
        ' already open.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim RU As New Utils
        If CheckAutoConnect.Checked = True Then
            RU.SaveAutoConnect(True)
        Else
            RU.SaveAutoConnect(False)
        End If

        If CheckBox1.Checked = True Then
            RU.SaveAutoCheckUpdates(True)
        Else
            RU.SaveAutoCheckUpdates(False)
        End If

        Select Case LangSelect.SelectedIndex
            Case 0
                RU.SaveLanguage("en")

            Case 1
                RU.SaveLanguage("fr")

        End Select

        Me.Close()

        ' If the restart fails, the exception is swallowed, leaving the settings saved and the
        ' form closed.
        Try
            System.Windows.Forms.Application.Restart()
        Catch
        End Try

    End Sub
End Class
