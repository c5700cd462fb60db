Imports MySql.Data.MySqlClient
Public Class frmNewUser
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Registration runs in fixed steps: every box must hold non-blank text, the trimmed mobile
    ''' must be exactly 10 characters, and the mobile must not already be in UserTable; only then is
    ''' a row inserted. A blank box only moves focus there, with no message.
    ''' </summary>
    Private Sub btnRegister_Click(sender As Object, e As EventArgs) Handles btnRegister.Click
        For Each txt As TextBox In {txtName, txtMobile, txtPassword, txtState, txtDistrict, txtBlock}
            If txt.Text.Trim() = "" Then
                txt.Focus()
                Exit Sub
            End If
        Next
        Dim mobile As String = txtMobile.Text.Trim()
        ' Only the length is checked: after trimming, a 9- or 11-character entry stops here, while
        ' any 10 characters pass.
        If Len(mobile) <> 10 Then
            MessageBox.Show("Please enter a valid mobile number." + Chr(13) + Chr(10) + "Thank You!")
            txtMobile.Focus()
            Exit Sub
        End If
        Try
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            Dim cmd1 As New MySqlCommand("SELECT id FROM UserTable WHERE mobile= @mobile", con)
            cmd1.Parameters.Add("@mobile", MySqlDbType.String).Value = mobile
            ' ExecuteScalar returns Nothing when no row matches, so any existing id, whatever its
            ' value, ends registration before the insert. Exit Sub inside Try still runs Finally,
            ' which closes the connection.
            If cmd1.ExecuteScalar() IsNot Nothing Then
                MsgBox("This mobile number is already registered, Please sign in.", vbInformation, "PM-POSHAN MIS PRO")
                Exit Sub
            End If
            ' The schema's defaults give the dates, plan, remark and Hons: no licence until it is activated.
            Dim insertQuery As New MySqlCommand("INSERT INTO `UserTable` (`name`,`mobile`,`password`,`state`,`District`,`BlockMuni`) VALUES(@name,@mobile,@password,@state,@District,@BlockMuni)", con)
            insertQuery.Parameters.Add("@name", MySqlDbType.String).Value = txtName.Text.Trim()
            insertQuery.Parameters.Add("@mobile", MySqlDbType.String).Value = mobile
            ' The stored password is trimmed as well, so spaces typed around it at registration
            ' are not part of it.
            insertQuery.Parameters.Add("@password", MySqlDbType.String).Value = txtPassword.Text.Trim()
            insertQuery.Parameters.Add("@state", MySqlDbType.String).Value = txtState.Text.Trim()
            insertQuery.Parameters.Add("@District", MySqlDbType.String).Value = txtDistrict.Text.Trim()
            insertQuery.Parameters.Add("@BlockMuni", MySqlDbType.String).Value = txtBlock.Text.Trim()
            insertQuery.ExecuteNonQuery()
            MsgBox("Registration completed, Please sign in.", vbInformation, "PM-POSHAN MIS PRO")
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try
    End Sub
End Class
