Imports MySql.Data.MySqlClient
Public Class frmLogin
    ''' <summary>
    ''' Fills the sign-in fields from saved settings only when the rememberMe flag is set; otherwise
    ''' it empties them and unticks the box, so any userId and password values still in settings are
    ''' ignored.
    ''' </summary>
    Public Sub frmLoginLoad()
        If My.Settings.rememberMe = True Then
            txtUserId.Text = My.Settings.userId
            txtPassword.Text = My.Settings.password
            chkRememberMe.Checked = True
        Else
            txtUserId.Clear()
            txtPassword.Clear()
            chkRememberMe.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' An empty PasswordChar shows the typed text, and "*" masks it again.
    ''' </summary>
    Private Sub chkShowPassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowPassword.CheckedChanged
        If chkShowPassword.Checked Then
            txtPassword.PasswordChar = ""
        Else
            txtPassword.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' The saved fields are restored first, and then Connect runs.
    ''' </summary>
    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frmLoginLoad()
        Connect()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
    End Sub
    ''' <summary>
    ''' Dispose closes the form and releases its controls instead of only hiding it.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Checks that both fields are filled and locks the inputs. It then compares AppVersion with
    ''' appTable row id=1 and looks up the user by mobile and password. On success it logs the
    ''' sign-in, stores or clears Remember Me, fills Home and frmPFMS, and hides this form.
    ''' </summary>
    Private Sub btnLogIn_Click(sender As Object, e As EventArgs) Handles btnLogIn.Click
        ' These checks use the untrimmed text, so input made only of spaces passes here and then
        ' becomes empty after Trim below.
        If txtUserId.Text = "" Then
            txtUserId.Focus()
            Exit Sub
        ElseIf txtPassword.Text = "" Then
            txtPassword.Focus()
            Exit Sub
        End If
        lblWait.Visible = True
        ' The inputs are copied before the controls change, because the lines below untick
        ' Remember Me and overwrite the password box.
        Dim rememberMe As Boolean = chkRememberMe.Checked
        Dim password As String = txtPassword.Text.Trim()
        Dim mobile As String = txtUserId.Text.Trim()
        txtPassword.PasswordChar = "*"
        ' After the password has been copied into the local variable, the box is filled with fixed
        ' filler text. The typed value therefore no longer sits in the control while the queries
        ' run.
        txtPassword.Text = "^&#!@#(J?87$54#2*O(:^&#!@#9" 'FOR SECURITY PURPOSE
        txtUserId.Enabled = False
        txtPassword.Enabled = False
        chkShowPassword.Enabled = False
        chkRememberMe.Checked = False
        Connect()
        Try
            ' Open is called only when the connection is closed, because opening an already open
            ' connection throws.
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If

            Dim cmd11 As New MySqlCommand("SELECT cVer FROM appTable WHERE id=1", con)
            Dim da0 As New MySqlDataAdapter(cmd11)
            Dim dt0 As New DataTable
            da0.Fill(dt0)
            ' Without row id=1 there is no version to compare against. The connection is dropped
            ' and the form closes, which ends the sign-in.
            If dt0.Rows.Count = 0 Then
                MsgBox("Please contact to the Administrator", MsgBoxStyle.Information, "Technical Support Required")
                con.Close()
                con = Nothing
                Me.Close()
                Exit Sub
            End If
            ' Any difference from the first column of that row blocks sign-in, whether the running
            ' version is newer or older. Yes opens the download link, and both answers then close
            ' the form.
            If AppVersion <> dt0.Rows(0).Item(0) Then
                Dim dwnconfirm As String
                dwnconfirm = MsgBox("Update Version Available, please Download the latest version" + Chr(13) + Chr(10) + "Would you like to download ?", vbYesNo + vbInformation, "Application Update Required")
                If dwnconfirm = vbYes Then
                    Process.Start("https://updates.example/public/assets/software/PM-POSHAN_MIS_PRO.rar")
                End If
                con.Close()
                con = Nothing
                Me.Close()
                Exit Sub
            End If

            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            ' A row is returned only when mobile and password both match. The column order here
            ' fixes the indexes used later: 0 id, 2 name, 3 state, 4 District, 5 BlockMuni, 6
            ' ActivationDate, 7 ExpireDate, 8 ActivePackage, 9 Remark, 10 Hons.
            Dim sql As New MySqlCommand("Select `id`,`password`,`name`,`state`,`District`,`BlockMuni`,`ActivationDate`,`ExpireDate`,`ActivePackage`,`Remark`,`Hons` from UserTable where `mobile`=@mobile and `Password`=@Password", con)
            sql.Parameters.Add("@mobile", MySqlDbType.String).Value = mobile
            sql.Parameters.Add("@password", MySqlDbType.String).Value = password
            Dim da As New MySqlDataAdapter(sql)
            Dim dt As New DataTable
            da.Fill(dt)
            ' On no match, the inputs are unlocked and cleared, and both check boxes are unticked,
            ' so the next try starts from an empty form.
            If dt.Rows.Count = 0 Then
                MsgBox("Wrong Mobile Number or Password." + Chr(13) + Chr(10) + "Please enter Vaild Mobile number and Password", MsgBoxStyle.Critical, "Access Denied")
                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
                lblWait.Visible = False
                txtUserId.Enabled = True
                txtPassword.Enabled = True
                chkShowPassword.Enabled = True
                txtUserId.Clear()
                txtPassword.Clear()
                chkShowPassword.Checked = False
                chkRememberMe.Checked = False
                txtUserId.Focus()
                Exit Sub
            Else
                If con.State = ConnectionState.Closed Then
                    con.Open()
                End If
                ' Only the first row is used if more than one matches.
                Dim userID As Integer = dt.Rows(0)(0)
                ' Each successful sign-in adds one userLog row, stamped with OnlineDateAndTime and
                ' the running AppVersion.
                Dim insertQuery As New MySqlCommand("INSERT INTO `userLog` (`userid`,`timestamp`, `AppVersion`) VALUES(@id,@timestamp,@cVersion)", con)
                insertQuery.Parameters.Add("@cVersion", MySqlDbType.String).Value = AppVersion
                insertQuery.Parameters.Add("@timestamp", MySqlDbType.DateTime).Value = OnlineDateAndTime()
                insertQuery.Parameters.Add("@id", MySqlDbType.Int32).Value = userID
                insertQuery.ExecuteNonQuery()
                ' Remember Me keeps only credentials that have signed in.
                If rememberMe = True Then
                    ' Save writes the user settings to disk, and Reload reads them back, so later
                    ' reads see the stored values.
                    My.Settings.rememberMe = True
                    My.Settings.userId = mobile
                    My.Settings.password = password
                    My.Settings.Save()
                    My.Settings.Reload()
                Else
                    ' Only the flag is cleared here. The earlier userId and password stay in
                    ' settings, but frmLoginLoad skips them.
                    My.Settings.rememberMe = False
                    My.Settings.Save()
                    My.Settings.Reload()
                End If
                ' Home is shown before its dashboard button is clicked, so the default view loads
                ' into a visible form.
                frmHome.Show()
                frmHome.lbAppTitle.Text = "PM-POSHAN MIS Pro - " + AppVersion
                frmHome.btnDasboard.PerformClick()
                With frmPFMS
                    ' LiveUserId, State, District, Block and HonsUnit are set here from the
                    ' matched row for use outside this form.
                    LiveUserId = dt.Rows(0)(0)
                    .lblUserId.Text = LiveUserId
                    .lblUserName.Text = dt.Rows(0)(2)
                    State = dt.Rows(0)(3)
                    District = dt.Rows(0)(4)
                    Block = dt.Rows(0)(5)
                    HonsUnit = dt.Rows(0)(10)
                    Dim expOut As Date = CDate("#" + dt.Rows(0)(7) + "#")
                    .lblState.Text = "State : " + State
                    .lblDistrict.Text = "District : " + District
                    .lblBlockMuni.Text = "Block/Municipality : " + Block
                    .lblActivationDate.Text = "Date of Activation : " + dt.Rows(0)(6)
                    .lblExpireDate.Text = "Date of Expiry : " + expOut

                    .lblPlan.Text = "Plan Activated : " + dt.Rows(0)(8)
                    ' The first ten characters of OnlineDateAndTime's text are taken as today's
                    ' date, which drops the time part.
                    Dim d1 As Date = CDate(Mid(OnlineDateAndTime(), 1, 10))
                    ' Worked example: expiry 10 Mar and today 8 Mar give TotalDays 2, and adding
                    ' one makes Diff 3, so the expiry day itself counts. An expiry of yesterday
                    ' gives -1 + 1 = 0, which takes the expired branch.
                    Dim dayDiff As TimeSpan = expOut - d1
                    Diff = dayDiff.TotalDays.ToString()
                    Diff = Diff + 1
                    ' A positive Diff means the licence runs through today. This branch shows the
                    ' crown, hides Activate and shows the remark, which may be empty.
                    If Diff > 0 Then
                        frmHome.pbCrown.Visible = True
                        .btnActivate.Visible = False
                        .lblDaysLeft.Text = "Licence : " + Diff + " Day(s) Left"
                        If dt.Rows(0)(9) = "" Then
                            .lblRemark.Text = ""
                        Else
                            .lblRemark.Text = dt.Rows(0)(9)
                        End If
                    Else
                        ' In the expired branch Diff is reset to 0, the crown is hidden and
                        ' Activate is relabelled. The button's visibility is left as it was.
                        Diff = 0
                        frmHome.pbCrown.Visible = False
                        .btnActivate.Text = "Activate Now"
                        .lblDaysLeft.Text = "Licence : 0 Day(s) Left"
                        .lblRemark.Text = ""

                    End If
                End With
                ' Hide keeps this form loaded, so it can be shown again later.
                txtUserId.Clear()
                txtPassword.Clear()
                lblWait.Visible = False
                Me.Hide()

            End If
        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown before the fields are
            ' reset.
            MsgBox(ex.ToString)
            txtUserId.Clear()
            txtPassword.Clear()
            lblWait.Visible = False
            txtUserId.Enabled = True
            txtPassword.Enabled = True
            chkShowPassword.Enabled = True
            ' The login window stays for another try unless Home has already opened.
            If frmHome.Visible Then Me.Hide()
            ' The connection is closed on error, because Exit Sub skips the close at the end.
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
            Exit Sub
        End Try
        ' This close is reached only after a successful sign-in. Every failure branch above closes
        ' the connection or drops it before exiting.
        If con.State = ConnectionState.Open Then
            con.Close()
        End If

    End Sub

    Private Sub chkRememberMe_CheckedChanged(sender As Object, e As EventArgs) Handles chkRememberMe.CheckedChanged

    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

    End Sub

    Private Sub chkShowPassword_MouseHover(sender As Object, e As EventArgs) Handles chkShowPassword.MouseHover
        ToolTip1.SetToolTip(chkShowPassword, "Click to Show Password")
    End Sub
    Private Sub txtUserId_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUserId.KeyPress
        ' Pressing Enter in the user box runs the same sign-in as the button.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            btnLogIn.PerformClick()
        End If
    End Sub
    Private Sub txtUserId_MouseHover(sender As Object, e As EventArgs) Handles txtUserId.MouseHover
        ToolTip1.SetToolTip(txtUserId, "Please enter your Mobile Number")
    End Sub
    Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPassword.KeyPress
        ' Pressing Enter in the password box also triggers sign-in.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            btnLogIn.PerformClick()
        End If
    End Sub
    Private Sub txtPassword_MouseHover(sender As Object, e As EventArgs) Handles txtPassword.MouseHover
        ToolTip1.SetToolTip(txtPassword, "Please enter your Password")
    End Sub

    Private Sub LinklblForgetPassword_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinklblForgetPassword.LinkClicked
        Try
            Dim mobInput As String
            ' Only exactly ten characters after trimming are accepted. Submitting the default
            ' prompt text unchanged (19 characters), or Cancel, which returns an empty string,
            ' gets the invalid-number message.
            mobInput = InputBox("Please enter your Mobile number ?", "Forget Passwored", "Enter Mobile Number")
            mobInput = Trim(mobInput)
            If (Len(mobInput) = 10) Then
                If con.State = ConnectionState.Closed Then
                    con.Open()
                End If
                Dim cmd1 As New MySqlCommand("SELECT password FROM UserTable WHERE mobile= @inputMobile1", con)
                cmd1.Parameters.Add("@inputMobile1", MySqlDbType.String).Value = mobInput
                Dim da1 As New MySqlDataAdapter(cmd1)
                Dim dt1 As New DataTable
                da1.Fill(dt1)
                ' When a row is found, the message shows the password column of the first matching
                ' row.
                If dt1.Rows.Count = 0 Then
                    MsgBox("You are not a registerd user, Please register yourself.", vbInformation, "PM-POSHAN MIS PRO")
                Else
                    MessageBox.Show("Your Password is " + dt1.Rows(0)(0).ToString())
                End If
            Else
                MessageBox.Show("Please enter a valid mobile number." + Chr(13) + Chr(10) + "Thank You!")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally closes the connection on every path, including after an error.
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End Try
    End Sub

    Private Sub linklblRegisterNow_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linklblRegisterNow.LinkClicked
        ' ShowDialog blocks until the registration form closes. Disposing it afterwards means the
        ' next click creates a fresh default instance.
        frmNewUser.ShowDialog()
        frmNewUser.Dispose()

    End Sub


    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the link in the system's default handler.
        Process.Start("https://chat.whatsapp.com/EXAMPLEINVITE")
    End Sub
End Class
