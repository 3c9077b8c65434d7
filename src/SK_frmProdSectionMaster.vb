' A Windows Forms entry screen for production sections: Text1 holds the serial number, Text2 the
' name, and the shared SK_/JK_ helpers work them against the ProdSection table. Every handler that
' touches the database opens its own ADODB connection from PmsConMfg and closes it before it
' returns. On load, Text1 is filled from SK_NewMultiIntSNo, and every later change to Text1
' re-checks and saves that number through the helpers. Escape or leaving Text1 confirms the
' number, Command2 accepts, Command1 deletes after a prompt, Command3 closes, and the hidden grid
' dg copies a picked row back into the text boxes. _forceClosing is shared between ForceCloseForm
' and Text1_Validating so that closing skips the number checks.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Partial Friend Class SK_frmProdSectionmaster
    Inherits System.Windows.Forms.Form

#Region " ProdSectionmaster Form"
    Private AllowResize As Boolean = True
    Private Sub Combo1_GotFocus()
        On Error Resume Next
        Combo1_GotFocus()
    End Sub
    Private Sub Combo1_KeyPress(ByRef KeyAscii As Short)
        On Error Resume Next
    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        Dim res As String
        ' MsgBox returns MsgBoxResult.Yes (6) for Yes; res holds it as the string "6", and the
        ' comparison turns it back into a number, so only Yes reaches the delete.
        res = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If res = 6 Then
            SK_DeleteProdSectionno(Me)
        End If
    End Sub
    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        On Error Resume Next
        Command1.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        On Error Resume Next
        ' OLE colours are stored as &HBBGGRR, so &HFF00 sets only the green byte; leaving a button
        ' restores that green after the red focus colour.
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        SK_AcceptProdSectionno(Me)
    End Sub
    Private Sub Command1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        On Error Resume Next
        ' Escape on any of the three buttons sends focus back to the serial number box.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command2.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command3_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command3.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Text1.Focus()
        End If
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
        Dim res As MsgBoxResult
        res = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, " Production Section")
        If res = MsgBoxResult.Yes Then
            ForceCloseForm()
        End If
    End Sub
    ''' <summary>
    ''' Set only by ForceCloseForm; Text1_Validating tests it first, so once closing starts the
    ''' reservation checks cannot cancel validation and keep the form open.
    ''' </summary>
    Private _forceClosing As Boolean = False
    Private Sub ForceCloseForm()
        _forceClosing = True
        ' Validation is switched off before Hide, because hiding moves focus, and a failing
        ' Text1_Validating could otherwise cancel it and show the reservation message while the
        ' form is closing.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Command3.CausesValidation = False
        Me.Hide()
        Me.Dispose()
    End Sub
    Private Sub Command3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Enter
        On Error Resume Next
        Command3.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub Command3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Leave
        On Error Resume Next
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub
    Private Sub SK_frmProdSectionmaster_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        On Error Resume Next
        ' KeyAscii is read before RejectValidate runs, so the next assignment puts the original
        ' character back into KeyChar; Handled is forced only when that original character is
        ' Chr(0).
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RejectValidate(eventArgs, Check1)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub SK_frmProdSectionmaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' This handler has no error trap, so a failure to open the connection surfaces as an
        ' exception during load.
        Dim tmpcon As New ADODB.Connection
        tmpcon.Open(PmsConMfg)
        ' Setting Text1.Text here already raises Text1_TextChanged, which checks, saves and loads
        ' the previous entry for this number before the rest of Load runs.
        Text1.Text = CStr(SK_NewMultiIntSNo("ProdSno", "ProdSection", tmpcon, "", ""))
        ' Text1 is kept out of the tab order until Text2 is first entered (see Text2_Enter).
        Text1.TabStop = False
        Command3.CausesValidation = False
        tmpcon.Close()
        dg.Visible = False
    End Sub
    Private Sub SK_frmProdSectionmaster_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim tmpcon As New ADODB.Connection
        tmpcon.Open(PmsConMfg)
        ' The same check as Text1_TextChanged runs once more on close, on a fresh connection and
        ' without an error trap.
        SK_CheckMultiIntSno(Text1, Text5, "Prodsno", "ProdSname", "ProdSection", tmpcon)
        tmpcon.Close()
    End Sub
    Private Sub Frame2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Frame2.MouseMove
        On Error Resume Next
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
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
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        ' This runs on every edit of Text1, including each typed digit and the assignments in Load
        ' and rKEditRecordGrid, so each change costs a new connection, a check, a save and a
        ' reload.
        On Error Resume Next
        Dim tmpcon As New ADODB.Connection
        tmpcon.Open(PmsConMfg)
        SK_CheckMultiIntSno(Text1, Text5, "Prodsno", "ProdSname", "ProdSection", tmpcon)
        SK_SavemultiIntSno(Text1, "Prodsno", "ProdSection", tmpcon)

        SK_GetPrevProdSectionno(Me)
        tmpcon.Close()
    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub


    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim lno As String
        Dim tmpcon As New ADODB.Connection
        tmpcon.Open(PmsConMfg)
        ' In Text1, Escape acts as the confirm key. The connection is opened for every key, but it
        ' is used only here, and Cleanup closes it on every path.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then

            ' When the number cannot be created, lno is put into the message, focus stays in Text1
            ' and nothing is saved.
            If Sk_MultiIntNoCreatable(Text1, "Prodsno", "ProdSname", "ProdSection", tmpcon, lno) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & lno & " ???", MsgBoxStyle.Information)
                Text1.Focus()
                dg.Visible = False
                GoTo Cleanup
            End If
            If SK_SavemultiIntSno(Text1, "Prodsno", "ProdSection", tmpcon) Then
                ' With Check2 ticked, a successful save loads the previous record once and then
                ' clears the tick, so the next save does not reload it.
                If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                    SK_GetPrevProdSectionno(Me)
                    Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ' Focus goes to Accept when a name is present, otherwise to Close.
                If Text2.Text.Trim() <> "" Then
                    Command2.Focus()
                Else
                    Command3.Focus()
                End If
            End If

            dg.Visible = False
        End If
