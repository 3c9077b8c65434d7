' Edits diagnosis master rows in the "DiagMaster" table through G_Con, keyed by the "Sno" serial
' number entered in Text1, with the name in Text2 and a grid dg listing the rows. On load Text1
' receives a new serial and the grid is filled. Any change to Text1 checks and saves the serial,
' then loads the matching diagnosis. Escape and leaving Text1 both run the reservation check and
' save before focus moves on. Command2 accepts the entry, Command3 deletes it after confirmation,
' and Command4 closes the form. Closing asks through SK_UnloadForm and checks the serial once
' more.
Option Compare Text
Option Strict Off
Option Explicit On

Friend Class Dm_FrmDiagnosisMaster
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' With On Error Resume Next, an error raised inside AcceptDiagnosisMaster returns here and
        ' is skipped, so no error reaches the user from this handler.
        On Error Resume Next
		Call AcceptDiagnosisMaster(Me)
	End Sub
	
	Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        ' OLE colours are laid out as &HBBGGRR, so &H80FF is red 255, green 128, blue 0 (orange)
        ' for the focused button, and &HFF00 on Leave is pure green.
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
	End Sub
	
	Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim Ans As String
		Ans = ""
		' MsgBox returns a MsgBoxResult, which is turned into a string here and back into a number
		' below so it can be compared with MsgBoxResult.Yes; only Yes reaches DeleteDiagnosis.
		' This handler has no On Error statement, so an error raised here is not skipped.
		Ans = CStr(MsgBox("Delete  !!!" & Chr(13) & "Are you Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question))
		If CDbl(Ans) = MsgBoxResult.Yes Then
			Call DeleteDiagnosis(Me)
        End If
	End Sub
	
	Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
	End Sub
	
	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
	End Sub
	
	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        On Error Resume Next
        ' Command4 has CausesValidation set to False in Load, so this Close can be reached even
        ' while Text1_Validating would cancel a focus change.
        Me.Close()
	End Sub
	
	Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
        On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
	End Sub
	
	Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
        On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	Private Sub Command4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
	End Sub
	
	Private Sub Dm_FrmDiagnosisMaster_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        On Error Resume Next
	End Sub
	
	Private Sub Dm_FrmDiagnosisMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Text1 starts with the serial from SK_NewMultiIntSNo; assigning it fires
        ' Text1_TextChanged, which checks, saves and loads a diagnosis before the grid is filled
        ' below.
        Text1.Text = CStr(SK_NewMultiIntSNo("Sno", "DiagMaster", G_Con, "", ""))
		Command4.CausesValidation = False
		' Text1 is removed from the tab order until Text2 first gets focus, where Text2_Enter
		' turns its TabStop back on.
		Text1.TabStop = False
		Call ShowDiagnosisInGrid(Me)
	End Sub
	
	''' <summary>
	''' Despite its name, this handles FormClosing, so setting Cancel keeps the form open when
	''' SK_UnloadForm returns False. Only when closing goes ahead is the serial checked again.
	''' </summary>
	Private Sub Dm_FrmDiagnosisMaster_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        Dim Cancel As Boolean
        If SK_UnloadForm(Check1, "Reject ???") = False Then
            Cancel = True
            eventArgs.Cancel = Cancel
            Exit Sub
        Else
            Call SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "DiagMaster", G_Con)
        End If
	End Sub
	
	Private Sub MSHFlexGrid3_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
	End Sub
	
	Private Sub MSHFlexGrid3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
	End Sub
	
	Private Sub MSHFlexGrid3_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent)
        On Error Resume Next
        Frame10.Visible = True 'True: Diagnosis  selection    False: Edition of diagnosis
	End Sub
	
	Private Sub MSHFlexGrid3_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
	End Sub
	
	''' <summary>
	''' Runs on every edit, including typed digits, grid picks and the Load assignment, so each
	''' keystroke makes database calls: check, save, then GetDiagnosis for the current number.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        Call SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "DiagMaster", G_Con)
        Call SK_SavemultiIntSno(Text1, "Sno", "DiagMaster", G_Con)
		Call GetDiagnosis(Me)
	End Sub
	
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
	End Sub
	
	Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim JK_CompName As String
        Dim JK_NewNo As Boolean
        JK_CompName = ""
        ' JK_CompName starts as this machine's name and is passed to the reservation check before
        ' it is shown in the message.
        JK_CompName = My.Computer.Name
        If KeyCode = System.Windows.Forms.Keys.F2 Then
            dg.Focus()
        End If
        'New No creation
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Escape runs the same check and save as Text1_Validating. If the number cannot be
            ' created, the handler stops with focus left in Text1.
            If Sk_MultiIntNoCreatable(Me.ActiveControl, "Sno", "Sname", "DiagMaster", G_Con, JK_CompName) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By" & " " & JK_CompName & " ???", MsgBoxStyle.Information)
                JK_NewNo = True
                Exit Sub
            Else
                If SK_SavemultiIntSno(Text1, "Sno", "DiagMaster", G_Con) = True Then
                    ' Check2 acts as a one-shot flag: when it is set, the diagnosis is reloaded
                    ' once and the box is cleared, so a later Escape or validation skips the
                    ' reload.
                    If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                        Call GetDiagnosis(Me)
                        Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    ' A blank name sends focus to Command4 (close); any other text sends it to
                    ' Command2, ready to accept.
                    If LTrim(RTrim(Text2.Text)) = "" Then
                        Command4.Focus()
                    Else
                        Command2.Focus() ' Ok Button Focus
                    End If
                End If
            End If
        End If
	End Sub
	
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        ' Allow only function key , arrow key, backspace ,numeric
        Call KeyF(eventArgs)
        ' Check2 is passed along with the key so SK_SerialNoValidate can mark it, which then
        ' triggers the reload in the Escape and Validating paths.
        Call SK_SerialNoValidate(eventArgs, Check2)
	End Sub
	
	Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The key code goes to JK_PrevMultiIntSno together with DateTime.MinValue, an empty string
        ' and zero as its remaining arguments.
        Call JK_PrevMultiIntSno(KeyCode, Text1, "Sno", "Sname", "DiagMaster", G_Con, System.DateTime.MinValue, "", 0)
	End Sub
	
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = System.Drawing.Color.White
	End Sub
	
    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        ' The incoming Cancel value is kept so that the success path writes it back unchanged at
        ' EventExitSub. The two failure paths set Cancel to True and exit early.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim JK_CompName As String
        Dim JK_NewNo As Boolean
        'Same Side Effect     wouldn't be allowed t be entered
        JK_CompName = ""
        JK_CompName = My.Computer.Name
        ' Me.ActiveControl is passed instead of Text1, so the check gets whichever control is
        ' active while validation runs.
        If Sk_MultiIntNoCreatable(Me.ActiveControl, "Sno", "Sname", "DiagMaster", G_Con, JK_CompName) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By" & " " & JK_CompName & " ???", MsgBoxStyle.Information)
            JK_NewNo = True
            eventArgs.Cancel = JK_NewNo 'True : Do not allow change of focus    False :  Allow change of focus
            Exit Sub
        End If
        If SK_SavemultiIntSno(Text1, "Sno", "DiagMaster", G_Con) = False Then
            JK_NewNo = True
            eventArgs.Cancel = JK_NewNo 'True : Do not allow change of focus    False :  Allow change of focus
            Exit Sub
        End If
        If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            Call GetDiagnosis(Me)
            Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        GoTo EventExitSub
EventExitSub:
        eventArgs.Cancel = Cancel
        Exit Sub
    End Sub
	
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        On Error Resume Next
	End Sub
	
	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        On Error Resume Next
        Text2.SelectAll()
        ' Text1 rejoins the tab order after its TabStop was turned off in Load.
        If Not Text1.TabStop Then Text1.TabStop = True
        Text2.BackColor = System.Drawing.Color.Lime
	End Sub
	
	Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Call Keyb(eventArgs)
	End Sub
	
	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Codes 97 to 122 are a to z, so typing "b" (98) stores "B". Other characters pass through
        ' unchanged before KeyF runs.
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            eventArgs.KeyChar = eventArgs.KeyChar.ToString.ToUpper
        End If
        Call KeyF(eventArgs)
    End Sub

    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' Enter on the grid copies the first cell of the current row into Text1. That fires
        ' Text1_TextChanged, so the chosen diagnosis is loaded before focus moves to Text2. The
        ' RowCount check skips an empty grid.
        If e.KeyCode = Keys.Enter Then
            If dg.RowCount > 0 Then
                Text1.Text = dg.CurrentRow.Cells.Item(0).Value.ToString
                Text2.Focus()
                Text2.SelectAll()
            End If
        End If
    End Sub

    Private Sub dg_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        If dg.RowCount > 0 Then
            ' Does the same as Enter in dg_KeyDown, using whichever row is current when the cell
            ' is double-clicked.
            Text1.Text = dg.CurrentRow.Cells.Item(0).Value.ToString
            Text2.Focus()
            Text2.SelectAll()
        End If
    End Sub
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs after the form has actually closed, which is after FormClosing let the close go
        ' ahead.
        Dim cleaner As New jkMemoryCleaner
        cleaner.FlushMem()
    End Sub
End Class
