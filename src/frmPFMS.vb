''' <summary>
''' Form whose close button disposes it and whose activate button has the operating system open an
''' activation web page.
''' </summary>
Public Class frmPFMS
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Dispose()

    End Sub

    Private Sub btnActivate_Click(sender As Object, e As EventArgs) Handles btnActivate.Click
        System.Diagnostics.Process.Start("https://activation.example")
    End Sub

    Private Sub frmPFMS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