Cleanup:
        tmpcon.Close()
    End Sub
    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        On Error Resume Next

        ' All three filters act on the same KeyPressEventArgs in turn, so a later one sees
        ' whatever the earlier ones changed in KeyChar or Handled.
        KeyF(e)
        SK_SerialNoValidate(e, kdepartchk)
        KeyValidate(e)
    End Sub

    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim tmpcon As New ADODB.Connection
        tmpcon.Open(PmsConMfg)
        ' Every key released in Text1 is passed to JK_PrevMultiIntSno; only F2 also opens the
        ' selection window.
        JK_PrevMultiIntSno(e.KeyCode, Text1, "Prodsno", "ProdSname", "ProdSection", tmpcon, Date.MinValue, "", 0)
        Dim sSql, FldName, fldlength, fldAlign As String

        If e.KeyCode = System.Windows.Forms.Keys.F2 Then
            FldName = "NO,PRODUCTION NAME"
            fldlength = "1000,2000"
            fldAlign = "1,1"
            ' F2 lists every ProdSection row in two columns, 1000 and 2000 wide, both with
            ' alignment code 1, and Text1 is passed as the target control.
            sSql = "Select * from [ProdSection]"

            Sk_MultiColSelectionWindow(Text1, sSql, tmpcon, Text1, FldName, fldlength, fldAlign, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, sSql, 0, Nothing, "", "", 0, "", 0)
        End If
        tmpcon.Close()
    End Sub

    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
        Text1.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub Text1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next

        If _forceClosing Then
            eventArgs.Cancel = False
            Exit Sub
        End If

        ' Cancel is worked on locally and written back at Cleanup, so each exit path sets
        ' eventArgs.Cancel exactly once and then closes the connection.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim tmpcon As New ADODB.Connection
        tmpcon.Open(PmsConMfg)
        Dim lno As String
        If Sk_MultiIntNoCreatable(Text1, "Prodsno", "ProdSname", "ProdSection", tmpcon, lno) = False Then

            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & lno & " ???", MsgBoxStyle.Information)
            Cancel = True
            GoTo Cleanup
        End If
        ' A failed save also cancels, which holds focus in Text1 until a usable number is entered.
        If SK_SavemultiIntSno(Text1, "Prodsno", "ProdSection", tmpcon) Then
            If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
                SK_GetPrevProdSectionno(Me)
                Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        Else
            Cancel = True
            GoTo Cleanup
        End If
