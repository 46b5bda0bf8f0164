''' <summary>
''' The sign-in dialog frmMain shows when UseEmpower is "y". Cancel or closing leaves LoggedIn False.
''' </summary>
Public Class Login
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Dim vRow As DataRow = UsersTable.Rows.Find(txtUserId.Text.Trim)
        If vRow IsNot Nothing AndAlso vRow.Item("Password").ToString = txtPassword.Text Then
            LoggedIn = True
            Me.Close()
        Else
            err("Invalid user id or password.")
            txtPassword.Focus()
            txtPassword.SelectAll()
        End If
    End Sub
End Class
