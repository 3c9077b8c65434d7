' Form for entries of the DiagDoneMaster table, keyed by an integer serial number in Text1, with a
' grid listing existing entries. On load it gets a new serial number and fills the grid. Each
' change to Text1 checks the number, stores it through the SK_ helpers and then calls GetDiagDone.
' Command2 accepts, Command3 deletes after confirmation and Command4 closes; the accept, delete
' and grid work is done by shared routines that receive the form itself. Closing is gated on
' Check1, and number checks pass this computer's name.
Option Compare Text
Imports System.Windows.Forms
Imports System.ComponentModel
Friend Class Dm_FrmDiagDoneMaster
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Passes the whole form to AcceptDiagDoneMaster, which reads the fields it needs itself.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		
		AcceptDiagDoneMaster(Me)
		
	End Sub
	
	''' <summary>
	''' While focused, a button turns red (OLE colours are BGR, so &amp;HFF&amp; is pure red), and
	''' it turns green (&amp;HFF00&amp;) when focus leaves; Command3 and Command4 follow the same
	''' pattern.
	''' </summary>
	Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
		On Error Resume Next
		
		Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
		
	End Sub
	
	Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
		On Error Resume Next
		
		Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
		
	End Sub
	
	''' <summary>
	''' Escape (key code 27) on any of the three buttons sends focus back to the serial number box.
	''' </summary>
	Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
		Dim Keycode As Short = eventArgs.KeyCode
		
		If Keycode = 27 Then
			Text1.Focus()
		End If
		
	End Sub
	
	''' <summary>
	''' Deletion only proceeds when the user answers Yes; On Error Resume Next swallows any error
	''' raised here.
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		On Error Resume Next
		
		Dim resp As String
		
		resp = MsgBox("Delete  !!!" & Chr(13) & "Are you Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Product Conversion")
		
		If resp = vbYes Then
			DeleteDiagDone(Me)
		End If
		
	End Sub
	
	Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
		Dim Keycode As Short = eventArgs.KeyCode
		
		If Keycode = 27 Then
			Text1.Focus()
		End If
		
	End Sub
	
	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
		On Error Resume Next
		
		Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
		
	End Sub
	
	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
		On Error Resume Next
		
		Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
		
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		
		Me.Close()
		
	End Sub
	
	Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
		On Error Resume Next
		
		Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF&)
		
	End Sub
	
	Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
		On Error Resume Next
		
		Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
		
	End Sub
	
	Private Sub Command4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
		Dim Keycode As Short = eventArgs.KeyCode
		
		If Keycode = 27 Then
			Text1.Focus()
		End If
		
	End Sub
	
	''' <summary>
	''' Form-level key presses go to RejectValidate with Check1, the same checkbox that
	''' SK_UnloadForm receives when the form closes.
	''' </summary>
	Private Sub Dm_FrmDiagDoneMaster_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		
		Call RejectValidate(eventArgs, Check1)
		
	End Sub
	
	Private Sub Dm_FrmDiagDoneMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' The opening number comes from SK_NewMultiIntSNo for column Sno of DiagDoneMaster;
		' setting Text1 raises Text1_TextChanged, so the matching entry is looked up straight
		' away.
		Text1.Text = SK_NewMultiIntSNo("Sno", "DiagDoneMaster", G_Con, "", "")
		
		' Without this, clicking Close would first run Text1_Validating and could be blocked when
		' the number is refused. Text1 also stays out of the tab order until Text2 is entered.
		Command4.CausesValidation = False
		Text1.TabStop = False
		
		Call ShowDiagDoneInGrid(Me)
		
	End Sub
	
	''' <summary>
	''' Cancel starts from the incoming value and is written back at the end. A False from
	''' SK_UnloadForm keeps the form open; otherwise the number is checked once more before closing.
	''' </summary>
	Private Sub Dm_FrmDiagDoneMaster_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		
		If SK_UnloadForm(Check1, "Reject ???") = False Then
			Cancel = True
		Else
			Call SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "DiagDoneMaster", G_Con)
		End If
		eventArgs.Cancel = Cancel
		
	End Sub
	
	Private Sub MSHFlexGrid3_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.EnterCell
		On Error Resume Next
		
		MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
		
	End Sub
	
	Private Sub MSHFlexGrid3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.Enter
		On Error Resume Next
		
		MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
		
	End Sub
	
	''' <summary>
	''' Each character typed in the grid goes to Sk_Setsearchtext together with Text1, Label2 and
	''' Frame10, and Frame10 is then shown.
	''' </summary>
	Private Sub MSHFlexGrid3_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid3.KeyPressEvent
		On Error Resume Next
		
		Call Sk_Setsearchtext(MSHFlexGrid3, Text1, Label2, eventArgs.keyAscii, Frame10)
		Frame10.Visible = True
		
	End Sub
	
	''' <summary>
	''' Resets the cell colour set by EnterCell when the cursor leaves the cell.
	''' </summary>
	Private Sub MSHFlexGrid3_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.LeaveCell
		On Error Resume Next
		
		MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
		
	End Sub
	
	''' <summary>
	''' Runs on every edit, including the one made during Load, always in the order check, store,
	''' then GetDiagDone.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		
		Call SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "DiagDoneMaster", G_Con)
		Call SK_SavemultiIntSno(Text1, "Sno", "DiagDoneMaster", G_Con)
		
		Call GetDiagDone(Me)
		
	End Sub
	
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		On Error Resume Next
		
		Text1.SelectAll()
		Text1.BackColor = System.Drawing.Color.Lime
		
	End Sub
	
	Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Modifier bits sit above the low 16 bits of KeyData, so integer division by &H10000
		' isolates them; Shift+A (&H10041) gives 1.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Dim Value As Boolean
		Dim nopp As String = String.Empty
		' Starts as this computer's name and is passed to Sk_MultiIntNoCreatable; whatever it
		' holds afterwards appears in the refusal message.
		nopp = My.Computer.Name
		
		' F2 (key code 113) jumps to the grid.
		If KeyCode = 113 Then
			MSHFlexGrid3.Focus()
		End If
		
		' Escape repeats the checks of Text1_Validating. After a successful store, focus goes to
		' Command4 (Close) when Text2 is blank, otherwise to Command2 (Accept).
		If KeyCode = 27 Then
			If Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "DiagDoneMaster", G_Con, nopp) = False Then
				Call MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & nopp & " ???", MsgBoxStyle.Information, "Product Conversion")
				Value = True
			Else
				If SK_SavemultiIntSno(Text1, "Sno", "DiagDoneMaster", G_Con) = True Then
					If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
						Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
					End If
					If Text2.Text.Trim = "" Then
						Command4.Focus()
					Else
						Command2.Focus()
					End If
				End If
			End If
		End If
		
	End Sub
	
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		
		' Keystrokes pass through KeyF first, then SK_SerialNoValidate with Check2; Check2 is
		' cleared again whenever a number is stored successfully.
		Call KeyF(eventArgs)
		Call SK_SerialNoValidate(eventArgs, Check2)
		
	End Sub
	
	Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
		
		' Each key release goes to SK_PrevMultiIntSno with the same column and table names used
		' elsewhere on this form.
		Call SK_PrevMultiIntSno(eventArgs, Text1, "Sno", "Sname", "DiagDoneMaster", G_Con, #1/4/1890#, "")
		
	End Sub
	
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		
		Text1.BackColor = System.Drawing.Color.White
		
	End Sub
	
	''' <summary>
	''' Focus stays in Text1 when the number cannot be created or storing it fails. Valdt starts
	''' False, so a successfully stored number lets focus move on.
	''' </summary>
	Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
		
		Dim Valdt As Boolean
		Dim nopp As String = String.Empty
		nopp = My.Computer.Name
		
		If Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "DiagDoneMaster", G_Con, nopp) = False Then
			Call MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & nopp & " ???", MsgBoxStyle.Information, "Product Conversion")
			Valdt = True
		Else
			If SK_SavemultiIntSno(Text1, "Sno", "DiagDoneMaster", G_Con) = False Then
				Valdt = True
			Else
				If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
					
					Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
					
				End If
			End If
		End If
		eventArgs.Cancel = Valdt
		
	End Sub
	
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
		
	End Sub
	
	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
		
		Text2.SelectAll()
		
		' Puts Text1 back in the tab order once the user has moved past it, undoing the setting
		' made in Load.
		If Text1.TabStop = False Then
			Text1.TabStop = True
		End If
		
		Text2.BackColor = System.Drawing.Color.Lime
		
	End Sub
	
	Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
		
		Call Keyb(eventArgs)
		
	End Sub
	
	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		' Lower-case ASCII letters (97 to 122) are upper-cased before KeyF sees them, so 'b' (98)
		' arrives as 'B'.
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString.ToUpper)
		End If
		Call KeyF(eventArgs)

	End Sub
	
	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
		
		Text2.BackColor = System.Drawing.Color.White
		
	End Sub

    Private Sub Text2_Layout(sender As Object, e As LayoutEventArgs) Handles Text2.Layout

    End Sub

    ''' <summary>
    ''' Runs only after FormClosing has allowed the close; it then calls FlushMem on a new
    ''' jkMemoryCleaner.
    ''' </summary>
    Private Sub JK_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim CC As New jkMemoryCleaner
        CC.FlushMem()
    End Sub
End Class