Cleanup:
        eventArgs.Cancel = Cancel
        tmpcon.Close()
    End Sub

    Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
        On Error Resume Next
        Text2.SelectAll()
        ' This is the point where Text1 rejoins the tab order, after Load removed it.
        If Text1.TabStop = False Then Text1.TabStop = True
        Text2.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub

    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Lower-case a–z (97–122) becomes upper case, e.g. "b" (98) becomes "B" (66). KeyF still
        ' receives e with the original KeyChar, because the upper-cased value is written back only
        ' afterwards.
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = CShort(Asc(UCase(Chr(KeyAscii))))
        End If
        KeyF(e)
        ' KeyValidateSpecialChar returns the character to keep; a result of 0 makes the key
        ' Handled, so it is dropped.
        KeyAscii = CShort(KeyValidateSpecialChar(KeyAscii))
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Text2.BackColor = System.Drawing.Color.White
    End Sub
    Private Sub Text5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Enter
        On Error Resume Next
        Text5.SelectAll()
    End Sub
    Private Sub Text5_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text5.KeyDown
        On Error Resume Next
        Keyb(e)
    End Sub

    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Same upper-casing as Text2, but without the special-character filter; Text5 is the box
        ' passed to SK_CheckMultiIntSno with the ProdSname column.
        If KeyAscii >= 97 And KeyAscii <= 122 Then
            KeyAscii = CShort(Asc(UCase(Chr(KeyAscii))))
        End If
        KeyF(e)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
#End Region
#Region "ResizeCode"

    Sub rKEditRecordGrid()

        On Error Resume Next

        ' Reads the selected grid row, where column 0 is the number and column 1 the name. A row
        ' whose first cell Val reads as 0 is ignored, e.g. "0" or text that does not start with a
        ' digit; "12abc" is taken as 12.
        Dim i As Integer = 0
        i = dg.CurrentRow.Index
        If Val(dg.Item(0, i).Value) = 0 Then
            Exit Sub
        End If

        If Not IsDBNull(dg.Item(0, i).Value) Then
            ' Assigning Text1 raises Text1_TextChanged (check, save, reload previous). Text2 is
            ' assigned after that, so the grid's name is what Text2 holds when this method
            ' returns.
            Text1.Text = Val(dg.Item(0, i).Value)
        End If

        If Not IsDBNull(dg.Item(1, i).Value) Then
            Text2.Text = dg.Item(1, i).Value
        End If

        Text1.Focus()
        i = 0

    End Sub

    Private Sub dg_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick
    End Sub
    Private Sub dg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dg.MouseDoubleClick
        ' Double-click and Enter in the grid both copy the current row into the form and then hide
        ' the grid.
        rKEditRecordGrid()
        dg.Visible = False

    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        ' Escape closes the grid without copying anything and returns focus to the number box.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            dg.Visible = False
            Text1.Focus()
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            rKEditRecordGrid()
            dg.Visible = False
        End If
    End Sub
#End Region
    Private Sub SK_frmProdSectionmaster_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Runs a forced garbage collection as the form closes, after the ADODB connections opened
        ' by its handlers have been closed.
        GC.Collect()
    End Sub
    '------------------------END OF CODE--------------------------------------
End Class
