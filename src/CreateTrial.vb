''' <summary>
''' Checks trial sign-up input on a form and, when it passes, hands the username, the password and
''' its repeat to AccountCheckout.CreateAndCheckout, together with the feedback label and picture
''' box. Both text boxes are checked on their Validating events and again by the create button.
''' ValidateTxt and ValidatePass each set or clear an ErrorProvider message, which is read from the
''' form-strings resources through LocRM.
''' </summary>
Public Class CreateTrial
    Dim LocRM As New System.Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)

    Private Sub txtUsername_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUsername.Validating
        ValidateTxt(CType(sender, System.Windows.Forms.TextBox))
    End Sub
    Private Function ValidateTxt(ByVal text_box As System.Windows.Forms.TextBox)
        ' checkAlphaNumeric gives False, which compares equal to 0 here, for any character outside
        ' A–Z, a–z and 0–9. So "ab12" passes, while "ab_12" (bad character) and "abc" (too short)
        ' both show the hint.
        If checkAlphaNumeric(text_box.Text) = 0 Or text_box.Text.Length < 4 Then
            ErrorProvider1.SetError(text_box, LocRM.GetString("strUsernameRequires"))
            Return False
        Else
            ' An empty message removes the error icon left by an earlier failure.
            ErrorProvider1.SetError(text_box, "")
            Return True
        End If
    End Function
    Function checkAlphaNumeric(ByVal strInputText As String) As Boolean
        Dim i As Integer
        Dim strCurrentChar As String
        ' Mid is 1-based. The first failing character exits with False, and an empty string skips
        ' the loop and returns the default False.
        For i = 1 To Len(strInputText)
            strCurrentChar = Mid(strInputText, i, 1)
            If strCurrentChar Like "[A-Z]" Or _
            strCurrentChar Like "[a-z]" Or _
            strCurrentChar Like "#" Then
                checkAlphaNumeric = True
            Else
                checkAlphaNumeric = False
                Exit Function
            End If
        Next
    End Function
    Private Sub txtPass_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPass.Validating
        ValidatePass(CType(sender, System.Windows.Forms.TextBox))
    End Sub
    Public Function ValidatePass(ByVal text_box As System.Windows.Forms.TextBox)
        If checkAlphaNumeric(text_box.Text) = 0 Or text_box.Text.Length < 6 Then
            ErrorProvider1.SetError(text_box, LocRM.GetString("strPassRequires"))
            Return False
        Else
            ErrorProvider1.SetError(text_box, "")
            Return True
        End If
    End Function
    Private Sub CreateTrial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox3.Visible = False
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnCreateacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateacc.Click
        ' Both rules run, so both fields show their hint at once; nothing is sent while one fails.
        If ValidateTxt(txtUsername) And ValidatePass(txtPass) Then
            AccountCheckout.CreateAndCheckout(Me, txtUsername.Text, txtPass.Text, txtPassVerif.Text, lblFeedback, PictureBox3)
        End If
    End Sub

End Class
