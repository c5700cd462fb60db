Imports MySql.Data.MySqlClient
Module Module1
    Public con As MySqlConnection
    Public AppVersion As String = "3.0"
    Public LiveUserId As Integer
    Public State, District, Block As String
    Public HonsUnit As Integer
    ' Licence days left, kept as text: sign-in adds 1 to it and joins it into the Dashboard's label.
    Public Diff As String

    ' A new connection from the setting, not yet opened; callers open it when closed.
    Public Sub Connect()
        con = New MySqlConnection(My.Settings.ConString)
    End Sub

    ' The database server's date and time, so licence days count by its clock, not this PC's.
    Public Function OnlineDateAndTime() As String
        If con.State = ConnectionState.Closed Then
            con.Open()
        End If
        Dim cmd As New MySqlCommand("SELECT DATE_FORMAT(NOW(), '%Y-%m-%d %H:%i:%s')", con)
        Return cmd.ExecuteScalar().ToString()
    End Function
End Module
