' Provides a Windows Forms screen for department records, each a serial number in Text1 and a name
' in Text2, and hands the form itself to module-level helpers for reading, saving and deleting.
' Changing Text1 calls K_Read_Department with its numeric value, and F2 in Text1 opens a selection
' window of earlier entries. When the dg grid is shown, it copies its current row into the two
' boxes. Command1 validates, confirms and saves, then reruns the Load handler to reset the screen;
' Command2, closing the form and Command3 call their own cleanup or delete helpers. Most handlers
' run under On Error Resume Next, so helper failures are skipped silently except where the save
' path checks Err.Number.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class kfrmdept
	Inherits System.Windows.Forms.Form
	Public K_RejNo As Integer
	Dim AllowResize As Boolean = True

	''' <summary>
	''' Opens its own ADO connection for the duplicate check only, and every exit path closes it
	''' before leaving.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		On Error Resume Next
		Dim dbc As New ADODB.Connection
		dbc.Open(PmsConMfg)
		Dim dbSource As String
		' Val yields 0 for blank or non-numeric text, so "abc", "" and "-3" all fail this check.
		If Val(Text1.Text) <= 0 Then
			MsgBox("Please Enter Valid S No.", MsgBoxStyle.Information)
			Text1.Focus()
			dbc.Close()
			Exit Sub
		End If
		If Text2.Text.Trim = "" Then
			MsgBox("Please Enter Valid Dept. Name", MsgBoxStyle.Information)
			Text2.Focus()
			dbc.Close()
			Exit Sub
		End If
		' A True result from SK_DplRecord, given both column names, the table, the current serial
		' and the trimmed name, blocks the save.
		If SK_DplRecord("Sno", "Sname", "[Department]", Text1.Text, Text2.Text.Trim, dbc) Then
			MsgBox("Duplicate Department Name Not Allowed ???", MsgBoxStyle.Information)
			Text2.Focus()
			dbc.Close()
			Exit Sub
		End If
		Dim reply As Integer
		Dim Displaystring As String
		Dim msgTitle As String
		Dim msgBoxStyle5 As Integer
		msgBoxStyle5 = MsgBoxStyle.YesNo + MsgBoxStyle.Question
		msgTitle = Command1.Text.Trim
		' Mid from position 2 drops the caption's first character; for example, a caption "&Save"
		' gives four spaces, "Save !!! ", a carriage return, then "Are You Sure ?".
		Displaystring = Space(4) & Mid(msgTitle, 2, Len(msgTitle)) & " !!! " & Chr(13) & "Are You Sure ?"
		reply = MsgBox(Displaystring, msgBoxStyle5)
		If reply = MsgBoxResult.Yes Then
            ' Resume Next leaves earlier errors, such as one from the duplicate check, in Err;
            ' clearing here keeps such a stale error from being reported as a failed save.
            Err.Clear()
            K_EditAdd_Department(Me)
            If Err.Number <> 0 Then
                MsgBox("Record Not Saved" & Chr(13) & Err.Description, MsgBoxStyle.Critical)
                Err.Clear()
                Text2.Focus()
                dbc.Close()
                Exit Sub
            End If
            ' Calling the Load handler directly is how the form resets after a save: it reruns
            ' SK_kfrmdeptdetailForm and hides dg again.
            kfrmdept_Load(Me, New System.EventArgs())
			Text2.Focus()
		End If
		dbc.Close()
	End Sub

	Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
		On Error Resume Next
		Command1.BackColor = System.Drawing.Color.Red
	End Sub

	''' <summary>
	''' Escape returns focus to Text1; the character is written back unchanged, and the key is
	''' swallowed only when it is NUL.
	''' </summary>
	Private Sub Command1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Command1.KeyPress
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

	Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
		On Error Resume Next
		Command1.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		On Error Resume Next
		Dim reply As String
		reply = String.Empty
		reply = MsgBox("  Close !!!" & Chr(13) & "Close this window ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
		If reply = MsgBoxResult.Yes Then
            ' The cleanup helper runs here and again in kfrmdept_FormClosed when Me.Close fires
            ' that event, so it must tolerate a second call.
            K_DeleteReject_Department(Me)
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
		On Error Resume Next
		Dim reply As String
		reply = String.Empty
		reply = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
		If reply = MsgBoxResult.Yes Then
            ' After a delete the form is not reset through the Load handler, unlike after a save.
            K_Delete_Department(Me)
		End If
	End Sub

	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
		On Error Resume Next
		Command3.BackColor = System.Drawing.Color.Red
	End Sub

	Private Sub Command3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Command3.KeyPress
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

	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
		On Error Resume Next
		Command3.BackColor = System.Drawing.Color.Lime
	End Sub

	''' <summary>
	''' Also invoked from Command1_Click as a reset, so anything added here runs after every
	''' successful save too.
	''' </summary>
	Private Sub kfrmdept_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
        SK_kfrmdeptdetailForm(Me)
		' Lets the delete button take focus without first raising validation on the control being
		' left.
		Command3.CausesValidation = False
		dg.Visible = False
	End Sub
	
	Private Sub kfrmdept_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		On Error Resume Next
        ' Runs on every close path, including the window's close box, so cleanup does not depend
        ' on Command2.
        K_DeleteReject_Department(Me)
	End Sub
	
	Private Sub MSHFlexGrid1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		On Error Resume Next
		
	End Sub
	
	Private Sub MSHFlexGrid1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent)
		On Error Resume Next
		
	End Sub

	Private Sub MSHFlexGrid1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		On Error Resume Next
		
	End Sub

	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		On Error Resume Next
        ' Fires on every keystroke and on programmatic changes; Val maps partial text such as
        ' "12a" to 12 and empty text to 0.
        K_Read_Department(Me, Val(Text1.Text))
	End Sub

	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		On Error Resume Next
		Text1.SelectAll()
		Text1.BackColor = System.Drawing.Color.Lime
	End Sub

	Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
		On Error Resume Next
		Dim KeyCode As Short = e.KeyCode
        ' Every key code reaches this helper before the Escape check below.
        K_Increament_Department_Insert(KeyCode, Me)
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
        ' The three helpers run in this order on the same event args, so each sees any change made
        ' by the one before.
        KeyF(e)
        SK_SerialNoValidate(e, kdepartchk)
        KeyValidate(e)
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
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Text2.Text.Trim = "" Then
                Command2.Focus()
            Else
                Command1.Focus()
            End If
        End If
    End Sub
	
	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		On Error Resume Next
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Lowercase a–z (97–122) become uppercase by subtracting 32, e.g. "d" 100 → 68 "D".
		' KeyAscii is taken before KeyF runs and written back after it, so it replaces any KeyChar
		' change KeyF makes.
		If KeyAscii >= 97 And KeyAscii <= 122 Then
			KeyAscii = KeyAscii - 32
			KeyAscii = Asc(UCase(Chr(KeyAscii)))
		End If
        KeyF(eventArgs)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
		Text2.BackColor = System.Drawing.Color.White
	End Sub

	Private Sub Text1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
		On Error Resume Next
		Dim dbc As New ADODB.Connection
		dbc.Open(PmsConMfg)
		' Every key-up reaches JK_PrevMultiIntSno with Text1 and the Department table; F2 also
		' opens the selection window below on the same connection.
		JK_PrevMultiIntSno(e.KeyCode, Text1, "sno", "", "[Department]", dbc, Date.MinValue, "", 0)
		If e.KeyCode = System.Windows.Forms.Keys.F2 Then
			Dim ColumnHead_ As String
			Dim FldWidth_ As String
			Dim ColAllign As String
			Dim str As String
			' The three comma lists match by position: two headers, widths 1500 and 2500, and an
			' alignment code of 1 for each column.
			ColumnHead_ = "DEPARTMENT NO,DEPARTMENT NAME"
			FldWidth_ = "1500,2500"
			ColAllign = "1,1"
			' Sorted by sno descending, so the newest serial numbers head the list.
			str = "Select Department.sno,Department.sname from Department order by sno desc"
			Sk_MultiColSelectionWindow(Text1, str, dbc, Text1, ColumnHead_, FldWidth_, ColAllign, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, str, 0, Nothing, "", "", 0, "", 0)
		End If
		dbc.Close()
	End Sub
	

    ''' <summary>
    ''' Copies column 0 of the current grid row into Text1 as a number and column 1 into Text2; a
    ''' row whose first cell is 0 or non-numeric is skipped. Setting Text1 fires Text1_TextChanged,
    ''' which passes that number to K_Read_Department.
    ''' </summary>
    Public Sub rKEditRecordGrid()
        On Error Resume Next
        Dim l As Integer
        Dim m As Integer
        Dim iRow As Integer
        m = 0
        iRow = dg.CurrentRow.Index
        If Val(dg.Item(0, iRow).Value) = 0 Then Exit Sub
        If Not IsDBNull(dg.Item(0, iRow).Value) Then
            Text1.Text = Val(dg.Item(0, iRow).Value)
        End If
        If Not IsDBNull(dg.Item(1, iRow).Value) Then
            Text2.Text = dg.Item(1, iRow).Value
        End If
        Text1.Focus()
        m = 0
    End Sub
    
    Private Sub dg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick

    End Sub
    ''' <summary>
    ''' Escape hides the grid and returns to Text1; Enter loads the current row through
    ''' rKEditRecordGrid before hiding it.
    ''' </summary>
    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Escape Then
            dg.Visible = False
            Text1.Focus()
        End If
        If e.KeyCode = Keys.Enter Then
            rKEditRecordGrid()
            dg.Visible = False
        End If

    End Sub

    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        rKEditRecordGrid()
        dg.Visible = False
    End Sub

    Private Sub Text2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.TextChanged

    End Sub

    ''' <summary>
    ''' A second FormClosed handler alongside kfrmdept_FormClosed, so both run on every close.
    ''' </summary>
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim JM As New jkMemoryCleaner
        JM.FlushMem()
    End Sub

    Private Sub kfrmdept_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on FormClosing, which comes before either FormClosed handler.
        GC.Collect()
    End Sub
End Class
