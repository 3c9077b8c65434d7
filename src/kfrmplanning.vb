Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' Production planning: number, date, plan date, protocol (batch table), batch size and the
''' completed mark, with a list grid. The record work is done by the routines of Kmdlplanning,
''' which receive the whole form.
''' </summary>
Friend Class kfrmplanning
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Only the number is checked here; the other boxes are left to K_EditAdd_Planning.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		On Error Resume Next
		' Val reads only leading digits, so a blank box gives 0 and is refused, while "25a" passes
		' as 25.
		If Val(Text1.Text) <= 0 Then
			MsgBox("Please Enter Valid S No.", MsgBoxStyle.Information)
			Text1.Focus()
			Exit Sub
		End If
		Dim Prompt As String
		' The prompt follows the current caption, so "&Modify" gives "    Modify !!!".
		Prompt = Command1.Text.Trim
		' Mid from position 2 drops the leading "&" of the caption.
		If MsgBox(Space(4) & Mid(Prompt, 2, Len(Prompt)) & " !!! " & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			' K_EditAdd_Planning checks the boxes itself and leaves the focus in Text1.
			K_EditAdd_Planning(Me)
		End If
	End Sub

	Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
		On Error Resume Next
		Command1.BackColor = System.Drawing.Color.Red
	End Sub

	Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
		On Error Resume Next
		Command1.BackColor = System.Drawing.Color.Lime
	End Sub

	''' <summary>
	''' Close asks once and closes; FormClosed only frees memory, so nothing else runs on the way
	''' out.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		On Error Resume Next
		If MsgBox("   Close !!!" & Chr(13) & "Close this window ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			Me.Close()
		End If
	End Sub

	Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
		On Error Resume Next
		Command2.BackColor = System.Drawing.Color.Red
	End Sub

	Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
		On Error Resume Next
		Command2.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		On Error Resume Next
		' K_Delete_Planning asks for the confirmation itself and then proposes the next number.
		K_Delete_Planning(Me)
		' The focus returns to the number whether or not the delete went ahead.
		Text1.Focus()
	End Sub

	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
		On Error Resume Next
		Command3.BackColor = System.Drawing.Color.Red
	End Sub

	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
		On Error Resume Next
		Command3.BackColor = System.Drawing.Color.Lime
	End Sub

	''' <summary>
	''' Load runs only when the form opens; save and delete do not call it again here.
	''' </summary>
	Private Sub kfrmplanning_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		' K_AddCombo_Planning appends without clearing, so it runs once, here.
		K_AddCombo_Planning(Me)
		K_Clear_Planning(Me)
		' Setting Text1 raises Text1_TextChanged, which reads the record for that number.
		K_Increament_Planning(Me)
		' The list grid stays hidden until F2 brings it up with rows.
		dg.Visible = False
	End Sub

	Private Sub kfrmplanning_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		On Error Resume Next
		Dim JM As New jkMemoryCleaner
		JM.FlushMem()
	End Sub

	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		On Error Resume Next
		' Every change reads the plan, so typing 25 reads plan 2 and then plan 25; a blank box
		' reads as 0.
		K_Read_Planning(Me, Val(Text1.Text))
	End Sub

	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		On Error Resume Next
		Text1.SelectAll()
		Text1.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = e.KeyCode
		' F2 lists the existing plans in the grid.
		If e.KeyCode = System.Windows.Forms.Keys.F2 Then
			K_Planning_List(Me)
			' The grid is shown and focused only when the list returned rows; an empty list leaves
			' the focus in Text1.
			If dg.RowCount > 0 Then
				dg.Visible = True
				dg.Focus()
			End If
		End If
		' Every key pressed in Text1 reaches K_Increament_Planning_Insert, after the F2 check and
		' before the Escape check.
		K_Increament_Planning_Insert(Me, KeyCode)
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then
			' Escape leaves the number: with no protocol chosen the focus goes to Close, otherwise
			' to Save, and the grid is hidden either way.
			If Combo1.Text.Trim = "" Then
				Command2.Focus()
			Else
				Command1.Focus()
			End If
			dg.Visible = False
		End If
	End Sub

	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		On Error Resume Next
		KeyF(e)
		KeyValidate(e)
	End Sub

	Private Sub Text1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
		On Error Resume Next
		' A fresh connection is opened on each key release and closed again right after the step
		' through prplanning.
		Dim dbc As New ADODB.Connection
		dbc.Open(PmsConMfg)
		' Up/Down and PgUp/PgDn step to the previous/next plan.
		JK_PrevMultiIntSno(e.KeyCode, Text1, "sno", "", "[prplanning]", dbc, Date.MinValue, "", 0)
		dbc.Close()
	End Sub

	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		Text1.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub MaskEdBox1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Enter
		On Error Resume Next
		' Selecting the whole date on entry lets a new date overwrite the old one as it is typed.
		MaskEdBox1.SelectAll()
		MaskEdBox1.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub MaskEdBox1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox1.KeyDown
		On Error Resume Next
		Keyb(e)
	End Sub

	Private Sub MaskEdBox1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox1.KeyPress
		On Error Resume Next
		KeyF(e)
	End Sub

	Private Sub MaskEdBox1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Leave
		On Error Resume Next
		MaskEdBox1.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub MaskEdBox2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox2.Enter
		On Error Resume Next
		' The plan date box behaves like the first date box; neither one is validated on this
		' form.
		MaskEdBox2.SelectAll()
		MaskEdBox2.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub MaskEdBox2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox2.KeyDown
		On Error Resume Next
		Keyb(e)
	End Sub

	Private Sub MaskEdBox2_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox2.KeyPress
		On Error Resume Next
		KeyF(e)
	End Sub

	Private Sub MaskEdBox2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox2.Leave
		On Error Resume Next
		MaskEdBox2.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub Combo1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.Enter
		On Error Resume Next
		Combo1.SelectAll()
		Combo1.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Combo1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectionChangeCommitted
		On Error Resume Next
		' A protocol picked from the list brings its batch size.
		Combo1.Text = Combo1.SelectedItem
		K_Find_BatchSize(Me)
	End Sub

	Private Sub Combo1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Combo1.KeyDown
		On Error Resume Next
		' Enter after typing a protocol looks up its batch size the same way a pick from the list
		' does.
		If e.KeyCode = System.Windows.Forms.Keys.Enter Then K_Find_BatchSize(Me)
	End Sub

	Private Sub Combo1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Combo1.KeyPress
		On Error Resume Next
		KeyF(e)
	End Sub

	Private Sub Combo1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.Leave
		On Error Resume Next
		Combo1.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
		On Error Resume Next
		Text2.SelectAll()
		Text2.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
		On Error Resume Next
		Keyb(e)
	End Sub

	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		On Error Resume Next
		KeyF(e)
		' Text2 goes through KeyValidate after KeyF, as Text1 does.
		KeyValidate(e)
	End Sub

	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
		Text2.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub Check1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Check1.KeyDown
		On Error Resume Next
		Keyb(e)
		' Escape on the completed mark goes straight to Save, as the last box on the form.
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then Command1.Focus()
	End Sub

	Private Sub Check1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Check1.KeyPress
		On Error Resume Next
		KeyF(e)
	End Sub

	''' <summary>
	''' Loads the selected grid row's plan. Rows whose number reads as 0 are ignored.
	''' </summary>
	Public Sub rKEditRecordGrid()
		On Error Resume Next
		Dim iRow As Integer
		iRow = dg.CurrentRow.Index
		If Val(dg.Item(0, iRow).Value) = 0 Then Exit Sub
		' Text1_TextChanged reads the whole plan for this number.
		Text1.Text = Val(dg.Item(0, iRow).Value)
		Text1.Focus()
	End Sub

	Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
		' Escape hides the grid without loading anything and returns to the number box.
		If e.KeyCode = Keys.Escape Then
			dg.Visible = False
			Text1.Focus()
		End If
		' Enter loads the selected row and then hides the grid; rKEditRecordGrid has already put
		' the focus in Text1.
		If e.KeyCode = Keys.Enter Then
			rKEditRecordGrid()
			dg.Visible = False
		End If
	End Sub

	Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
		' A double-click does the same as Enter in the grid.
		rKEditRecordGrid()
		dg.Visible = False
	End Sub
End Class
