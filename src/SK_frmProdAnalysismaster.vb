' A Windows form for keeping production analysis master records. Each record has a number in
' Text1, a name in Text2 and one category chosen through check boxes. Every handler that touches
' the database opens its own ADODB connection on PmsConMfg and closes it before returning, so no
' connection is held between events. A number flows in from Load, from Up/Down and F2 lookups on
' Text1, or from a row picked in the dg grid. Each change to Text1 runs SK_CheckMultiIntSno,
' SK_SavemultiIntSno and SK_GetPrevProdAnalysisno in that order, and Command2, Command1 and
' Command3 then accept, delete or close. Option Compare Text makes every string "=" in this file
' case-insensitive, so a grid value of "FINISHED" still matches "Finished".
Option Compare Text
Option Strict Off
Option Explicit On
Imports ADODB
Friend Class SK_frmProdAnalysismaster
	Inherits System.Windows.Forms.Form
	Dim AllowResize As Boolean = True
	Private Sub Combo1_GotFocus()
        On Error Resume Next
    End Sub
	Private Sub Combo1_KeyPress(ByRef KeyAscii As Short)
        On Error Resume Next
    End Sub
	''' <summary>
	''' Passes the whole key event to Keyb, the same call used by Check2, Check3, Check4 and Check7,
	''' so key handling is identical on each of these check boxes.
	''' </summary>
	Private Sub Check1_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Check1.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Keyb(eventArgs)
    End Sub
	
	Private Sub Check1_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Check1.KeyPress
        On Error Resume Next
        ' KeyAscii is read before KeyF runs, so the character written back below is the one
        ' originally typed. Handled is forced to True only when that original code is 0, and is
        ' otherwise left as KeyF set it.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyF(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
	Private Sub Check2_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Check2.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Keyb(eventArgs)
    End Sub
	
	Private Sub Check2_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Check2.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyF(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
	Private Sub Check3_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Check3.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Keyb(eventArgs)
    End Sub
	
	Private Sub Check3_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Check3.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyF(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
	Private Sub Check4_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Check4.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Keyb(eventArgs)
    End Sub
	
	Private Sub Check4_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Check4.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyF(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	
	Private Sub Check7_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Check7.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Keyb(eventArgs)
    End Sub
	
	Private Sub Check7_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Check7.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        KeyF(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	''' <summary>
	''' Passes the whole form rather than single values to SK_DeleteProdAnalysisno.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        Call SK_DeleteProdAnalysisno(Me)
    End Sub
	Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        On Error Resume Next
        ' The button turns red while it has focus and turns back on Leave.
        Command1.BackColor = System.Drawing.Color.Red
    End Sub
	Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        On Error Resume Next
        ' FromOle reads &HFF00 as blue-green-red bytes 00, FF, 00, which is pure green, the colour
        ' the button shows when it does not have focus.
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        ' Passes the whole form to SK_AcceptProdAnalysisno, which is the step reached after
        ' Text1's Escape path has moved focus here.
        Call SK_AcceptProdAnalysisno(Me)
    End Sub
	Private Sub Command1_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 moves the modifier bits down, so Shift gives 1, Control
        ' gives 2 and Alt gives 4. These values add up when keys are combined, for example 3 for
        ' Ctrl+Shift.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Escape on any of the three command buttons sends the user back to the number box.
        If KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
    End Sub
	Private Sub Command2_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
    End Sub
	Private Sub Command3_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Escape Then Text1.Focus()
    End Sub
	Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        Command2.BackColor = System.Drawing.Color.Red
    End Sub
	Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        ' Chr(13) splits the prompt over two lines, and only a Yes answer closes the form.
        Dim mList As MsgBoxResult = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Prod Analysis Master")
        If mList = MsgBoxResult.Yes Then
            ' With validation disabled, closing does not run Text1_Validating, which can set
            ' Cancel and would otherwise keep the form open when the number cannot be created or
            ' saved.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub
	Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = System.Drawing.Color.Red
    End Sub
	
	Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
	Private Sub SK_frmProdAnalysismaster_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Check5 is handed to RejectValidate together with the key event. The write-back below
        ' puts back the character as it was read before that call.
        Call RejectValidate(eventArgs, Check5)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Setting Text1.Text here raises Text1_TextChanged, which opens a second connection of its own
    ''' and runs the check, save and previous-record calls for the new number. Text1 stays out of
    ''' the tab order until Text2_Enter restores it.
    ''' </summary>
    Private Sub SK_frmProdAnalysismaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim SK_CN As New Connection
        SK_CN.Open(PmsConMfg)
        dg.Visible = False
        Text1.Text = SK_NewMultiIntSNo("Sno", "ProdAnalysismaster", SK_CN, "", "")
        Text1.TabStop = False
        SK_CN.Close()
    End Sub
	Private Sub SK_frmProdAnalysismaster_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        Dim SK_CN As New Connection
        SK_CN.Open(PmsConMfg)
        ' Runs SK_CheckMultiIntSno once more with the final contents of Text1 and Text3 after the
        ' form has closed.
        Call SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "ProdAnalysismaster", SK_CN)
        SK_CN.Close()
    End Sub

    Private Sub MSHFlexGrid2_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent)
        On Error Resume Next
    End Sub

    Private Sub MSHFlexGrid2_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
    End Sub

    Private Sub MSHFlexGrid2_SelChange(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
    End Sub
	''' <summary>
	''' This runs on every keystroke in Text1 and on every value set in code, including Load and
	''' rKEditRecordGrid. Each time it opens a fresh connection and calls the three routines in a
	''' fixed order.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        Dim SK_CN As New Connection
        SK_CN.Open(PmsConMfg)
        Call SK_CheckMultiIntSno(Text1, Text3, "Sno", "Sname", "ProdAnalysismaster", SK_CN)
        Call SK_SavemultiIntSno(Text1, "Sno", "ProdAnalysismaster", SK_CN)
        Call SK_GetPrevProdAnalysisno(Me)
        SK_CN.Close()
    End Sub
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Escape works as the key that confirms the number. The connection is opened for every key,
    ''' and it is closed at the end whichever branch runs.
    ''' </summary>
    Private Sub Text1_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim SK_CN As New Connection
        SK_CN.Open(PmsConMfg)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim SK_JOBWORD, mCheckRec As String
        mCheckRec = Nothing
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            dg.Visible = False
            ' mCheckRec is passed in empty and its contents are shown in the message when
            ' Sk_MultiIntNoCreatable returns False. Focus then stays on Text1 so another number
            ' can be typed.
            If Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "ProdAnalysismaster", SK_CN, mCheckRec) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & mCheckRec & " ???", MsgBoxStyle.Information, Nothing)
                Text1.Focus()
            Else
                If SK_SavemultiIntSno(Text1, "Sno", "ProdAnalysismaster", SK_CN) = True Then
                    ' Check6 acts as a one-shot request: after the previous record is loaded it is
                    ' unchecked, so the next save does not load it again.
                    If Check6.CheckState = System.Windows.Forms.CheckState.Checked Then
                        Call SK_GetPrevProdAnalysisno(Me)
                        Check6.CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                    SK_JOBWORD = Text2.Text.Trim
                    ' With a name already present, focus goes to the accept button; with a blank
                    ' or all-space name it goes to the close button.
                    If SK_JOBWORD <> "" Then
                        Command2.Focus()
                    Else
                        Command3.Focus()
                    End If
                End If
            End If
        End If
        SK_CN.Close()
    End Sub
	
	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        ' Three filters run in a fixed order on each typed character: KeyF, then
        ' SK_SerialNoValidate with kdepartchk, then KeyValidate.
        Call KeyF(e)
        Call SK_SerialNoValidate(e, kdepartchk)
        Call KeyValidate(e)
    End Sub
	Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim SK_CN As New Connection
        SK_CN.Open(PmsConMfg)
        ' Up and Down call JK_PrevMultiIntSno with the bracketed table name, and
        ' SK_PrevMultiIntSno on the next line still receives every key, including these two.
        If (e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.Down) Then Call JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "", "[ProdAnalysismaster]", SK_CN, Nothing, "", Nothing)
        Call SK_PrevMultiIntSno(e, Text1, "Sno", "Sname", "ProdAnalysismaster", SK_CN, #1/4/1890#, "")
        If e.KeyCode = System.Windows.Forms.Keys.F2 Then
            ' F2 fills the lookup grid and moves focus into it, where Enter, double-click or
            ' Escape return focus to Text1.
            Call Sk_ProdAnalysisGrid(Me)
            dg.Focus()
        End If
        SK_CN.Close()
    End Sub
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = Color.White
    End Sub
	''' <summary>
	''' Follows the same check-then-save path as the Escape key, but without moving focus. Setting
	''' Cancel keeps focus in Text1 when the number cannot be created or the save does not return
	''' True.
	''' </summary>
	Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        Dim SK_CN As New Connection
        SK_CN.Open(PmsConMfg)
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim mCheckRec As String
        mCheckRec = Nothing
        If Sk_MultiIntNoCreatable(Text1, "Sno", "Sname", "ProdAnalysismaster", SK_CN, mCheckRec) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & mCheckRec & " ???", MsgBoxStyle.Information, Nothing)
            Cancel = True
            ' The jump still passes through EventExitSub, so Cancel is copied back to the event
            ' and the connection is closed.
            GoTo EventExitSub
        End If
        If SK_SavemultiIntSno(Text1, "Sno", "ProdAnalysismaster", SK_CN) = True Then
            If Check6.CheckState = System.Windows.Forms.CheckState.Checked Then
                Call SK_GetPrevProdAnalysisno(Me)
                Check6.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        Else
            Cancel = True
        End If
EventExitSub:
        eventArgs.Cancel = Cancel
        SK_CN.Close()
    End Sub
	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        On Error Resume Next
        Text2.SelectAll()
        ' Text1 rejoins the tab order only once the name box has been reached, so Shift+Tab can go
        ' back to the number.
        Text1.TabStop = True
        Text2.BackColor = Color.Lime
    End Sub
	Private Sub Text2_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = eventArgs.KeyCode
        ' F2 fills the grid from here too, but unlike Text1's F2 it does not move focus into dg.
        If KeyCode = System.Windows.Forms.Keys.F2 Then
            Call Sk_ProdAnalysisGrid(Me)
        End If
        If KeyCode = System.Windows.Forms.Keys.Up Then Text1.Focus()
    End Sub
	Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call KeyF(eventArgs)
        ' KeyValidateSpecialChar may return 0, and a 0 marks the key as handled below.
        KeyAscii = KeyValidateSpecialChar(KeyAscii)
        ' Lowercase letters are 97 to 122, and subtracting 32 gives uppercase. For example, "b" is
        ' 98, which becomes 66, "B".
        If KeyAscii >= 97 And KeyAscii <= 122 Then KeyAscii = KeyAscii - 32
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
	Private Sub Text4_GotFocus()
        On Error Resume Next
    End Sub
	Private Sub Text4_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
        On Error Resume Next
    End Sub
	Private Sub Text4_KeyPress(ByRef KeyAscii As Short)
        On Error Resume Next
        ' Same uppercasing as in Text2, done through UCase. For example, 113 ("q") becomes 81
        ' ("Q").
        If KeyAscii >= 97 And KeyAscii <= 122 Then KeyAscii = Asc(UCase(Chr(KeyAscii)))
    End Sub
	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = Color.White
    End Sub

    Private Sub dg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick

    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' In a single-line If, every statement after the colons belongs to the condition, so
        ' hiding the grid and refocusing happen only for that key.
        If e.KeyCode = Keys.Escape Then dg.Visible = False : Text1.Focus()
        ' Enter copies the selected row into the fields before the grid is hidden.
        If e.KeyCode = Keys.Enter Then rKEditRecordGrid() : dg.Visible = False : Text1.Focus()
    End Sub
    ''' <summary>
    ''' Copies the current grid row into the form. Column 0 holds the number, column 1 the name and
    ''' column 2 the category text. Each category string checks one of five boxes, and a box already
    ''' checked is left checked.
    ''' </summary>
    Sub rKEditRecordGrid()
        On Error Resume Next
        Dim SK_REQFOR As String
        Dim i_jk As Integer
        i_jk = 0
        ' Under Resume Next, a missing current row makes this line fail silently, and i_jk keeps
        ' the 0 set above, so the first row is read instead.
        i_jk = dg.CurrentRow.Index
        ' A row whose number is 0, or whose number text does not start with digits (Val returns
        ' 0), changes none of the fields.
        If Val(dg.Item(0, i_jk).Value) = 0 Then Exit Sub
        ' Assigning Text1.Text raises Text1_TextChanged, so the check, save and previous-record
        ' calls run for the chosen number before the name is filled in on the next line.
        If IsDBNull(dg.Item(0, i_jk).Value) = False Then Text1.Text = Val(dg.Item(0, i_jk).Value)
        If IsDBNull(dg.Item(1, i_jk).Value) = False Then Text2.Text = CStr(dg.Item(1, i_jk).Value)
        If IsDBNull(dg.Item(2, i_jk).Value) = False Then SK_REQFOR = CStr(dg.Item(2, i_jk).Value)
        If SK_REQFOR = "Raw Material" Then Check1.CheckState = System.Windows.Forms.CheckState.Checked
        If SK_REQFOR = "Finished" Then Check2.CheckState = System.Windows.Forms.CheckState.Checked
        If SK_REQFOR = "Pack Material" Then Check3.CheckState = System.Windows.Forms.CheckState.Checked
        If SK_REQFOR = "D.M. Water" Then Check7.CheckState = System.Windows.Forms.CheckState.Checked
        If SK_REQFOR = "Other Materials" Then Check4.CheckState = System.Windows.Forms.CheckState.Checked
        Text1.Focus()
        i_jk = 0
    End Sub

    Private Sub SK_frmProdAnalysismaster_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Forces a garbage collection each time the form starts closing.
        GC.Collect()
    End Sub

    Private Sub dg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.DoubleClick
        ' A double-click on the grid does the same thing as pressing Enter in it.
        rKEditRecordGrid()
        dg.Visible = False
        Text1.Focus()
    End Sub
End Class
