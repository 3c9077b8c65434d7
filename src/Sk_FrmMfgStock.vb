' Runs a WinForms entry screen for stock movements: Text1 holds the entry number, Text8 the IN or
' OUT direction, Text5 and Text6 the product, Text2 and Text3 a protocol, Text7 a batch with its
' date in MaskEdBox3, and Text11 and Text9 feed the amount in Text13. Loading, accepting, deleting
' and filling the dg grid are passed to Sk_ModMfgStock with the form itself. Lookups go to
' SK_ModGlobal and the selection-window helpers. Each handler that needs the database opens its
' own ADODB Connection from PmsConMfg and closes it before returning. Option Compare Text makes
' every string comparison case-insensitive, so "in" passes the Text8 = "IN" tests.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Partial Friend Class Sk_FrmMfgStock
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Delegates to Sk_ModMfgStock with the whole form. Because of On Error Resume Next, any
    ''' exception raised inside that call is swallowed and the click simply ends.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        Sk_ModMfgStock.SK_DeleteMfgStockSno(Me)
    End Sub
    Private Sub Command13_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
        On Error Resume Next
        If KeyCode = 27 Then Text1.Focus()
    End Sub
    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        On Error Resume Next
        ' FromOle reads &H80FF& as BGR, giving blue 00, green 80 and red FF. That is orange, shown
        ' while the button has focus; the Leave handler swaps it for &HFF00&, which is pure green.
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub
    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        On Error Resume Next
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Sk_ModMfgStock.SK_AcceptMfgStockSno(Me)
    End Sub
    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = e.KeyCode
        ' Modifier bits sit above the low 16 bits of KeyData, so integer division by &H10000
        ' leaves Shift as 1, Control as 2 and Alt as 4. Ctrl+A, for example, is &H20041 and gives
        ' 2.
        Dim Shift As Short = e.KeyData \ &H10000
        ' Escape sends the user back to the entry-number field, the same as on the other two
        ' action buttons.
        If KeyCode = 27 Then Text1.Focus()
    End Sub
    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub
    Private Sub Command2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Leave
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        Dim RetVal As MsgBoxResult
        ' Chr(13) breaks the prompt over two lines. Nothing happens unless the user answers Yes.
        RetVal = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Production Ledger Entry")
        If RetVal = MsgBoxResult.Yes Then
            ' Validation is switched off before closing, so a Validating handler on the focused
            ' field that sets Cancel, such as Text1's or Text5's, cannot block the close.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub
    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        ' The key values are read before On Error Resume Next is installed, so an error in these
        ' two conversions is not suppressed here.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        On Error Resume Next
        If KeyCode = 27 Then Text1.Focus()
    End Sub
    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub
    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        On Error Resume Next
        ' Command4 adds the current line's fields to the grid through the module.
        Sk_ModMfgStock.Sk_FillMfgStockSnoGrid(Me)
    End Sub
    Private Sub Command4_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command4.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        ' After a line is added, Escape returns to Text8 so the next line can start with its
        ' direction.
        If KeyCode = 27 Then Text8.Focus()
    End Sub
    Private Sub Command4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Enter
        On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub
    Private Sub Command4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Leave
        On Error Resume Next
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub
    Private Sub Sk_FrmMfgStock_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Every form-level key press goes to RejectValidate together with Check1. Whatever that
        ' routine decides about the key applies here.
        SK_ModGlobal.RejectValidate(eventArgs, Check1)
    End Sub
    Private Sub Sk_FrmMfgStock_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        On Error Resume Next
        Sk_ModMfgStock.SK_PrepareMfgStockForm(Me)
        ' Clicking the close button does not trigger validation of the focused field first, so a
        ' field that would refuse to give up focus cannot stop Command3_Click from running.
        Command3.CausesValidation = False
    End Sub
    Private Sub Sk_FrmMfgStock_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        Dim ConMfg As New Connection
        ' The form is already closed at this point, but it runs the same SK_CheckMultiIntSno call
        ' as Text1_TextChanged on its own short-lived connection. It uses Text1 and Text4 against
        ' the Sno and Sdate columns of MFgStock.
        ConMfg.Open(PmsConMfg)
        SK_ModGlobal.SK_CheckMultiIntSno(Text1, Text4, "Sno", "Sdate", "MFgStock", ConMfg)
        ConMfg.Close()
    End Sub
    Private Sub MaskEdBox1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Enter
        On Error Resume Next
        ' Selecting everything on entry lets the first keystroke replace the whole date instead of
        ' inserting into the mask.
        MaskEdBox1.SelectAll()
        MaskEdBox1.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub MaskEdBox1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox1.KeyDown
        On Error Resume Next
        SK_ModGlobal.Keyb(eventArgs)
    End Sub
    Private Sub MaskEdBox1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox1.KeyPress
        ' Enter is compared as a character code: Keys.Enter is 13, the same as Asc of a carriage
        ' return. Sk_Fulldate therefore completes the date before KeyF handles the key.
        If Asc(eventArgs.KeyChar) = Keys.Enter Then Sk_Fulldate(MaskEdBox1)
        SK_ModGlobal.KeyF(eventArgs)
    End Sub
    Private Sub MaskEdBox1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Leave
        MaskEdBox1.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub MaskEdBox1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox1.Validating
        ' A failed date check cancels validation and puts focus back, so the user cannot leave
        ' MaskEdBox1 with an invalid date unless the form's AutoValidate is disabled, as
        ' Command3_Click does.
        If Sk_MskDateValidate(MaskEdBox1,1) = False Then
            eventArgs.Cancel = True
            MaskEdBox1.Focus()
        End If
    End Sub
    Private Sub MaskEdBox2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox2.Enter
        On Error Resume Next
        MaskEdBox2.SelectAll()
        ' Clearing Check4 here re-arms Text5_Enter. That handler runs its group lookup only while
        ' Check4 is Unchecked and then sets it to Checked.
        Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
        MaskEdBox2.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub MaskEdBox2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        On Error Resume Next
        ' (Shift And 2) tests the Control bit worked out above, so this branch is Ctrl+A. With
        ' more than one grid row, RowCount is set to 1 and then to 0 before focus moves to dg.
        If KeyCode = Keys.A AndAlso (Shift And 2) > 0 Then
            If dg.RowCount > 1 Then
                dg.RowCount = 1
                dg.RowCount = 0
                dg.Focus()
            End If
        End If
        ' Escape goes to the accept button when the grid holds more than one row, and otherwise to
        ' the close button.
        If KeyCode = Keys.Escape Then
            If dg.RowCount > 1 Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If
        End If
        SK_ModGlobal.Keyb(eventArgs)
    End Sub
    Private Sub MaskEdBox2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox2.KeyPress
        ' KeyAscii is captured before KeyF runs. The character is then written back from this
        ' captured value, so any change KeyF makes to KeyChar is overwritten. Handled is set only
        ' when the captured code is 0.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error Resume Next
        If KeyAscii = 13 Then Sk_Fulldate(MaskEdBox2)
        SK_ModGlobal.KeyF(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub MaskEdBox2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox2.Leave
        MaskEdBox2.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub MaskEdBox2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox2.Validating
        If Sk_MskDateValidate(MaskEdBox2,1) = False Then
            eventArgs.Cancel = True
            MaskEdBox2.Focus()
        End If
    End Sub
    Private Sub MaskEdBox3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox3.Enter
        On Error Resume Next
        MaskEdBox3.SelectAll()
        MaskEdBox3.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub MaskEdBox3_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MaskEdBox3.KeyDown
        On Error Resume Next
        SK_ModGlobal.Keyb(eventArgs)
    End Sub
    Private Sub MaskEdBox3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox3.KeyPress
        ' Works the same way as MaskEdBox2_KeyPress, except that Enter gets no Sk_Fulldate call
        ' here.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error Resume Next
        SK_ModGlobal.KeyF(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub MaskEdBox3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox3.Leave
        MaskEdBox3.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub MaskEdBox3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MaskEdBox3.Validating
        On Error Resume Next
        Dim Cancel As Boolean
        ' Only a value that VB.IsDate rejects goes to Sk_ValidMSKDateMMYY. The local Cancel is
        ' never copied to eventArgs, so this handler never keeps focus in MaskEdBox3.
        If Not VB.IsDate(MaskEdBox3.Text) Then
            Call Sk_ValidMSKDateMMYY(MaskEdBox3)
        End If
        Cancel = False
    End Sub
    Private Sub MSHFlexGrid2_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid2.KeyPressEvent
        On Error Resume Next
    End Sub
    Private Sub MSHFlexGrid2_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.LeaveCell
        On Error Resume Next
        ' &H80000005 has the high bit set, which FromOle reads as system colour index 5, the
        ' window background. The cell being left therefore returns to the default window colour.
        MSHFlexGrid2.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
    End Sub
    Private Sub MSHFlexGrid2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.Leave
        On Error Resume Next
    End Sub
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        ' This runs on every change to Text1, whether typed or set in code by dgf2 or the
        ' previous-number helper. It checks the number, stores it through SK_SavemultiStrSno and
        ' then reloads the entry through SK_GetMfgStockSno, in that order.
        On Error Resume Next
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        SK_ModGlobal.SK_CheckMultiIntSno(Text1, Text4, "Sno", "Sdate", "MFgStock", ConMfg)
        SK_ModGlobal.SK_SavemultiStrSno(Text1, "Sno", "MFgStock", ConMfg)
        Sk_ModMfgStock.SK_GetMfgStockSno(Me)
        ConMfg.Close()
    End Sub
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        Dim CnLoginName As String = String.Empty
        ' The machine name is passed to the reservation check and shown in its message when the
        ' number cannot be used.
        CnLoginName = My.Computer.Name()
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the dgf2 pick list. It then moves focus: to accept when a product is
            ' entered, otherwise to close.
            dgf2.Visible = False
            ' Focus moves before the number is checked. Moving to Command2 fires Text1_Validating
            ' first with its own check. Command3 has CausesValidation off, so it does not.
            If Text5.Text.Trim <> "" Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If
            If SK_ModGlobal.Sk_MultiIntNoCreatable(Text1, "Sno", "Sdate", "MFgStock", ConMfg, CnLoginName) = False Then
                Call MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & CnLoginName & " ???", MsgBoxStyle.Information)
                Text1.Focus()
                ' The connection is closed here because Exit Sub skips the Close at the end of the
                ' handler.
                ConMfg.Close()
                Exit Sub
            End If
            ' Only after a successful save does the entry load, and only if Check2 is set; Check2
            ' is then cleared so later saves do not reload it. Focus then moves to Text8 to start
            ' a line.
            If SK_ModGlobal.SK_SavemultiIntSno(Text1, "Sno", "MFgStock", ConMfg) = True Then
                If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                    Sk_ModMfgStock.SK_GetMfgStockSno(Me)
                    Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If
                Text8.Focus()
            End If
        End If
        ConMfg.Close()
    End Sub
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next
        SK_ModGlobal.KeyF(eventArgs)
        ' Check2 is passed to SK_SerialNoValidate on every key press. The Escape and Validating
        ' paths read it and clear it after loading an entry.
        SK_ModGlobal.SK_SerialNoValidate(eventArgs, Check2)
        SK_ModGlobal.KeyValidate(eventArgs)
    End Sub
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim SqlStr As String
        Dim NewHead As String
        Dim NewSize As String
        Dim NewAlign As String
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Every released key goes to JK_PrevMultiIntSno along with the date in MaskEdBox1. If
        ' CDate fails on an incomplete mask, On Error Resume Next skips the whole call, and the F2
        ' check below still runs.
        JK_RModFunctions.JK_PrevMultiIntSno(KeyCode, Text1, "Sno", "Sdate", "MFgStock", ConMfg, CDate(MaskEdBox1.Text), "Sdate", 0)
        If eventArgs.KeyCode = Keys.F2 Then
            ' The three heading, width and alignment entries line up with the three selected
            ' columns: Sno, Sdate and noofitem.
            NewHead = "NO,DATE,ITEMS"
            NewSize = "1000,1500,1200"
            NewAlign = "1,1,7"
            SqlStr = "Select MfgStock.Sno, MfgStock.Sdate ,MfgStock.noofitem As noofitem from MfgStock order By MfgStock.Sdate,MfgStock.Sno"
            ' F2 opens a list of all existing entries sorted by date and then number. Text1 is
            ' passed both as the field to fill and as the follow-on control.
            Sk_ModSelection.Sk_MultiColSelectionWindow(Text1, SqlStr, ConMfg, Text1, NewHead, NewSize, NewAlign, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, SqlStr, 0, Nothing, "", "", 0, "", 0)
        End If
        ConMfg.Close()
    End Sub
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        Dim Cancel As Boolean
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        ' CnLoginName starts empty here, unlike in Text1_KeyDown, which fills it with the machine
        ' name. The message shows whatever the creatable check leaves in it.
        Dim CnLoginName As String = String.Empty
        If Sk_MultiIntNoCreatable(Text1, "Sno", "Sdate", "MFgStock", ConMfg, CnLoginName) = False Then
            Call MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & CnLoginName & " ???", MsgBoxStyle.Information)
            eventArgs.Cancel = True
        ElseIf SK_ModGlobal.SK_SavemultiIntSno(Text1, "Sno", "MFgStock", ConMfg) = False Then
            eventArgs.Cancel = True
        Else
            If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                Sk_ModMfgStock.SK_GetMfgStockSno(Me)
                Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If
        ' The local Cancel is never set, so this OR leaves eventArgs.Cancel as the branches above
        ' left it.
        eventArgs.Cancel = eventArgs.Cancel Or Cancel
        ConMfg.Close()
    End Sub
    Private Sub Text11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text11.TextChanged
        ' Amount is quantity times rate. Val reads leading digits only, so Text11 "12" and Text9
        ' "2.5" give 30, which is formatted as "30.00". Empty fields count as 0 and give "0.00".
        Text13.Text = Val(Text11.Text) * (Val(Text9.Text))
        ' The format keeps at least one integer digit and exactly two decimals. Option Strict Off
        ' allows the Double from the line above to be assigned to Text directly.
        Text13.Text = VB.Format(Val(Text13.Text), "########0.00")
    End Sub
    Private Sub Text11_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text11.Enter
        On Error Resume Next
        Text11.SelectAll()
        Text11.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text11_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text11.KeyDown
        On Error Resume Next
        SK_ModGlobal.Keyb(eventArgs)
    End Sub
    Private Sub Text11_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text11.KeyPress
        On Error Resume Next
        SK_ModGlobal.KeyF(eventArgs)
        SK_ModGlobal.KeyValidate(eventArgs)
    End Sub
    Private Sub Text11_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text11.Leave
        Text11.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub Text13_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text13.Enter
        On Error Resume Next
        Text13.SelectAll()
        Text13.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text13_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text13.KeyDown
        On Error Resume Next
        SK_ModGlobal.Keyb(eventArgs)
    End Sub
    Private Sub Text13_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text13.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        SK_ModGlobal.KeyF(eventArgs)
        ' Unlike Text9 and Text11, this handler uses KeyValidate's return value. A result of 0
        ' marks the key as handled, so it never reaches the box.
        KeyAscii = KeyValidate(eventArgs)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Text13_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text13.Leave
        Text13.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub Text2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.DoubleClick
        Dim SqlStr As String = String.Empty
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        ' A fresh selection form is assigned to the shared Sk_FrmSelection before each lookup.
        ' This handler has no On Error, so a failure to connect or query propagates.
        Sk_FrmSelection = New Sk_FrmSelectionJK
        SqlStr = "Select batchtablename As B From batchtable Order By batchtablename"
        ' Shows the protocol names from batchtable, aliased as B. The picked value goes into Text2
        ' and Text9 is passed as the follow-on control; SK_Strvalidate then checks the pick
        ' against batchtable and fills Text3 from Sno.
        Sk_Selectionwindow(Text2, SqlStr, "PROTOCOLS LIST", ConMfg, Text9, Nothing, Nothing)
        SK_ModGlobal.SK_Strvalidate(Text2, Text3, "Sno", "batchtablename", "batchtable", ConMfg, "")
        ConMfg.Close()
    End Sub
    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        On Error Resume Next
        Text2.SelectAll()
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        SK_ModGlobal.Keyb(eventArgs)
    End Sub
    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Dim SqlStr As String
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Lowercase a to z become uppercase by subtracting 32; for example, "b" (98) becomes "B"
        ' (66).
        If KeyAscii >= 97 And KeyAscii <= 122 Then KeyAscii = KeyAscii - 32
        ' An apostrophe (39) becomes 0, which sets Handled below, so a single quote never reaches
        ' the field.
        If KeyAscii = 39 Then KeyAscii = 0
        If KeyAscii = 13 Then
            ' VB's Or evaluates both sides, so SK_Strvalidate runs even when the field is blank. A
            ' blank or unknown protocol opens the list and is validated again afterwards.
            If Text2.Text.Trim = "" Or SK_ModGlobal.SK_Strvalidate(Text2, Text3, "Sno", "batchtablename", "batchtable", ConMfg, "") = False Then
                SqlStr = "Select batchtablename As B From batchtable Order By batchtablename"
                Sk_Selectionwindow(Text2, SqlStr, "PROTOCOLS LIST", ConMfg, Text9, Nothing, Nothing)
                SK_ModGlobal.SK_Strvalidate(Text2, Text3, "Sno", "batchtablename", "batchtable", ConMfg, "")
            Else
                SK_ModGlobal.KeyF(eventArgs)
            End If
        End If
        ConMfg.Close()
        ' Only the possibly uppercased or zeroed code is written back after the connection is
        ' closed. It changes what the text box receives.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        ' &HC0FFFF in BGR is blue C0, green FF and red FF, a pale yellow. The lookup fields Text2,
        ' Text5, Text7 and Text8 return to this colour instead of white.
        Text2.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub
    Private Sub Text2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text2.Validating
        On Error Resume Next
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        ' Starting from the incoming Cancel keeps any earlier cancellation and only ever adds one.
        Dim Cancel As Boolean = eventArgs.Cancel
        If SK_ModGlobal.SK_Strvalidate(Text2, Text3, "Sno", "batchtablename", "batchtable", ConMfg, "") = False Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
        ConMfg.Close()
    End Sub
    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged
        ' Clearing the product clears Text2, Text9 and Text7. The Text7 and Text9 change handlers
        ' then clear MaskEdBox3 and Text11 and reset Text13 to "0.00".
        If Text5.Text.Trim = "" Then
            Text2.Text = ""
            Text9.Text = ""
            Text7.Text = ""
        End If
    End Sub
    Private Sub Text5_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.DoubleClick
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        ' Every double-click gets a new SK_FrmMulticolSelection instance. The product query
        ' depends on Text8, and when it is neither IN nor OUT nothing is shown.
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim pgroup As Short
        Dim SqlStr As String = String.Empty
        Dim grpnamestr As String = ""
        Dim Sstr As String = String.Empty
        Dim pgroup2 As New ADODB.Recordset
        Dim rs As New ADODB.Recordset
        If Text8.Text = "IN" Then
            Sstr = "select Groupname from ProdGroupType "
            ' CursorType 3 is adOpenStatic and LockType -1 is adLockUnspecified. A static cursor
            ' is what makes RecordCount a real count rather than -1.
            rs.Open(Sstr, ConMfg, 3, -1)
            If rs.RecordCount > 0 Then
                pgroup = 1
                grpnamestr = ""
                ' For IN, the allowed product groups are those whose ProdGroupType.Type is R or P.
                ' This lookup runs only when the table has at least one row.
                Sstr = "select Groupname from ProdGroupType where Type in ('R','P')"
                pgroup2.Open(Sstr, ConMfg, 3, -1)
                If pgroup2.RecordCount > 0 Then
                    grpnamestr = ""
                    Do While Not pgroup2.EOF
                        If grpnamestr = "" Then
                            ' Builds a comma list of quoted group names with embedded quotes
                            ' doubled. Groups A and B'C, for example, give 'A' , 'B''C'.
                            grpnamestr = "'" & CStr("" & pgroup2.Fields(0).Value).Replace("'", "''") & "'"
                        Else
                            grpnamestr = grpnamestr & " , '" & CStr("" & pgroup2.Fields(0).Value).Replace("'", "''") & "'"
                        End If
                        pgroup2.MoveNext()
                    Loop
                End If
                pgroup2.Close()
            Else
                pgroup = 0
            End If
            rs.Close()
            Dim Ntitles2 As String = "Code, Product Name, PNo, Packing, Company, Product Group,Unit Name"
            Dim NSize2 As String = "1500, 3000, 1500, 1500, 3000, 3000,1500"
            Dim NAlign2 As String = "1,1,1,1,1,1,1"
            ' With no matching groups the list becomes NULL. IN ( NULL ) then matches no product,
            ' and the statement stays valid SQL.
            If grpnamestr = "" Then grpnamestr = "NULL"
            Sstr = "SELECT product.Pno1 AS Pno1, product.pname AS PRODUCT, product.Pno AS PNO, Str(Product.pack1) + ' X ' + Str(Product.Pack2) AS PACKING, party.pname AS COMPANY, product.groupname AS groupname,unit.unitname as UnitName FROM ((product LEFT JOIN party ON product.company = party.pcode)  LEFT JOIN unit ON product.unit = unit.unitno)  Where product.groupname In ( " & grpnamestr & " )  Order By product.pname"
            ' IN products are chosen through Jk_AdittionalItemSelectionWindow, which writes to
            ' Text5 with Text6 as the second field. The query left-joins party and unit so
            ' products missing either still appear.
            Jk_AdittionalItemSelectionWindow(Text5, Sstr, ConMfg, Text6, Ntitles2, NSize2, NAlign2, 1, 0, Nothing, "Product In Details", 0, 0, "", 0, Nothing, "", "", 0, "", 0, Nothing, 0)

        ElseIf Text8.Text = "OUT" Then
            Sstr = "select Groupname from ProdGroupType "
            rs.Open(Sstr, ConMfg, 3, -1)
            If rs.RecordCount > 0 Then
                pgroup = 1
                grpnamestr = ""
                ' For OUT, the allowed groups are those of type F. When ProdGroupType has no rows
                ' at all, the unfiltered query below is used instead.
                Sstr = "select Groupname from ProdGroupType where Type in ('F')"
                pgroup2.Open(Sstr, ConMfg, 3, -1)
                If pgroup2.RecordCount > 0 Then
                    grpnamestr = ""
                    Do While Not pgroup2.EOF
                        If grpnamestr = "" Then
                            grpnamestr = "'" & CStr("" & pgroup2.Fields(0).Value).Replace("'", "''") & "'"
                        Else
                            grpnamestr = grpnamestr & " , '" & CStr("" & pgroup2.Fields(0).Value).Replace("'", "''") & "'"
                        End If
                        pgroup2.MoveNext()
                    Loop
                End If
                pgroup2.Close()
                ' The extra LEFT JOIN to stock can repeat a product once per stock row. GROUP BY
                ' over every selected column folds those repeats back into one row per product.
                SqlStr = "SELECT product.Pno1 AS Pno1, product.pname AS PRODUCT, product.Pno AS PNO, Str(Product.pack1) + ' X ' + Str(Product.Pack2) AS PACKING, party.pname AS COMPANY, product.groupname AS groupname,unit.unitname as UnitName FROM (((product LEFT JOIN party ON product.company = party.pcode) LEFT JOIN unit ON product.unit = unit.unitno) LEFT JOIN stock ON product.Pno1 = stock.pno1) Where product.groupname In ( " & grpnamestr & " ) GROUP BY product.Pno1, product.pname, product.Pno, Product.pack1 ,Product.Pack2, party.pname, product.groupname,unit.unitname Order By product.pname"
            Else
                SqlStr = "SELECT product.Pno1 AS Pno1, product.pname AS PRODUCT, product.Pno AS PNO, Str(Product.pack1) + ' X ' + Str(Product.Pack2) AS PACKING, party.pname AS COMPANY, product.groupname AS groupname,unit.unitname as UnitName FROM (((product LEFT JOIN party ON product.company = party.pcode) LEFT JOIN unit ON product.unit = unit.unitno) LEFT JOIN stock ON product.Pno1 = stock.pno1) GROUP BY product.Pno1, product.pname, product.Pno, Product.pack1 ,Product.Pack2, party.pname, product.groupname,unit.unitname Order By product.pname"
            End If
            rs.Close()
            Dim Ntitles As String = "Code, Product Name, PNo, Packing, Company, Product Group,Unit Name"
            Dim NSize As String = "1500, 3000, 1500, 1500, 3000, 3000,1500"
            Dim NAlign As String = "1,1,1,1,1,1,1"
            ' OUT products go through Sk_MultiColSelectionWindow with Text5 as both the target and
            ' the follow-on control, unlike the IN branch.
            Sk_MultiColSelectionWindow(Text5, SqlStr, ConMfg, Text5, Ntitles, NSize, NAlign, 1, 0, Nothing, "Product T.Out Details", 0, 0, "", 0, Nothing, "", "", 0, "", 0)
        End If
        ConMfg.Close()
    End Sub
    Private Sub Text5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Enter
        Dim pgroup As Short
        Dim grpnamestr As String = ""
        Dim Sstr As String = String.Empty
        Dim pgroup2 As New ADODB.Recordset
        Dim rs As New ADODB.Recordset
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        Text5.SelectAll()
        ' The group lookup runs only while Check4 is Unchecked. Check4 is set Checked at the end,
        ' so re-entering Text5 skips the lookup until MaskEdBox2_Enter or dg_Enter clear it again.
        ' There is no error trap, so a connection failure is raised to the caller.
        If Check4.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            If Text8.Text = "IN" Then
                Sstr = "select Groupname from ProdGroupType "
                rs.Open(Sstr, ConMfg, 3, -1)
                If rs.RecordCount > 0 Then
                    pgroup = 1
                    grpnamestr = ""
                    Sstr = "select Groupname from ProdGroupType where Type in ('R','P')"
                    pgroup2.Open(Sstr, ConMfg, 3, -1)
                    If pgroup2.RecordCount > 0 Then
                        grpnamestr = ""
                        Do While Not pgroup2.EOF
                            If grpnamestr = "" Then
                                grpnamestr = "'" & pgroup2.Fields(0).Value & "'"
                            Else
                                grpnamestr = grpnamestr & " , '" & pgroup2.Fields(0).Value & "'"
                            End If
                            pgroup2.MoveNext()
                        Loop
                    End If
                    pgroup2.Close()
                Else
                    pgroup = 0
                End If
                rs.Close()
            ElseIf Text8.Text = "OUT" Then
                Sstr = "select Groupname from ProdGroupType "
                rs.Open(Sstr, ConMfg, 3, -1)
                If rs.RecordCount > 0 Then
                    pgroup = 1
                    grpnamestr = ""
                    Sstr = "select Groupname from ProdGroupType where Type in ('F')"
                    pgroup2.Open(Sstr, ConMfg, 3, -1)
                    If pgroup2.RecordCount > 0 Then
                        grpnamestr = ""
                        Do While Not pgroup2.EOF
                            If grpnamestr = "" Then
                                grpnamestr = "'" & pgroup2.Fields(0).Value & "'"
                            Else
                                grpnamestr = grpnamestr & " , '" & pgroup2.Fields(0).Value & "'"
                            End If
                            pgroup2.MoveNext()
                        Loop
                    End If
                    pgroup2.Close()
                Else
                    pgroup = 0
                End If
                rs.Close()
            End If
        End If
        ConMfg.Close()
        Check4.CheckState = System.Windows.Forms.CheckState.Checked
        Text5.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text5_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
        ' eventArgs.Control is held in an Object and tested late-bound under Option Strict Off, so
        ' the If sees True only while Ctrl is down.
        Dim ShiftDown As Object = eventArgs.Control
        If (eventArgs.KeyCode = Keys.A) And (ShiftDown) Then
            If ShiftDown Then
                ' Ctrl+A with more than one row shrinks the grid to a single row and focuses it.
                ' Unlike MaskEdBox2, this handler does not go on to zero the rows.
                If dg.RowCount > 1 Then
                    dg.RowCount = 1
                    dg.Focus()
                End If
            End If
        End If
        If eventArgs.KeyCode = Keys.Escape Then
            If dg.RowCount > 1 Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If
        End If
        ' F9 jumps straight to the grid. Keyb still gets the key afterwards.
        If eventArgs.KeyCode = Keys.F9 Then dg.Focus()
        SK_ModGlobal.Keyb(eventArgs)
    End Sub
    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        Dim Sstr As String = String.Empty
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim pgroup As Integer
        Dim grpnamestr As String = ""
        ' A new selection form and a new open connection are created on every key press in Text5,
        ' not only on Enter.
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim SqlStr As String = String.Empty
        Dim pgroup2 As New ADODB.Recordset
        Dim rs As New ADODB.Recordset
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        If KeyAscii >= 97 And KeyAscii <= 122 Then KeyAscii = KeyAscii - 32
        If KeyAscii = 39 Then KeyAscii = 0
        If KeyAscii = Keys.Enter Then
            ' The key is Enter here. A blank product, or a code that SK_Strvalidate cannot find in
            ' Product by Pno1 and pname, opens the same IN or OUT list as a double-click. A valid
            ' code just moves on through KeyF.
            If LTrim(RTrim(Text5.Text)) = "" Or SK_ModGlobal.SK_Strvalidate(Text5, Text6, "Pno1", "pname", "Product", ConMfg, "PNo") = False Then
                If Text8.Text = "IN" Then
                    Sstr = "select Groupname from ProdGroupType "
                    rs.Open(Sstr, ConMfg, 3, -1)
                    If rs.RecordCount > 0 Then
                        pgroup = 1
                        grpnamestr = ""
                        Sstr = "select Groupname from ProdGroupType where Type in ('R','P')"
                        pgroup2.Open(Sstr, ConMfg, 3, -1)
                        If pgroup2.RecordCount > 0 Then
                            grpnamestr = ""
                            Do While Not pgroup2.EOF
                                If grpnamestr = "" Then
                                    grpnamestr = "'" & CStr("" & pgroup2.Fields(0).Value).Replace("'", "''") & "'"
                                Else
                                    grpnamestr = grpnamestr & " , '" & CStr("" & pgroup2.Fields(0).Value).Replace("'", "''") & "'"
                                End If
                                pgroup2.MoveNext()
                            Loop
                        End If
                        pgroup2.Close()
                    Else
                        pgroup = 0
                    End If
                    rs.Close()
                    Dim Ntitles As String = "Code, Product Name, PNo, Packing, Company, Product Group,Unit Name"
                    Dim NSize As String = "1500, 3000, 1500, 1500, 3000, 3000,1500"
                    Dim NAlign As String = "1,1,1,1,1,1,1"
                    If grpnamestr = "" Then grpnamestr = "NULL"
                    Sstr = "SELECT product.Pno1 AS Pno1, product.pname AS PRODUCT, product.Pno AS PNO, Str(Product.pack1) + ' X ' + Str(Product.Pack2) AS PACKING, party.pname AS COMPANY, product.groupname AS groupname,unit.unitname as UnitName FROM ((product LEFT JOIN party ON product.company = party.pcode)  LEFT JOIN unit ON product.unit = unit.unitno)  Where product.groupname In ( " & grpnamestr & " )  Order By product.pname"
                    Jk_AdittionalItemSelectionWindow(Text5, Sstr, ConMfg, Text6, Ntitles, NSize, NAlign, 1, 0, Nothing, "Product In Details", 0, 0, "", 0, Nothing, "", "", 0, "", 0, Nothing, 0)
                    ' After an IN pick, focus goes to MaskEdBox2. KeyChar still holds the original
                    ' Enter, so this test is always true inside this branch.
                    If Asc(eventArgs.KeyChar) = Keys.Enter Then MaskEdBox2.Focus()
                ElseIf Text8.Text = "OUT" Then
                    Sstr = "select Groupname from ProdGroupType "
                    rs.Open(Sstr, ConMfg, 3, -1)
                    If rs.RecordCount > 0 Then
                        pgroup = 1
                        grpnamestr = ""
                        Sstr = "select Groupname from ProdGroupType where Type in ('F')"
                        pgroup2.Open(Sstr, ConMfg, 3, -1)
                        If pgroup2.RecordCount > 0 Then
                            grpnamestr = ""
                            Do While Not pgroup2.EOF
                                If grpnamestr = "" Then
                                    grpnamestr = "'" & CStr("" & pgroup2.Fields(0).Value).Replace("'", "''") & "'"
                                Else
                                    grpnamestr = grpnamestr & " , '" & CStr("" & pgroup2.Fields(0).Value).Replace("'", "''") & "'"
                                End If
                                pgroup2.MoveNext()
                            Loop
                        End If
                        pgroup2.Close()
                        SqlStr = "SELECT product.Pno1 AS Pno1, product.pname AS PRODUCT, product.Pno AS PNO, Str(Product.pack1) + ' X ' + Str(Product.Pack2) AS PACKING, party.pname AS COMPANY, product.groupname AS groupname,unit.unitname as UnitName FROM (((product LEFT JOIN party ON product.company = party.pcode) LEFT JOIN unit ON product.unit = unit.unitno) LEFT JOIN stock ON product.Pno1 = stock.pno1) Where product.groupname In ( " & grpnamestr & " ) GROUP BY product.Pno1, product.pname, product.Pno, Product.pack1 ,Product.Pack2, party.pname, product.groupname,unit.unitname Order By product.pname"
                    Else
                        SqlStr = "SELECT product.Pno1 AS Pno1, product.pname AS PRODUCT, product.Pno AS PNO, Str(Product.pack1) + ' X ' + Str(Product.Pack2) AS PACKING, party.pname AS COMPANY, product.groupname AS groupname,unit.unitname as UnitName FROM (((product LEFT JOIN party ON product.company = party.pcode) LEFT JOIN unit ON product.unit = unit.unitno) LEFT JOIN stock ON product.Pno1 = stock.pno1) GROUP BY product.Pno1, product.pname, product.Pno, Product.pack1 ,Product.Pack2, party.pname, product.groupname,unit.unitname Order By product.pname"
                    End If
                    rs.Close()
                    Dim Ntitles As String = "Code, Product Name, PNo, Packing, Company, Product Group,Unit Name"
                    Dim NSize As String = "1500, 3000, 1500, 1500, 3000, 3000,1500"
                    Dim NAlign As String = "1,1,1,1,1,1,1"
                    Sk_MultiColSelectionWindow(Text5, SqlStr, ConMfg, Text5, Ntitles, NSize, NAlign, 1, 0, Nothing, "Product T.Out Details", 0, 0, "", 0, Nothing, "", "", 0, "", 0)
                    ' OUT picks move focus to MaskEdBox2 as well.
                    If Asc(eventArgs.KeyChar) = Keys.Enter Then MaskEdBox2.Focus()
                End If
            Else
                SK_ModGlobal.KeyF(eventArgs)
            End If
        End If
        ConMfg.Close()
        ' Applies the uppercasing and apostrophe rejection from above once the connection is
        ' closed.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub Text5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Leave
        Text5.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub
    Private Sub Text5_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text5.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        ' The product must exist in Product, looked up by Pno1 and pname with Text6 filled.
        ' Otherwise focus stays in Text5, with any earlier cancel kept.
        If SK_ModGlobal.SK_Strvalidate(Text5, Text6, "Pno1", "pname", "Product", ConMfg, "PNo") = False Then
            Cancel = True
        End If
        ConMfg.Close()
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub Text7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.TextChanged
        If Text7.Text.Trim = "" Then
            ' Clearing the batch blanks the expiry mask by writing its empty pattern, two spaces,
            ' a slash and four spaces, and empties Text11, which in turn resets the amount.
            MaskEdBox3.Text = "  /    "
            Text11.Text = ""
        End If
    End Sub
    Private Sub Text7_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.DoubleClick
        On Error Resume Next
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim SqlStr As String = String.Empty
        Dim NewHead As String
        NewHead = "BATCH NO,CURR QTY, M.R.P,EXP DATE,SALE RATE,PUR RATE,NET RATE,TAXPER,PACK1,PACK2,QTY"
        ' Only the first four columns have a width and alignment given here. The heading list
        ' names eleven.
        Dim NewSize As String = "1500,1000,1000,2000"
        Dim NewAlign As String = "1,7,7,1"
        Dim ConMfg As New Connection
        ConMfg.Open(PmsConMfg)
        Dim CNstrResults As String = ""
        ' Lists the stock batches of the product in Text6, with its quotes doubled, ordered by
        ' expiry date. Formatted columns come first, and the raw pack and quantity values follow.
        SqlStr = "Select Stock.Batchno ,Format(Stock.Quantity,'########0.00##'),Format(Stock.mrp,'########0.00'),Format(Stock.Expdate,'mm/yyyy'),Format(Stock.salerate,'########0.00'),Format(Stock.purchaserate,'########0.00'),Format(Stock.netrate,'########0.00'),Product.SALETAX As Taxper,Product.Pack1 As Pack1,Product.Pack2 As Pack2,Stock.Quantity As Qty From Product INNER JOIN Stock On Product.Pno1 = Stock.Pno1 Where Val(Stock.Pno1) = '" & Text6.Text.Replace("'", "''") & "' Order By Expdate"
        jk_AdittionalItemSelectionWindow1(Text7, SqlStr, ConMfg, Text9, NewHead, NewSize, NewAlign, 0, 0, Nothing, "PRODUCT BATCH DETAIL", 1, 1, "", 0, Nothing, "", "", 0, "", 0, SqlStr, "", 0, "3,4", CNstrResults)
        ConMfg.Close()
        ' The result comes back pipe-separated. "05/2026|12.00", for example, sets MaskEdBox3 to
        ' "05/2026" and Text11 to "12.00". A first part without a slash goes to Text11 and is then
        ' overwritten by the second part.
        If CNstrResults.Length > 0 Then
            Dim strResArr() As String = CNstrResults.Split("|")
            Dim Texdate As String = strResArr(0)
            If Texdate.Contains("/") Then
                MaskEdBox3.Text = strResArr(0)
            Else
                Text11.Text = strResArr(0)
            End If
            ' If the result has no "|", strResArr(1) does not exist, and On Error Resume Next
            ' skips this line. Text11 then keeps whatever the branch above set.
            Text11.Text = strResArr(1)
        End If
    End Sub
    Private Sub Text7_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.Enter
        On Error Resume Next
        Text7.SelectAll()
        Text7.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text7_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text7.KeyDown
        On Error Resume Next
        SK_ModGlobal.Keyb(eventArgs)
    End Sub
    Private Sub Text7_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text7.KeyPress
        On Error Resume Next
        Dim SqlStr As String = String.Empty
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
            ' Lowercase letters are replaced with their uppercase form before the Enter check.
            ' Other characters pass through unchanged.
            eventArgs.KeyChar = UCase(eventArgs.KeyChar)
        End If
        If Asc(eventArgs.KeyChar) = Keys.Enter Then
            ' Enter on an empty batch opens the same batch list as a double-click. Enter on a
            ' filled batch goes to KeyF instead, so a typed batch is not looked up.
            If Text7.Text.Trim = "" Then
                SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
                Dim NewHead As String
                NewHead = "BATCH NO,CURR QTY, M.R.P,EXP DATE,SALE RATE,PUR RATE,NET RATE,TAXPER,PACK1,PACK2,QTY"
                Dim NewSize As String = "1500,1000,1000,2000"
                Dim NewAlign As String = "1,7,7,1"
                Dim CNstrResults As String = ""
                Dim ConMfg As New Connection
                ConMfg.Open(PmsConMfg)
                SqlStr = "Select Stock.Batchno ,Format(Stock.Quantity,'########0.00##'),Format(Stock.mrp,'########0.00'),Format(Stock.Expdate,'MM/yyyy'),Format(Stock.salerate,'########0.00'),Format(Stock.purchaserate,'########0.00'),Format(Stock.netrate,'########0.00'),Product.SALETAX As Taxper,Product.Pack1 As Pack1,Product.Pack2 As Pack2,Stock.Quantity As Qty From Product INNER JOIN Stock On Product.Pno1 = Stock.Pno1 Where Val(Stock.Pno1) = '" & Text6.Text.Replace("'", "''") & "' Order By Expdate"
                jk_AdittionalItemSelectionWindow1(Text7, SqlStr, ConMfg, Text9, NewHead, NewSize, NewAlign, 0, 0, Nothing, "PRODUCT BATCH DETAIL", 1, 1, "", 0, Nothing, "", "", 0, "", 0, SqlStr, "", 0, "3,4", CNstrResults)
                ConMfg.Close()
                ' Focus moves to the add-line button before the chosen batch's date and quantity
                ' are written back below.
                If Asc(eventArgs.KeyChar) = Keys.Enter Then Command4.Focus()
                If CNstrResults.Length > 0 Then
                    Dim strResArr() As String = CNstrResults.Split("|")
                    Dim Texdate As String = strResArr(0)
                    If Texdate.Contains("/") Then
                        MaskEdBox3.Text = strResArr(0)
                    Else
                        Text11.Text = strResArr(0)
                    End If
                    Text11.Text = strResArr(1)
                End If
            Else
                SK_ModGlobal.KeyF(eventArgs)
            End If
        End If
    End Sub
    Private Sub Text7_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.Leave
        Text7.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub
    Private Sub Text8_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.DoubleClick
        Dim SqlStr As String = "IN,OUT"
        ' The IN/OUT choice comes from a fixed comma list rather than a query. Text5 is passed as
        ' the follow-on control.
        Sk_SelectionwindowTx(Text8, SqlStr, "IN/OUT SELECTION", Text5)
    End Sub
    Private Sub Text8_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.Enter
        On Error Resume Next
        Text8.SelectAll()
        Text8.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text8_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text8.KeyDown
        ' Here Keyb sees the key before the Ctrl+A and Escape checks, whereas Text5_KeyDown calls
        ' it last.
        SK_ModGlobal.Keyb(eventArgs)
        Dim ShiftDown As Object = eventArgs.Control
        If eventArgs.KeyCode = Keys.A Then
            If ShiftDown Then
                If dg.RowCount > 1 Then
                    dg.RowCount = 1
                    dg.Focus()
                End If
            End If
        End If
        If eventArgs.KeyCode = Keys.Escape Then
            If dg.RowCount > 1 Then
                Command2.Focus()
            Else
                Command3.Focus()
            End If
        End If
    End Sub
    Private Sub Text8_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text8.KeyPress
        Dim SqlStr As String
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = UCase(e.KeyChar)
        End If
        If Asc(e.KeyChar) = Keys.Enter Then
            ' A blank or rejected direction opens the fixed IN/OUT list. A valid one moves on
            ' through KeyF.
            If LTrim(RTrim(Text8.Text)) = "" Or Sk_InOutValidate(Text8) = False Then
                SqlStr = "IN, OUT"
                Sk_SelectionwindowTx(Text8, SqlStr, "IN/OUT SELECTION", Text5)
            Else
                SK_ModGlobal.KeyF(e)
            End If
        End If
    End Sub
    Private Sub Text8_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.Leave
        Text8.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub
    Private Sub Text8_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text8.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Focus cannot leave Text8 until Sk_InOutValidate accepts it. Because of Option Compare
        ' Text, the IN and OUT checks elsewhere on the form ignore case.
        If Not (Sk_InOutValidate(Text8)) Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub Text9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.TextChanged
        On Error Resume Next
        ' Same calculation as Text11_TextChanged, so changing either factor refreshes the amount.
        Text13.Text = Val(Text11.Text) * (Val(Text9.Text))
        Text13.Text = VB.Format(Val(Text13.Text), "########0.00")
    End Sub
    Private Sub Text9_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.Enter
        On Error Resume Next
        Text9.SelectAll()
        Text9.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub Text9_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text9.KeyDown
        On Error Resume Next
        SK_ModGlobal.Keyb(eventArgs)
    End Sub
    Private Sub Text9_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text9.KeyPress
        On Error Resume Next
        SK_ModGlobal.KeyF(eventArgs)
        SK_ModGlobal.KeyValidate(eventArgs)
    End Sub
    Private Sub Text9_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.Leave
        Text9.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub MaskEdBox3_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MaskEdBox3.MaskInputRejected
    End Sub
    Private Sub MaskEdBox1_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MaskEdBox1.MaskInputRejected
    End Sub
    Private Sub dg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick
    End Sub
    Private Sub dg_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg.Enter
        On Error Resume Next
        ' Entering the grid re-arms the Text5_Enter group lookup, just as MaskEdBox2_Enter does.
        Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub
    Private Sub dg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        On Error Resume Next
        Dim ShiftDown As Object = e.Control
        If e.KeyCode = Keys.A Then
            ' Ctrl+A from the grid returns to Text8 to start a new line. Escape goes to the accept
            ' button.
            If ShiftDown Then
                Text8.Focus()
            End If
        End If
        If e.KeyCode = Keys.Escape Then
            Command2.Focus()
        End If
    End Sub
    Private Sub dg_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg.DoubleClick
        ' Double-clicking a row, or pressing Enter in dg_KeyPress, removes the selected line
        ' through the module.
        Call Sk_RemoveMfgStockdetailGridItem(Me)
    End Sub
    Private Sub dg_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dg.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = Keys.Enter Then
            Call Sk_RemoveMfgStockdetailGridItem(Me)
        End If
    End Sub
    Private Sub Text8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text8.TextChanged
    End Sub
    Private Sub Text5_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Text5.GiveFeedback
    End Sub
    Private Sub Text8_DragLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text8.DragLeave
    End Sub
    Private Sub Text2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.TextChanged
    End Sub
    Private Sub Text5_ImeModeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text5.ImeModeChanged
    End Sub
    Private Sub dgf2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgf2.CellContentClick
    End Sub
    Private Sub dgf2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgf2.KeyDown
        On Error Resume Next
        Dim KeyCode As Short = e.KeyCode
        If e.KeyCode = 27 Then
            ' With no current row the Index read fails and is skipped, so CurRow stays 0 and the
            ' first row's value is used. Writing Text1 fires Text1_TextChanged, which loads that
            ' entry.
            Dim CurRow As Integer = dgf2.CurrentRow.Index
            Text1.Text = dgf2.Item(0, CurRow).Value
            dgf2.Visible = False
        End If
        ' Enter behaves like Escape here: both take the first column of the current row and hide
        ' the list.
        If e.KeyCode = Keys.Enter Then
            Dim CurRow As Integer = dgf2.CurrentRow.Index
            Text1.Text = dgf2.Item(0, CurRow).Value
            dgf2.Visible = False
        End If
    End Sub
    Private Sub dgf2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgf2.DoubleClick
        On Error Resume Next
        ' A double-click also sends focus back to Text1, which the key paths do not.
        Dim CurRow As Integer = dgf2.CurrentRow.Index
        Text1.Text = dgf2.Item(0, CurRow).Value
        dgf2.Visible = False
        Text1.Focus()
    End Sub
    Private Sub Text7_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Text7.MouseClick
    End Sub
End Class
