''' <summary>
''' Drives the login window through the AppTest base and checks what each sign-in outcome leaves on
''' screen, in the saved settings and in the userLog table. Each test seeds a user with AddUser and
''' signs in with SignIn. Message boxes are answered inside a Dialogs scope, whose Seen list holds
''' the texts shown. Tests that alter the database or the settings put them back in Finally blocks,
''' so later tests start from the same state. TopLeftColour samples the screen to tell which page of
''' Home is in front.
''' </summary>
Public Class SignInTests
    Inherits AppTest

    <Fact>
    Public Sub ExpiredUserSignsInToTheDashboardWithNoLicence()
        ' An offset of -1 puts the expiry one day before today. The panel then shows that date,
        ' zero days left and the Activate button.
        Dim id = AddUser(-1)
        SignIn()
        Assert.True(F.frmHome.Visible)
        Assert.Equal("PM-POSHAN MIS Pro - 3.0", F.frmHome.lbAppTitle.Text)
        Assert.False(F.frmLogin.Visible)
        With F.frmPFMS
            Assert.True(.Visible)
            Assert.Equal("Test User", .lblUserName.Text)
            Assert.Equal("State : StateA", .lblState.Text)
            Assert.Equal("District : DistrictA", .lblDistrict.Text)
            Assert.Equal("Block/Municipality : BlockA", .lblBlockMuni.Text)
            Assert.Equal("Date of Activation : " & CStr(Today), .lblActivationDate.Text)
            Assert.Equal("Date of Expiry : " & CStr(Today.AddDays(-1)), .lblExpireDate.Text)
            Assert.Equal("Licence : 0 Day(s) Left", .lblDaysLeft.Text)
            Assert.Equal("Activate Now", .btnActivate.Text)
            Assert.True(.btnActivate.Visible)
        End With
        Assert.False(F.frmHome.pbCrown.Visible)
        ' Diff holds the same zero count as text.
        Assert.Equal("0", PM_POSHAN_MIS_PRO.Diff)
        ' A successful sign-in writes exactly one userLog row for this user, tagged with the
        ' running version 3.0.
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM userLog WHERE userid = @0 AND AppVersion = '3.0'", id))
    End Sub

    <Fact>
    Public Sub LicensedUserSeesDaysLeftCrownAndRemark()
        ' An offset of 5 is shown as 6 days left, one more than the offset. A positive count also
        ' shows the crown, hides Activate and shows the stored remark.
        AddUser(5, "Thank you for renewing")
        SignIn()
        Assert.Equal("Licence : 6 Day(s) Left", F.frmPFMS.lblDaysLeft.Text)
        Assert.True(F.frmHome.pbCrown.Visible)
        Assert.False(F.frmPFMS.btnActivate.Visible)
        Assert.Equal("Thank you for renewing", F.frmPFMS.lblRemark.Text)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsDeniedAndEmptyFieldOnlyTakesFocus()
        AddUser()
        Using d As New Dialogs("OK")
            ' A refused password raises one message box and clears both fields.
            SignIn("wrong")
            Assert.Equal("Access Denied: Wrong Mobile Number or Password." & vbCrLf & "Please enter Vaild Mobile number and Password", d.Seen.Single())
        End Using
        With F.frmLogin
            Assert.Equal("", .txtUserId.Text)
            Assert.Equal("", .txtPassword.Text)
            Assert.True(.txtUserId.Enabled AndAlso .txtPassword.Enabled)
            Assert.False(.lblWait.Visible)
            ' With only the password filled in, the click moves focus to the empty mobile field
            ' and the wait label stays hidden.
            .txtPassword.Text = Password
            .btnLogIn.PerformClick()
            Assert.True(.txtUserId.Focused)
            Assert.False(.lblWait.Visible)
        End With
        ' Neither attempt may be logged.
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM userLog WHERE userid = (SELECT id FROM UserTable WHERE mobile = @0)", Mobile))
    End Sub

    <Fact>
    Public Sub DatabaseErrorLeavesTheLoginWindowForAnotherTry()
        AddUser()
        ' Renaming appTable makes the sign-in query fail with a database error. Finally renames it
        ' back even if an assertion fails; otherwise every later test would hit the same error.
        Sql("RENAME TABLE appTable TO appTableAway")
        Try
            Using d As New Dialogs("OK")
                SignIn()
                Assert.Contains("appTable' doesn't exist", d.Seen.Single())
            End Using
            Assert.True(F.frmLogin.Visible)
            Assert.True(F.frmLogin.txtUserId.Enabled AndAlso F.frmLogin.txtPassword.Enabled)
        Finally
            Sql("RENAME TABLE appTableAway TO appTable")
        End Try
        ' The retry shows the window was left usable after the error.
        SignIn()
        Assert.True(F.frmHome.Visible)
    End Sub

    <Fact>
    Public Sub OtherVersionOffersTheUpdateAndClosesTheLogin()
        AddUser()
        ' A cVer other than 3.0 triggers the update prompt. Answering No still closes the login
        ' window and logs no sign-in.
        Sql("UPDATE appTable SET cVer = '9.9' WHERE id = 1")
        Try
            Using d As New Dialogs("No")
                SignIn()
                Assert.StartsWith("Application Update Required: Update Version Available", d.Seen.Single())
            End Using
            ' The window may be either disposed or merely hidden, so both are accepted.
            Assert.True(F.frmLogin.IsDisposed OrElse Not F.frmLogin.Visible)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM userLog WHERE userid = (SELECT id FROM UserTable WHERE mobile = @0)", Mobile))
        Finally
            Sql("UPDATE appTable SET cVer = '3.0' WHERE id = 1")
        End Try
    End Sub

    <Fact>
    Public Sub RememberMeFillsTheNextLoginWindow()
        AddUser()
        Try
            F.frmLogin.Show()
            F.frmLogin.chkRememberMe.Checked = True
            SignIn()
            Assert.True(F.frmHome.Visible)
            ' Reopening after Dispose checks that the fields come back from the saved settings.
            F.frmLogin.Dispose()
            F.frmLogin.Show()
            Assert.Equal(Mobile, F.frmLogin.txtUserId.Text)
            Assert.Equal(Password, F.frmLogin.txtPassword.Text)
            Assert.True(F.frmLogin.chkRememberMe.Checked)
            ' A password that is refused is not remembered.
            Using d As New Dialogs("OK")
                SignIn("wrong")
            End Using
            F.frmLogin.Dispose()
            F.frmLogin.Show()
            Assert.Equal(Password, F.frmLogin.txtPassword.Text)
        Finally
            ' The rememberMe setting is saved, so it is reset and saved again to keep it from
            ' filling the login window in other tests.
            PM_POSHAN_MIS_PRO.My.MySettings.Default.rememberMe = False
            PM_POSHAN_MIS_PRO.My.MySettings.Default.Save()
        End Try
    End Sub

    <Fact>
    Public Sub ForgetPasswordTellsThePasswordOrWhyNot()
        AddUser()
        F.frmLogin.Show()
        ' The answers pair up with the three clicks, each prompt getting a mobile number followed
        ' by OK. The numbers are the registered one, a five-digit value and an unregistered
        ' ten-digit one.
        Using d As New Dialogs(Mobile, "OK", "12345", "OK", "7000000009", "OK")
            ClickLink(F.frmLogin.LinklblForgetPassword)
            ClickLink(F.frmLogin.LinklblForgetPassword)
            ClickLink(F.frmLogin.LinklblForgetPassword)
            Assert.Equal({": Your Password is " & Password,
                          ": Please enter a valid mobile number." & vbCrLf & "Thank You!",
                          "PM-POSHAN MIS PRO: You are not a registerd user, Please register yourself."}, d.Seen)
        End Using
    End Sub

    ' The colour drawn at the top left of Home's pages: the Dashboard's title bar is Silver, Automate MIS has none.
    Private Function TopLeftColour() As Integer
        ' Pumping messages for about 200 ms lets the clicked page repaint before the screen is
        ' sampled. Without it, the pixel could still show the previous page.
        For i = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
        Using shot As New Bitmap(1, 1), g = Graphics.FromImage(shot)
            ' One pixel at (10,10) inside pnlContent is copied from the screen, so the form must
            ' be visible and uncovered for the reading to mean anything.
            g.CopyFromScreen(F.frmHome.pnlContent.PointToScreen(New Point(10, 10)), Point.Empty, shot.Size)
            Return shot.GetPixel(0, 0).ToArgb()
        End Using
    End Function

    <Fact>
    Public Sub HomeButtonsBringTheirPageToTheFront()
        AddUser()
        SignIn()
        Assert.Equal(Color.Silver.ToArgb(), TopLeftColour())
        ' Any colour other than Silver means Automate MIS is in front, and the Dashboard button
        ' must bring Silver back.
        F.frmHome.btnAutomateProcess.PerformClick()
        Assert.NotEqual(Color.Silver.ToArgb(), TopLeftColour())
        F.frmHome.btnDasboard.PerformClick()
        Assert.Equal(Color.Silver.ToArgb(), TopLeftColour())
    End Sub

    <Fact>
    Public Sub LogOutReturnsToLoginAndExitClosesTheProgram()
        AddUser()
        SignIn()
        F.frmHome.btnLogOut.PerformClick()
        Assert.True(F.frmLogin.Visible)
        Assert.True(F.frmLogin.txtUserId.Enabled)
        ' Logging out must close Home, not just hide it.
        Assert.False(Application.OpenForms.OfType(Of PM_POSHAN_MIS_PRO.frmHome)().Any())
        SignIn()
        Assert.True(F.frmHome.Visible)
        ' The login form is kept in a local before exit so its disposal can still be checked
        ' afterwards.
        Dim login = F.frmLogin
        Using d As New Dialogs("Yes")
            F.frmHome.btnClose.PerformClick()
            Assert.Equal("Quit: Exit Application ?", d.Seen.Single())
        End Using
        Assert.True(login.IsDisposed)
        Assert.Empty(Application.OpenForms)
    End Sub
End Class
