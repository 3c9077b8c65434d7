' Event handlers for the bank-copy entry form. They give each field its keyboard behaviour:
' lowercase letters are raised to capitals, Down arrow acts as Tab, and keys are passed to Keyb
' and KeyF. They also set the focus colours. txtNo drives the form: every change clears it and
' reloads through AS_BankCopy_CallData, and validation reserves the number. Bank, party, invoice
' and type lookups open selection windows over the party, sale and transferout tables, while the
' grid msItem and the buttons hand the form to AS_BankCopy_* routines. Option Compare Text makes
' string = comparisons in this file ignore case.
Option Compare Text
Imports ADODB
Partial Public Class as_frmbankcopy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Down arrow here is turned into Tab before Keyb gets the event, the same order the shared
    ''' header handler below uses.
    ''' </summary>
    Private Sub txtInvPartyName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvPartyName.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Down Then
            ' Chr(Keys.Tab) is the tab character (code 9), so SendKeys queues a Tab press and
            ' focus moves to the next control in tab order, making Down arrow behave like Tab.
            SendKeys.Send(Chr(Keys.Tab))
        End If
        Keyb(e)

    End Sub
    Private Sub txtInvPartyName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvPartyName.KeyPress
        On Error Resume Next
        ' Codes 97 to 122 are the lowercase letters a to z, so 'q' (113) becomes 'Q' (81) before
        ' anything else sees the key; digits and punctuation pass unchanged.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = UCase(e.KeyChar)
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Only Enter (13) is passed to KeyF from this box; every other key is left to the text box
        ' as typed.
        Select Case KeyAscii
            Case 13 : KeyF(e)
        End Select
        KeyAscii = 0
    End Sub
    Private Sub txtInvPartyName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvPartyName.LostFocus
        On Error Resume Next
        txtInvPartyName.BackColor = Color.White
    End Sub
    Private Sub txtInvLRNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvLRNo.GotFocus
        On Error Resume Next
        txtInvLRNo.SelectAll()
        txtInvLRNo.BackColor = Color.Lime
    End Sub
    ''' <summary>
    ''' One handler serves all the header text boxes in this list: Down arrow is sent on as Tab,
    ''' then Keyb receives the event.
    ''' </summary>
    Private Sub txtInvLRNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvLRNo.KeyDown,
        txtBankName.KeyDown, txtPartyName.KeyDown, txtAdd1.KeyDown, txtAdd2.KeyDown, txtAdd3.KeyDown, txtPartyBank.KeyDown, txtTransport.KeyDown,
        txtLRNo.KeyDown, txtLRDate.KeyDown, txtDate.KeyDown, txtInvNo.KeyDown, txtInvDate.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
        Keyb(e)

    End Sub
    ''' <summary>
    ''' Shared by the same boxes as the KeyDown handler above. Letters are raised to capitals, and
    ''' then every key, not just Enter, is passed to KeyF.
    ''' </summary>
    Private Sub txtInvLRNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvLRNo.KeyPress,
        txtBankName.KeyPress, txtPartyName.KeyPress, txtAdd1.KeyPress, txtAdd2.KeyPress, txtAdd3.KeyPress, txtPartyBank.KeyPress, txtTransport.KeyPress,
        txtLRNo.KeyPress, txtLRDate.KeyPress, txtDate.KeyPress, txtInvNo.KeyPress, txtInvDate.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = UCase(e.KeyChar)
        KeyF(e)
    End Sub
    Private Sub txtInvLRNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvLRNo.LostFocus
        On Error Resume Next
        txtInvLRNo.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Works through sender rather than a named box, so any text box added to this Handles list
    ''' gets the same select-all and lime highlight. txtInvPartyName gets its focus colour here.
    ''' </summary>
    Private Sub txtBankName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankName.GotFocus, txtPartyName.GotFocus,
        txtAdd1.GotFocus, txtAdd2.GotFocus, txtAdd3.GotFocus, txtPartyBank.GotFocus, txtTransport.GotFocus, txtLRNo.GotFocus, txtLRDate.GotFocus,
        txtDate.GotFocus, txtInvNo.GotFocus, txtInvDate.GotFocus, txtInvPartyName.GotFocus
        On Error Resume Next
        CType(sender, TextBoxBase).SelectAll()
        CType(sender, TextBoxBase).BackColor = Color.Lime
    End Sub
    ''' <summary>
    ''' Resets whichever listed box lost focus to white; txtNo is reset here as well.
    ''' </summary>
    Private Sub txtBankName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankName.LostFocus, txtPartyName.LostFocus,
        txtAdd1.LostFocus, txtAdd2.LostFocus, txtAdd3.LostFocus, txtPartyBank.LostFocus, txtTransport.LostFocus, txtLRNo.LostFocus, txtLRDate.LostFocus,
        txtDate.LostFocus, txtInvNo.LostFocus, txtInvDate.LostFocus, txtNo.LostFocus
        On Error Resume Next
        CType(sender, TextBoxBase).BackColor = Color.White
    End Sub
    Private Sub txtInvLRDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvLRDate.GotFocus
        On Error Resume Next
        txtInvLRDate.SelectAll()
        txtInvLRDate.BackColor = Color.Lime
    End Sub
    Private Sub txtInvLRDate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvLRDate.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
        Keyb(e)

    End Sub
    Private Sub txtInvLRDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvLRDate.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = UCase(e.KeyChar)
        KeyF(e)
    End Sub
    Private Sub txtInvLRDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvLRDate.LostFocus
        On Error Resume Next
        txtInvLRDate.BackColor = Color.White
    End Sub
    Private Sub txtGross_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGross.GotFocus
        On Error Resume Next
        txtGross.SelectAll()
        txtGross.BackColor = Color.Lime
    End Sub
    Private Sub txtGross_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGross.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
        Keyb(e)

    End Sub
    Private Sub txtGross_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGross.KeyPress
        On Error Resume Next
        ' The same capitalising step, written with ToUpper. KeyValidate sees the key before KeyF,
        ' so any change it makes to e is what KeyF receives.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper

        KeyValidate(e)
        KeyF(e)
    End Sub
    Private Sub txtGross_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGross.LostFocus
        On Error Resume Next
        txtGross.BackColor = Color.White
    End Sub
    Private Sub txtCase_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCase.GotFocus
        On Error Resume Next
        txtCase.SelectAll()
        txtCase.BackColor = Color.Lime
    End Sub
    Private Sub txtCase_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCase.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
        Keyb(e)

    End Sub
    Private Sub txtCase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCase.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = UCase(e.KeyChar)

        ' Quantity-style boxes (gross, case, items) put every key through KeyValidate before KeyF;
        ' the header boxes skip that step.
        KeyValidate(e)
        KeyF(e)
    End Sub
    Private Sub txtCase_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCase.LostFocus
        On Error Resume Next
        txtCase.BackColor = Color.White
    End Sub
    Private Sub txtItems_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItems.GotFocus
        On Error Resume Next
        txtItems.SelectAll()
        txtItems.BackColor = Color.Lime
    End Sub
    Private Sub txtItems_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItems.KeyDown
        On Error Resume Next
        ' Here Keyb receives the event before the Down-to-Tab step, the reverse of the header
        ' boxes.
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If

    End Sub
    Private Sub txtItems_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItems.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        KeyValidate(e)
        KeyF(e)
    End Sub
    Private Sub txtItems_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItems.LostFocus
        On Error Resume Next
        txtItems.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Buttons are orange while focused and lime otherwise, instead of the lime and white the text
    ''' boxes use.
    ''' </summary>
    Private Sub Command1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.GotFocus
        On Error Resume Next
        Command1.BackColor = Color.Orange
    End Sub
    Private Sub Command1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If

    End Sub
    Private Sub Command1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Command1.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        ' Keys on the button are only capitalised and passed to KeyF, with no KeyValidate step.
        KeyF(e)

    End Sub
    Private Sub Command1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.LostFocus
        On Error Resume Next
        Command1.BackColor = Color.Lime
    End Sub

    Private Sub txtTotalItems_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalItems.GotFocus
        On Error Resume Next
        txtTotalItems.SelectAll()
        txtTotalItems.BackColor = Color.Lime
    End Sub
    Private Sub txtTotalItems_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTotalItems.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If

    End Sub
    Private Sub txtTotalItems_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalItems.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' As with txtInvPartyName, only Enter is forwarded to KeyF and KeyValidate is not applied,
        ' unlike txtTotalCases.
        Select Case KeyAscii
            Case 13 : KeyF(e)
        End Select
        KeyAscii = 0
    End Sub
    Private Sub txtTotalItems_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalItems.LostFocus
        On Error Resume Next
        txtTotalItems.BackColor = Color.White
    End Sub
    Private Sub txtTotalCases_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalCases.GotFocus
        On Error Resume Next
        txtTotalCases.SelectAll()
        txtTotalCases.BackColor = Color.Lime
    End Sub
    Private Sub txtTotalCases_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTotalCases.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If

    End Sub
    Private Sub txtTotalCases_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalCases.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        ' Unlike the other two total boxes, every key here is validated and passed to KeyF, not
        ' just Enter.
        KeyValidate(e)
        KeyF(e)
    End Sub
    Private Sub txtTotalCases_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalCases.LostFocus
        On Error Resume Next
        txtTotalCases.BackColor = Color.White
    End Sub
    Private Sub txtTotalGross_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalGross.GotFocus
        On Error Resume Next
        txtTotalGross.SelectAll()
        txtTotalGross.BackColor = Color.Lime
    End Sub
    Private Sub txtTotalGross_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTotalGross.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub
    Private Sub txtTotalGross_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalGross.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Only Enter (13) reaches KeyF; other keys stay in the box unchanged apart from
        ' capitalising.
        Select Case KeyAscii
            Case 13 : KeyF(e)
        End Select
        KeyAscii = 0
    End Sub
    Private Sub txtTotalGross_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalGross.LostFocus
        On Error Resume Next
        txtTotalGross.BackColor = Color.White
    End Sub
    Private Sub txtRemarks_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.GotFocus
        On Error Resume Next
        txtRemarks.SelectAll()
        txtRemarks.BackColor = Color.Lime
    End Sub
    Private Sub txtRemarks_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRemarks.KeyDown
        On Error Resume Next
        Keyb(e)
        ' The remarks box gets a lookup through NMasterCall. It receives the form, the box, the
        ' shared connection G_Con, the caret position, the selection length, the "remarks" column
        ' and the "bankcopy" table.
        NMasterCall(e, Me, txtRemarks, G_Con, txtRemarks.SelectionStart, txtRemarks.SelectionLength, "remarks", "bankcopy", "")
        ' A new Sk_FrmNmasterJK is assigned after each key, so Sk_FrmNmaster holds a fresh
        ' instance before the next key arrives.
        Sk_FrmNmaster = New Sk_FrmNmasterJK
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub
    Private Sub txtRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemarks.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        ' The value KeyValidateSpecialChar returns chooses the action: 27 (Esc) moves focus to
        ' cmdAccept, leaving the remarks field for the buttons. KeyF still runs afterwards.
        Select Case KeyValidateSpecialChar(e)
            Case 27 : cmdAccept.Focus()
        End Select
        KeyF(e)
    End Sub
    Private Sub txtRemarks_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.LostFocus
        On Error Resume Next
        txtRemarks.BackColor = Color.White
    End Sub
#Region "CommandButton Area"
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        On Error Resume Next
        ' Saves by passing the form and the item grid to AS_BankCopy_AcceptModifyData with 0 as
        ' the third argument.
        AS_BankCopy_AcceptModifyData(Me, msItem, 0)
    End Sub
    Private Sub cmdAccept_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccept.GotFocus
        On Error Resume Next
        cmdAccept.BackColor = Color.Orange
    End Sub
    Private Sub cmdAccept_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdAccept.KeyDown
        Keyb(e)
        If e.KeyCode = Keys.Down Then SendKeys.Send(Chr(Keys.Tab))
    End Sub
    Private Sub cmdAccept_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdAccept.KeyPress
        On Error Resume Next
        KeyF(e)
        Select Case Asc(e.KeyChar)
            ' Esc on any of the command buttons sends focus back to txtNo, the record number.
            Case 27 : txtNo.Focus()
        End Select
    End Sub
    Private Sub cmdAccept_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccept.LostFocus
        On Error Resume Next
        cmdAccept.BackColor = Color.Lime
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        On Error Resume Next
        ' The same call with the same arguments as cmdAccept_Click.
        AS_BankCopy_AcceptModifyData(Me, msItem, 0)
    End Sub
    Private Sub cmdPrint_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.GotFocus
        On Error Resume Next
        cmdPrint.BackColor = Color.Orange
    End Sub
    Private Sub cmdPrint_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdPrint.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub
    Private Sub cmdPrint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdPrint.KeyPress
        On Error Resume Next
        KeyF(e)
        Select Case Asc(e.KeyChar)
            Case 27 : txtNo.Focus()
        End Select
    End Sub
    Private Sub cmdPrint_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.LostFocus
        On Error Resume Next
        cmdPrint.BackColor = Color.Lime
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        On Error Resume Next
        ' Passes the form and the grid to AS_BankCopy_Delete; this handler asks for no
        ' confirmation itself.
        AS_BankCopy_Delete(Me, msItem)
    End Sub
    Private Sub cmdDelete_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.GotFocus
        On Error Resume Next
        cmdDelete.BackColor = Color.Orange
    End Sub
    Private Sub cmdDelete_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdDelete.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub
    Private Sub cmdDelete_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdDelete.KeyPress
        On Error Resume Next
        KeyF(e)
        Select Case Asc(e.KeyChar)
            Case 27 : txtNo.Focus()
        End Select
    End Sub
    Private Sub cmdDelete_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.LostFocus
        On Error Resume Next
        cmdDelete.BackColor = Color.Lime
    End Sub
    Private Sub cmdReject_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReject.GotFocus
        On Error Resume Next
        cmdReject.BackColor = Color.Orange
    End Sub
    Private Sub cmdReject_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdReject.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub
    Private Sub cmdReject_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdReject.KeyPress
        On Error Resume Next
        KeyF(e)
        Select Case Asc(e.KeyChar)
            Case 27 : txtNo.Focus()
        End Select
    End Sub
    Private Sub cmdReject_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReject.LostFocus
        On Error Resume Next
        cmdReject.BackColor = Color.Lime
    End Sub
#End Region
    Private Sub as_frmbankcopy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' Select Case True runs the first Case whose expression is True. Because = binds tighter
        ' than And, each test means "Alt is held and the key is R" (or C), so either Alt+R or
        ' Alt+C calls cmdReject_Click with empty EventArgs.
        Select Case True
            Case e.Alt And e.KeyCode = Keys.R, e.Alt And e.KeyCode = Keys.C : cmdReject_Click(sender, System.EventArgs.Empty)
        End Select
    End Sub

    Private Sub as_frmbankcopy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim mNewno As Boolean
        ' AllowResize is cleared after the first resize, so a later Load on the same instance does
        ' not scale the controls again.
        If Me.AllowResize = True Then
            ResizeSelectionFormjk(Me, False, 0, 0)
            Me.AllowResize = False
        End If
        ' Assigning txtNo raises txtNo_TextChanged, which reserves the number, clears the form and
        ' loads any record with that number. All of this happens before the date and type defaults
        ' below are set.
        txtNo.Text = SK_NewMultiIntSNo("sno", "bankcopy", G_Con, "", "")
        ' Set after the txtNo reload, so whatever that reload clears runs first and the default
        ' date is applied afterwards. The "dd/MM/yyyy" pattern gives day and month with leading
        ' zeros and a four-digit year.
        txtDate.Text = Format(Now, "dd/MM/yyyy")
        mNewno = False
        ' New entries start with the Sale type; cmbTypeTag is changed only by the type selection
        ' handlers further down.
        Me.cmbType.Text = "Sale"
        mNewno = False
    End Sub

    Private Sub txtNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.TextChanged
        On Error Resume Next
        ' Fires on every change, including each keystroke, so typing 123 runs this whole sequence
        ' for 1, then 12, then 123. The number is checked against txtno1 and saved before anything
        ' on the form is cleared.
        SK_CheckMultiIntSno(txtNo, Me.txtno1, "sno", "sno", "bankcopy", G_Con)
        SK_SavemultiIntSno(txtNo, "sno", "bankcopy", G_Con)
        AS_BankCopy_ClearMain(Me)
        AS_BankCopy_ClearItems(Me)
        ' Val keeps only the leading digits, so "12A" loads record 12 and an empty box asks for
        ' record 0. The grid is passed along with the form.
        AS_BankCopy_CallData(Val(txtNo.Text), Me, Me.msItem)
    End Sub

    Private Sub msItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles msItem.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress stops Enter from also raising KeyPress or being handled further by
            ' the grid. The selected row then goes to AS_BankCopy_ItemClick, the same routine a
            ' double-click uses.
            e.SuppressKeyPress = True
            AS_BankCopy_ItemClick(Me, msItem)
        End If
        ' And binds tighter than Or, so this means Ctrl+A, or F9 on its own; either one moves
        ' focus to txtInvNo.
        If e.Control And e.KeyCode = Keys.A Or e.KeyCode = Keys.F9 Then
            txtInvNo.Focus()
        End If
        ' Esc leaves the grid for the Accept button.
        If e.KeyCode = Keys.Escape Then cmdAccept.Focus()
    End Sub

    Private Sub txtBankTag_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBankTag.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(Chr(Keys.Tab))
        End If
    End Sub

    Private Sub txtPartyTag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPartyTag.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        KeyF(e)
    End Sub

    Private Sub txtBankTag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBankTag.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        KeyF(e)
    End Sub

    Private Sub txtBankName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankName.DoubleClick
        On Error Resume Next
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' The list offers only party names with accounttype 17; the chosen name goes into
        ' txtBankName, and txtPartyName is passed as the next control. SK_Strvalidate then checks
        ' the name against pname in party, with txtBankTag given for the pcode.
        Sk_Selectionwindow(txtBankName, "Select pname As B From party Where accounttype = 17 Order By pname", "BANK LIST", G_Con, txtPartyName)
        SK_Strvalidate(txtBankName, txtBankTag, "pcode", "pname", "party", G_Con, "")
    End Sub

    Private Sub txtPartyName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartyName.DoubleClick
        On Error Resume Next
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' Account types 1, 2 and 17 are listed, so a type-17 bank account can also be chosen as
        ' the party. txtAdd1 is passed as the next control, and txtPartyTag receives the pcode
        ' side of the check.
        Sk_Selectionwindow(txtPartyName, "Select pname As B From party Where accounttype In (1,2,17) Order By pname", "PARTY LIST", G_Con, txtAdd1)
        SK_Strvalidate(txtPartyName, txtPartyTag, "pcode", "pname", "party", G_Con, "")
    End Sub

    Private Sub txtInvNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvNo.DoubleClick
        On Error Resume Next
        ' The invoices of the chosen type, as AS_BankCopy_InvoiceChange looks them up: sales, or transfers out for Tout.
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' IIf compares under Option Compare Text, so "TOUT" also selects transferout, and any
        ' other type lists from sale. txtInvDate is passed as the next control.
        Sk_Selectionwindow(txtInvNo, "Select invno As B From " & IIf(Trim(cmbType.Text) = "Tout", "transferout", "sale") & " Order By invno", "INVOICE LIST", G_Con, txtInvDate)
    End Sub

    Private Sub txtBankName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankName.TextChanged
        On Error Resume Next
        ' Blanking the name also blanks the tag, so an earlier pcode is not kept for an empty
        ' name.
        If txtBankName.Text.Trim = "" Then txtBankTag.Text = ""
    End Sub

    Private Sub txtBankName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBankName.Validating
        On Error Resume Next
        ' While SK_Strvalidate returns False, setting e.Cancel keeps focus in the box until the
        ' text is accepted.
        If SK_Strvalidate(txtBankName, txtBankTag, "pcode", "pname", "party", G_Con, "") = False Then
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub txtDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDate.Validating
        Dim mNewno As Boolean
        mNewno = False
        ' Text that is not a date goes to Sk_IsNullMskDate; if that returns False the field is
        ' cancelled and left as typed.
        If IsDate(txtDate.Text) = False Then
            If Sk_IsNullMskDate(txtDate, 0) = False Then
                e.Cancel = True
                Exit Sub
            End If
        Else
            ' A readable date is passed to Sk_MskDateValidate, whose True result sets e.Cancel.
            ' The date is then rewritten as dd/MM/yyyy, so every accepted date is stored in the
            ' same layout.
            If Sk_MskDateValidate(txtDate, 0) = True Then
                e.Cancel = True
            End If
            txtDate.Text = Format(CDate(txtDate.Text), "dd/MM/yyyy")
        End If
        e.Cancel = mNewno
        mNewno = False

    End Sub

    Private Sub txtInvNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvNo.TextChanged
        On Error Resume Next
        ' Runs on every edit to txtInvNo and passes the trimmed type text exactly as typed; after
        ' capitalising, that can be "SALE" rather than "Sale".
        AS_BankCopy_InvoiceChange(Me, Trim(cmbType.Text))
    End Sub

    Private Sub txtNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNo.Validating
        On Error Resume Next
        ' Sk_MultiIntNoCreatable receives P_Cl along with the number. When it returns False, the
        ' message names P_Cl as the holder of that number and focus stays in txtNo.
        If Sk_MultiIntNoCreatable(txtNo, "sno", "", "bankcopy", G_Con, P_Cl) = False Then
            MsgBox("Please Try anohter no!!!" & Chr(13) & "No Reserved By " & P_Cl & "!", vbInformation)
            e.Cancel = True
        Else
            ' A number that can be created is then saved through SK_SavemultiIntSno; Check2 is
            ' cleared only if that save succeeds.
            If SK_SavemultiIntSno(txtNo, "sno", "bankcopy", G_Con) = False Then
                e.Cancel = True
            Else
                If Check2.Checked = True Then Check2.Checked = False
            End If
        End If
        ' P_Cl is reset so the value from this check does not carry into the next one.
        P_Cl = Nothing

    End Sub

    Private Sub txtPartyName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartyName.TextChanged
        On Error Resume Next
        If txtPartyName.Text.Trim = "" Then txtPartyTag.Text = ""
        ' Party details are refreshed on every edit of the name, after the tag has been cleared
        ' for a blank name.
        AS_BankCopyPartyDetails_050311(Me)
    End Sub

    Private Sub txtPartyName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPartyName.Validating
        On Error Resume Next
        ' Same rule as the bank name: focus stays in the box while SK_Strvalidate returns False.
        If SK_Strvalidate(txtPartyName, txtPartyTag, "pcode", "pname", "party", G_Con, "") = False Then
            e.Cancel = True
        End If
        e.Cancel = e.Cancel
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' Passes the form and the grid to AS_BankCopy_AddItemInGrid.
        AS_BankCopy_AddItemInGrid(Me, msItem)
    End Sub
    ''' <summary>
    ''' G_Con is passed ByVal, so the New Connection made below replaces only the local copy;
    ''' callers must use the returned object.
    ''' </summary>
    Public Overloads Function asOpenDB(ByVal G_Con As Connection) As Connection
        On Error Resume Next
        ' State 1 is ADO's open state, so an open connection is closed before a new one is made.
        If G_Con.State = 1 Then G_Con.Close()
        ' The data source is File with ".accdb" added, so File = "books" gives Data
        ' Source=books.accdb.
        ADOStrcnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & File & ".accdb;Persist Security Info=False"
        G_Con = New Connection
        G_Con.Open(ADOStrcnn)
        Return G_Con
    End Function

    Public Overloads Function asCloseDB(ByVal G_Con) As Connection
        On Error Resume Next
        Return G_Con
    End Function

    Private Sub cmbType_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        cmbType.SelectAll()
    End Sub
    Private Sub cmbType_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbType.DoubleClick
        On Error Resume Next
        Dim mStr As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' The choices are passed as one comma-separated string, giving Sale and Tout; txtInvNo is
        ' passed as the next control.
        mStr = "Sale" & "," & "Tout"
        Sk_SelectionwindowTx(cmbType, mStr, "List Of Type", txtInvNo)
        ' The tag records the type as 0 for Sale and 1 for Tout, ignoring case and surrounding
        ' spaces. Any other text leaves the tag as it was.
        If cmbType.Text.Trim.ToUpper = "Sale".ToUpper Then
            cmbTypeTag.Text = 0
        ElseIf cmbType.Text.Trim.ToUpper = "Tout".ToUpper Then
            cmbTypeTag.Text = 1
        End If
        mStr = Nothing
    End Sub
    Private Sub cmbType_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbType.KeyDown
        On Error Resume Next
        Keyb(e)
        ' PageDown jumps straight to the buttons: Reject when there is no record number, Accept
        ' otherwise.
        If e.KeyCode = Keys.PageDown Then
            If Trim(txtNo.Text) = "" Then
                cmdReject.Focus()
            Else
                cmdAccept.Focus()
            End If
        End If
    End Sub
    Private Sub cmbType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbType.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = e.KeyChar.ToString.ToUpper
        ' Enter on an empty type opens the same list a double-click does; Enter when text is
        ' already present goes to KeyF. Other keys are only capitalised.
        If Asc(e.KeyChar) = 13 Then
            If cmbType.Text = "" Then
                Dim mstr As String = String.Empty
                Sk_FrmSelection = New Sk_FrmSelectionJK
                mstr = "Sale" & "," & "Tout"
                Sk_SelectionwindowTx(cmbType, mstr, "List Of Type", txtInvNo)
                If cmbType.Text.Trim.ToUpper = "Sale".ToUpper Then
                    cmbTypeTag.Text = 0
                ElseIf cmbType.Text.Trim.ToUpper = "Tout".ToUpper Then
                    cmbTypeTag.Text = 1
                End If
                mstr = Nothing
            Else
                KeyF(e)
            End If
        End If
    End Sub
    Private Sub cmbType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbType.Validating
        On Error Resume Next
        Dim mstr As String = String.Empty
        ' Comparison is made on lowercased text, so a typed "SALE" is accepted, and so is a blank
        ' box.
        mstr = cmbType.Text.Trim.ToLower
        If mstr = "Sale".ToLower Then
        ElseIf mstr = "Tout".ToLower Then
        ElseIf mstr = "" Then
        Else
            ' Anything else, such as "TOU", shows a message, cancels the move and sends focus to
            ' txtInvNo.
            MsgBox("Invalid Entry")
            e.Cancel = True
            txtInvNo.Focus()
        End If
        mstr = Nothing
    End Sub
    Private Sub msItem_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles msItem.MouseDoubleClick
        ' Double-clicking a row does the same as pressing Enter in the grid.
        AS_BankCopy_ItemClick(Me, msItem)
    End Sub
End Class
