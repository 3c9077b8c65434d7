Imports System.Reflection

' Drives the forms as a user would: keys go through a control's own key handling, and a window opened
' modally is worked on once it shows. Message boxes that come up are answered and their text kept.
Public Module Ui

    Public Messages As New List(Of String)
    ' The button a message box is answered with, where it has one; else it is closed.
    Public Answer As String = "Yes"
    Private Steps As New List(Of Action)

    Public Sub Press(target As Control, key As Keys)
        Dim e As New KeyEventArgs(key)
        Invoke(target, "OnKeyDown", e)
        If Not e.SuppressKeyPress Then
            Select Case key
                Case Keys.Enter : Invoke(target, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
                Case Keys.Escape : Invoke(target, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Escape)))
            End Select
        End If
        Invoke(target, "OnKeyUp", New KeyEventArgs(key))
    End Sub

    Public Sub Type(target As Control, text As String)
        For Each c As Char In text
            Invoke(target, "OnKeyPress", New KeyPressEventArgs(c))
            If TypeOf target Is TextBoxBase AndAlso Not target.GetType().Name.StartsWith("Ax") Then
                CType(target, TextBoxBase).AppendText(c)
            End If
        Next
    End Sub

    Private Sub Invoke(target As Control, name As String, e As EventArgs)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ' Runs each step, in turn, on the first idle moment after the one before: a step may open a modal window,
    ' and the next runs inside that window's loop.
    Public Sub WhenIdle(ParamArray actions As Action())
        For Each a In actions
            Steps.Add(a)
        Next
    End Sub

    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible)
    End Function

    ' Presses a preview button and returns what the report window showed.
    Public Function Preview(button As Button) As String
        Return Preview(AddressOf button.PerformClick)
    End Function

    ' Runs a preview step and returns what the report window showed.
    Public Function Preview(show As Action) As String
        Dim shown As String = ""
        WhenIdle(Sub()
                     Dim r As JK_FrmReport = OpenForm(Of JK_FrmReport)()
                     shown = r.Sk_CViewer.Text
                     r.Close()
                 End Sub)
        show()
        Return shown
    End Function

    Sub New()
        AddHandler Application.Idle, AddressOf OnIdle
    End Sub

    Private Retries As Integer

    Private Sub OnIdle(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Mono's finalizer of a form that had an owner fails when the run ends; the tests dispose the windows instead.
            GC.SuppressFinalize(f)
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Messages.Add(String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)) & " " & f.Text)
                Dim b As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = Answer)
                If b IsNot Nothing Then b.PerformClick() Else f.Close()
                Return
            End If
        Next
        If Steps.Count = 0 Then Return
        Dim [step] As Action = Steps(0)
        Steps.RemoveAt(0)
        ' A step whose window is not open yet (its lookup gives Nothing) is tried again on a later idle moment.
        Try
            [step].Invoke()
            Retries = 0
        Catch ex As NullReferenceException When Retries < 50
            Retries += 1
            Steps.Insert(0, [step])
        End Try
    End Sub

    ' Lets the message loop run until the queued steps are done.
    Public Sub Settle()
        Dim n As Integer = 0
        Do
            Application.DoEvents()
            OnIdle(Nothing, EventArgs.Empty)
            n += 1
        Loop While Steps.Count > 0 AndAlso n < 500
    End Sub

End Module
