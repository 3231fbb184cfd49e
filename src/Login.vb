Imports System.Net.Sockets
Imports System.Convert
Imports Microsoft.VisualBasic


Public Class Login

    Private Sub Login_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
        ControlPanel.Show()
    End Sub

    Private Sub nextBtn_Click_1(sender As System.Object, e As System.EventArgs) Handles nextBtn.Click
        'Changing the pointer to the hourglass
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        'Hiding all other forms
        ControlPanel.Close()
        Me.Hide()
        'Checks the credentials
        Main.StartAuthentication(txtUsernameOk.Text, txtPassOk.Text)
        'Closes this form
        Me.Close()
        'Return the pointer to the arrow
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

End Class
