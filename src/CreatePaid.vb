''' <summary>
''' A sign-up form that checks the username and password against an alphanumeric rule with minimum
''' lengths, showing a localized hint beside any failing field through ErrorProvider1. Each check
''' runs when its field loses focus and again on the create button, which hands the fields, feedback
''' label and picture box to AccountCheckout.CreateAndCheckout only when both pass.
''' </summary>
Public Class CreatePaid

    ''' <summary>
    ''' Hint texts are looked up by key in the Lorlevo.WinFormStrings resources of Main's assembly.
    ''' </summary>
    Dim LocRM As System.Resources.ResourceManager = New System.Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)

    Private Sub txtUsername_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUsername.Validating
        Call ValidateTxt(sender)
    End Sub

    Private Function ValidateTxt(ByVal text_box As TextBox)
        ' For example, "ab1" fails on length and "abcd_" fails on the underscore; setting an empty
        ' message clears the icon.
        If checkAlphaNumeric(text_box.Text) = False Or text_box.Text.Length < 4 Then
            Me.ErrorProvider1.SetError(text_box, LocRM.GetString("strUsernameRequires"))
            Return False
        End If
        Me.ErrorProvider1.SetError(text_box, "")
        Return True
    End Function

    Public Function checkAlphaNumeric(ByVal strInputText As String) As Boolean
        Dim intLoop As Integer
        Dim strText As String
        ' Mid is 1-based, so the loop runs from the first character to the last.
        For intLoop = 1 To Len(strInputText)
            strText = Mid(strInputText, intLoop, 1)
            ' "#" matches any single digit.
            If strText Like "[A-Z]" Or strText Like "[a-z]" Or strText Like "#" Then
                Continue For
            Else
                Return False
            End If
        Next intLoop
        ' An empty string skips the loop, so this gives False for it.
        Return Len(strInputText) > 0
    End Function

    Private Sub txtPass_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPass.Validating
        Call ValidatePass(sender)
    End Sub

    Public Function ValidatePass(ByVal text_box As TextBox)
        ' The same character rule applies with six as the minimum, so "abc12" is rejected.
        If checkAlphaNumeric(text_box.Text) = False Or text_box.Text.Length < 6 Then
            Me.ErrorProvider1.SetError(text_box, LocRM.GetString("strPassRequires"))
            Return False
        End If
        Me.ErrorProvider1.SetError(text_box, "")
        Return True
    End Function

    Private Sub CreatePaid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The picture box starts hidden and is handed to CreateAndCheckout.
        PictureBox3.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnCreateacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateacc.Click
        ' Both rules run, so both fields show their hint at once; nothing is sent while one fails.
        If ValidateTxt(txtUsername) And ValidatePass(txtPass) Then
            ' The confirmation text is not compared on this form; it is passed along with the
            ' other fields.
            AccountCheckout.CreateAndCheckout(Me, txtUsername.Text, txtPass.Text, txtPassVerif.Text, lblFeedback, PictureBox3)
        End If
    End Sub
End Class
