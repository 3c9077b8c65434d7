' Edits rows of the BMRProcedure table, where each row is an integer Sno (shown in Text1) with an
' Sname. Load places the SK_NewMultiIntSNo result in Text1. From then on every change, key release
' and validation of Text1 goes through the SK_/JK_ helpers. Command2 passes the whole form to
' AcceptBMRProcedureno, Command3 to DeleteBMRProcedureno, and Command4 closes the form. Each
' handler that touches the database opens its own ADODB connection on PmsConMfg and closes it
' before leaving, and On Error Resume Next means failing steps are skipped without notice. Option
' Compare Text makes string comparisons here case-insensitive.
Option Compare Text
Friend Class SK_FrmBMRProcedure

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		On Error Resume Next
		AcceptBMRProcedureno(Me)
	End Sub

	Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
		On Error Resume Next
		' Enter and Leave switch the button between two OLE colours so the focused button stands
		' out; Command3 and Command4 repeat this pair.
		Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
	End Sub

	Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
		On Error Resume Next
		Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub

	Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		On Error Resume Next
		' Escape on any of the three buttons sends focus back to Text1, the number box.
		If KeyCode = System.Windows.Forms.Keys.Escape Then
			Text1.Focus()
		End If
	End Sub

	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		On Error Resume Next
		DeleteBMRProcedureno(Me)
	End Sub

	Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Escape Then
			Text1.Focus()
		End If
	End Sub

	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
		On Error Resume Next
		Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
	End Sub

	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
		On Error Resume Next
		Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub

	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		On Error Resume Next
		' Only a Yes answer closes; Chr(13) splits the prompt over two lines.
		If MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Godown Master") = MsgBoxResult.Yes Then
			' Turning off AutoValidate stops Text1_Validating from cancelling the close when it
			' rejects the number.
			Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
			Me.Close()
		End If
	End Sub

	Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
		On Error Resume Next
		Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
	End Sub

	Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
		On Error Resume Next
		Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub

	Private Sub Command4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Escape Then
			Text1.Focus()
		End If
	End Sub

	Private Sub SK_FrmBMRProcedure_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		On Error Resume Next
		' KeyAscii is read before RejectValidate runs, so the character written back is the
		' original key. A zero code marks the key as handled.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Call RejectValidate(eventArgs, Check1)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

    Private Sub SK_FrmBMRProcedure_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' Assigning Text1.Text raises Text1_TextChanged, which opens its own connection and runs
        ' the check, save and GetBMRProcedureno steps before this handler continues.
        Text1.Text = SK_NewMultiIntSNo("Sno", "BMRProcedure", cn)
        ' Command4 skips validation so Close can be clicked even while Text1 holds a rejected
        ' number.
        Command4.CausesValidation = False
        ' Text1 is left out of the tab order until Text2_Enter puts it back, so the first Tab from
        ' load does not land on the number.
        Text1.TabStop = False
        cn.Close()
    End Sub

	Private Sub SK_FrmBMRProcedure_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		On Error Resume Next
		Dim cn As New ADODB.Connection
		cn.Open(PmsConMfg)
        Dim str As String = ""
        ' On close, Text1 and Text3 are passed once more to SK_CheckMultiIntSno for the Sno/Sname
        ' columns of BMRProcedure.
        SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "BMRProcedure", cn)
        cn.Close()
    End Sub
    ''' <summary>
    ''' Runs on every text change, including typed keys, grid picks and the Load assignment. It
    ''' checks and saves the number and then reloads the form fields through GetBMRProcedureno.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "BMRProcedure", cn)
        SK_SavemultiIntSno(Text1, "Sno", "BMRProcedure", cn)
        GetBMRProcedureno(Me)
        cn.Close()
    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Escape hides the selection grid. It then moves to Command2 when Text2 holds
            ' non-blank text, otherwise to Command4, so an empty name cannot be accepted from
            ' here.
            dg.Visible = False
            If LTrim(RTrim(Text2.Text)) <> "" Then
                Command2.Focus()
            Else
                Command4.Focus()
            End If
        End If
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        KeyF(eventArgs)

    End Sub

    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' Every key release, not only F2, is passed to JK_PrevMultiIntSno, with Date.MinValue, an
        ' empty string and 0 as the remaining arguments.
        JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "Sname", "BMRProcedure", cn, Date.MinValue, "", 0)

        '//F2
        Dim ff As String, whh As String, sel As String
        If e.KeyCode = System.Windows.Forms.Keys.F2 Then
            ' The three comma lists each hold one entry per column of the query below, so they
            ' must stay in step with its two selected columns.
            ff = "NO,PROCEDURE NAME"
            whh = "1000,35000"
            sel = "1,1"
            Dim smtt As String = "Select Sno , Sname from BMRProcedure"

            ' The same query text goes in twice, and Text1 is given both as the source and as the
            ' target control.
            Sk_MultiColSelectionWindow((Text1), smtt, cn, (Text1), ff, whh, sel, (0), (0), Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, smtt, 0, Nothing, "", "", 0, "", 0)
        End If
        cn.Close()
    End Sub

    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        On Error Resume Next
        Text1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        ' Cancel is copied so both failure paths below can set it and write it back once.
        Dim cancel As Boolean = eventArgs.Cancel
        Dim smcname As String = String.Empty
        smcname = My.Computer.Name
        Dim cn As New ADODB.Connection
        cn.Open(PmsConMfg)
        ' The computer name goes to the reservation check and appears in the message when the
        ' number is refused.
        If Sk_MultiIntNoCreatable((Text1), "Sno", "Sname", "BMRProcedure", cn, smcname) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & smcname & " ???", MsgBoxStyle.Information)
            cancel = True
            eventArgs.Cancel = cancel
            ' The connection is closed here because Exit Sub skips the Close at the end.
            cn.Close()
            Exit Sub
        End If
        ' A failed save keeps focus in Text1. A successful save reloads the record only when
        ' Check2 is ticked, and then clears Check2 so the reload happens once.
        If SK_SavemultiIntSno((Text1), "Sno", "BMRProcedure", cn) = False Then
            cancel = True
        ElseIf Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            GetBMRProcedureno(Me)
            Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        eventArgs.Cancel = cancel
        cn.Close()
    End Sub

    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        On Error Resume Next
        Text2.SelectAll()
        ' This is the point where Text1 rejoins the tab order after Load removed it.
        If Text1.TabStop = False Then Text1.TabStop = True
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Keyb(eventArgs)
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Uses the same Escape rule as Text1: a filled name goes to Command2 and an empty one
            ' to Command4.
            If LTrim(RTrim(Text2.Text)) <> "" Then
                Command2.Focus()
            Else
                Command4.Focus()
            End If
        End If
    End Sub

    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call KeyF(eventArgs)
        ' Lower-case letters are shifted to upper case, for example "a" (97) minus 32 gives "A"
        ' (65).
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = KeyAscii - 32
        End If
        ' An apostrophe (39) is turned into 0, so the key is dropped as handled.
        If KeyAscii = 39 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub _Label14_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Label14_0.Click

    End Sub


    Private Sub dg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick

    End Sub

    Private Sub dg_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick

    End Sub

    Private Sub dg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dg.KeyPress
        On Error Resume Next
        ' The Escape character code equals Keys.Escape (27), so the two can be compared directly.
        If Asc(e.KeyChar) = Keys.Escape Then
            dg.Visible = False
        End If
    End Sub

    Private Sub Text1_MultilineChanged(sender As System.Object, e As System.EventArgs) Handles Text1.MultilineChanged

    End Sub

    Private Sub dg_DoubleClick(sender As System.Object, e As System.EventArgs) Handles dg.DoubleClick
        Dim p As Integer
        On Error Resume Next
        ' The first column of the chosen row is the Sno. Writing it to Text1 fires TextChanged,
        ' which loads that record.
        p = dg.CurrentRow.Index
        Text1.Text = dg.Item(0, p).Value
        dg.Visible = False
        Text1.Focus()
    End Sub

    Private Sub _Label14_1_Click(sender As System.Object, e As System.EventArgs) Handles _Label14_1.Click

    End Sub

    ''' <summary>
    ''' Runs as a second FormClosed handler next to the one above. It creates a jkMemoryCleaner and
    ''' calls FlushMem.
    ''' </summary>
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim erd As New jkMemoryCleaner
        erd.FlushMem()
    End Sub

    Private Sub dg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        Dim p As Integer
        On Error Resume Next
        ' Enter in the grid does the same as a double-click: it takes the row's Sno, hides the
        ' grid and returns to Text1.
        If e.KeyCode = Keys.Enter Then
            p = dg.CurrentRow.Index
            Text1.Text = dg.Item(0, p).Value
            dg.Visible = False
            Text1.Focus()
        End If
    End Sub
End Class
