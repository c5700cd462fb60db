''' <summary>
''' Acts as the main shell after login: each sidebar button embeds a page form (by its default
''' instance) inside pnlContent, and the button handlers repeat the same steps of clearing TopLevel,
''' adding to the panel, showing, then bringing it to the front. The close and logout buttons share
''' the connection con, closing it only while it is open, and end by disposing this form.
''' </summary>
Public Class frmHome
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Critical adds the error icon while YesNo sets the buttons; any answer other than Yes
        ' leaves the application running.
        Dim response As String = MsgBox("Exit Application ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Quit")
        If response = vbYes Then
            ' The state check limits Close to a connection that is still open.
            If con.State = ConnectionState.Open Then con.Close()
            ' On exit the login form is disposed as well as this one.
            frmLogin.Dispose()
            Me.Dispose()
        End If
    End Sub

    Private Sub btnMin_Click(sender As Object, e As EventArgs) Handles btnMin.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub


    Private Sub btnAutomateProcess_Click(sender As Object, e As EventArgs) Handles btnAutomateProcess.Click
        ' TopLevel must be False before the form is added to pnlContent.Controls, because adding a
        ' top-level form as a child control throws.
        frmAutomate.TopLevel = False
        pnlContent.Controls.Add(frmAutomate)
        ' Opened pages stay in pnlContent, so BringToFront puts the chosen one above any page shown
        ' earlier.
        frmAutomate.Show()
        frmAutomate.BringToFront()
    End Sub

    Private Sub btnDasboard_Click(sender As Object, e As EventArgs) Handles btnDasboard.Click
        ' Uses the same embed sequence as the automate page, so the existing notes on TopLevel and
        ' BringToFront apply here too.
        frmPFMS.TopLevel = False
        pnlContent.Controls.Add(frmPFMS)
        frmPFMS.Show()
        frmPFMS.BringToFront()
    End Sub

    Private Sub btnDownloadTemplete_Click(sender As Object, e As EventArgs) Handles btnDownloadTemplete.Click
        frmDownloadTemplete.TopLevel = False
        pnlContent.Controls.Add(frmDownloadTemplete)
        frmDownloadTemplete.Show()
        frmDownloadTemplete.BringToFront()
    End Sub

    Private Sub btnChangePwd_Click(sender As Object, e As EventArgs) Handles btnChangePwd.Click
        frmChangePwd.TopLevel = False
        pnlContent.Controls.Add(frmChangePwd)
        frmChangePwd.Show()
        frmChangePwd.BringToFront()
    End Sub

    Private Sub btnLogOut_Click(sender As Object, e As EventArgs) Handles btnLogOut.Click
        If con.State = ConnectionState.Open Then con.Close()
        ' Unlike the close path, logout also disposes con, not just closes it.
        con.Dispose()
        ' Before this form goes, the login form is shown again with its fields enabled, focus on
        ' the user id, and its frmLoginLoad routine run.
        With frmLogin
            .Show()
            .txtUserId.Enabled = True
            .txtPassword.Enabled = True
            .txtUserId.Focus()
            .frmLoginLoad()
        End With
        Me.Dispose()
    End Sub
    Private Sub btnTutorialVideo_Click(sender As Object, e As EventArgs) Handles btnTutorialVideo.Click
        ' Process.Start is given a URL rather than a program, so it relies on shell execution to
        ' open it.
        Process.Start("https://www.youtube.com/embed/videoseries?list=PLAYLIST_ID_PLACEHOLDER")

    End Sub

    Private Sub btnStockRegister_Click(sender As Object, e As EventArgs) Handles btnStockRegister.Click
        frmStockRegister.TopLevel = False
        pnlContent.Controls.Add(frmStockRegister)
        frmStockRegister.Show()
        frmStockRegister.BringToFront()
    End Sub

    Private Sub btnActivate_Click(sender As Object, e As EventArgs) Handles btnActivate.Click

    End Sub
    Private Sub btnCashBook_Click(sender As Object, e As EventArgs) Handles btnCashBook.Click
        frmCashBook.TopLevel = False
        pnlContent.Controls.Add(frmCashBook)
        frmCashBook.Show()
        frmCashBook.BringToFront()
    End Sub
End Class
