Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' D.M. water analysis report: receipt and report dates, the daily D.M. water manufacture it
''' tests, batch, report number and the results, with the list grid dgf2. The record work is done
''' by the routines of kmdlwateranalysis, which receive the whole form.
''' </summary>
Friend Class kfrmwateranalysis
	Inherits System.Windows.Forms.Form
	Public K_RejNo As Integer

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		On Error Resume Next
		If Val(Text1.Text) <= 0 Then
			MsgBox("Please Enter Valid S No.", MsgBoxStyle.Information)
			Text1.Focus()
			Exit Sub
		End If
		' K_EditAdd_DmWaterAnalysis stores both dates, so both must be dates.
		If Not IsDate(MaskEdBox1.Text) Then
			MsgBox("Please Enter Valid Date Of Receipt", MsgBoxStyle.Information)
			MaskEdBox1.Focus()
			Exit Sub
		End If
		If Not IsDate(MaskEdBox2.Text) Then
			MsgBox("Please Enter Valid Date Of Report", MsgBoxStyle.Information)
			MaskEdBox2.Focus()
			Exit Sub
		End If
		Dim Prompt As String
		Prompt = Command1.Text.Trim
		' Mid from position 2 drops the leading "&" of the caption.
		If MsgBox(Space(4) & Mid(Prompt, 2, Len(Prompt)) & " !!! " & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			Err.Clear()
			K_EditAdd_DmWaterAnalysis(Me)
			' A record the file refused (the routine has said why) leaves the manufacture entry and
			' the screen as they were.
			If Err.Number <> 0 Then Exit Sub
			' The report number and date go onto the manufacture entry tested.
			K_Update_ReportNo(Combo1.Text, Text3.Text, MaskEdBox2.Text)
			' Reloading clears the boxes and proposes the next number.
			kfrmwateranalysis_Load(Me, New System.EventArgs())
			MaskEdBox1.Focus()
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

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		On Error Resume Next
		If MsgBox("   Close !!!" & Chr(13) & "Close this window ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			K_DeleteReject_DmWaterAnalysis(Me)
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
		If MsgBox("Delete !!!" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			K_Delete_DmWaterAnalysis(Me)
			kfrmwateranalysis_Load(Me, New System.EventArgs())
			MaskEdBox1.Focus()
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

	Private Sub kfrmwateranalysis_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		K_Clear_DmWaterAnalysis(Me)
		' The manufacture list is filled before a record is read, so the read can select its entry.
		K_AddCombo_DmWaterAnalysis(Me)
		' Setting Text1 raises Text1_TextChanged, which reads the record for that number.
		K_Increament_DmWaterAnalysis(Me)
		dgf2.Visible = False
	End Sub

	Private Sub kfrmwateranalysis_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		On Error Resume Next
		K_DeleteReject_DmWaterAnalysis(Me)
		Dim JM As New jkMemoryCleaner
		JM.FlushMem()
	End Sub

	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		On Error Resume Next
		' K_Read_DmWaterAnalysis appends the record's analysis lines, so the grid is emptied first.
		dg.Rows.Clear()
		K_Read_DmWaterAnalysis(Me, Val(Text1.Text))
		' A number without lines is offered the analyses for other use, each value to be typed in the grid.
		If dg.Rows.Count = 0 Then K_Read_Protocol(Me)
	End Sub

	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		On Error Resume Next
		Text1.SelectAll()
		Text1.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
		On Error Resume Next
		' F2 lists the existing reports in the grid.
		If e.KeyCode = System.Windows.Forms.Keys.F2 Then
			K_DmWaterAnalysis_List(Me, 0)
			If dgf2.RowCount > 0 Then
				dgf2.Visible = True
				dgf2.Focus()
			End If
		End If
		' Insert proposes the next free number.
		If e.KeyCode = System.Windows.Forms.Keys.Insert Then K_Increament_DmWaterAnalysis(Me)
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then
			If Text2.Text.Trim = "" Then
				Command2.Focus()
			Else
				Command1.Focus()
			End If
			dgf2.Visible = False
		End If
	End Sub

	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		On Error Resume Next
		KeyF(e)
		KeyValidate(e)
	End Sub

	Private Sub Text1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
		On Error Resume Next
		Dim dbc As New ADODB.Connection
		dbc.Open(PmsConMfg)
		' Up/Down and PgUp/PgDn step to the previous/next report.
		JK_PrevMultiIntSno(e.KeyCode, Text1, "sno", "", "[DmWaterAnalysis]", dbc, Date.MinValue, "", 0)
		dbc.Close()
	End Sub

	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		Text1.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub MaskEdBox1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Enter
		On Error Resume Next
		MaskEdBox1.SelectAll()
		MaskEdBox1.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub MaskEdBox1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Leave
		On Error Resume Next
		MaskEdBox1.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub MaskEdBox2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox2.Enter
		On Error Resume Next
		MaskEdBox2.SelectAll()
		MaskEdBox2.BackColor = System.Drawing.Color.Lime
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

	Private Sub Combo1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.Leave
		On Error Resume Next
		Combo1.BackColor = System.Drawing.Color.White
	End Sub

	''' <summary>
	''' Enter moves to the next box and Up arrow to the previous one in every box of the form.
	''' </summary>
	Private Sub Box_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox1.KeyDown, MaskEdBox2.KeyDown, Text2.KeyDown, Text3.KeyDown, Text5.KeyDown, Text6.KeyDown, Text7.KeyDown, Text8.KeyDown, Text9.KeyDown, Text10.KeyDown, Text11.KeyDown, Text12.KeyDown
		On Error Resume Next
		Keyb(e)
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then Command1.Focus()
	End Sub

	Private Sub Box_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox1.KeyPress, MaskEdBox2.KeyPress, Combo1.KeyPress, Text2.KeyPress, Text3.KeyPress, Text5.KeyPress, Text6.KeyPress, Text7.KeyPress, Text8.KeyPress, Text9.KeyPress, Text10.KeyPress, Text11.KeyPress, Text12.KeyPress
		On Error Resume Next
		' Lowercase a to z is typed as uppercase in the text boxes.
		If TypeOf eventSender Is TextBox AndAlso Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = CChar(e.KeyChar.ToString.ToUpper)
		KeyF(e)
	End Sub

	Private Sub dgf2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgf2.KeyDown
		On Error Resume Next
		If e.KeyCode = Keys.Escape Then
			dgf2.Visible = False
			Text1.Focus()
		End If
		If e.KeyCode = Keys.Enter Then
			' Copies the row into the form and hides the list.
			krfrmWaterAnalysisAddupFunction(Me)
			e.Handled = True
		End If
	End Sub

	Private Sub dgf2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgf2.MouseDoubleClick
		On Error Resume Next
		krfrmWaterAnalysisAddupFunction(Me)
	End Sub
End Class
