Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' Washing master: number and washing name, with a list grid. The record work is done by the
''' routines of Kmdlwasting, which receive the whole form.
''' </summary>
Friend Class kfrmwasting
	Inherits System.Windows.Forms.Form
	Public K_RejNo As Integer

	''' <summary>
	''' Each check stops at the first failure, with focus on the box at fault: the number must be
	''' above zero, the name must not be blank, and the name must not be a duplicate. Every exit
	''' closes dbc first. The connection serves only the duplicate lookup.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		On Error Resume Next
		Dim dbc As New ADODB.Connection
		dbc.Open(PmsConMfg)
		' Val reads only the leading number. "" and "abc" both give 0 and are refused, while "12A"
		' gives 12 and passes.
		If Val(Text1.Text) <= 0 Then
			MsgBox("Please Enter Valid S No.", MsgBoxStyle.Information)
			Text1.Focus()
			dbc.Close()
			Exit Sub
		End If
		If Text2.Text.Trim = "" Then
			MsgBox("Please Enter Valid Washing Name", MsgBoxStyle.Information)
			Text2.Focus()
			dbc.Close()
			Exit Sub
		End If
		' SK_DplRecord gets the number as typed and the trimmed name. A True result blocks the
		' save.
		If SK_DplRecord("Sno", "Washingname", "[Washing]", Text1.Text, Text2.Text.Trim, dbc) Then
			MsgBox("Duplicate Washing Name Not Allowed ???", MsgBoxStyle.Information)
			Text2.Focus()
			dbc.Close()
			Exit Sub
		End If
		Dim reply As Integer
		Dim msgTitle As String
		msgTitle = Command1.Text.Trim
		' Mid from position 2 drops the leading "&" of the caption.
		reply = MsgBox(Space(4) & Mid(msgTitle, 2, Len(msgTitle)) & " !!! " & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
		' Only Yes saves. No leaves both boxes as typed, and the connection is still closed below.
		If reply = MsgBoxResult.Yes Then
			K_EditAdd_Wasting(Me)
			' Reloading clears the boxes and proposes the next number.
			kfrmwasting_Load(Me, New System.EventArgs())
			Text2.Focus()
		End If
		dbc.Close()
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
	''' Me.Close raises FormClosed, and FormClosed calls K_DeleteReject_Wasting again. On this path
	''' that routine therefore runs twice.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		On Error Resume Next
		If MsgBox("  Close !!!" & Chr(13) & "Close this window ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			K_DeleteReject_Wasting(Me)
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
		If MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			' Reloading afterwards clears the boxes and moves Text1 to a fresh number, so the
			' deleted entry does not stay on screen.
			K_Delete_Wasting(Me)
			kfrmwasting_Load(Me, New System.EventArgs())
			Text2.Focus()
		End If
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
	''' Besides handling Load, this is called directly after each save and delete to reset the form.
	''' Every step must therefore be safe to repeat on a form that is already open.
	''' </summary>
	Private Sub kfrmwasting_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		K_Clear_Wasting(Me)
		' Setting Text1 raises Text1_TextChanged, which reads the record for that number.
		K_Increament_Wasting(Me)
		K_AddCombo_Wasting()
		dg.Visible = False
	End Sub

	Private Sub kfrmwasting_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		On Error Resume Next
		K_DeleteReject_Wasting(Me)
		Dim JM As New jkMemoryCleaner
		JM.FlushMem()
	End Sub

	''' <summary>
	''' This fires on every keystroke as well as on code that sets Text1. Typing "12" reads entry 1
	''' and then entry 12.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		On Error Resume Next
		' K_Read_Wasting takes the number first and the form second.
		K_Read_Wasting(Val(Text1.Text), Me)
	End Sub

	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		On Error Resume Next
		Text1.SelectAll()
		Text1.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
		On Error Resume Next
		' Every key, not only Insert, is passed on as this Short code to
		' K_Increament_Wasting_Insert below.
		Dim KeyCode As Short = e.KeyCode
		' F2 lists the existing entries in the grid.
		If e.KeyCode = System.Windows.Forms.Keys.F2 Then
			K_Wasting_List(Me, 0)
			dg.Focus()
		End If
		K_Increament_Wasting_Insert(KeyCode, Me)
		' Escape goes to Close when the name is blank and to Accept when it is not. Either way it
		' hides the list.
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then
			If Text2.Text.Trim = "" Then
				Command2.Focus()
			Else
				Command1.Focus()
			End If
			dg.Visible = False
		End If
	End Sub

	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		On Error Resume Next
		' KeyF runs before KeyValidate, so KeyValidate sees the key after KeyF has handled it.
		KeyF(e)
		KeyValidate(e)
	End Sub

	Private Sub Text1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
		On Error Resume Next
		Dim dbc As New ADODB.Connection
		' A fresh connection is opened and closed on every key release, whatever the key.
		dbc.Open(PmsConMfg)
		' Up/Down and PgUp/PgDn step to the previous/next entry.
		JK_PrevMultiIntSno(e.KeyCode, Text1, "sno", "", "[Washing]", dbc, Date.MinValue, "", 0)
		dbc.Close()
	End Sub

	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		Text1.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
		On Error Resume Next
		Text2.SelectAll()
		Text2.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
		On Error Resume Next
		Keyb(e)
		' Escape uses the same rule as in Text1: a blank name goes to Close and a typed one goes
		' to Accept.
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then
			If Text2.Text.Trim = "" Then
				Command2.Focus()
			Else
				Command1.Focus()
			End If
		End If
	End Sub

	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		On Error Resume Next
		' Lowercase a to z is typed as uppercase.
		If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = CChar(e.KeyChar.ToString.ToUpper)
		KeyF(e)
	End Sub

	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
		Text2.BackColor = System.Drawing.Color.White
	End Sub

	''' <summary>
	''' Copies the selected grid row into the boxes. Rows whose number reads as 0 are ignored.
	''' </summary>
	Public Sub rKEditRecordGrid()
		On Error Resume Next
		Dim iRow As Integer
		' When dg has no current row, the failed read is skipped by Resume Next and iRow keeps its
		' initial 0.
		iRow = dg.CurrentRow.Index
		If Val(dg.Item(0, iRow).Value) = 0 Then Exit Sub
		' Text1 is set first: its TextChanged reads the record.
		Text1.Text = Val(dg.Item(0, iRow).Value)
		' A DBNull name cell leaves in Text2 whatever the read set off by Text1 put there.
		If Not IsDBNull(dg.Item(1, iRow).Value) Then Text2.Text = dg.Item(1, iRow).Value
		Text1.Focus()
	End Sub

	Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
		' Escape hides the list without changing the boxes and returns to the number.
		If e.KeyCode = Keys.Escape Then
			dg.Visible = False
			Text1.Focus()
		End If
		' Enter copies the row, with focus going to Text1 inside rKEditRecordGrid, and then hides
		' the list.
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
