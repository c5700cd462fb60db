Imports System.Reflection
Imports PM_POSHAN_MIS_PRO

' Answers the dialogs that the code under test opens, in turn: a WinForms timer ticks inside their modal loops.
Friend Class Dialogs
    Implements IDisposable
    ' "caption: message" of each message box answered.
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Steps As New Queue(Of Func(Of Form, Action))
    Private WithEvents Clock As New Timer With {.Interval = 50, .Enabled = True}

    ' Each answer clicks that button on the next message box, or is typed into the next InputBox or file dialog before OK or Open.
    Public Sub New(ParamArray answers As String())
        For Each a In answers
            Answer(a)
        Next
    End Sub

    Public Function Answer(text As String) As Dialogs
        Steps.Enqueue(Function(f)
                          If f.GetType().Name = "MessageBoxForm" Then
                              Return Sub()
                                         Seen.Add(f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                         Click(f, text)
                                     End Sub
                          ElseIf f.GetType().Name = "DialogForm" Then
                              Return Sub()
                                         All(Of ComboBox)(f).Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = text
                                         Click(f, "Open")
                                     End Sub
                          ElseIf f.GetType() Is GetType(Form) Then
                              Return Sub()
                                         All(Of TextBox)(f).First().Text = text
                                         Click(f, "OK")
                                     End Sub
                          End If
                          Return Nothing
                      End Function)
        Return Me
    End Function

    ' Acts on the next open form of type T (a dialog that the code shows modally).
    Public Function [On](Of T As Form)(act As Action(Of T)) As Dialogs
        Steps.Enqueue(Function(f) If(TypeOf f Is T, Sub() act(CType(f, T)), Nothing))
        Return Me
    End Function

    Public ReadOnly Property Done As Boolean
        Get
            Return Steps.Count = 0
        End Get
    End Property

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        If Steps.Count = 0 Then
            ' A message box that no answer expects is seen and closed with its last button, so its test fails and does not hang.
            Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
            If box IsNot Nothing Then Answer(All(Of Button)(box).Last().Text.Replace("&", ""))
            Return
        End If
        For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
            Dim act = Steps.Peek()(f)
            If act IsNot Nothing Then
                Steps.Dequeue()
                ' Posted, so that this tick ends first: a dialog that the act opens needs the timer free to tick.
                f.BeginInvoke(act)
                Return
            End If
        Next
    End Sub

    Private Shared Sub Click(f As Form, text As String)
        All(Of Button)(f).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    Private Shared Function All(Of T As Control)(c As Control) As IEnumerable(Of T)
        Return c.Controls.OfType(Of T)().Concat(c.Controls.Cast(Of Control)().SelectMany(Function(x) All(Of T)(x)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
    End Sub
End Class

' Each test starts with no open form and no test user, and leaves none behind.
Public MustInherit Class AppTest
    Implements IDisposable
    Protected Const Mobile As String = "7000000001"
    Protected Const Password As String = "secret1"

    Friend ReadOnly Property F As Global.PM_POSHAN_MIS_PRO.My.MyProject.MyForms
        Get
            Return Global.PM_POSHAN_MIS_PRO.My.MyProject.Forms
        End Get
    End Property

    Protected Sub New()
        Clean()
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Clean()
    End Sub

    Private Sub Clean()
        For Each form In Application.OpenForms.Cast(Of Form)().ToArray()
            form.Dispose()
        Next
        Sql("DELETE FROM userLog WHERE userid IN (SELECT id FROM UserTable WHERE mobile LIKE '70000000%')")
        Sql("DELETE FROM UserTable WHERE mobile LIKE '70000000%'")
    End Sub

    Protected Shared Function Sql(text As String, ParamArray values As Object()) As Object
        Using db As New MySqlConnection(Global.PM_POSHAN_MIS_PRO.My.MySettings.Default.ConString)
            db.Open()
            Dim cmd As New MySqlCommand(text, db)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' A user whose licence ends the given number of days from today (negative: expired).
    Protected Shared Function AddUser(Optional daysLeft As Integer = -1, Optional remark As String = "") As Integer
        Sql("INSERT INTO UserTable (mobile, password, name, state, District, BlockMuni, ExpireDate, Remark) VALUES (@0, @1, 'Test User', 'StateA', 'DistrictA', 'BlockA', CURDATE() + INTERVAL @2 DAY, @3)",
            Mobile, Password, daysLeft, remark)
        Return CInt(Sql("SELECT id FROM UserTable WHERE mobile = @0", Mobile))
    End Function

    ' Signs in from the login window, as a user does.
    Protected Sub SignIn(Optional pwd As String = Password, Optional mobileNo As String = Mobile)
        F.frmLogin.Show()
        F.frmLogin.txtUserId.Text = mobileNo
        F.frmLogin.txtPassword.Text = pwd
        F.frmLogin.btnLogIn.PerformClick()
    End Sub

    ' LinkLabel has no PerformClick: this raises its LinkClicked as a click does.
    Protected Shared Sub ClickLink(link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub
End Class
