''' <summary>
''' The sign-in dialog frmMain shows when UseEmpower is "y". Cancel or closing leaves LoggedIn False.
''' </summary>
Public Class Login
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Try
            Dim vRow As DataRow = UsersTable.Rows.Find(txtUserId.Text.Trim)
            If vRow IsNot Nothing AndAlso vRow.Item("Password").ToString = txtPassword.Text Then
                LoggedIn = True
                Me.Close()
                Exit Sub
            End If
        Catch ex As FormatException
            ' A user id that does not convert to the type of UserId matches no user.
        End Try
        err("Invalid user id or password.")
        txtPassword.Focus()
        txtPassword.SelectAll()
    End Sub
End Class
