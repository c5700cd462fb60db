''' <summary>
''' Drives the registration, sign-in and change-password forms as a user would, against the real
''' database, and checks both the messages shown and the UserTable rows left behind. Forms are
''' opened through My.Forms and clicked with PerformClick. Modal windows are handled by a Dialogs
''' queue, whose answers must be given in the order the windows appear. AppTest supplies the test
''' mobile and password, AddUser, SignIn and Sql, and its cleanup removes any user this class
''' creates.
''' </summary>
Public Class AccountTests
    Inherits AppTest

    ''' <summary>
    ''' The form step is queued before the answers, so the first window acted on is the frmNewUser
    ''' that the link opens. The form is closed here only if registration left it open, as a blank
    ''' box does. Each answer then takes one message box in turn.
    ''' </summary>
    Private Function Register(name As String, mobileNo As String, ParamArray answers As String()) As Dialogs
        Dim d As New Dialogs()
        Dim shown As PM_POSHAN_MIS_PRO.frmNewUser = Nothing
        d.On(Of PM_POSHAN_MIS_PRO.frmNewUser)(
            Sub(reg)
                shown = reg
                reg.txtName.Text = name
                reg.txtMobile.Text = mobileNo
                reg.txtPassword.Text = Password
                reg.txtState.Text = "StateA"
                reg.txtDistrict.Text = "DistrictA"
                reg.txtBlock.Text = "BlockA"
                reg.btnRegister.PerformClick()
                If reg.Visible Then reg.btnClose.PerformClick()
            End Sub)
        For Each a In answers
            d.Answer(a)
        Next
        F.frmLogin.Show()
        ClickLink(F.frmLogin.linklblRegisterNow)
        ' Left to the finalizer, an undisposed dialog fails under Mono when the program exits.
        Assert.True(shown.IsDisposed)
        d.Dispose()
        Return d
    End Function

    <Fact>
    Public Sub RegisteredUserSignsInWithNoLicence()
        Dim d = Register("New User", Mobile, "OK")
        Assert.True(d.Done)
        Assert.Equal("PM-POSHAN MIS PRO: Registration completed, Please sign in.", d.Seen.Single())
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM UserTable WHERE mobile = @0 AND name = 'New User' AND BlockMuni = 'BlockA'", Mobile))
        SignIn()
        Assert.True(F.frmHome.Visible)
        Assert.Equal("Hello,", F.frmPFMS.lblHello.Text)
        Assert.Equal("New User", F.frmPFMS.lblUserName.Text)
        Assert.Equal("Licence : 0 Day(s) Left", F.frmPFMS.lblDaysLeft.Text)
    End Sub

    <Fact>
    Public Sub RegisterRefusesAKnownMobileAndAnEmptyName()
        AddUser()
        Dim d = Register("Second User", Mobile, "OK")
        Assert.Equal("PM-POSHAN MIS PRO: This mobile number is already registered, Please sign in.", d.Seen.First())
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM UserTable WHERE mobile = @0", Mobile))
        ' A blank name stops registration before any message, so no answer is queued and Seen must
        ' stay empty; the count on the second mobile shows that nothing was inserted.
        d = Register("", "7000000002")
        Assert.Empty(d.Seen)
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM UserTable WHERE mobile = '7000000002'"))
    End Sub

    Private Function ChangePassword(oldPwd As String, newPwd As String, confirm As String) As String
        F.frmHome.btnChangePwd.PerformClick()
        ' The Dialogs is made after the page opens, so its one OK serves only the message that
        ' btnChange raises; Single fails if that click showed none or two.
        Using d As New Dialogs("OK")
            F.frmChangePwd.txtOldPwd.Text = oldPwd
            F.frmChangePwd.txtNewPwd.Text = newPwd
            F.frmChangePwd.txtConfirmPwd.Text = confirm
            F.frmChangePwd.btnChange.PerformClick()
            Return d.Seen.Single()
        End Using
    End Function

    <Fact>
    Public Sub ChangedPasswordIsTheOneThatSignsIn()
        AddUser()
        SignIn()
        Assert.Equal("Change Password: Your Password has been changed.", ChangePassword(Password, "newpass", "newpass"))
        Assert.Equal("", F.frmChangePwd.txtOldPwd.Text)
        F.frmHome.btnLogOut.PerformClick()
        Using d As New Dialogs("OK")
            SignIn()
            Assert.StartsWith("Access Denied", d.Seen.Single())
        End Using
        SignIn("newpass")
        Assert.True(F.frmHome.Visible)
    End Sub

    <Fact>
    Public Sub WrongOldPasswordOrUnlikeConfirmationChangesNothing()
        AddUser()
        SignIn()
        Assert.Equal("Change Password: Old Password is wrong.", ChangePassword("nope", "newpass", "newpass"))
        Assert.Equal("Change Password: New Password and Confirm Password do not match.", ChangePassword(Password, "newpass", "other"))
        Assert.Equal(Password, Sql("SELECT password FROM UserTable WHERE mobile = @0", Mobile))
    End Sub
End Class
