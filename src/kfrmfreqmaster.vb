' A Windows form for entering, browsing, saving and deleting rows of the freqmaster table, with a
' serial number in Text1 and a name in Text2. Each database step opens its own ADODB connection on
' PmsConMfg and closes it before leaving. After a successful save or delete, the Load handler runs
' again: it clears the form and sets Text1 from SK_NewMultiIntSNo, and that change fires
' Text1_TextChanged, which hands the number to K_Read_freqmaster. F2 in Text1 lists earlier
' entries, and picking a row in grid dg copies its first two cells back into the text boxes.
' Handlers under On Error Resume Next skip failed statements, so save and delete clear Err and
' test Err.Number themselves.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class kfrmfreqmaster
	Inherits System.Windows.Forms.Form
	Public K_RejNo As Integer
    Dim AllowResize As Boolean = True
    ''' <summary>
    ''' Checks run in a fixed order, and each one can end the click early: a serial number above
    ''' zero, a name that is not blank, then a name that is not a duplicate. Each early exit closes
    ''' the connection first. Text1 holding "abc" gives Val 0 and is rejected.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        Dim Msg, K_Msg, K_title As String
        Dim K_Amsg As Object
        Dim K_Con As New ADODB.Connection
		K_Con.Open(PmsConMfg)
        If Val(Text1.Text) <= 0 Then
            MsgBox("Please Enter Valid S No.", MsgBoxStyle.Information)
            Text1.Focus()
            K_Con.Close()
            Exit Sub
        ElseIf Text2.Text.Trim = "" Then
            MsgBox("Please Enter Valid Freq. Name", MsgBoxStyle.Information)
            Text2.Focus()
            K_Con.Close()
            Exit Sub
        ElseIf SK_DplRecord("Sno", "Sname", "[freqmaster]", Text1.Text, Text2.Text.Trim, K_Con) = True Then
            MsgBox("Duplicate freqmaster Name Not Allowed ???", MsgBoxStyle.Information)
            Text2.Focus()
            K_Con.Close()
            Exit Sub
        End If
        K_Amsg = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
        K_title = Command1.Text.Trim
        ' The prompt reuses the button caption minus its first character, so a caption such as
        ' "&Save" gives four spaces, "Save !!!", a carriage return and "Are You Sure ?".
        K_Msg = Space(4) & Mid(K_title, 2, Len(K_title)) & " !!! " & Chr(13) & "Are You Sure ?"
        Msg = MsgBox(K_Msg, K_Amsg)
        ' Msg is a String, so the MsgBox result is stored as text, and comparing it with 6 (Yes)
        ' depends on Option Strict Off conversions.
        If Msg = 6 Then
            ' Clearing Err first means an error skipped earlier in this handler is not reported as
            ' a save failure.
            Err.Clear()
            K_EditAdd_freqmaster(Me)
            If Err.Number <> 0 Then
                MsgBox("Record Not Saved" & Chr(13) & Err.Description, MsgBoxStyle.Critical)
                Text2.Focus()
                K_Con.Close()
                Exit Sub
            End If
            ' Reloading clears the fields and proposes the next serial number, ready for the next
            ' entry.
            kfrmfreqmaster_Load(Me, New System.EventArgs())
            Text2.Focus()
        End If
        K_Con.Close()
    End Sub
    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        On Error Resume Next
        ' Buttons turn red while focused and lime once focus leaves, as a visible focus cue.
        Command1.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Command1.KeyPress
        On Error Resume Next
        ' Pressing Esc on any of the three buttons sends focus back to Text1.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar) : If KeyAscii = 27 Then Text1.Focus()
        eventArgs.KeyChar = Chr(KeyAscii) : If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        On Error Resume Next
        Command1.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Dim K_Amsg As Object
        ' After a Yes, K_DeleteReject_freqmaster runs here, and Me.Close then raises FormClosed,
        ' which calls it again, so it must allow a second run.
        K_Amsg = MsgBox("   Close !!!" & Chr(13) & "Close this window ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
        If K_Amsg = MsgBoxResult.Yes Then
            K_DeleteReject_freqmaster(Me)
            Me.Close()
        End If
    End Sub
    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        Command2.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Command2.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar) : If KeyAscii = 27 Then Text1.Focus()
        eventArgs.KeyChar = Chr(KeyAscii) : If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        Dim k_msg As Object
        k_msg = "Delete !!!" & Chr(13) & "Are You Sure ?"
        ' Unlike Command1, this path compares with vbYes and uses no connection of its own.
        If MsgBox(k_msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = vbYes Then
            Err.Clear()
            K_Delete_freqmaster(Me)
            If Err.Number <> 0 Then
                MsgBox("Record Not Deleted" & Chr(13) & Err.Description, MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' A successful delete reloads the form in the same way as a save.
            kfrmfreqmaster_Load(Me, New System.EventArgs())
            Text2.Focus()
        End If
    End Sub
    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Command3.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar) : If KeyAscii = 27 Then Text1.Focus()
        eventArgs.KeyChar = Chr(KeyAscii) : If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub kfrmfreqmaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Showing the form and pumping messages lets it paint before the clear and the database
        ' work run.
        Me.Show()
        Application.DoEvents()
        Text1.Focus()
        K_Clear_freqmaster(Me)
        Dim K_Con As New ADODB.Connection
		K_Con.Open(PmsConMfg)
		' Setting Text1 here fires Text1_TextChanged, so K_Read_freqmaster is called with the new
		' serial number.
		Text1.Text = SK_NewMultiIntSNo("Sno", "freqmaster", K_Con, "", "")
        K_Con.Close()
        dg.Visible = False
    End Sub
	Private Sub kfrmfreqmaster_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		On Error Resume Next
		K_DeleteReject_freqmaster(Me)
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
		' This runs on every change, including values set in code by Load and rKEditRecordGrid.
		' Non-numeric text reaches K_Read_freqmaster as 0 through Val.
		K_Read_freqmaster(Me, Val(Text1.Text))
	End Sub
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Every key code goes to K_Increament_freqmaster_Insert before Escape is handled.
        K_Increament_freqmaster_Insert(Me, KeyCode)
        ' Esc moves to Close when the name is blank and to Save otherwise, and it hides the grid.
        If KeyCode = 27 Then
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
        ' Each keypress passes through KeyF, SK_SerialNoValidate with kdepartchk, and KeyValidate,
        ' in that order.
        Call KeyF(e)
        Call SK_SerialNoValidate(e, kdepartchk)
        Call KeyValidate(e)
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
        Call Keyb(e)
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
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Enter is swallowed here, and lowercase a–z is uppercased, so 'a' (97) becomes 'A' before
        ' KeyF runs.
        If KeyAscii = 13 Then KeyAscii = 0
        If KeyAscii = 0 Then e.Handled = True
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)
    End Sub
    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text2_TextChanged(sender As System.Object, e As System.EventArgs) Handles Text2.TextChanged

    End Sub

    Private Sub kfrmfreqmaster_ChangeUICues(sender As Object, e As UICuesEventArgs) Handles Me.ChangeUICues

    End Sub

    Private Sub dg_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick

    End Sub

    Private Sub Text1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next

        Dim K_Con As New ADODB.Connection
        K_Con.Open(PmsConMfg)
        Dim KeyCode As Short = e.KeyCode


        ' JK_PrevMultiIntSno gets every released key together with Text1 and the Sno and Sname
        ' columns of freqmaster.
        JK_PrevMultiIntSno(KeyCode, Text1, "Sno", "Sname", "freqmaster", K_Con, Date.MinValue, "", 0)

        If e.KeyCode = Keys.F2 Then
            Dim SK_HeadKeyDesc, sk_headwidth, sk_headLarge, k_strsql As String
            ' Headers, widths and the third list are comma-separated and match by position, five
            ' entries each, while the query returns only sno and sname, newest first.
            SK_HeadKeyDesc = "NO,NAME,TYPE,START NO,PREFIX"
            sk_headwidth = "1000,2000,3000,800,1000"
            sk_headLarge = "1,1,1,7,1"
            k_strsql = "SELECT freqmaster.sno,freqmaster.sname from freqmaster order by sno desc"

            Sk_MultiColSelectionWindow(Text1, k_strsql, K_Con, Text1, SK_HeadKeyDesc, sk_headwidth, sk_headLarge, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, k_strsql, 0, Nothing, "", "", 0, "", 0)

        End If

        K_Con.Close()
    End Sub
    ''' <summary>
    ''' Fills the form from the grid's current row, which is cell 0 for the serial and cell 1 for
    ''' the name.
    ''' </summary>
    Public Sub rKEditRecordGrid()
        On Error Resume Next

        Dim j As Integer = 0

        j = dg.CurrentRow.Index
        ' Rows whose first cell is 0, blank or non-numeric are ignored.
        If Val(dg.Item(0, j).Value) = 0 Then Exit Sub
        ' Setting Text1 first fires K_Read_freqmaster, and Text2 is then set from the grid's name
        ' cell.
        If Not IsDBNull(dg.Item(0, j).Value) Then Text1.Text = Val(dg.Item(0, j).Value)
        If Not IsDBNull(dg.Item(1, j).Value) Then Text2.Text = (dg.Item(1, j).Value)
        Text1.Focus()
        j = 0
    End Sub
    Private Sub dg_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' This handler has no On Error Resume Next. Esc hides the grid and returns to Text1, while
        ' Enter loads the current row and hides the grid.
        If e.KeyCode = 27 Then
            dg.Visible = False
            Text1.Focus()
        End If
        If e.KeyCode = 13 Then
            rKEditRecordGrid()
            dg.Visible = False
        End If
    End Sub


    Private Sub dg_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        rKEditRecordGrid()
        dg.Visible = False
    End Sub

    Private Sub Text2_RegionChanged(sender As System.Object, e As System.EventArgs) Handles Text2.RegionChanged


    End Sub

    Private Sub kfrmfreqmaster_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus

    End Sub
    ''' <summary>
    ''' A second FormClosed handler that calls FlushMem on a new jkMemoryCleaner when the form
    ''' closes.
    ''' </summary>
    Private Sub JK_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim memClean As New jkMemoryCleaner
        memClean.FlushMem()
    End Sub
End Class
