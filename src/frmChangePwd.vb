Imports MySql.Data.MySqlClient
Public Class frmChangePwd
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' The form is borderless, so it has no title-bar close box; this disposes it.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Checks run before any database work, in this order: the first empty box only gets focus,
    ''' with no message, and then new and confirm must match exactly. Either failure leaves
    ''' UserTable and the boxes untouched.
    ''' </summary>
    Private Sub btnChange_Click(sender As Object, e As EventArgs) Handles btnChange.Click
        For Each txt As TextBox In {txtOldPwd, txtNewPwd, txtConfirmPwd}
            If txt.Text = "" Then
                txt.Focus()
                Exit Sub
            End If
        Next
        If txtNewPwd.Text <> txtConfirmPwd.Text Then
            MsgBox("New Password and Confirm Password do not match.", MsgBoxStyle.Critical, "Change Password")
            txtConfirmPwd.Focus()
            Exit Sub
        End If
        Try
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            ' The old password is part of the WHERE clause, so this one statement both checks it
            ' and replaces it: zero affected rows means no row had this id and this old password,
            ' and that is reported as a wrong old password.
            Dim sql As New MySqlCommand("UPDATE UserTable SET password = @new WHERE id = @id AND password = @old", con)
            sql.Parameters.Add("@new", MySqlDbType.String).Value = txtNewPwd.Text
            sql.Parameters.Add("@id", MySqlDbType.Int32).Value = LiveUserId
            sql.Parameters.Add("@old", MySqlDbType.String).Value = txtOldPwd.Text
            If sql.ExecuteNonQuery() = 0 Then
                MsgBox("Old Password is wrong.", MsgBoxStyle.Critical, "Change Password")
            Else
                MsgBox("Your Password has been changed.", MsgBoxStyle.Information, "Change Password")
                txtOldPwd.Clear()
                txtNewPwd.Clear()
                txtConfirmPwd.Clear()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' This runs on success or failure and puts the shared connection back to Closed, the
            ' state every form tests before opening it.
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try
    End Sub
End Class
