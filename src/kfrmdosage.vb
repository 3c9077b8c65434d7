' Maintains dosage master records, with a number in Text1, a name in Text2 and a print name in
' TxtPrintName. Any change to Text1 looks the record up through K_Read_dosage, either as typed or
' as picked from the F2 grid list. Command1 validates, checks for duplicates, asks for
' confirmation and saves through K_EditAdd_dosage. Command3 deletes after confirmation, Command2
' rejects and closes, and both save and delete rerun the Load handler to clear and renumber the
' form. Buttons turn red while focused and lime when left, and text boxes turn lime while focused
' and white when left.
Option Compare Text
Imports PMS_IEAUTO4.modFunctions
Friend Class kfrmdosage
	Inherits System.Windows.Forms.Form
	Public K_RejNo As Integer
	
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim K_No As String
		Dim K_Message, K_Style, K_Title As String
		
		' Val returns 0 for blank or non-numeric text, so "abc" is refused here, while "12abc"
		' reads as 12 and passes.
		If Val(Text1.Text) <= 0 Then
			MsgBox("Please Enter Valid dosage No.", MsgBoxStyle.Information)
			Text1.Focus()
			Exit Sub
		End If
		
		' Trimming both ends means a name made only of spaces counts as empty.
		If LTrim(RTrim(Text2.Text)) = "" Then
			MsgBox("Please Enter Valid dosage Name", MsgBoxStyle.Information)
			Text2.Focus()
			Exit Sub
		End If
		' The duplicate check runs before the confirmation prompt, so the user is never asked to
		' confirm an entry that would be refused.
		If K_Duplicate_dosage(Me) Then
			MsgBox("Duplicate Entry", MsgBoxStyle.Information)
			Text2.Focus()
			Exit Sub
		End If
		
		K_Style = vbYesNo + MsgBoxStyle.Question
		K_Title = Command1.Text.Trim
		' Mid from position 2 drops the caption's first character, so a caption "&Save" gives four
		' spaces, "Save !!!", a line break and "Are You Sure ?".
		K_Message = Space(4) & Mid(K_Title, 2, Len(K_Title)) & " !!! " & Chr(13) & "Are You Sure ?"
		K_No = MsgBox(K_Message, K_Style)
		
		If K_No = MsgBoxResult.Yes Then
			K_EditAdd_dosage(Me)
			' Rerunning the Load handler clears the fields and sets up the next number, so the
			' form is ready for another entry right after a save.
			Call kfrmdosage_Load(Me, New System.EventArgs())
			Text2.Focus()
		End If
		
	End Sub
	
	Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
		On Error Resume Next
        Command1.BackColor = System.Drawing.Color.Red
	End Sub
	
	Private Sub Command1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Command1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Escape (27) on any of the three buttons sends focus back to the number box.
        If KeyAscii = 27 Then
            Text1.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A null character is marked handled, and any other key passes through unchanged.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	
	Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
		On Error Resume Next
        Command1.BackColor = System.Drawing.Color.Lime
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim K_No As String

		K_No = MsgBox("   Reject !!!" & Chr(13) & "Close this window ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
		If K_No = MsgBoxResult.Yes Then
			' After this call Me.Close raises FormClosed, which calls K_DeleteReject_dosage again,
			' so on this path it runs twice.
			K_DeleteReject_dosage(Me)
			Me.Close()
		End If
	End Sub
	
	Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
		On Error Resume Next
        Command2.BackColor = System.Drawing.Color.Red
	End Sub
	
	Private Sub Command2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Command2.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 27 Then
            Text1.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	
	Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
		On Error Resume Next
        Command2.BackColor = System.Drawing.Color.Lime
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim K_Message As String
		
		K_Message = "Delete !!!" & Chr(13) & "Are You Sure ?"
		
		If MsgBox(K_Message, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			K_Delete_dosage(Me)
			' As after a save, reloading clears the form and renumbers it once the record has been
			' deleted.
			Call kfrmdosage_Load(Me, New System.EventArgs())
		End If
		
	End Sub
	
	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
		On Error Resume Next
        Command3.BackColor = System.Drawing.Color.Red
	End Sub
	
	Private Sub Command3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Command3.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 27 Then
            Text1.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	
	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
		On Error Resume Next
        Command3.BackColor = System.Drawing.Color.Lime
	End Sub
	
	Private Sub kfrmdosage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Errors are ignored so that a failure in one step does not stop the rest. This handler
		' also runs after every save and delete, so it moves the form back to the top-left corner
		' each time.
		On Error Resume Next
		Me.Left = 0
		Me.Top = 0
		K_Clear_dosage((Me))
		K_Increament_dosage((Me))
		RkSetLanguageToObject(TxtPrintName)
		
	End Sub
	
	Private Sub kfrmdosage_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		On Error Resume Next
		' This runs on every close, whether the form is closed by Reject or in any other way.
		K_DeleteReject_dosage(Me)
	End Sub
	
	Private Sub MSHFlexGrid1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.DblClick
		On Error Resume Next
        ' A double-click is treated as Enter (13), so it picks the current row just as the
        ' keyboard does.
        MSHFlexGrid1_KeyPressEvent(Me.MSHFlexGrid1, New AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent(13))
	End Sub
	
	Private Sub MSHFlexGrid1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid1.KeyPressEvent
		On Error Resume Next
		If eventArgs.keyAscii = 13 Then
			' Column 0 of the chosen row goes into Text1, and that change fires Text1_TextChanged,
			' which loads the record.
			Text1.Text = MSHFlexGrid1.TextMatrix(MSHFlexGrid1.Row, 0)
			MSHFlexGrid1.Visible = False
			Frame15.Visible = False
			Text2.Focus()
		ElseIf eventArgs.keyAscii = 27 Then 
			MSHFlexGrid1.Visible = False
			Frame15.Visible = False
			Text2.Focus()
		End If
	End Sub
	
	Private Sub MSHFlexGrid1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.Leave
		On Error Resume Next
        ' Leaving the grid acts like Escape, so the list closes without a pick.
        MSHFlexGrid1_KeyPressEvent(Me.MSHFlexGrid1, New AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent(27))
	End Sub
	
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		On Error Resume Next
		' This runs on every keystroke that changes Text1, and an empty or non-numeric box reads
		' as 0.
		K_Read_dosage((Me), Val(Text1.Text))
	End Sub
	
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		On Error Resume Next
		Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
	End Sub
	
	Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
		' F2 (113) opens the pick list.
		If KeyCode = 113 Then
			K_dosage_List(Me, 0)
		End If
		' These two calls run on every key down in Text1, not only on F2, and each receives the
		' key code or the box itself.
		SK_SavemultiIntSno(Text1, "dosage", "dosageno", G_Con)
		K_Increament_dosage_Insert((Me), KeyCode)
		' Escape moves to Reject when no name has been entered and to Save otherwise, and the same
		' rule applies in Text2 and TxtPrintName.
		If KeyCode = 27 Then
			If Text2.Text.Trim = "" Then
				Command2.Focus()
			Else
				Command1.Focus()
			End If
		End If
	End Sub
	
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		KeyF(eventArgs)
		' Each key typed into the number box passes through KeyF first and then through
		' SK_SerialNoValidate together with CheckBox.
		SK_SerialNoValidate(eventArgs, CheckBox)
	End Sub
	
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		On Error Resume Next
		Text1.BackColor = System.Drawing.Color.White
	End Sub
	
	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
		On Error Resume Next
		Text2.SelectAll()
        Text2.BackColor = System.Drawing.Color.Lime
	End Sub
	
	Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Keyb(eventArgs)
		If KeyCode = 27 Then
			If Text2.Text.Trim = "" Then
				Command2.Focus()
			Else
				Command1.Focus()
			End If
		End If
	End Sub
	
	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		
		' Only the codes 97 to 122 (a to z) are upper-cased as they are typed, so "tab" is entered
		' as "TAB", and digits and symbols pass through unchanged.
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString.ToUpper)
		KeyF(eventArgs)
	End Sub
	
	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
		On Error Resume Next
		Text2.BackColor = System.Drawing.Color.White
	End Sub
	
	Private Sub TxtprintName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPrintName.Enter
		On Error Resume Next
		TxtPrintName.SelectAll()
        TxtPrintName.BackColor = System.Drawing.Color.Lime
	End Sub
	
	Private Sub TxtprintName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtPrintName.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Keyb(eventArgs)
		If KeyCode = 27 Then
			If Text2.Text.Trim = "" Then
				Command2.Focus()
			Else
				Command1.Focus()
			End If
		End If
	End Sub
	
	Private Sub TxtprintName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrintName.KeyPress
		' The print name gets the same a to z upper-casing as the dosage name.
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString.ToUpper)
		KeyF(eventArgs)
	End Sub
	
	Private Sub TxtprintName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPrintName.Leave
		On Error Resume Next
        TxtPrintName.BackColor = System.Drawing.Color.White
	End Sub
	
	Private Sub Text1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
		Dim KeyCode As Short = e.KeyCode
		' JK_PrevMultiIntSno is called on every key release in Text1. It receives the key code,
		' the box, the "dosageno" column, the "[dosage]" table and the shared connection G_Con.
		JK_PrevMultiIntSno(KeyCode, Text1, "dosageno", "", "[dosage]", G_Con, Date.MinValue, "", 0)
	End Sub
	
    ''' <summary>
    ''' This is a second FormClosed handler, so both this handler and kfrmdosage_FormClosed run when
    ''' the form closes.
    ''' </summary>
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim mj As New jkMemoryCleaner
        mj.FlushMem()
    End Sub
End Class
