' Reads, saves, lists and deletes rows of the freqmaster table (sno, sname) through OleDb, using a
' form passed late-bound as Object: Text1 holds the number, Text2 the name, Command1 the button
' caption, dg the grid, and K_RejNo a flag. Each routine except the empty K_AddCombo_freqmaster
' opens a connection from PmsConMfg and closes it before returning. K_EditAdd and K_Delete use
' Try/Finally, so errors reach the caller after the connection closes. The others use On Error
' Resume Next and carry on past any failing step. Option Strict Off is what allows the late-bound
' frm member calls.
Option Compare Text
Option Strict Off
Option Explicit On
Module kmdlfreqmaster
	Public Sub K_Clear_freqmaster(ByVal frm As Object)
		On Error Resume Next

		frm.Text1.Text = ""
		frm.Text2.Text = ""
	End Sub

	Public Sub K_EditAdd_freqmaster(ByVal frm As Object)
		Try

		Dim kcno As Integer
		Dim kdt As New DataTable
		Dim kcmd As New OleDb.OleDbCommand
		Dim kda As New OleDb.OleDbDataAdapter
		Dim kst As String

		scon = New OleDb.OleDbConnection(PmsConMfg)
		scon.Open()
		' Val reads the leading number of Text1, so "12ab" looks up row 12 and non-numeric text
		' looks up row 0.
		kst = "select * from [freqmaster] where Sno = " & Val(frm.Text1.Text) & ""
		kda.SelectCommand = New OleDb.OleDbCommand(kst, scon)
		kda.Fill(kdt)
		Dim cout As Integer
		cout = kdt.Rows.Count
		kcno = CInt(Val(frm.Text1.Text()))

		' An existing row gets only its name updated; otherwise a new row is inserted. The name is
		' always sent as a parameter, while the number is concatenated into the SQL.
		If cout > 0 Then
			kst = "update  [freqmaster] set sname = ?" & " where Sno = " & Val(frm.Text1.Text) & ""
			kcmd = New OleDb.OleDbCommand(kst, scon)
			kcmd.Parameters.AddWithValue("@sname", frm.Text2.Text)
			kcmd.ExecuteNonQuery()
			' Clearing K_RejNo after a modify stops a later K_DeleteReject_freqmaster call from
			' deleting this row.
			frm.K_RejNo = 0
		Else
			' The inserted key comes from CInt, which rounds, so Text1 "3.6" is inserted as sno 4.
			kst = "insert into [freqmaster] (sno,sname) values(" & Val(kcno) & "," & "?" & ")"
			kcmd = New OleDb.OleDbCommand(kst, scon)
			kcmd.Parameters.AddWithValue("@sname", frm.Text2.Text)
			kcmd.ExecuteNonQuery()
		End If
		Finally
			scon.Close()
		End Try
	End Sub

	Public Sub K_Increament_freqmaster(ByVal frm As Object)
		On Error Resume Next

		Dim kcon As New OleDb.OleDbConnection
		Dim kdt As New DataTable
		Dim kcmd As New OleDb.OleDbCommand
		Dim kda As New OleDb.OleDbDataAdapter
		Dim kst As String

		kcon.ConnectionString = PmsConMfg
		kcon.Open()
		kst = "select max(Sno) as sno from [freqmaster] "
		kda.SelectCommand = New OleDb.OleDbCommand(kst, kcon)
		kda.Fill(kdt)

		Dim cout As Integer
		cout = kdt.Rows.Count

		' Max over an empty table still returns one row whose value is null, so numbering starts
		' at 1; otherwise it is max plus one, e.g. 7 gives 8.
		If Not IsDBNull(kdt.Rows(0)("sno")) Then
			If kdt.Rows(0)("sno").ToString <> "" Then
				frm.Text1.Text = kdt.Rows(0)("sno") + 1
			End If
		Else
			frm.Text1.Text = 1
		End If

		frm.Text1.Focus()
		kcon.Close()
	End Sub

	Public Sub K_Increament_freqmaster_Insert(ByVal frm As Object, ByRef K_Keycode As Short)
		On Error Resume Next

		Dim kcon As New OleDb.OleDbConnection
		Dim kdt As New DataTable
		Dim kcmd As New OleDb.OleDbCommand
		Dim kda As New OleDb.OleDbDataAdapter
		Dim kst As String

		kcon.ConnectionString = PmsConMfg
		kcon.Open()
		' For any other key code the routine only opens and closes the connection.
		If K_Keycode = 45 Then
			kst = "select max(Sno) as sno from [freqmaster] "
			kda.SelectCommand = New OleDb.OleDbCommand(kst, kcon)
			kda.Fill(kdt)
			Dim cout As Integer
			cout = kdt.Rows.Count
			' Guards against both an empty result and a null maximum from an empty table.
			If cout > 0 AndAlso Not IsDBNull(kdt.Rows(0)("sno")) Then
				frm.Text1.Text = kdt.Rows(0)("sno") + 1
			Else
				frm.Text1.Text = 1
			End If
		End If

		kcon.Close()
	End Sub

	Public Sub K_AddCombo_freqmaster()
		On Error Resume Next

	End Sub


	Public Sub K_DeleteReject_freqmaster(ByVal frm As Object)
		On Error Resume Next

		Dim kcon As New OleDb.OleDbConnection
		Dim kdt As New DataTable
		Dim kcmd As New OleDb.OleDbCommand
		Dim kda As New OleDb.OleDbDataAdapter
		Dim kst As String

		kcon.ConnectionString = PmsConMfg
		kcon.Open()
		kst = "select * from [freqmaster] where Sno = " & Val(frm.Text1.Text) & ""
		kda.SelectCommand = New OleDb.OleDbCommand(kst, kcon)
		kda.Fill(kdt)
		Dim cout As Integer
		cout = kdt.Rows.Count
		' A delete happens only when K_RejNo is nonzero and the row exists, and the flag is then
		' reset so it fires once.
		If frm.K_RejNo <> 0 Then
			If cout > 0 Then
				kst = "delete from freqmaster where sno=" & Val(frm.Text1.Text)
				kcmd = New OleDb.OleDbCommand(kst, kcon)
				kcmd.ExecuteNonQuery()
				frm.K_RejNo = 0
			End If
		End If
		kcon.Close()
	End Sub

	Public Sub K_freqmaster_List(ByVal frm As Object, Optional ByRef KSort As Object = 0)
		On Error Resume Next

		Dim kcon As New OleDb.OleDbConnection
		Dim kdt As New DataTable
		Dim kcmd As New OleDb.OleDbCommand
		Dim kda As New OleDb.OleDbDataAdapter
		Dim kst As String
		Dim i As Integer

		kcon.ConnectionString = PmsConMfg
		kcon.Open()

		' The grid is filled row by row, so any bound data source is removed first.
		frm.dg.DataSource = Nothing
		frm.dg.Rows.Clear()
		' KSort 0 lists highest number first; 1 uses the table's own order; any other value leaves
		' kdt empty and shows the no-record message.
		If KSort = 0 Then
			kst = "SELECT freqmaster.sno as [FREQUENCY NO],freqmaster.sname as [FREQUENCY NAME] from freqmaster order by sno desc"
			kda.SelectCommand = New OleDb.OleDbCommand(kst, kcon)
			kda.Fill(kdt)
		ElseIf KSort = 1 Then
			kst = "SELECT freqmaster.sno as [FREQUENCY NO],freqmaster.sname as [FREQUENCY NAME] from freqmaster"
			kda.SelectCommand = New OleDb.OleDbCommand(kst, kcon)
			kda.Fill(kdt)
		End If

		If kdt.Rows.Count > 0 Then
			For i = 0 To kdt.Rows.Count - 1
				frm.dg.Rows.Add()
				' The grid must already have at least two columns.
				frm.dg(0, i).Value = kdt.Rows(i)("FREQUENCY NO")
				frm.dg(1, i).Value = kdt.Rows(i)("FREQUENCY NAME")
			Next i
			frm.dg.Visible = True
		Else
			MsgBox("No Esisting Record")
		End If
		kcon.Close()
	End Sub

	Public Sub K_Read_freqmaster(ByVal frm As Object, ByRef Kno As Object)
		On Error Resume Next

		Dim kcon As New OleDb.OleDbConnection
		Dim kdt As New DataTable
		Dim kcmd As New OleDb.OleDbCommand
		Dim kda As New OleDb.OleDbDataAdapter
		Dim kst As String
		kcon.ConnectionString = PmsConMfg
		kcon.Open()

		kst = "select * from [freqmaster] where Sno = " & Val(Kno) & ""
		kda.SelectCommand = New OleDb.OleDbCommand(kst, kcon)
		kda.Fill(kdt)

		Dim cout As Integer
		cout = kdt.Rows.Count

		' A found row loads both fields and sets the caption to Modify. A missing row sets Accept
		' and clears only the name, keeping the typed number.
		If cout > 0 Then
			frm.Text1.Text = kdt.Rows(0)("sno")
			frm.Text2.Text = kdt.Rows(0)("sname")
			frm.Command1.Text = "&Modify"
		Else
			frm.Command1.Text = "&Accept"
			frm.Text2.Text = ""
		End If
		kcon.Close()

	End Sub

	Public Sub K_Delete_freqmaster(ByVal frm As Object)

		Dim kcon As New OleDb.OleDbConnection
		Dim kdt As New DataTable
		Dim kcmd As New OleDb.OleDbCommand
		Dim kda As New OleDb.OleDbDataAdapter
		Dim kst As String
		Dim kcno As Integer

		Try
		kcon.ConnectionString = PmsConMfg
		kcon.Open()
		kst = "select * from [freqmaster] where Sno = " & Val(frm.Text1.Text) & ""
		kda.SelectCommand = New OleDb.OleDbCommand(kst, kcon)
		kda.Fill(kdt)
		Dim cout As Integer
		cout = kdt.Rows.Count
		kcno = CInt(Val(frm.Text1.Text()))

		If cout > 0 Then
			kst = "delete from freqmaster where sno=" & Val(frm.Text1.Text)
			kcmd = New OleDb.OleDbCommand(kst, kcon)
			kcmd.ExecuteNonQuery()
		End If
		Finally
			kcon.Close()
		End Try
	End Sub
End Module
