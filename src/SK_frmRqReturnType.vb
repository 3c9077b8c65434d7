' Edits rows of the RqReturntype table, keyed by an integer serial number in Text1, with the name
' in Text6, the start number in Text2, Text4 filled from the grid's prefix column or by the two
' option buttons, and a report file path in Text5. Each event handler that needs the database
' opens its own ADODB connection with PmsConMfg and closes it before returning, so no connection
' is shared between handlers. Changing, validating or escaping out of Text1 runs the shared
' serial-number routines: check, then save, then load the previous record. Command2 hands the
' whole form to SK_AcceptRqReturnno and Command1 hands it to SK_DeleteRqReturnno. The dg grid,
' filled from outside this form, loads a chosen row back into the fields.
Option Compare Text
Option Strict Off
Option Explicit On
Imports ADODB
Friend Class SK_frmRqReturnType
    Inherits System.Windows.Forms.Form
    Private AllowResize As Boolean = True
	Private Sub Combo1_GotFocus()
	End Sub
	Private Sub Combo1_KeyPress(ByRef KeyAscii As Short)
		'  On Error Resume Next
	End Sub
    ''' <summary>
    ''' The delete routine receives the form itself, so it reads whatever the fields hold at the
    ''' moment of the click.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        '  On Error Resume Next
        SK_DeleteRqReturnno(Me)
    End Sub
    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        '  On Error Resume Next
        Command1.BackColor = Color.Red
    End Sub
    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        '  On Error Resume Next
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        '  On Error Resume Next
        SK_AcceptRqReturnno(Me)
    End Sub
    Private Sub Command1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        ' On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            ' Escape on any of the three buttons sends the user back to the serial number field to
            ' start another entry.
            Text1.Focus()
        End If
    End Sub
    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        '  On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        '  On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        '  On Error Resume Next
        Command2.BackColor = Color.Red
    End Sub
    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        '  On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' On Error Resume Next
        Dim reply = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Requisition Return Type")
        If reply = MsgBoxResult.Yes Then
            ' AutoValidate is switched off before closing so that a failing Text1_Validating
            ' cannot cancel the close and keep the form open.
            Me.AutoValidate = AutoValidate.Disable
            Me.Close()
        End If
    End Sub
    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        '    On Error Resume Next
        Command3.BackColor = Color.Red
    End Sub
    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        '    On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        '    On Error Resume Next
        CommonDialog1Open.InitialDirectory = WArea
        CommonDialog1Open.Filter = "Report File (*.Rpt)|*.Rpt"
        CommonDialog1Open.FilterIndex = 2
        ' If the dialog is cancelled, Text5 keeps its old value, and focus returns to Text5 in
        ' both cases.
        If CommonDialog1Open.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Text5.Text = CommonDialog1Open.FileName
        End If
        Text5.Focus()
        Exit Sub
    End Sub
    Private Sub Command7_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Enter
        '    On Error Resume Next
        Command7.BackColor = Color.Red
    End Sub
    Private Sub Command7_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Leave
        '   On Error Resume Next
        Command7.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub SK_frmRqReturnType_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        '    On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Every key pressed on the form goes through RejectValidate together with Check1 before
        ' any control's own KeyPress handler sees it.
        RejectValidate(eventArgs, Me.Check1)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub SK_frmRqReturnType_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' On Error Resume Next

        Dim CnSK As New ADODB.Connection
        ' The connection is opened only long enough to fetch the next free serial number, and it
        ' is closed again at the end of Load.
        CnSK.Open(PmsConMfg)
        ' Assigning Text1 here also fires Text1_TextChanged, which runs the check, save and
        ' previous-record sequence for the new number.
        Text1.Text = SK_NewMultiIntSNo("Sno", "RqReturntype", CnSK, "", "")
        ' Command3 must not trigger validation, otherwise a number rejected by Text1_Validating
        ' would stop the user from reaching the Close button.
        Command3.CausesValidation = False
        ' Text1 stays out of the tab order until Text6 is first entered, and Text6_Enter turns it
        ' back on.
        Text1.TabStop = False
        dg.Visible = False
        CnSK.Close()
    End Sub
    Private Sub SK_frmRqReturnType_FormClosed(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'On Error Resume Next
        Dim CnSK As New ADODB.Connection
        CnSK.Open(PmsConMfg)
        ' The same check that runs on each change of Text1 is run once more when the form closes,
        ' this time against Text7 and the Startno column.
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "Startno", "RqReturntype", CnSK)
        CnSK.Close()
    End Sub

    Private Sub MSHFlexGrid2_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent)
    End Sub
    Private Sub MSHFlexGrid2_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub MSHFlexGrid2_SelChange(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        'On Error Resume Next
        If eventSender.Checked Then
            If Option1.Checked = True Then
                ' Checking Option1, including from rKEditRecordGrid, overwrites Text4 with "R",
                ' and Option2 does the same with "P".
                Text4.Text = "R"
            End If
        End If
    End Sub
    Private Sub Option1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Option1.KeyDown
        '  On Error Resume Next
        If e.KeyCode = Keys.Up Then
            Text6.Focus()
        End If
    End Sub
    Private Sub Option1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Option1.KeyPress
        ' On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter (code 13) on either option button moves on to the start number field.
        If KeyAscii = 13 Then
            Text2.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        'On Error Resume Next
        If eventSender.Checked Then
            If Option2.Checked = True Then
                Text4.Text = "P"
            End If
        End If
    End Sub
    Private Sub Option2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Option2.KeyDown
        '   On Error Resume Next
        If e.KeyCode = Keys.Up Then
            Text6.Focus()
        End If
    End Sub
    Private Sub Option2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Option2.KeyPress
        '  On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            Text2.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Runs on every change of Text1, typed or set by code, so each new number is checked, saved
    ''' and then used to load that number's previous data into the form.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        '   On Error Resume Next
        Dim CnSK As New ADODB.Connection
        CnSK.Open(PmsConMfg)
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "Startno", "RqReturntype", CnSK)
        ' The check has to run before the save, and SK_GetPrevRqReturnno reads the form only after
        ' the save has been made.
        SK_SavemultiIntSno(Text1, "Sno", "RqReturntype", CnSK)
        SK_GetPrevRqReturnno(Me)
        CnSK.Close()
    End Sub
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        '    On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = Color.Lime
    End Sub
    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        '   On Error Resume Next
        Dim CnSK As New ADODB.Connection
        CnSK.Open(PmsConMfg)

        Dim Olduser As String
        If e.KeyCode = Keys.Escape Then
            dg.Visible = False
            ' Olduser is filled in by the call when the number cannot be created, so the message
            ' can name whoever holds it.
            If Sk_MultiIntNoCreatable(Text1, "Sno", "Startno", "RqReturntype", CnSK, Olduser) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & Olduser & " ???", MsgBoxStyle.Information)
                Me.Text1.Focus()
            Else
                If SK_SavemultiIntSno(Text1, "Sno", "RqReturntype", CnSK) = True Then
                    ' Check2 asks for the previous record to be loaded once, and it is cleared
                    ' straight away so the next accepted number does not reload.
                    If Me.Check2.CheckState = CheckState.Checked Then
                        SK_GetPrevRqReturnno(Me)
                        Me.Check2.CheckState = CheckState.Unchecked
                    End If
                    ' Focus goes to Accept when a name is present and to Close when it is empty,
                    ' so an empty entry is not saved by accident.
                    If Text6.Text.Trim() <> "" Then
                        Command2.Focus()
                    Else
                        Command3.Focus()
                    End If
                End If
            End If
        End If
        CnSK.Close()
    End Sub
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        '    On Error Resume Next
        KeyF(e)
        ' Check2 is passed to the serial-number key filter, which is how typing in Text1 can set
        ' the reload flag read in KeyDown and Validating.
        SK_SerialNoValidate(e, Me.Check2)
        KeyValidate(e)
    End Sub
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        'On Error Resume Next
        Dim SK_FSql, SK_Fhead, SK_Fwidth, SK_FSw As String
        Dim CnSK As New ADODB.Connection
        CnSK.Open(PmsConMfg)
        Dim KeyCode As Short = e.KeyCode
        ' Every key release in Text1, not only F2, is passed to JK_PrevMultiIntSno with the key
        ' code.
        JK_PrevMultiIntSno(KeyCode, Text1, "Sno", "Sname", "RqReturntype", CnSK, DateTime.MinValue, "", 0)
        If (e.KeyCode = Keys.F2) Then
            ' The heading, width and SK_FSw lists each hold five comma-separated entries, one for
            ' each selected column, so the name column is 2000 wide.
            SK_Fhead = "NO,NAME,TYPE,START NO,PREFIX"
            SK_Fwidth = "1000,2000,3000,800,1000"
            SK_FSw = "1,1,1,7,1"
            ' The selection window lists all rows ordered by Sno and writes the chosen value back
            ' into Text1.
            SK_FSql = "Select Sno ,Sname,Type,Startno,Prefix from [RqReturntype] Order By Sno"
            Sk_MultiColSelectionWindow(Text1, SK_FSql, CnSK, Text1, SK_Fhead, SK_Fwidth, SK_FSw, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, SK_FSql, 0, Nothing, "", "", 0, "", 0)
        End If
        CnSK.Close()
    End Sub
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = Color.White
    End Sub
    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        ' On Error Resume Next
        Dim CnSK As New ADODB.Connection
        CnSK.Open(PmsConMfg)
        ' The incoming Cancel value is saved so that the final OR keeps a cancellation already set
        ' by another handler.
        Dim eventArgsCancel As Boolean = eventArgs.Cancel
        Dim OldUser As String
        If Sk_MultiIntNoCreatable(Text1, "Sno", "Startno", "RqReturntype", CnSK, OldUser) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & OldUser & " ???", MsgBoxStyle.Information)
            ' Cancelling keeps focus in Text1 until the user types a number that is not reserved
            ' by someone else.
            eventArgs.Cancel = True
        Else
            ' A failed save also holds focus in Text1, but no message is shown for it here.
            If SK_SavemultiIntSno(Text1, "Sno", "RqReturntype", CnSK) = False Then
                eventArgs.Cancel = True
            Else
                If Me.Check2.CheckState = CheckState.Checked Then
                    SK_GetPrevRqReturnno(Me)
                    Me.Check2.CheckState = CheckState.Unchecked
                End If
            End If
        End If
        eventArgs.Cancel = eventArgs.Cancel Or eventArgsCancel
        CnSK.Close()
    End Sub
    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        '  On Error Resume Next
        Text2.SelectAll()
        Text2.BackColor = Color.Lime
    End Sub
    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        Keyb(e)
    End Sub
    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        '    On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyF(eventArgs)
        KeyAscii = KeyValidate(eventArgs)
    End Sub
    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = Color.White
    End Sub
    Private Sub Text4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Enter
        '    On Error Resume Next
        Text4.SelectAll()
        Text4.BackColor = Color.Lime
    End Sub
    Private Sub Text4_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text4.KeyDown
        Keyb(e)
    End Sub
    Private Sub Text4_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        'On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            ' Lower-case letters a to z (97 to 122) are turned into capitals, so "b" (98) is
            ' stored as "B".
            e.KeyChar = e.KeyChar.ToString.ToUpper()
        End If
        KeyF(e)
    End Sub
    Private Sub Text4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Leave
        Text4.BackColor = Color.White
    End Sub
    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged
        ' On Error Resume Next
        If Text5.Text.Trim() = "" Then
            ' The browse button is in the tab order only while no path has been entered, so
            ' tabbing skips it once Text5 holds a file name.
            Command7.TabStop = True
        Else
            Command7.TabStop = False
        End If
    End Sub
    Private Sub Text5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Enter
        Text5.SelectAll()
    End Sub
    Private Sub Text5_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
        Keyb(eventArgs)
    End Sub
    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            ' The upper-cased code is written back only after KeyF has run, so the letter that
            ' reaches Text5 is the capital one.
            KeyAscii = Asc(UCase(Chr(KeyAscii)))
        End If
        KeyF(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Text6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.Enter
        Text6.SelectAll()
        ' Reaching Text6 for the first time puts Text1 back into the tab order that Load took it
        ' out of.
        If Text1.TabStop = False Then
            Text1.TabStop = True
        End If
        Text6.BackColor = Color.Lime
    End Sub
    Private Sub Text6_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text6.KeyDown
        ' The key code is copied before Keyb runs, so the Escape test below looks at the key that
        ' was actually pressed.
        Dim KeyCode As Short = eventArgs.KeyCode
        Keyb(eventArgs)
        If KeyCode = Keys.Escape Then
            If Text6.Text.Trim() = "" Then
                Command3.Focus()
            Else
                Command2.Focus()
            End If
        End If
    End Sub
    Private Sub Text6_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text6.KeyPress
        'On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper()
        End If
        KeyF(e)
    End Sub
    Private Sub Text6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.Leave
        Text6.BackColor = Color.White
    End Sub
    Private Sub dg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick

    End Sub
    ''' <summary>
    ''' Copies the grid's current row into the fields by column position: 0 Sno, 1 name, 2 type, 3
    ''' start number and 4 prefix. Null cells leave the matching field unchanged.
    ''' </summary>
    Public Sub rKEditRecordGrid()
        'On Error Resume Next
        Dim TypeRM As String
        Dim c As Integer = 0
        c = dg.CurrentRow.Index
        If IsDBNull(dg.Item(0, c).Value) <> True Then
            ' Val turns the cell into a number, and assigning it to Text1 fires Text1_TextChanged
            ' with the new serial number.
            Text1.Text = Val(dg.Item(0, c).Value)
        End If
        If IsDBNull(dg.Item(1, c).Value) <> True Then
            Text6.Text = dg.Item(1, c).Value
        End If
        If IsDBNull(dg.Item(2, c).Value) <> True Then
            ' TypeRM is left as Nothing when the cell is null, and the comparison below then
            ' fails, so Option2 is checked.
            TypeRM = dg.Item(2, c).Value
        End If
        ' Because of Option Compare Text this test ignores case, so "raw material" also selects
        ' Option1.
        If TypeRM = "RAW MATERIAL" Then
            Option1.Checked = True
        Else
            Option2.Checked = True
        End If
        ' The prefix is assigned after the option button, so a non-null grid value replaces the
        ' "R" or "P" that the CheckedChanged handler just wrote into Text4.
        If IsDBNull(dg.Item(3, c).Value) <> True Then
            Text2.Text = dg.Item(3, c).Value
        End If
        If IsDBNull(dg.Item(4, c).Value) <> True Then
            Text4.Text = dg.Item(4, c).Value
        End If
        Text1.Focus()
        c = 0
    End Sub
    Private Sub SK_frmRqReturnType_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        GC.Collect()
    End Sub
    Private Sub dg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.DoubleClick
        rKEditRecordGrid()
        ' The grid is hidden only after the row has been copied, because rKEditRecordGrid reads
        ' its current row.
        dg.Visible = False
        Text1.Focus()
    End Sub
    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' Escape closes the grid without copying anything, while Enter below copies the current
        ' row before closing it.
        If e.KeyCode = Keys.Escape Then
            dg.Visible = False
            Text1.Focus()
        End If
        If e.KeyCode = Keys.Enter Then
            rKEditRecordGrid()
            dg.Visible = False
            Text1.Focus()
        End If
    End Sub
    Private Sub Text6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text6.TextChanged

    End Sub
    Private Sub Text4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text4.TextChanged

    End Sub

  
End Class
