' Drives a data-entry window whose shared helpers all receive the name "CompContraInd" with the
' "Sno" and "Sname" columns and G_Con. Text1 holds the number: it is filled at load from
' SK_ModGlobal.SK_NewMultiIntSNo, and each edit, Escape or validation of it runs the SK_ModGlobal
' number checks before SK_ModCompContraInd loads the matching entry into the form. Command2
' accepts, Command3 deletes after confirmation and Command4 closes, each handing the whole form to
' SK_ModCompContraInd or to the closing checks. MSHFlexGrid3, reached with F2, is searched by
' typing. Check2 works as a one-shot flag that forces a reload and is then cleared.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class SK_FrmCompContraInd
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' OLE colour used to highlight the current grid cell; the command buttons return to this same
	''' value when they lose focus.
	''' </summary>
	Private Const vbGreen As Integer = &HFF00

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		
		
		' Hands the whole form to the module, which reads and writes its controls directly.
		SK_ModCompContraInd.AcceptCompContraIndno(Me)
    
	End Sub
	
	Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
		' Orange-toned OLE colour marks the focused button; the Leave handler restores the green
		' value.
		Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
	End Sub
	
	Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
		Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		Select Case KeyCode
			' Escape (key code 27) sends focus back to the number box; Command3 and Command4 use
			' the same rule.
			Case 27
				Text1.Focus()
		End Select
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim Msg As String = String.Empty
		
		' MsgBox returns a numeric result stored in a String, and comparing it with vbYes relies
		' on Option Strict Off converting it back.
		Msg = MsgBox("Delete  !!!" & vbCr & "Are you Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
		
		If Msg = vbYes Then
			
            ' Deletion runs only on Yes; No or closing the box leaves the entry untouched.
            SK_ModCompContraInd.DeleteCompContraIndno(Me)
			
		End If
    
	End Sub
	
	Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		Select Case KeyCode
			Case 27
				Text1.Focus()
		End Select
	End Sub
	
	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
		Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
	End Sub
	
	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
		Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        On Error Resume Next

		If MsgBox(" Are You Sure !!" & vbCrLf & "Close The Window", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			' Turning off AutoValidate lets the form close without Text1_Validating holding focus
			' on a rejected number; FormClosing still asks SK_UnloadForm.
			Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable

			Me.Close()
		End If
    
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
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		Select Case KeyCode
			Case 27
				Text1.Focus()
		End Select
	End Sub
	
    Private Sub SK_FrmCompContraInd_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Lowercase letters are raised before the shared key handler sees them, e.g. "b" (98)
        ' becomes "B" (66); other keys pass unchanged.
        If Asc(eventArgs.KeyChar) >= Asc("a") And Asc(eventArgs.KeyChar) <= Asc("z") Then
            eventArgs.KeyChar = CType(eventArgs.KeyChar.ToString.ToUpper, Char)
        End If

        SK_ModGlobal.KeyF(eventArgs)
    End Sub
	
	Private Sub SK_FrmCompContraInd_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
		
        ' Runs under On Error Resume Next, so a failure here leaves Text1 as it was and loading
        ' still continues to the grid fill.
        Text1.Text = SK_ModGlobal.SK_NewMultiIntSNo("Sno", "CompContraInd", G_Con, "", "")


        ' Keeps clicking Close from first triggering validation of the focused number box.
        Command4.CausesValidation = False

        ' Text1 is skipped by Tab until Text2 is first entered, which turns it back on.
        Text1.TabStop = False
        
        
        SK_ModCompContraInd.ShowCompContraIndnogrid(Me)
      
	End Sub
	
	Private Sub SK_FrmCompContraInd_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		
        ' A False result cancels the close, so neither FormClosed handler runs.
        If SK_ModGlobal.SK_UnloadForm(Check1, "Reject ???") = False Then
            eventArgs.Cancel = True
        End If

	End Sub
	
	Private Sub SK_FrmCompContraInd_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
        ' Runs the same number check as on each edit, once more after the window has closed.
        SK_ModGlobal.SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "CompContraInd", G_Con)

	End Sub
	
	Private Sub MSHFlexGrid3_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.EnterCell
		
		' Only the cell under the cursor is painted; LeaveCell resets it, so one green cell moves
		' with the selection.
		MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(vbGreen)
		
    End Sub
    Private Sub MSHFlexGrid3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.Enter
        On Error Resume Next

        MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(vbGreen)
    End Sub
	
    Private Sub MSHFlexGrid3_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid3.KeyPressEvent

        ' Each typed key in the grid feeds the search helper together with Text1, Label2 and
        ' Frame10, and the frame is then shown.
        Sk_ModSelection.Sk_Setsearchtext(MSHFlexGrid3, Text1, Label2, eventArgs.keyAscii, Frame10)

        Frame10.Visible = True

    End Sub
	
    Private Sub MSHFlexGrid3_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid3.LeaveCell

        ' &H80000005 is the OLE system colour for window background, so the cell returns to the
        ' normal theme colour.
        MSHFlexGrid3.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)

    End Sub
	
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		
		' Runs check, save and reload on every change to Text1, including each keystroke and
		' changes made in code.
		SK_ModGlobal.SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "CompContraInd", G_Con)

        SK_ModGlobal.SK_SavemultiIntSno(Text1, "Sno", "CompContraInd", G_Con)

		
        SK_ModCompContraInd.GetCompContraIndno(Me)
        
	End Sub
	
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
		
		Text1.SelectAll()
		Text1.BackColor = System.Drawing.Color.Lime
	End Sub
	
	Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Dim CheckStr As String

        
		CheckStr = String.Empty
        
		' The machine name is passed to the reservation check, and the message below shows
		' whatever CheckStr holds after that call.
		CheckStr = My.Computer.Name
		
		
		Select Case KeyCode
			' F2 jumps to the grid to pick an entry by search.
			Case 113 'F2 -Locate
				MSHFlexGrid3.Focus()
			Case 27 '-Esc-
				' Escape repeats the Validating sequence: reservation check, then save, then the
				' Check2 reload, and stops with a message if the number is taken.
				If SK_ModGlobal.Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "CompContraInd", G_Con, CheckStr) = False Then
					MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & CheckStr & " ???", MsgBoxStyle.Information)
					Exit Sub
				Else
                    If SK_ModGlobal.SK_SavemultiIntSno(Text1, "Sno", "CompContraInd", G_Con) = True Then

                        If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                            SK_ModCompContraInd.GetCompContraIndno(Me)
                            Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If
                        ' With Text2 empty, focus goes to Close; otherwise it goes to Accept.
                        If Text2.Text.Trim = "" Then
                            Command4.Focus()
                        Else
                            Command2.Focus()
                        End If
                    End If
				End If
		End Select
	End Sub
	
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		
		SK_ModGlobal.KeyF(eventArgs)
		
		' Check2 is handed to the serial-number key check here and read again on Escape or
		' validation.
		SK_ModGlobal.SK_SerialNoValidate(eventArgs, Check2)

		SK_ModGlobal.KeyValidate(eventArgs)
	End Sub
	
	Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
        Dim Keycode2 As Short = CShort(eventArgs.KeyCode)
        ' Every key release passes its code on with a minimum date, an empty string and zero as
        ' the remaining arguments.
        JK_RModFunctions.JK_PrevMultiIntSno(Keycode2, Text1, "Sno", "Sname", "CompContraInd", G_Con, Date.MinValue, "", 0)

	End Sub
	
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		
		Text1.BackColor = System.Drawing.Color.White
	End Sub
	
	Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
		' The result is gathered in a local flag and written back once at the end, so any failing
		' branch keeps focus in Text1.
		Dim Cancel As Boolean = eventArgs.Cancel
		
		Dim CheckStr As String = String.Empty
		
		CheckStr = My.Computer.Name


		If SK_ModGlobal.Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "CompContraInd", G_Con, CheckStr) = False Then
			MsgBox("Please Try Other No !!!" & vbCr & "No Reserved By " & CheckStr & " ???", MsgBoxStyle.Information)
			Cancel = True
        ElseIf SK_ModGlobal.SK_SavemultiIntSno(Text1, "Sno", "CompContraInd", G_Con) = False Then

            Cancel = True
        Else
            ' A checked Check2 reloads the entry once and is then cleared, so later validations
            ' skip the reload.
            If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                SK_ModCompContraInd.GetCompContraIndno(Me)

                Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If
		eventArgs.Cancel = Cancel
		
	End Sub
	
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged


        'This is used if we delete search value from search textbox then all the grid value should be visible

        SK_ModSelection.SK_Resetgridtext(MSHFlexGrid3, Text2.Text)

    End Sub
	
	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
		Text2.SelectAll()
		' Entering Text2 is what re-enables tabbing into Text1 after load.
		If Text1.TabStop = False Then Text1.TabStop = True
        Text2.BackColor = System.Drawing.Color.Lime
	End Sub
	
	Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown

        SK_ModGlobal.Keyb(eventArgs)
	End Sub
	
	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		' The key is read before KeyF runs, and the value assigned below is built from this copy,
		' so it replaces whatever KeyF left in KeyChar.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        SK_ModGlobal.KeyF(eventArgs)

        If KeyAscii >= Asc("a") And KeyAscii <= Asc("z") Then

            KeyAscii = Asc(UCase(Chr(KeyAscii)))
            
        End If
        ' An apostrophe (39) is mapped to 0 and marked handled, so it never reaches the box; "q"
        ' (113) instead becomes "Q" (81).
        If KeyAscii = 39 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub
	
	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
		
        Text2.BackColor = System.Drawing.Color.White
	End Sub


    ''' <summary>
    ''' A second FormClosed handler that creates a jkMemoryCleaner and calls FlushMem once the
    ''' window is closed.
    ''' </summary>
    Private Sub JK_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dim JKclean As New jkMemoryCleaner
        JKclean.FlushMem()
    End Sub
End Class
