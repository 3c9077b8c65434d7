' Event handlers for a record-entry form keyed on the integer column Sno of PrecautionMaster, with
' all database work passed to shared helpers over G_Con. Load puts a number from SK_NewMultiIntSNo
' into Text1 and fills MSHFlexGrid3 through ShowPrecautionInGrid. Each change, validation or
' Escape on Text1 then runs the number check and save helpers and may call GetPrecaution.
' Command2, Command3 and Command4 each ask for confirmation before calling AcceptPrecautionMaster,
' DeletePrecaution or Close. Check1 is handed to the key and unload helpers, and Check2 is a
' one-shot flag that allows a single GetPrecaution reload.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports PmsConversionNet4.SK_ModGlobal
Imports PmsConversionNet4.SK_RowValidate
Partial Friend Class Dm_FrmPrecautionMaster
	Inherits System.Windows.Forms.Form
	
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim Val1 As String
		' MsgBox returns a MsgBoxResult, which CStr turns into digits; with Option Strict Off the
		' string is converted back to a number for the comparison, so Yes (6) gives "6" = 6 and
		' Accept runs, while No (7) does nothing.
		Val1 = CStr(MsgBox("Accept  !!!" & Chr(13) & "Are you Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question))
		If Val1 = MsgBoxResult.Yes Then
            AcceptPrecautionMaster(Me)
        End If
	End Sub
	
	Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        With Me
            ' OLE colours are stored as BGR, so &H80FF& is red FF, green 80, blue 00, an orange
            ' focus highlight; Leave sets it back to green (&HFF00).
            Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
        End With
	End Sub
	
	Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
		On Error Resume Next
		Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        On Error Resume Next
        ' Escape on any of the three buttons returns focus to the number box instead of acting on
        ' the button.
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Escape
                Text1.Focus()
        End Select
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim Val1 As String
		On Error Resume Next
		' Same Yes check as Accept, but this handler runs under On Error Resume Next, so an error
		' raised inside DeletePrecaution is skipped rather than shown.
		Val1 = CStr(MsgBox("Delete  !!!" & Chr(13) & "Are you Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question))
		If Val1 = MsgBoxResult.Yes Then
			DeletePrecaution(Me)
		End If
	End Sub
	
	Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		On Error Resume Next
		Select Case KeyCode
			Case System.Windows.Forms.Keys.Escape
				Text1.Focus()
		End Select
	End Sub
	
	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        With Me
            Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
        End With
	End Sub
	
	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
		On Error Resume Next
		Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		On Error Resume Next
		' Only the Yes answer closes; Close then raises FormClosing, which can still cancel the
		' close through SK_UnloadForm.
		If MsgBox(" Are You Sure !!" & vbCrLf & "Close The Window", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
			Me.Close()
		End If
	End Sub
	
	Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
        On Error Resume Next
        With Me
            Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
        End With
	End Sub
	
	Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
		On Error Resume Next
		
		Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	Private Sub Command4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		On Error Resume Next
		Select Case KeyCode
			Case System.Windows.Forms.Keys.Escape
				Text1.Focus()
		End Select
	End Sub
	
	Private Sub Dm_FrmPrecautionMaster_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		On Error Resume Next
		' KeyF runs before SK_SerialNoValidate, and both get the same event args, so the second
		' call sees any change the first one makes.
		KeyF(eventArgs)
		SK_SerialNoValidate(eventArgs, Check1)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub Dm_FrmPrecautionMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Assigning Text1.Text here raises Text1_TextChanged when the value differs, so the check,
        ' save and GetPrecaution calls run before the grid is filled on the next lines.
        Text1.Text = CStr(SK_NewMultiIntSNo("Sno", "PrecautionMaster", G_Con, "", ""))
        ' With CausesValidation off, clicking Close does not run Text1_Validating, so a refused
        ' number cannot hold focus and block leaving the form.
        Command4.CausesValidation = False
        ' Text1 stays out of the tab order until Text2 is first entered, where the tab stop is
        ' turned back on.
        Text1.TabStop = False
        ShowPrecautionInGrid(Me)
    End Sub
	
	Private Sub Dm_FrmPrecautionMaster_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' The flag is copied to a local and written back at the end, so an error skipped by Resume
		' Next cannot leave the event in a half-set state.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		On Error Resume Next
		' A False result from SK_UnloadForm keeps the form open; only a permitted close goes on to
		' SK_CheckMultiIntSno for the current number.
		If Not SK_UnloadForm(Check1, "Reject ???") Then
			Cancel = True
		Else
			SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "PrecautionMaster", G_Con)
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub MSHFlexGrid3_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.EnterCell
		On Error Resume Next
		With MSHFlexGrid3
			' The cell being entered turns green, and LeaveCell returns it to the system window
			' colour (&H80000005), so only the current cell stays highlighted.
			.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
		End With
	End Sub
	
	Private Sub MSHFlexGrid3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.Enter
		On Error Resume Next
		With MSHFlexGrid3
			.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
		End With
	End Sub
	
	Private Sub MSHFlexGrid3_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid3.KeyPressEvent
		Dim KeyAscii As Short = eventArgs.keyAscii
        On Error Resume Next
        ' Each key typed in the grid goes to Sk_Setsearchtext together with Text1, Label2 and
        ' Frame10, and the search frame is then shown.
        Sk_Setsearchtext(MSHFlexGrid3, Text1, Label2, eventArgs.keyAscii, Frame10)
        Frame10.Visible = True
    End Sub
	
	Private Sub MSHFlexGrid3_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.LeaveCell
		On Error Resume Next
		With MSHFlexGrid3
			.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
		End With
	End Sub
	
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		' This runs on every edit, program-set ones included, so each keystroke in the number box
		' triggers a check, a save attempt and a reload through GetPrecaution.
		SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "PrecautionMaster", G_Con)
		SK_SavemultiIntSno(Text1, "Sno", "PrecautionMaster", G_Con)
		GetPrecaution(Me)
	End Sub
	
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		On Error Resume Next
		With Text1
			.SelectAll()
            .BackColor = System.Drawing.Color.Lime
		End With
	End Sub
	
    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim mComputerNameDesc As String = String.Empty
        mComputerNameDesc = My.Computer.Name
        ' F2 jumps to the grid so a record can be picked by search.
        If KeyCode = System.Windows.Forms.Keys.F2 Then
            MSHFlexGrid3.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            ' The computer name is passed in and then shown in the message, so the text shows
            ' whatever value the helper leaves in mComputerNameDesc.
            If Not Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "PrecautionMaster", G_Con, mComputerNameDesc) Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & mComputerNameDesc & " ???", MsgBoxStyle.Information)
                Exit Sub
            End If
            If (SK_SavemultiIntSno(Text1, "Sno", "PrecautionMaster", G_Con)) = True Then

                ' Check2 allows a single reload: after GetPrecaution it is cleared, so later
                ' Escapes on the same number only save.
                If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                    GetPrecaution(Me)
                    Check2.Checked = False
                End If
                ' An empty name sends focus to Close, since there is nothing to accept; otherwise
                ' focus goes to Accept.
                If Text2.Text.Trim = "" Then
                    Command4.Focus()
                Else
                    Command2.Focus()
                End If


            End If
            Exit Sub
        End If
    End Sub
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		KeyF(eventArgs)
		SK_SerialNoValidate(eventArgs, Check1)
	End Sub
	Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		' Every key release goes to JK_PrevMultiIntSno, which is handed the key code, a
		' Date.MinValue date, an empty string and 0.
		JK_PrevMultiIntSno(KeyCode, Text1, "Sno", "Sname", "PrecautionMaster", G_Con, Date.MinValue, "", 0)
	End Sub
	
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		
		With Text1
			.BackColor = System.Drawing.Color.White
		End With
	End Sub
	
	Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
		Dim mComputerNameDesc As String
		mComputerNameDesc = My.Computer.Name
		' Applies the same checks as the Escape path, but a failed check sets Cancel, which keeps
		' focus in Text1 until a usable number is given.
		If Not Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "PrecautionMaster", G_Con, mComputerNameDesc) Then
			MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & mComputerNameDesc & " ???", MsgBoxStyle.Information)
			eventArgs.Cancel = True
		ElseIf Not SK_SavemultiIntSno(Text1, "Sno", "PrecautionMaster", G_Con) Then
			eventArgs.Cancel = True
		Else
			If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
				GetPrecaution(Me)
				Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
		End If
	End Sub
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
		On Error Resume Next
		Dim MSHFlexGrid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid = MSHFlexGrid3
		' Each edit of the name is passed with the grid to SK_Resetgridtext.
		SK_Resetgridtext(MSHFlexGrid, Text2.Text)
	End Sub
	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
		' Selecting all of Text1 here means that when the user moves back to the number box,
		' typing replaces the old number.
		Text1.SelectAll()
		If Text1.TabStop = False Then
			Text1.TabStop = True
		End If
		With Text2
			.BackColor = System.Drawing.Color.Lime
		End With
	End Sub
	
	Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
		Keyb(eventArgs)
	End Sub
	
	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		' Only ASCII a to z (97 to 122) are changed, so 'b' (98) becomes 'B' (66), while digits,
		' punctuation and other letters pass through unchanged.
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString().ToUpper())
		End If
        'TO move To Next Control if pressed key is Enter
        KeyF(eventArgs)
	End Sub
	
	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
		
		With Text2
			.BackColor = System.Drawing.Color.White
		End With
	End Sub
	
	''' <summary>
	''' This handler runs after the closing handler above, once the close is not cancelled.
	''' </summary>
	Private Sub JK_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Dim objMem As New jkMemoryCleaner
		objMem.FlushMem()
	End Sub
End Class
