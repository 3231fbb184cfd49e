''' <summary>
''' Lets the user choose the interface language: English is listed first and preselected, French
''' second, and the button saves index 0 as "en" or 1 as "fr" before restarting the application so
''' the choice takes effect.
''' </summary>
Public Class SelectDefaultLang

    Private Sub SelectDefaultLang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ComboBox1.Items.Add("English")
        ComboBox1.Items.Add("French")
        ComboBox1.SelectedIndex = 0

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Sauvegarde de la langue choisie

        Dim MyUtils As Utils = New Utils()

        Select Case ComboBox1.SelectedIndex
            Case 0 : MyUtils.SaveLanguage("en")
            Case 1 : MyUtils.SaveLanguage("fr")
        End Select

        'Redémarrage du Programme
        Application.Restart()

    End Sub


End Class
