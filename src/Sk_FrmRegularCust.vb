' Drives a regular-customer entry form: a serial number is taken in Text1, then a party in Text2,
' a doctor in Text3 and products in Text4 are picked through a shared multi-column selection
' window, and the buttons hand the whole form to outside routines such as Sk_AcceptRegularCustno,
' Sk_DeleteRegularCustno and SK_FillRegularCustdetail. Each picker opens on double-click, or on
' Enter when the box is empty or its text fails SK_Strvalidate, which is then run against the
' table with a companion box (Text10, Text11, Text12). Validating handlers hold focus in a field
' until its check passes, so closing has to switch validation off first. Text1 and MaskEdBox1
' start out of the tab order until Text2 is first entered. Option Compare Text makes every string
' comparison in this file ignore case.
Option Compare Text
Partial Friend Class Sk_FrmRegularCust
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Set to zero in the Load handler before SK_PrepareRegularCustForm runs.
	''' </summary>
	Dim P_PrdCount As Integer
	''' <summary>
	''' Created together with the form; inside this class the name resolves to the private nested
	''' SK_FrmProdSelectionUnv declared at the end, whose constructor has an empty body.
	''' </summary>
	Dim P_ProdForm As New SK_FrmProdSelectionUnv


	''' <summary>
	''' The form closes only after a Yes to the confirmation. AutoValidate is switched off first
	''' because Close would otherwise validate the focused control, and handlers such as
	''' Text1_Validating or Text2_Validating set Cancel when their checks fail, which keeps the form
	''' open.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		On Error Resume Next
		Dim Mans As MsgBoxResult
		Mans = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Regular Customer")
		If Mans = MsgBoxResult.Yes Then
			Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
			Me.Close()
		End If
	End Sub

	''' <summary>
	''' Command1 to Command4 share one focus pattern: Enter sets one OLE colour and Leave sets
	''' another, so the focused button stands out.
	''' </summary>
	Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
		On Error Resume Next
		Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&H80ff)
	End Sub

	Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
		On Error Resume Next
		Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub

	''' <summary>
	''' Escape on Command1, Command2 or Command3 sends focus back to the serial number box.
	''' </summary>
	Private Sub Command1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
	End Sub

	''' <summary>
	''' Passes Nothing as the second argument; Command5 makes the same call with 1.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		On Error Resume Next
		Sk_AcceptRegularCustno(Me, Nothing)
	End Sub

	Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
		On Error Resume Next
		Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80ff)
	End Sub

	Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
		On Error Resume Next
		Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub

	Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
	End Sub

	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		On Error Resume Next

		' Deletion is left entirely to Sk_DeleteRegularCustno, which receives the whole form.
		Call Sk_DeleteRegularCustno(Me)

	End Sub

	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
		On Error Resume Next
		Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80ff)
	End Sub

	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
		On Error Resume Next
		Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub

	Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
	End Sub

	''' <summary>
	''' Unlike the other handlers there is no On Error Resume Next here, so a runtime error raised
	''' in SK_FillRegularCustdetail propagates out of the click handler.
	''' </summary>
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click

		Call SK_FillRegularCustdetail(Me)

	End Sub
	Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
		On Error Resume Next
		Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&H80ff)
	End Sub

	Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
		On Error Resume Next
		Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
	End Sub

	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		On Error Resume Next
		' Same routine as Command2, differing only in the 1 passed as the second argument.
		Call Sk_AcceptRegularCustno(Me, 1)
	End Sub

	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click


	End Sub

	''' <summary>
	''' Command6, Command7 and Command9 use named colours instead of OLE values: Red while focused,
	''' Lime after leaving.
	''' </summary>
	Private Sub Command6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Enter
		On Error Resume Next
		Command6.BackColor = System.Drawing.Color.Red
	End Sub

	Private Sub Command6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Leave
		On Error Resume Next
		Command6.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		On Error Resume Next

		Dim newBn As Object
		Dim BlnNew As Integer
		Dim ObjCtrl As System.Windows.Forms.Control
		BlnNew = 1
		ObjCtrl = Text4
		newBn.mnuprd_Click()
	End Sub

	Private Sub Command7_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Enter
		On Error Resume Next
		Command7.BackColor = System.Drawing.Color.Red
	End Sub

	Private Sub Command7_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Leave
		On Error Resume Next
		Command7.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Command9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Click
		On Error Resume Next

        Dim newBn As Object
		Dim BlnNew As Integer
		Dim ObjCtrl As System.Windows.Forms.Control

        Dim retVal As Integer
        retVal = Me.Handle.ToInt32()
		ToChild(retVal, newBn.hwnd)
		BlnNew = 1
		ObjCtrl = Text2
		newBn.mnupartyent_Click()
		newBn.Combo2.Text = "PARTY(Sundry Deb) 1"

	End Sub

	Private Sub Command9_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Enter
		On Error Resume Next
		Command9.BackColor = System.Drawing.Color.Red
	End Sub

	Private Sub Command9_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Leave
		On Error Resume Next
        Command9.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Sk_FrmRegularCust_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Click
		On Error Resume Next
		Sk_RevalidateProdSelection(Me, Text4, Check3)
	End Sub

    Private Sub Sk_RevalidateProdSelection(sk_FrmRegularCust As Sk_FrmRegularCust, text4 As System.Windows.Forms.TextBox, check3 As System.Windows.Forms.CheckBox)

    End Sub

    Private Sub Sk_FrmRegularCust_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Sk_RevalidateProdSelection(Me, Text4, Check3)
	End Sub

	Private Sub Sk_FrmRegularCust_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		On Error Resume Next
		Dim keyascii As Short = Asc(eventArgs.KeyChar)

		' The character is read into keyascii before RejectValidate runs and then written back, so
		' the key passed on is the original one; it is suppressed only when that original code is
		' 0. Check1 is the box handed to RejectValidate.
		Call RejectValidate(eventArgs, Check1)
		eventArgs.KeyChar = Chr(keyascii)
		If keyascii = 0 Then eventArgs.Handled = True

	End Sub

	Private Sub Sk_FrmRegularCust_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next

		P_PrdCount = 0

		' SK_PrepareRegularCustForm runs before the settings below, so those settings are the
		' final word on Command1, Text1 and MaskEdBox1.
		Call SK_PrepareRegularCustForm(Me)

		' With CausesValidation off, moving focus to Command1 does not raise Validating on the
		' field being left, so the Close button stays reachable while a field still fails its
		' check.
		Command1.CausesValidation = False
        ' Tab skips Text1 and MaskEdBox1 until Text2_Enter turns their TabStop back on, so the
        ' first tab pass starts from the party field.
        Text1.TabStop = False
        MaskEdBox1.TabStop = False
        Text2.Focus()

    End Sub


	Private Sub Sk_FrmRegularCust_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		On Error Resume Next
		' Two handlers respond to FormClosed: this one repeats the SK_CheckMultiIntSno call made
		' on every change in Text1_TextChanged, and JK_FormClosed runs the memory flush.
		Call SK_CheckMultiIntSno(Text1, Text9, "Sno", "pcode", "RegularCust", G_Con)

	End Sub

	Private Sub MaskEdBox1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Enter
		On Error Resume Next
		MaskEdBox1.SelectAll()
		MaskEdBox1.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub MaskEdBox1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox1.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		' Keyb sees every key first. Key code 40 is the value of Keys.Down, so Down moves forward
		' by sending Tab, and Escape jumps to Text5.
		Call Keyb(eventArgs)
		If KeyCode = 40 Then System.Windows.Forms.SendKeys.Send("{tab}")
		If KeyCode = System.Windows.Forms.Keys.Escape Then Text5.Focus()

	End Sub

	Private Sub MaskEdBox1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox1.KeyPress
		On Error Resume Next
		Dim keyascii As Short = Asc(eventArgs.KeyChar)

		' Enter (13) first lets Sk_Fulldate rework the mask text, then KeyF and KeyValidate run;
		' KeyValidate's return becomes the character, and a return of 0 swallows the key.
		If keyascii = 13 Then Call Sk_Fulldate(MaskEdBox1)

		Call KeyF(eventArgs)
		keyascii = KeyValidate(eventArgs)
		eventArgs.KeyChar = Chr(keyascii)
		If keyascii = 0 Then eventArgs.Handled = True

	End Sub

	Private Sub MaskEdBox1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Leave
        MaskEdBox1.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub MaskEdBox1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox1.Validating
		On Error Resume Next
		Dim Cancel As Boolean = eventArgs.Cancel
		' When Sk_MskDateValidate rejects the text, Cancel keeps focus in the box; the explicit
		' Focus call repeats that.
		If Not Sk_MskDateValidate(MaskEdBox1, 1) Then
			Cancel = True
			MaskEdBox1.Focus()
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub MaskEdBox2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox2.Enter
		On Error Resume Next
		MaskEdBox2.SelectAll()
	End Sub

	Private Sub MaskEdBox2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox2.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		Call Keyb(eventArgs)
		' Down moves forward by sending Tab as in MaskEdBox1, but Escape has no target in this
		' box.
		If KeyCode = 40 Then System.Windows.Forms.SendKeys.Send("{tab}")

	End Sub

	Private Sub MaskEdBox2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox2.KeyPress
		On Error Resume Next
		Dim keyascii As Short = Asc(eventArgs.KeyChar)

		' Enter lets Sk_Fulldate expand the typed date before KeyF runs; MaskEdBox2 and MaskEdBox3
		' apply no KeyValidate filtering and no colour change.
		If keyascii = 13 Then Call Sk_Fulldate(MaskEdBox2)
		Call KeyF(eventArgs)

	End Sub

	Private Sub MaskEdBox2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox2.Validating
		On Error Resume Next
		Dim Cancel As Boolean = eventArgs.Cancel
		' Same check as MaskEdBox1 with 1 as the second argument; MaskEdBox3 passes 0 instead.
		If Not Sk_MskDateValidate(MaskEdBox2, 1) Then
			Cancel = True
			MaskEdBox2.Focus()
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub MaskEdBox3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox3.Enter
		On Error Resume Next
		MaskEdBox3.SelectAll()
	End Sub

	Private Sub MaskEdBox3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox3.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		Call Keyb(eventArgs)
		If KeyCode = 40 Then System.Windows.Forms.SendKeys.Send("{tab}")
	End Sub

	Private Sub MaskEdBox3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox3.KeyPress
		On Error Resume Next
		Dim keyascii As Short = Asc(eventArgs.KeyChar)

		If keyascii = 13 Then Call Sk_Fulldate(MaskEdBox3)
		Call KeyF(eventArgs)

	End Sub
	Private Sub MaskEdBox3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox3.Validating
		On Error Resume Next
		Dim Cancel As Boolean = eventArgs.Cancel
		' Text that IsDate rejects goes to Sk_MskDateValidate with 0, and only that call decides
		' Cancel. Text that IsDate accepts is rewritten as dd/MM/yyyy and compared with MaskEdBox2
		' when that also parses: a To date one day before the From date shows the message and
		' cancels, while equal dates pass because the test is strictly less than.
		If Not IsDate(MaskEdBox3.Text) Then
			Dim retval As Boolean = Sk_MskDateValidate(MaskEdBox3, 0)
			If retval = False Then
				Cancel = True
				MaskEdBox3.Focus()
			End If
		Else
			MaskEdBox3.Text = DateFormat(MaskEdBox3)
			If IsDate(MaskEdBox2.Text) Then
				If CDate(MaskEdBox3.Text) < CDate(MaskEdBox2.Text) Then
					MsgBox("Please Enter The To Date Greater Than From Date")
					Cancel = True
				End If
			End If
		End If
		eventArgs.Cancel = Cancel
	End Sub
	''' <summary>
	''' Reads Text late-bound, so target can be any object with a Text property. CDate parses with
	''' the current culture, and in the format string each / is replaced by that culture's date
	''' separator. If parsing fails, On Error Resume Next leaves the return value as Nothing; the
	''' only caller here reaches it after IsDate has succeeded.
	''' </summary>
	Function DateFormat(ByRef target As Object) As Object
		On Error Resume Next
		Dim oscontainer As String = String.Empty
		oscontainer = target.Text
		DateFormat = Format(CDate(target.Text), "dd/MM/yyyy")
		oscontainer = Nothing
	End Function
	Private Sub MSHFlexGrid1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.DblClick
		On Error Resume Next
		' Double-click here and Enter in the KeyPress handler below both call
		' SK_RemoveRegularCustdetailItem with the whole form.
		Call SK_RemoveRegularCustdetailItem(Me)
	End Sub

	Private Sub MSHFlexGrid1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid1.KeyPressEvent
		On Error Resume Next
		If eventArgs.keyAscii = 13 Then Call SK_RemoveRegularCustdetailItem(Me)

	End Sub

	Private Sub MSHFlexGrid1_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.EnterCell
		On Error Resume Next
		' Row 0 is never tinted; any other row gets a yellow cell on entry, which LeaveCell and
		' Leave set back to white.
		If MSHFlexGrid1.Row > 0 Then
			MSHFlexGrid1.CellBackColor = System.Drawing.Color.Yellow

		End If
	End Sub

	Private Sub MSHFlexGrid1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.Enter
		On Error Resume Next
		If MSHFlexGrid1.Row > 0 Then
			MSHFlexGrid1.CellBackColor = System.Drawing.Color.Yellow
		End If
	End Sub

	Private Sub MSHFlexGrid1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid1.KeyDownEvent
		On Error Resume Next
		' The grid reports modifiers as a bit mask in which 2 is Ctrl, so Ctrl+A goes back to
		' Text4, mirroring the Ctrl+A in Text4 that jumps into the grid; Escape moves on to Text8.
		Dim Control As Object = (eventArgs.shift And 2) > 0

		If eventArgs.keyCode = System.Windows.Forms.Keys.A Then
			If Control Then
				Text4.Focus()
			End If
		End If

		If eventArgs.keyCode = System.Windows.Forms.Keys.Escape Then Text8.Focus()

	End Sub

	Private Sub MSHFlexGrid1_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.LeaveCell
		On Error Resume Next
		If MSHFlexGrid1.Row > 0 Then
			MSHFlexGrid1.CellBackColor = System.Drawing.Color.White
		End If
	End Sub

	Private Sub MSHFlexGrid1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.Leave
		On Error Resume Next
		If MSHFlexGrid1.Row > 0 Then
			MSHFlexGrid1.CellBackColor = System.Drawing.Color.White
		End If
	End Sub

	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		On Error Resume Next
		' Runs on every change to Text1, including changes made by code, so each keystroke makes
		' three calls against G_Con: SK_CheckMultiIntSno, SK_SavemultiIntSno and
		' Sk_GetRegularCustno.
		Call SK_CheckMultiIntSno(Text1, Text9, "Sno", "pcode", "RegularCust", G_Con)
		Call SK_SavemultiIntSno(Text1, "Sno", "RegularCust", G_Con)
		Call Sk_GetRegularCustno(Me)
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

		Dim MaskStatus As String = String.Empty

		' MaskStatus goes in holding this computer's name; when Sk_MultiIntNoCreatable refuses the
		' number, the message shows MaskStatus as it stands after the call.
		MaskStatus = My.Computer.Name

		' 27 is the value of Keys.Escape. Escape runs the same reserve-and-save sequence as
		' Text1_Validating and then moves on to Text4; if the number is refused focus stays here,
		' and if saving fails focus does not move.
		If KeyCode = 27 Then
			If Sk_MultiIntNoCreatable(Text1, "Sno", "pcode", "RegularCust", G_Con, MaskStatus) = False Then
				MsgBox("Please Try Other No !!!" + Chr(13) & "No Reserved By" + " " + MaskStatus + " ???", MsgBoxStyle.Information)
				Text1.Focus()
			Else
				If SK_SavemultiIntSno(Text1, "Sno", "RegularCust", G_Con) = True Then
					' Check2 is the flag handed to SK_SerialNoValidate in Text1_KeyPress; when it
					' is checked, Sk_GetRegularCustno runs once and the flag is cleared so later
					' passes skip that call.
					If Check2.CheckState = CheckState.Checked Then
						Call Sk_GetRegularCustno(Me)
						Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
					End If
					Text4.Focus()
				End If
			End If
		End If

	End Sub

	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		On Error Resume Next

		' SK_SerialNoValidate receives Check2, which KeyDown and Validating read later.
		' KeyValidate's return is discarded here, unlike in MaskEdBox1_KeyPress, so only changes
		' it makes to eventArgs itself take effect.
		Call SK_SerialNoValidate(eventArgs, Check2)
		Call KeyValidate(eventArgs)
		Call KeyF(eventArgs)
	End Sub

	Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Dim MyFlxDesc As String = String.Empty
		Dim Colsiz, colsep As String
		Dim mWhere As Object
		Dim KbKeyCode As Integer

		KbKeyCode = eventArgs.KeyCode

		' Colsiz holds the four captions and colsep the four widths, one per column of the F2
		' query; keep captions, widths and the select list in step when adding a column.
		Colsiz = "Serial No,Entry Date,Customer Name,Ref.By Doctor"
		colsep = "1200,1300,2000,2500"
		'Shif = 1,Del = 0,Colchk = 1,CompareCol = 0,
		If KbKeyCode = System.Windows.Forms.Keys.F2 Then
			MyFlxDesc = "SELECT RegularCust.Sno, Format(RegularCust.Sdate,'dd/MM/yyyy') , party.pname As Customer, Doctor.Pname As Doctor FROM (RegularCust INNER JOIN party ON RegularCust.Pcode = party.pcode) INNER JOIN Doctor ON RegularCust.Doctorno = Doctor.sno Order By RegularCust.Sdate,RegularCust.Sno"
			Call Sk_MultiColSelectionWindow(Text1, MyFlxDesc, G_Con, Text1, Colsiz, colsep, mWhere, 1, 0, , "LIST OF REGULAR CUSTOMERS", 1, 1)
			Text1.Focus()
		End If

		' Runs on every key release, not only F2. If MaskEdBox1 does not hold a date, CDate raises
		' and On Error Resume Next skips the whole call.
		Call JK_PrevMultiIntSno(KbKeyCode, Text1, "Sno", "pcode", "RegularCust", G_Con, CDate(MaskEdBox1.Text), "Sdate", 0)

	End Sub

	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		Text1.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
		On Error Resume Next
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim MaskStatus As String = String.Empty

		MaskStatus = My.Computer.Name

		' Leaving Text1 is blocked when the number is refused or SK_SavemultiIntSno fails; on
		' success the Check2 flag is consumed exactly as in Text1_KeyDown.
		If Sk_MultiIntNoCreatable(Text1, "Sno", "pcode", "RegularCust", G_Con, MaskStatus) = False Then
			MsgBox("Please Try Other No !!!" + Chr(13) & "No Reserved By" + " " + MaskStatus + " ???", MsgBoxStyle.Information)
			Cancel = True
		Else
			If SK_SavemultiIntSno(Text1, "Sno", "RegularCust", G_Con) = False Then
				Cancel = True
			Else
				If Check2.CheckState = CheckState.Checked Then
					Call Sk_GetRegularCustno(Me)
					Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
			End If
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub Text2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.DoubleClick
		On Error Resume Next
		Dim Recm As String = String.Empty
		Dim Colsiz, colsep As String
		Dim mWhere As String
		Dim mWhere1 As String
		' Captions, widths, mWhere flags and the query's select list each have 18 entries in the
		' same order; a change to one must be made to all four.
		Colsiz = "P.CODE,PARTY NAME,ADDRESS1,ADDRESS2,CITY,STATE,DISTRICT,PINCODE,PHONE1,PHONE2,PHONE3,BST NO,CST NO,DL NO,FAX NO,EMAIL,GROUP UNDER,CONTACT PERSON"
		colsep = "1000,3000,3000,3000,2000,2000,2000,2000,1500,1500,1500,2000,2000,2000,2000,2000,2000,3000"
		'Shif = 1,Del = 0,Colchk = 1,CompareCol = 0
		mWhere = "1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1"
		' Recm limits the list to accounttype 1 and mWhere1 is the same query without that filter;
		' both go to the selection window, with Text3 as the next control.
		Recm = "Select Party.Pcode As Pcode , Party.Pname As Party , Party.Address1 As Ad1 , Party.Address2 As Ad2, Party.city As City,Party.state As State ,District.Districtname As Dist,Party.Pincode As Pin,Party.Phone1 As Ph1,Party.Phone2 As Ph2 , Party.Phone3 As Ph3,Party.bstno as Bstno,Party.cstno As Cstno,Party.dlno As dlno,Party.faxno As fax,Party.email As Email,groupaccount.groupname As Acc , Party.contactperson As Cperson From District Right Outer Join (Party Left Outer Join groupaccount on Party.accounttype = groupaccount.groupaccno) on Party.Partydistrict = District.Districtno Where Party.accounttype = (1) Order By Party.Pname"
        mWhere1 = "Select Party.Pcode As Pcode , Party.Pname As Party , Party.Address1 As Ad1 , Party.Address2 As Ad2, Party.city As City,Party.state As State ,District.Districtname As Dist,Party.Pincode As Pin,Party.Phone1 As Ph1,Party.Phone2 As Ph2 , Party.Phone3 As Ph3,Party.bstno as Bstno,Party.cstno As Cstno,Party.dlno As dlno,Party.faxno As fax,Party.email As Email,groupaccount.groupname As Acc , Party.contactperson As Cperson From District Right Outer Join (Party Left Outer Join groupaccount on Party.accounttype = groupaccount.groupaccno) on Party.Partydistrict = District.Districtno Order By Party.Pname"
		Call Sk_MultiColSelectionWindow(Text2, Recm, G_Con, Text3, Colsiz, colsep, mWhere, 1, 0, , "PARTY SELECTION WINDOW", 0, 0, mWhere1)

		' After the pick, SK_Strvalidate matches Text2 against Party.pname by Pcode, with Text10
		' as the companion box.
		Call SK_Strvalidate(Text2, Text10, "Pcode", "pname", "Party", G_Con)
	End Sub

	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
		On Error Resume Next
		Text2.SelectAll()
		Dim ContPerson As String

		' Restores the tab stops removed in the Load handler, so from the first visit to Text2
		' onward, Tab reaches Text1 and MaskEdBox1 again.
		If Text1.TabStop = False Then
			Text1.TabStop = True
		End If
		If MaskEdBox1.TabStop = False Then
			MaskEdBox1.TabStop = True
		End If

		Text2.BackColor = System.Drawing.Color.Lime

		If ContPerson <> "" Then Text2.Text = ContPerson
		ContPerson = ""

	End Sub

	Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Call Keyb(eventArgs)
	End Sub

	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		On Error Resume Next
		Dim keyascii As Short = Asc(eventArgs.KeyChar)

		' Codes 97 to 122 are a to z and are upper-cased through keyascii: m (109) becomes M (77),
		' which is written back into KeyChar at the end of the handler.
		If keyascii >= 97 And keyascii <= 122 Then
			keyascii = Asc(UCase(Chr(keyascii)))
		End If
		If keyascii = 13 Then
			' Or does not short-circuit, so SK_Strvalidate runs even when the box is empty. Enter
			' opens the party window unless the text already matches, and a matching text lets
			' KeyF handle the Enter.
			If Text2.Text.Trim() = "" Or SK_Strvalidate(Text2, Text10, "Pcode", "pname", "Party", G_Con) = False Then
				Dim mWhere As String
				Dim mWhere1 As String
				Dim Colsiz, colsep As String
				Dim Recm As String
				Colsiz = "P.CODE,PARTY NAME,ADDRESS1,ADDRESS2,CITY,STATE,DISTRICT,PINCODE,PHONE1,PHONE2,PHONE3,BST NO,CST NO,DL NO,FAX NO,EMAIL,GROUP UNDER,CONTACT PERSON"
				colsep = "1000,3000,3000,3000,2000,2000,2000,2000,1500,1500,1500,2000,2000,2000,2000,2000,2000,3000"
				'Shif = 1,Del = 0,Colchk = 1,CompareCol = 0
				mWhere = "1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1,1"
                Recm = "Select Party.Pcode As Pcode , Party.Pname As Party , Party.Address1 As Ad1 , Party.Address2 As Ad2, Party.city As City,Party.state As State ,District.Districtname As Dist,Party.Pincode As Pin,Party.Phone1 As Ph1,Party.Phone2 As Ph2 , Party.Phone3 As Ph3,Party.bstno as Bstno,Party.cstno As Cstno,Party.dlno As dlno,Party.faxno As fax,Party.email As Email,groupaccount.groupname As Acc , Party.contactperson As Cperson From District Right Outer Join (Party Left Outer Join groupaccount on Party.accounttype = groupaccount.groupaccno) on Party.Partydistrict = District.Districtno Where Party.accounttype = (1) Order By Party.Pname"
                mWhere1 = "Select Party.Pcode As Pcode , Party.Pname As Party , Party.Address1 As Ad1 , Party.Address2 As Ad2, Party.city As City,Party.state As State ,District.Districtname As Dist,Party.Pincode As Pin,Party.Phone1 As Ph1,Party.Phone2 As Ph2 , Party.Phone3 As Ph3,Party.bstno as Bstno,Party.cstno As Cstno,Party.dlno As dlno,Party.faxno As fax,Party.email As Email,groupaccount.groupname As Acc , Party.contactperson As Cperson From District Right Outer Join (Party Left Outer Join groupaccount on Party.accounttype = groupaccount.groupaccno) on Party.Partydistrict = District.Districtno Order By Party.Pname"

                Call Sk_MultiColSelectionWindow(Text2, Recm, G_Con, Text3, Colsiz, colsep, mWhere, 1, 0, , "PARTY SELECTION WINDOW", 0, 0, mWhere1)

                Call SK_Strvalidate(Text2, Text10, "Pcode", "pname", "Party", G_Con)
            Else
				Call KeyF(eventArgs)
			End If
		End If
		eventArgs.KeyChar = Chr(keyascii)
		If keyascii = 0 Then eventArgs.Handled = True
	End Sub

	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
		Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
	End Sub

	Private Sub Text2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text2.Validating
		On Error Resume Next
		Dim Cancel As Boolean = eventArgs.Cancel
		' Leaving is refused until SK_Strvalidate accepts the party, using the same table, columns
		' and companion box as the pickers.
		If Not SK_Strvalidate(Text2, Text10, "Pcode", "pname", "Party", G_Con) Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub Text3_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.DoubleClick
		On Error Resume Next
		Dim Doctor As String
		Dim Mywhere As String
		Dim Message As String
		Dim Mywhere1 As String
		Dim Colsiz, colsep As String
		' The nine captions, widths, flags and selected columns line up one to one. The same SQL
		' is passed as both queries, so the doctor list has no filtered variant, and MaskEdBox2 is
		' the next control.
		Colsiz = "NO,DOCTOR NAME,ADDRESS1,ADDRESS2,CITY,PHONE,QUALIFICATION,REG NO,SPECIFICATION"
		colsep = "1000,3000,3000,3000,2000,2000,2000,2000,2000"
		Mywhere = "1,1,1,1,1,1,1,1,1"
		Doctor = "SELECT Doctor.sno, Doctor.Pname, Doctor.Address1, Doctor.Address2, Doctor.City, Doctor.phone1, Doctor.Qualification, Doctor.RegNo, Doctor.specname FROM Doctor Order By Doctor.Pname"
        Mywhere1 = Doctor

		Call Sk_MultiColSelectionWindow(Text3, Doctor, G_Con, MaskEdBox2, Colsiz, colsep, Mywhere, 1, 0, , "DOCTOR SELECTION WINDOW", 0, 0, Mywhere1)
		' Text3 is checked against Doctor.pname by Sno, with Text11 as the companion box.
		Call SK_Strvalidate(Text3, Text11, "Sno", "pname", "Doctor", G_Con)

	End Sub

	Private Sub Text3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Enter
		On Error Resume Next
		Text3.SelectAll()
		Text3.BackColor = System.Drawing.Color.Lime
		Dim Contpgrp As String
		If Contpgrp <> "" Then Text3.Text = Contpgrp
		Contpgrp = ""
	End Sub

	Private Sub Text3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text3.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		Call Keyb(eventArgs)
	End Sub

	Private Sub Text3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
		On Error Resume Next

		Dim contperson As String
		Dim Colsiz, colsep As String
		Dim Mywhere As String
		Dim Doctor As String
		Dim Message As String
		Dim Mywhere1 As String


		' Lower-case letters are upper-cased by replacing KeyChar directly, which gives the same
		' result as the keyascii route in Text2_KeyPress.
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = eventArgs.KeyChar.ToString.ToUpper()
		End If

		If Asc(eventArgs.KeyChar) = 13 Then
			' Same Enter rule as Text2: an empty or unmatched doctor name opens the picker, and a
			' matched one goes to KeyF.
			If Text3.Text.Trim = "" Or SK_Strvalidate(Text3, Text11, "Sno", "pname", "Doctor", G_Con) = False Then
				Colsiz = "NO,DOCTOR NAME,ADDRESS1,ADDRESS2,CITY,PHONE,QUALIFICATION,REG NO,SPECIFICATION"
				colsep = "1000,3000,3000,3000,2000,2000,2000,2000,2000"
				Mywhere = "1,1,1,1,1,1,1,1,1"
				Doctor = "SELECT Doctor.sno, Doctor.Pname, Doctor.Address1, Doctor.Address2, Doctor.City, Doctor.phone1, Doctor.Qualification, Doctor.RegNo, Doctor.specname FROM Doctor Order By Doctor.Pname"
                Mywhere1 = Doctor

                Call Sk_MultiColSelectionWindow(Text3, Doctor, G_Con, MaskEdBox2, Colsiz, colsep, Mywhere, 1, 0, , "DOCTOR SELECTION WINDOW", 0, 0, Mywhere1)
                Call SK_Strvalidate(Text3, Text11, "Sno", "pname", "Doctor", G_Con)
            Else
				Call KeyF(eventArgs)
			End If
		End If

	End Sub

	Private Sub Text3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Leave
		Text3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
	End Sub

	Private Sub Text3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text3.Validating
		On Error Resume Next
		Dim Cancel As Boolean = eventArgs.Cancel
		' As with Text2, focus cannot leave until the doctor name matches.
		If SK_Strvalidate(Text3, Text11, "Sno", "pname", "Doctor", G_Con) = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub Text4_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.DoubleClick
		On Error Resume Next

		Dim oscontainer As String = String.Empty
		Dim Recm As String = String.Empty
		Dim Msg As String
		Dim Colsiz, colsep As String
		Dim mwhere As String
		Dim Mywhere1 As String

		Colsiz = "NO,PRODUCT NAME,PNO,PACKING,COMPANY,GROUP,P.TAX,S.TAX,CASES"
		colsep = "1000,3000,1000,3000,3000,2500,2000,2000,2000,2500"
		mwhere = "1,1,1,1,1,1,1,1,1,1"

		' The product picker opens only when Text4 is empty or unmatched. SK_Strvalidate is given
		' Pno1 as the key column with PNo as an extra argument, and Text5 is the control that
		' follows the pick.
		If Text4.Text.Trim() = "" Or SK_Strvalidate(Text4, Text12, "Pno1", "pname", "Product", G_Con, "PNo") = False Then
			' PACKING joins the two pack fields with ' X ', so PACK1 10 and PACK2 15 show as 10 X
			' 15; the left join keeps products that have no matching company.
			oscontainer = "SELECT PRODUCT.PNO1,PRODUCT.PNAME,PRODUCT.PNO,(PRODUCT.PACK1 & ' X ' & PRODUCT.PACK2) AS PACKING,PARTY.PNAME AS COMPANY,PRODUCT.groupname, PRODUCT.PURCHASETAX,PRODUCT.SALETAX,PRODUCT.noofcase FROM PRODUCT LEFT JOIN PARTY ON PRODUCT.company =PARTY.PCODE ORDER BY PRODUCT.PNAME "
            Mywhere1 = oscontainer
            Call Sk_MultiColSelectionWindow(Text4, oscontainer, G_Con, Text5, Colsiz, colsep, mwhere, 1, 0, , "PRODUCT SELECTION WINDOW", 0, 0, oscontainer)
            Call SK_Strvalidate(Text4, Text12, "pno1", "pname", "product", G_Con, "PNo")
        Else
            Call KeyF(eventArgs)
        End If


    End Sub
    Private Sub Text4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Enter
		On Error Resume Next
		Text4.SelectAll()
		Text4.BackColor = System.Drawing.Color.Lime
		Dim Contpgrp As String
		If Contpgrp <> "" Then Text4.Text = Contpgrp
		Contpgrp = ""
	End Sub

	Private Sub Text4_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		' Shift holds KeyData's modifier bits: Ctrl+A has KeyData &H20041, &H20041 \ &H10000 = 2,
		' and 2 And 2 > 0, so Control is True.
		Dim Control As Object = (Shift And 2) > 0

		If KeyCode = System.Windows.Forms.Keys.A Then
			If Control Then
				' Rows > 1 means the grid has a line beyond row 0; the jump selects row 1, column
				' 0 and tints that cell, pairing with Ctrl+A in the grid, which returns here.
				If MSHFlexGrid1.Rows > 1 Then
					MSHFlexGrid1.Row = 1
					MSHFlexGrid1.Col = 0
					MSHFlexGrid1.Focus()
					MSHFlexGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
				End If
			End If
		End If

		Call Keyb(eventArgs)

		If KeyCode = System.Windows.Forms.Keys.Escape Then
			' Escape moves on to Text8 only when no product is typed or the typed one matches, so
			' an unmatched name keeps focus here.
			If Text4.Text.Trim = "" Or SK_Strvalidate(Text4, Text12, "Pno1", "pname", "Product", G_Con, "PNo") Then
				Text8.Focus()
			End If
		End If


	End Sub


	Private Sub Text4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
		On Error Resume Next
		Dim oscontainer As String = String.Empty
		Dim Msg As String
		Dim Colsiz, colsep As String
		Dim mwhere As String
		Dim mwhere1 As String

		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = eventArgs.KeyChar.ToString.ToUpper()
		End If

		If Asc(eventArgs.KeyChar) = 13 Then
			' Enter behaves as in Text2 and Text3: empty or unmatched text opens the product
			' picker, and a matched one goes to KeyF.
			If Text4.Text.Trim() = "" Or SK_Strvalidate(Text4, Text12, "Pno1", "pname", "Product", G_Con, "PNo") = False Then
				Colsiz = "NO,PRODUCT NAME,PNO,PACKING,COMPANY,GROUP,P.TAX,S.TAX,CASES"
				colsep = "1000,3000,1000,3000,3000,2500,2000,2000,2000,2500"
				mwhere = "1,1,1,1,1,1,1,1,1,1"
				oscontainer = "SELECT PRODUCT.PNO1,PRODUCT.PNAME,PRODUCT.PNO,(PRODUCT.PACK1 & ' X ' & PRODUCT.PACK2) AS PACKING,PARTY.PNAME AS COMPANY,PRODUCT.groupname, PRODUCT.PURCHASETAX,PRODUCT.SALETAX,PRODUCT.noofcase FROM PRODUCT LEFT JOIN PARTY ON PRODUCT.company =PARTY.PCODE ORDER BY PRODUCT.PNAME "
				Call Sk_MultiColSelectionWindow(Text4, oscontainer, G_Con, Text5, Colsiz, colsep, mwhere, 1, 0, , "PRODUCT SELECTION WINDOW", 0, 0, oscontainer)
				Call SK_Strvalidate(Text4, Text12, "pno1", "pname", "product", G_Con, "PNo")
            Else
                Call KeyF(eventArgs)
            End If
        End If

	End Sub

	Private Sub Text4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Leave
		On Error Resume Next
		Text4.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
	End Sub

	Private Sub Text4_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text4.Validating
		On Error Resume Next
		Dim Cancel As Boolean = eventArgs.Cancel
		' Blocks leaving while the product text fails SK_Strvalidate; the Escape check in
		' Text4_KeyDown uses the same call, so both routes agree.
		If SK_Strvalidate(Text4, Text12, "Pno1", "pname", "Product", G_Con, "PNo") = False Then
			Cancel = True
		End If
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub Text5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Enter
		On Error Resume Next
		Text5.SelectAll()
		Text5.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Text5_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
		On Error Resume Next

		Call Keyb(eventArgs)
	End Sub

	Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
		On Error Resume Next

		' Text5 to Text8 all upper-case a to z and then let KeyF handle the key.
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = eventArgs.KeyChar.ToString.ToUpper()
		End If

		Call KeyF(eventArgs)

	End Sub

	Private Sub Text5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Leave
		Text5.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub Text6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.Enter
		On Error Resume Next
		Text6.SelectAll()
	End Sub

	Private Sub Text6_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text6.KeyDown
		On Error Resume Next

		Call Keyb(eventArgs)

	End Sub

	Private Sub Text6_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text6.KeyPress
		On Error Resume Next

		On Error Resume Next

		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = eventArgs.KeyChar.ToString.ToUpper()
		End If

		Call KeyF(eventArgs)

	End Sub

	Private Sub Text6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.Leave
		On Error Resume Next

		' Val reads leading digits and Format pads to two decimals: 12.5 becomes 12.50, 7kg
		' becomes 7.00, and text with no leading number becomes 0.00.
		Text6.Text = Format(Val(Text6.Text), "########0.00")

	End Sub

	Private Sub Text7_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.Enter
		Text7.SelectAll()
		Text7.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Text7_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text7.KeyDown
		On Error Resume Next

		Call Keyb(eventArgs)
	End Sub

	Private Sub Text7_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text7.KeyPress
		On Error Resume Next
		On Error Resume Next

		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = eventArgs.KeyChar.ToString.ToUpper()
		End If

		Call KeyF(eventArgs)
	End Sub

	Private Sub Text7_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.Leave
		Text7.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub Text8_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.Enter
		On Error Resume Next
		Text8.SelectAll()
		Text8.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Text8_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text8.KeyDown

		On Error Resume Next
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Call Keyb(eventArgs)


		' Escape goes to Command2 when the grid has lines past row 0, and to Command1 otherwise.
		If KeyCode = System.Windows.Forms.Keys.Escape Then
			If MSHFlexGrid1.Rows > 1 Then
				Command2.Focus()
			Else
				Command1.Focus()
			End If
		End If

		' NMasterCall receives every key, together with the caret position, the selection length
		' and the names Remarks and Regularcust.
		Call NMasterCall(eventArgs, Me, Text8, G_Con, Text8.SelectionStart, Text8.SelectionLength, "Remarks", "Regularcust", "")


	End Sub

	Private Sub Text8_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text8.KeyPress
		On Error Resume Next
		On Error Resume Next

		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = eventArgs.KeyChar.ToString.ToUpper()
		End If

		Call KeyF(eventArgs)
	End Sub

	Private Sub Text8_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.Leave
		Text8.BackColor = System.Drawing.Color.White
	End Sub

    ''' <summary>
    ''' Second FormClosed handler; it creates a jkMemoryCleaner and calls FlushMem.
    ''' </summary>
    Private Sub JK_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim JkObj As jkMemoryCleaner
        JkObj = New jkMemoryCleaner
        JkObj.FlushMem()
    End Sub

    Private Sub Text3_TextChanged(sender As Object, e As EventArgs) Handles Text3.TextChanged

    End Sub

    Private Sub MaskEdBox3_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles MaskEdBox3.MaskInputRejected

    End Sub

    Private Sub Text4_TextChanged(sender As Object, e As EventArgs) Handles Text4.TextChanged

    End Sub

    Private Class SK_FrmProdSelectionUnv
        Public Sub New()
        End Sub
    End Class
End Class
