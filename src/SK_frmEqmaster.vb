' Form for keeping the Eqmaster equipment table, keyed by a numeric serial in Text1, with a name
' in Text2 and a multi-line description in Text4. On load it fills Text1 with the next serial from
' Eqmaster and moves the caret to the name box. Whenever the serial changes, is confirmed with
' Escape or is validated on leaving, the form checks that the number can be created, stores it
' with SK_SavemultiIntSno and may call SK_GetPrevEqno. Command2 passes the whole form to
' SK_AcceptEqno, Command1 passes it to SK_DeleteEqno, and Command3 closes the form after asking
' first. Each database handler opens its own ADODB connection from common.PmsConMfg and closes it
' before returning, so no connection lives between events.
Option Compare Text
Option Strict Off
Option Explicit On

Imports ADODB
Friend Class SK_frmEqmaster
	Inherits System.Windows.Forms.Form

	Private AllowResize As Boolean = True

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Private Sub Combo1_GotFocus()
		On Error Resume Next
	End Sub
	
	Private Sub Combo1_KeyPress(ByRef KeyAscii As Short)
		On Error Resume Next
	End Sub
	
	''' <summary>
	''' Hands the whole form to SK_DeleteEqno; this handler asks for no confirmation of its own.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		On Error Resume Next
		SK_DeleteEqno(Me)
	End Sub
	
	''' <summary>
	''' Each of the three buttons turns red while it has focus and goes back to OLE colour
	''' &amp;HFF00 when focus leaves, so the active button stands out.
	''' </summary>
	Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
		On Error Resume Next
		Command1.BackColor = System.Drawing.Color.Red
	End Sub
	
	Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
		On Error Resume Next
		Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		On Error Resume Next
        SK_AcceptEqno(Me)
	End Sub
	
	''' <summary>
	''' Escape on any of the three buttons sends focus back to the serial box, so the user can enter
	''' a different number without using the mouse.
	''' </summary>
	Private Sub Command1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
	End Sub
	
	Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Escape Then
			Text1.Focus()
		End If
	End Sub
	
	Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
	End Sub
	
	Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
		On Error Resume Next
		Command2.BackColor = System.Drawing.Color.Red
	End Sub
	
	Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
		On Error Resume Next
		Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		On Error Resume Next
		Dim ANS As MsgBoxResult
		' Answering No leaves the form open with nothing changed.
		ANS = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Equipment Master")
		If ANS = MsgBoxResult.Yes Then
			' Validation is switched off before closing because Text1_Validating sets Cancel when
			' the number is reserved or cannot be saved, and that would otherwise stop the close.
			Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
			Me.Close()
		End If
	End Sub
	
	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
		On Error Resume Next
		Command3.BackColor = System.Drawing.Color.Red
	End Sub
	
	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
		On Error Resume Next
		Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	Private Sub SK_frmEqmaster_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		On Error Resume Next
		RejectValidate(eventArgs, Check1)
	End Sub
	
	Private Sub SK_frmEqmaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim MyConnectionMfg As New Connection
        MyConnectionMfg.Open(common.PmsConMfg)

        ' Assigning Text1.Text raises Text1_TextChanged whenever the new text differs from the
        ' old, and that handler opens a second connection and saves the number, so a fresh serial
        ' is stored as soon as the form loads.
        Text1.Text = SK_NewMultiIntSNo("Sno", "Eqmaster", MyConnectionMfg, "", "")

        MyConnectionMfg.Close()
        ' Select is used because the form is not shown yet during Load, and Select still marks
        ' Text2 as the control to activate.
        Text2.Select()
	End Sub
	
	Private Sub SK_frmEqmaster_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This handler has no On Error statement, so if the connection cannot open or the check
        ' throws, the exception leaves the closing event.
        Dim MyConnectionMfg As New Connection

        MyConnectionMfg.Open(common.PmsConMfg)
        SK_CheckMultiIntSno(Text1, Text5, "Sno", "name", "Eqmaster", MyConnectionMfg)

        MyConnectionMfg.Close()
    End Sub
	
    ''' <summary>
    ''' Runs on every change to Text1, including each typed digit: typing "12" runs the check, the
    ''' save and SK_GetPrevEqno twice, once for "1" and once for "12", each time over a new
    ''' connection.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        Dim MyConnectionMfg As New Connection
        MyConnectionMfg.Open(common.PmsConMfg)
        SK_CheckMultiIntSno(Text1, Text5, "Sno", "name", "Eqmaster", MyConnectionMfg)
        SK_SavemultiIntSno(Text1, "Sno", "Eqmaster", MyConnectionMfg)
        SK_GetPrevEqno(Me)
        MyConnectionMfg.Close()
    End Sub
	
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        ' The connection is opened on every key press, even though only Escape uses it.
        Dim MyConnectionMfg As New Connection
        MyConnectionMfg.Open(common.PmsConMfg)
        Dim Ansn, No As String
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Escape confirms the serial. When the number cannot be created, the message shows
            ' Ansn as the holder of the reservation and focus stays in Text1.
            If Sk_MultiIntNoCreatable(Text1, "Sno", "name", "Eqmaster", MyConnectionMfg, Ansn) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & Ansn & " ???", MsgBoxStyle.Information)
                Text1.Focus()
            Else
                If SK_SavemultiIntSno(Text1, "Sno", "Eqmaster", MyConnectionMfg) = True Then
                    ' Check2 works as a one-shot request: once SK_GetPrevEqno has run, it is
                    ' unchecked, so the next confirmation does not run it again.
                    If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                        SK_GetPrevEqno(Me)
                        Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    ' The next stop depends on whether a name is filled in: a non-blank name goes
                    ' to Command2, and a blank one goes to Command3.
                    If Text2.Text.Trim <> "" Then
                        Command2.Focus()
                    Else : Command3.Focus()
                    End If
                End If
            End If
        End If
        MyConnectionMfg.Close()
    End Sub
	
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        ' Three filters run in a fixed order on each typed character: KeyF, then
        ' SK_SerialNoValidate with kdepartchk, then KeyValidate.
        KeyF(e)
        SK_SerialNoValidate(e, kdepartchk)
        KeyValidate(e)
    End Sub
	
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim Title, Colwidth, Colwidthag, Query As String
        Dim MyConnectionMfg As New Connection
        MyConnectionMfg.Open(common.PmsConMfg)
        Dim KeyCode As Short = e.KeyCode
        ' JK_PrevMultiIntSno gets every key-up code, not only F2, so whatever keys it reacts to
        ' are handled before the F2 check below.
        JK_PrevMultiIntSno(KeyCode, Text1, "Sno", "", "[Eqmaster]", MyConnectionMfg, Date.MinValue, "", 0)

        If e.KeyCode = System.Windows.Forms.Keys.F2 Then
            ' Title, Colwidth and Colwidthag each hold three comma-separated entries, one for each
            ' selected column (Sno, name, Description); keep the counts equal if the query
            ' changes.
            Title = "NO,EQUIPMENT NAME,DESCRIPTION"
            Colwidth = "1000,6500,7500"
            Colwidthag = "1,1,1"
            Query = "Select Sno,name,Description from [Eqmaster] Order By Name"

            ' Text1 is passed as the target box, and the query is ordered by name, so the list
            ' appears alphabetically rather than by serial.
            Sk_MultiColSelectionWindow(Text1, Query, MyConnectionMfg, Text1, Title, Colwidth, Colwidthag, 1, 0, Nothing, "LIST OF EQUIPMENTS", 0, 1, Query, 0, Nothing, "", "", 0, "", 0)
        End If
        MyConnectionMfg.Close()
    End Sub

    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = System.Drawing.Color.White
    End Sub
	
    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        ' Cancel starts from the incoming value and is set True when the number is reserved or the
        ' save fails, which keeps focus in Text1 until a usable number is stored. The logic
        ' mirrors the Escape path in Text1_KeyDown, minus the focus jump.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Ansn As String
        Dim MyConnectionMfg As New Connection
        MyConnectionMfg.Open(common.PmsConMfg)

        If Sk_MultiIntNoCreatable(Text1, "Sno", "name", "Eqmaster", MyConnectionMfg, Ansn) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & Ansn & " ???", MsgBoxStyle.Information)
            Cancel = True
        Else : If SK_SavemultiIntSno(Text1, "Sno", "Eqmaster", MyConnectionMfg) = False Then
                Cancel = True
            Else : If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                    SK_GetPrevEqno(Me)
                    Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
            End If
        End If
        eventArgs.Cancel = Cancel
        MyConnectionMfg.Close()
    End Sub
	
    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        On Error Resume Next
        Text2.SelectAll()
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Command2.Focus()
        End If
    End Sub

    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        ' Codes 97 to 122 are lowercase a to z in ASCII, so typing "b" (98) puts "B" in the box;
        ' every other character passes through unchanged before KeyF.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)
    End Sub
	
    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub
	
    Private Sub Text4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Enter
        On Error Resume Next
        Text4.SelectAll()
        Text4.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text4_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then Command2.Focus()
    End Sub

    Private Sub Text4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        On Error Resume Next
        Dim ch As Short = Asc(eventArgs.KeyChar)
        ' Lowercase letters become uppercase by subtracting 32; for example "q" (113) becomes 81,
        ' which is "Q".
        If ch >= 97 And ch <= 122 Then ch = ch - 32
        ' An apostrophe (39) is turned into character 0 and marked handled below, so it never
        ' reaches the box.
        If ch = 39 Then ch = 0
        If ch = 13 Then
            ' Tag counts Enter presses. An empty Tag reads as 0 through Val, so the first three
            ' Enters raise it to 1, 2 and 3 and stay in the box, and the fourth sees 3, resets the
            ' count and goes through KeyF.
            If Val(Text4.Tag) = 3 Then
                'MultiLine
                Text4.Tag = 0
                KeyF(eventArgs)
            Else
                Text4.Tag = Val(Text4.Tag) + 1
            End If
        End If
        ' The possibly converted character is written back for every key, and a zero character is
        ' then swallowed by setting Handled.
        eventArgs.KeyChar = Chr(ch)
        If ch = 0 Then eventArgs.Handled = True
    End Sub
	
    Private Sub Text4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Leave
        On Error Resume Next
        ' Sk_ResetMultiLineText receives Text4 on every exit, before the colour is restored.
        Sk_ResetMultiLineText(Text4)
        Text4.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text4.TextChanged

    End Sub

    Private Sub Text2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.TextChanged

    End Sub

    Private Sub SK_frmEqmaster_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub

    ''' <summary>
    ''' This is a second FormClosed handler alongside SK_frmEqmaster_FormClosed, so both run when
    ''' the form closes.
    ''' </summary>
    Private Sub JK_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim JkMem As New jkMemoryCleaner
        JkMem.FlushMem()
    End Sub
End Class
