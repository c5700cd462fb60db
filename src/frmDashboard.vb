''' <summary>
''' Dashboard form whose buttons close it or open the activation request page; loading does nothing.
''' </summary>
Public Class frmDashboard
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposing closes the form and frees its resources, so this instance cannot be shown
        ' again.
        Me.Dispose()
    End Sub

    Private Sub btnActivate_Click(sender As Object, e As EventArgs) Handles btnActivate.Click
        Process.Start("https://forms.example/activation-request")
    End Sub

    Private Sub frmDashboard_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
