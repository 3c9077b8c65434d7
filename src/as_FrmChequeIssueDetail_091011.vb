' Keeps the chequeissue table of cheques issued to parties, read and written through the shared
' ADO connection G_Con. Changing txtNo reloads a record through AS_ChequeIssue_CallData_091011,
' which fills the boxes and sets cmdAccept's caption to "&Modify", or clears the form back to
' "&Accept". That caption is the new-or-edit flag that the save routine, the duplicate cheque
' check and the voucher posting all read. Saving validates the boxes, rejects a cheque number
' already used for the same bank, writes the row and a user-log entry. For a new entry with Check3
' ticked, it also posts a voucher with a debit and a credit line and adjusts party balances.
' Leaving the bank box suggests the next cheque number from the bank's cheque-book ranges. Option
' Compare Text makes string comparisons such as the caption tests ignore case.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class as_FrmChequeIssueDetail_091011
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the chequeissue row whose sno is Id into the form and switches to edit mode, or clears
    ''' the form when no such row exists. It is called from txtNo_TextChanged, so it runs on every
    ''' change to the serial box, including changes made in code by Load and after a save.
    ''' </summary>
    Public Sub AS_ChequeIssue_CallData_091011(ByVal Id As Long)
        On Error GoTo HandleError
        Dim QryStr As String = String.Empty
        Dim Rs As New ADODB.Recordset
        QryStr = ""
        ' Both joins go to party: once for the payee and once, aliased Bank, for the bank account.
        ' Because they are LEFT JOINs, a cheque whose party or bank code has no party row still
        ' loads, with null names.
        QryStr = "SELECT chequeissue.sno, chequeissue.sdate, party.pname as PartyName, party.pcode as PartyCode,  Bank.pname as BankName, Bank.pcode as BankCode, chequeissue.chno, chequeissue.chdate,  chequeissue.amount, chequeissue.cleardate,chequeissue.remarks,chequeissue.postinginaccount " & _
        " FROM (chequeissue LEFT JOIN party ON chequeissue.pcode = party.pcode) LEFT JOIN party AS Bank ON chequeissue.bcode = Bank.pcode where chequeissue.sno=" & Id
        ' A static cursor gives a real RecordCount, which the next test needs; a forward-only
        ' cursor would report -1 and fail the > 0 test.
        Rs.Open(QryStr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        If Rs.RecordCount > 0 Then
            Rs.MoveFirst()
            ' A missing date is shown as a single space rather than an empty string. The save code
            ' later strips spaces and treats the bare "//" left from the date mask as an empty
            ' date.
            If IsDBNull(Rs.Fields("sdate").Value) Then
                txtDate.Text = " "
            Else
                ' The stored date is assigned as returned and not passed through Format, unlike
                ' the cheque and clear dates below.
                txtDate.Text = Rs.Fields("sdate").Value
            End If
            ' The tag boxes hold the party and bank codes that the save writes back as pcode and
            ' bcode. A null name clears the matching code too, so the save's tag checks will stop
            ' until a party is chosen again.
            If IsDBNull(Rs.Fields("partyname").Value) Then
                txtPartyName.Text = ""
                txtPartyTag.Text = ""
            Else
                txtPartyName.Text = Rs.Fields("partyname").Value
                txtPartyTag.Text = Rs.Fields("partycode").Value
            End If
            If IsDBNull(Rs.Fields("bankname").Value) Then
                txtBankName.Text = ""
                txtBankTag.Text = ""
            Else
                txtBankName.Text = Rs.Fields("bankname").Value
                txtBankTag.Text = Rs.Fields("bankcode").Value
            End If

            ' A null cheque number shows as an empty box.
            txtChNo.Text = IIf(IsDBNull(Rs.Fields("chno").Value), "", Rs.Fields("chno").Value)
            If IsDBNull(Rs.Fields("chdate").Value) Then
                txtChDate.Text = " "
            Else
                txtChDate.Text = Format(CDate(Rs.Fields("chdate").Value), "dd/MM/yyyy")
            End If
            ' DBNull.ToString gives an empty string and Val of that is 0. A null amount therefore
            ' shows "0.00", and 1500 shows "1500.00".
            txtAmount.Text = Format(Val(Rs.Fields("amount").Value.ToString), "#0.00")
            If IsDBNull(Rs.Fields("cleardate").Value) Then
                txtClearDate.Text = " "
            Else
                txtClearDate.Text = Format(CDate(Rs.Fields("cleardate").Value), "dd/MM/yyyy")
            End If
            txtRemarks.Text = IIf(IsDBNull(Rs.Fields("remarks").Value), "", Rs.Fields("remarks").Value)
            ' Check3 is ticked exactly when the stored postinginaccount flag is True; any other
            ' value leaves it clear.
            If Rs.Fields("postinginaccount").Value = True Then Check3.Checked = True Else Check3.Checked = False
            ' The "&Modify" caption is the edit-mode marker that the save routine and the voucher
            ' posting test for.
            cmdAccept.Text = "&Modify"
        Else
            ' An unknown serial, including 0 from a non-numeric entry, empties the form and
            ' returns it to "&Accept" mode.
            AS_ChequeIssue_ClearMain_091011()
        End If
        If Not Rs Is Nothing Then
            Rs.Close()
        End If
        QryStr = Nothing
        Rs = Nothing
        Exit Sub
HandleError:
        Dim StackT As StackTrace = New StackTrace(Err.GetException, True) 'get the StackTrace object
        Dim LineNum As String = Microsoft.VisualBasic.Right(StackT.ToString, 8)
        Dim FunName As String = String.Empty
        Dim Frame As System.Diagnostics.StackFrame
        For Each Frame In StackT.GetFrames()
            ' Each pass overwrites FunName, so only the name of the last frame in the trace is
            ' kept.
            FunName = Frame.GetMethod.Name + vbCrLf
        Next
        ' The log folder is made sure to exist before WriteAllText appends to a file in it.
        common.createErrorLogDir()
        ' Lock and update-conflict errors from the database are treated as temporary: they are
        ' logged, then the same statement runs again after two seconds.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN:  -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
            Threading.Thread.Sleep(2000)
            ' Resume re-runs the statement that failed. This handler has no attempt count and no
            ' prompt, so it keeps retrying while the error lasts.
            Resume
        End If
        ' Any other error is logged and Resume Next continues with the following statement, so the
        ' remaining fields are still filled.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN: -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Resets every entry box to its blank state and puts the form in new-entry mode. It does not
    ''' touch txtNo, so the serial stays as it is.
    ''' </summary>
    Sub AS_ChequeIssue_ClearMain_091011()
        On Error Resume Next
        ' A new entry defaults to today's date in the dd/MM/yyyy shape that the masked date box
        ' expects.
        txtDate.Text = VB.Format(System.DateTime.Now.Date, "dd/MM/yyyy")
        txtPartyName.Text = ""
        txtPartyTag.Text = ""
        txtBankName.Text = ""
        txtBankTag.Text = ""
        txtChNo.Text = ""
        ' Date boxes are blanked with spaces. After trimming and removing spaces they reduce to
        ' "//", which is the save code's test for an empty date.
        txtChDate.Text = " "
        txtAmount.Text = ""
        txtClearDate.Text = "  "
        txtRemarks.Text = ""

        Check3.Checked = False
        ' Returning the caption to "&Accept" makes the next save insert a row and allows voucher
        ' posting.
        cmdAccept.Text = "&Accept"
    End Sub
    ''' <summary>
    ''' Saves the form after confirmation. It validates, checks for a duplicate cheque, inserts or
    ''' updates the chequeissue row and writes a user log. For new entries with Check3 ticked it
    ''' posts a voucher, then readies the next serial. Every early Exit Sub happens before the
    ''' recordset is opened, so a failed check writes nothing.
    ''' </summary>
    Sub AS_ChequeIssue_AcceptModifyData_091011()
        On Error GoTo HandleError
        Dim Message As String = String.Empty
        Dim Style As MsgBoxStyle
        Dim str As String = String.Empty
        Style = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
        str = cmdAccept.Text.Trim
        ' The button caption minus its leading access-key "&" becomes the prompt. For "&Accept",
        ' Mid from position 2 gives "Accept", so the prompt reads "    Accept !!! " followed by a
        ' line break and "Are You Sure ?".
        Message = Space(4) & Mid(str, 2, str.Length) & " !!! " & Chr(13) & "Are You Sure ?" 'Saving data
        ' Answering No skips the whole save and only releases the locals below.
        If MsgBox(Message, Style, "Product Conversion") = MsgBoxResult.Yes Then
            'Enter proper data in realfield
            If txtNo.Text.Trim = "" Then
                MsgBox("Please enter Serial No!", MsgBoxStyle.Information, "Serial No")
                txtNo.Focus()
                Exit Sub
            ElseIf txtNo.Text = "0" Then
                MsgBox("Serial No Can Not Be Zero!", MsgBoxStyle.Information, "Serial No")
                txtNo.Focus()
                Exit Sub
            ElseIf Replace(Trim(txtDate.Text), " ", "", , , CompareMethod.Text) = "//" Then
                MsgBox("Please enter S Date!", MsgBoxStyle.Information, "S Date")
                txtDate.Focus()
                Exit Sub
            ElseIf Trim(txtPartyTag.Text) = "" Then
                MsgBox("Please enter Party Name!", MsgBoxStyle.Information, "Party Name")
                txtPartyName.Focus()
                Exit Sub
            ElseIf Trim(txtBankTag.Text) = "" Then
                MsgBox("Please enter Bank Name!", MsgBoxStyle.Information, "Bank Name")
                txtBankName.Focus()
                Exit Sub
            ElseIf Trim(txtChNo.Text) = "" Then
                MsgBox("Please enter Check Number!", MsgBoxStyle.Information, "Check Number")
                txtChNo.Focus()
                Exit Sub
            ElseIf Trim(txtChDate.Text) = "" Or Replace(Trim(txtChDate.Text), " ", "", , , CompareMethod.Text) = "//" Then
                MsgBox("Please enter Check Date!", MsgBoxStyle.Information, "Check Date")
                txtChDate.Focus()
                Exit Sub
            ElseIf Trim(txtAmount.Text) = "" Then
                MsgBox("Please enter Amount!", MsgBoxStyle.Information, "Check Amount")
                txtAmount.Focus()
                Exit Sub
            ElseIf Check3.Checked = True Then
                If Trim(txtClearDate.Text) = "" Or Replace(Trim(txtClearDate.Text), " ", "", , , CompareMethod.Text) = "//" Then
                    MsgBox("Please enter Clear Date!", MsgBoxStyle.Information, "Clear Date")
                    txtClearDate.Focus()
                    Exit Sub
                End If
            End If
            ' Sk_Fulldate runs only on date boxes that are not empty, just before their text is
            ' written to the row.
            If Replace(Trim(txtChDate.Text), " ", "", , , CompareMethod.Text) <> "//" Then Sk_Fulldate(txtChDate)
            If Replace(txtClearDate.Text.Trim, " ", "", , , CompareMethod.Text) <> "//" Then Sk_Fulldate(txtClearDate)
            If txtChNo.Text.Trim <> "" Then
                Dim Msg As String = String.Empty
                Msg = ""
                ' New entries pass 0 so every cheque of the bank is compared. Edits pass their own
                ' serial so the row being edited does not count as its own duplicate.
                Msg = AS_CheckSameChequeNoForParty(Val(txtPartyTag.Text), Trim(txtChNo.Text), Val(txtBankTag.Text), IIf(cmdAccept.Text = "&Accept", 0, Val(txtNo.Text)))
                ' A non-empty message means the bank's cheque number is already used. Focus
                ' returns to the cheque box with its text selected, and nothing is saved.
                If Msg <> "" Then
                    MsgBox(Msg, MsgBoxStyle.Information, "Product Conversion")
                    txtChNo.Focus()
                    txtChNo.SelectAll()
                    Exit Sub
                End If
                Msg = Nothing
            End If
            Dim Qrystr As String = String.Empty
            Dim RS As New ADODB.Recordset
            Dim mCmd As New ADODB.Command
            Dim lCount As Integer
            Qrystr = ""
            ' The row is looked up again by serial to decide between insert and update, instead of
            ' relying on the caption.
            Qrystr = "Select * from chequeissue where sno=" & Val(txtNo.Text)
            RS.Open(Qrystr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            lCount = RS.RecordCount
            ' With no existing row a new one is added. Only then is sno set, so an edit never
            ' changes the key.
            If lCount = 0 Then RS.AddNew()
            If lCount = 0 Then RS.Fields("sno").Value = Val(txtNo.Text)

            ' An empty masked date is stored as database null rather than as the "  /  /    "
            ' text.
            If Trim(Replace(txtDate.Text, " ", "", , , CompareMethod.Text)) = "//" Then
                RS.Fields("sdate").Value = DBNull.Value
            Else
                RS.Fields("sdate").Value = txtDate.Text
            End If

            ' Val turns the tag text into the stored code; an empty tag would give 0.
            RS.Fields("pcode").Value = Val(txtPartyTag.Text)
            RS.Fields("bcode").Value = Val(txtBankTag.Text)
            RS.Fields("chno").Value = Trim(txtChNo.Text)
            If Trim(Replace(txtChDate.Text, " ", "", , , CompareMethod.Text)) = "//" Then
                RS.Fields("chdate").Value = DBNull.Value
            Else
                RS.Fields("chdate").Value = txtChDate.Text
            End If
            RS.Fields("amount").Value = Val(txtAmount.Text)
            If Trim(Replace(txtClearDate.Text, " ", "", , , CompareMethod.Text)) = "//" Then
                RS.Fields("cleardate").Value = DBNull.Value
            Else
                RS.Fields("cleardate").Value = txtClearDate.Text
            End If
            ' Remarks are always stored in upper case, matching the upper-casing done as the user
            ' types.
            RS.Fields("remarks").Value = txtRemarks.Text.ToUpper
            If Check3.Checked = True Then
                RS.Fields("postinginaccount").Value = True
            Else
                RS.Fields("postinginaccount").Value = False
            End If
            ' A new row is committed with Update, an existing one with UpdateBatch limited to the
            ' current record.
            If lCount = 0 Then
                RS.Update()
            Else
                RS.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If lCount = 0 Then
                RS.Update()
            Else
                RS.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If Not RS Is Nothing Then
                RS.Close()
            End If

            ' The log action passes 1 for a new entry and 2 for an edit; the delete routine passes
            ' 3.
            WriteUserlog_Thread(IIf(lCount = 0, "Cheque Issue To Supplier Party Entry", "Cheque Issue To Supplier Party Edit"), txtNo.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, IIf(lCount = 0, 1, 2), 0)
            ' Under Option Compare Text this caption test ignores case.
            If cmdAccept.Text = "&Accept" Then
                ' The empty branch means a voucher is posted only for a new entry whose Check3 is
                ' ticked, whatever the clear date holds.
                If Sk_IsNullMskDate(txtClearDate, 0) = True And Check3.Checked = False Then
                Else
                    If Check3.Checked = True Then
                        MoneyReceiptCheckIssueDetailFormAdd()
                    End If
                End If
            End If
            ' After a new entry the form is cleared and txtNo gets a fresh serial. Setting txtNo
            ' fires txtNo_TextChanged, which reloads through AS_ChequeIssue_CallData_091011 before
            ' focus moves to the party box.
            If cmdAccept.Text = "&Accept" Then
                AS_ChequeIssue_ClearMain_091011()
                txtNo.Text = SK_NewMultiIntSNo("sno", "chequeissue", G_Con, "", "")
                txtPartyName.Focus()
            Else
                ' After an edit the values stay on screen and focus returns to the serial box.
                txtNo.Focus()
            End If
            Qrystr = Nothing
            RS = Nothing
            mCmd = Nothing
            lCount = 0
        End If
        Style = Nothing
        Message = Nothing
        str = Nothing
        Exit Sub
' Same logging handler as the loader, except that on lock or update errors the user chooses Retry
' or Cancel.
HandleError:
        Dim StackT As StackTrace = New StackTrace(Err.GetException, True) 'get the StackTrace object
        Dim LineNum As String = Microsoft.VisualBasic.Right(StackT.ToString, 8)
        Dim FunName As String = String.Empty
        Dim Frame As System.Diagnostics.StackFrame
        For Each Frame In StackT.GetFrames()
            FunName = Frame.GetMethod.Name + vbCrLf
        Next
        common.createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN:  -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
            ' Cancel leaves the routine at once, dropping any remaining steps of the save; Retry
            ' waits two seconds and re-runs the failing statement.
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN: -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
        Resume Next
    End Sub
    ''' <summary>
    ''' Deletes the chequeissue row for the shown serial after a Yes answer, logs the deletion and
    ''' blanks the form. Any voucher posted for the cheque is not touched here.
    ''' </summary>
    Sub AS_ChequeIssue_Delete_091011()
        ' With Resume Next, the log and clear steps run even if the delete statement raises an
        ' error.
        On Error Resume Next
        Dim str As String = String.Empty
        str = ""
        str = "   Delete???" & vbCrLf & "Are you sure?"
        If MsgBox(str, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete???") = MsgBoxResult.Yes Then
            ' The serial is captured before the form is cleared so the log records the number that
            ' was deleted.
            Dim ItmCd As String = txtNo.Text.Trim
            ' The delete goes straight through the connection with Access-style "Delete *" syntax,
            ' without opening a recordset.
            G_Con.Execute("Delete * from chequeissue where sno=" & Val(txtNo.Text))
            WriteUserlog_Thread("Cheque Issue To Supplier Party Delete", ItmCd, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
            ' The form is cleared but txtNo keeps the deleted number, so the next save of that
            ' serial inserts a new row.
            AS_ChequeIssue_ClearMain_091011()
            txtPartyName.Focus()
        End If
        str = Nothing
    End Sub
    ''' <summary>
    ''' Returns an empty string when the cheque number is free for the given bank. Otherwise it
    ''' returns a message naming the party, date and serial of the earlier issue. The party code
    ''' argument is not used in the query, so the check applies per bank across all parties.
    ''' </summary>
    Private Function AS_CheckSameChequeNoForParty(ByVal pcode As Long, ByVal chkNo As String, ByVal BanckCode As Long, Optional ByVal Id As Long = 0) As String
        On Error Resume Next
        Dim MsgStr As String = String.Empty
        MsgStr = ""
        Dim QryStr As String = String.Empty
        Dim RS As New ADODB.Recordset
        Dim Cmd As New ADODB.Command
        ' Id 0 searches every cheque of the bank. A non-zero Id excludes that serial so an edited
        ' row does not match itself.
        If Id = 0 Then
            QryStr = "Select chequeissue.sno, chequeissue.sdate,party.pname from chequeissue left outer join party on party.pcode=chequeissue.pcode where chequeissue.bcode=" & BanckCode & " and chequeissue.chno=?"
        Else
            QryStr = "Select chequeissue.sno, chequeissue.sdate,party.pname from chequeissue left outer join party on party.pcode=chequeissue.pcode where chequeissue.bcode=" & BanckCode & " and chequeissue.chno=? and chequeissue.sno<>" & Id
        End If
        Cmd.ActiveConnection = G_Con
        Cmd.CommandText = QryStr
        ' The cheque number goes in as a bound text parameter instead of being pasted into the
        ' SQL. Its declared size is kept at least one character.
        Cmd.Parameters.Append(Cmd.CreateParameter("chno", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(chkNo), 1), chkNo))
        ' A static cursor gives a usable RecordCount; -1 leaves the lock type unspecified for this
        ' read-only lookup.
        RS.Open(Cmd, , ADODB.CursorTypeEnum.adOpenStatic, -1)
        If RS.RecordCount > 0 Then
            ' Only the first matching row is described. For cheque 104025 of a bank, the message
            ' reads, for example, "Check No: 104025 of Bank  ... has allready been issued to"
            ' followed by that row's party, date and serial.
            MsgStr = "Check No: " & chkNo & " of Bank  " & txtBankName.Text & " has allready been issued to " & vbCrLf & RS.Fields("pname").Value & " as on " & RS.Fields("sdate").Value & " for Sno " & RS.Fields("sno").Value & "!"
        End If
        If Not RS Is Nothing Then
            RS.Close()
        End If
        QryStr = Nothing
        RS = Nothing
        Cmd = Nothing
        Return MsgStr
    End Function
    ''' <summary>
    ''' Posts a voucher for a new cheque issue. It writes a voucher header and two voucherdetail
    ''' lines, a debit to the payee and a credit to the bank, and adds the amount to the payee's
    ''' debit and to the credit of party 1. Its only caller in this form runs it for new entries
    ''' with Check3 ticked.
    ''' </summary>
    Sub MoneyReceiptCheckIssueDetailFormAdd()
        On Error GoTo HandleError
        Dim RsAdo As New ADODB.Recordset
        Dim RsAdo1 As New ADODB.Recordset
        Dim Rs2 As New ADODB.Recordset
        Dim RsAdo2 As New ADODB.Recordset
        Dim RsAdo3 As New ADODB.Recordset
        Dim RsAdo4 As New ADODB.Recordset
        Dim v1 As New TextBox
        Dim v2 As New TextBox
        Dim Qrystr As String = String.Empty
        ' The machine name is passed to the creatable-number check together with the candidate
        ' voucher number.
        Dim ml As String = My.Computer.Name
        Dim MNo, NoD As Integer
        Dim MVend As String = String.Empty
        Qrystr = ""
        Dim lCount, lvcode, NumD As Integer
        Dim MCode As Integer
        Dim rSo As New ADODB.Recordset
        If cmdAccept.Text = "&Accept" Then
' A candidate voucher number is fetched and checked. The routine jumps back for another until
' SK_MultiIntNoCreatable accepts it.
MRepeat:
            MNo = SK_NewMultiIntSNo("Mno", "voucher", G_Con, "", "")
            NoD = MNo
            v2.Text = MNo
            If Not (SK_MultiIntNoCreatable(v2, "mno", "", "voucher", G_Con, ml)) Then GoTo MRepeat
            ' The voucher number is compared as a quoted text value in this query and the detail
            ' query below.
            Qrystr = "select * from voucher where mno= '" & NoD & "'"
            RsAdo.Open(Qrystr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            lCount = RsAdo.RecordCount
            lvcode = CInt(txtNo.Text.Trim)
            ' numberd continues a running count across all vouchers; it is set to 0 when the
            ' cheque serial is not positive.
            If Val(txtNo.Text) > 0 Then
                Qrystr = "select max(voucher.numberd) as numd from voucher"
                RsAdo1.Open(Qrystr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, -1)
                If IsDBNull(RsAdo1.Fields("numd").Value) Then
                    NumD = 1
                Else
                    ' If the highest numberd is 57 the new voucher gets 58. An empty table or a
                    ' non-positive maximum starts at 1.
                    If RsAdo1.Fields("numd").Value > 0 Then NumD = RsAdo1.Fields("numd").Value + 1 Else NumD = 1
                End If
                If Not RsAdo1 Is Nothing Then
                    RsAdo1.Close()
                End If
            Else
                NumD = 0
            End If
            ' The header row is created only when no voucher with this number exists, and mno is
            ' set only on that new row.
            If lCount = 0 Then RsAdo.AddNew()
            If lCount = 0 Then RsAdo.Fields("mno").Value = NoD
            RsAdo.Fields("numberd").Value = NumD
        Else
            Qrystr = "select * from voucher where mno= '" & NoD & "'"
            RsAdo.Open(Qrystr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        End If
        RsAdo.Fields("mdate").Value = CDate(txtDate.Text)
        ' The header records two items, matching the debit and credit detail lines written below.
        RsAdo.Fields("noofitem").Value = 2

        ' The default narration comes from voucherremarks in the first row of the message table,
        ' or is null when that table is empty.
        Qrystr = "select voucherremarks from message"
        RsAdo4.Open(Qrystr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, -1)
        lCount = RsAdo4.RecordCount
        If lCount > 0 Then
            If IsDBNull(RsAdo4.Fields("voucherremarks").Value) Then
                RsAdo.Fields("narration").Value = DBNull.Value
            Else
                RsAdo.Fields("narration").Value = RsAdo4.Fields("voucherremarks").Value
            End If
        Else
            RsAdo.Fields("narration").Value = DBNull.Value
        End If
        If Not RsAdo4 Is Nothing Then
            RsAdo4.Close()
        End If
        ' The fixed fromwhere, mop and voucherstate values are written as given; the cheque's
        ' clear date, date, number and bank name fill the payment fields.
        RsAdo.Fields("fromwhere").Value = 1
        RsAdo.Fields("mop").Value = "H"
        RsAdo.Fields("cleardate").Value = txtClearDate.Text.Trim
        RsAdo.Fields("mopdate").Value = txtChDate.Text.Trim
        RsAdo.Fields("mopno").Value = txtChNo.Text.Trim
        RsAdo.Fields("voucherstate").Value = 1
        RsAdo.Fields("mopbank").Value = txtBankName.Text.Trim
        ' The narration is set again here, so the stored narration is the trimmed remarks and the
        ' message-table value above is replaced.
        RsAdo.Fields("narration").Value = txtRemarks.Text.Trim
        MVend = txtPartyName.Text
        ' An empty party name leaves the routine before any Update, so the pending header row is
        ' not saved.
        If MVend = "" Then Exit Sub
        MCode = Val(txtPartyTag.Text)
        ' Detail lines for this voucher number are opened for editing. RcSo is their existing
        ' count, which decides between adding and reusing the first line.
        Qrystr = "select * from voucherdetail where mno= '" & NoD & "'"
        rSo.Open(Qrystr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Dim RcSo As Integer = rSo.RecordCount
        Qrystr = "select * from party where pcode =" & MCode
        ' The payee's party row supplies the code for the debit line and holds the running debit
        ' balance.
        RsAdo3.Open(Qrystr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        lCount = RsAdo3.RecordCount
        If lCount > 0 Then
            If RcSo = 0 Then
                rSo.AddNew()
            Else
                rSo.MoveFirst()
            End If
            If RcSo = 0 Then rSo.Fields("mno").Value = NoD
            ' First detail line: a debit of the cheque amount to the payee, dated with the entry
            ' date.
            rSo.Fields("acctype").Value = "Dr"
            rSo.Fields("pcode").Value = Val(RsAdo3.Fields("pcode").Value)
            rSo.Fields("dramount").Value = Val(txtAmount.Text)
            rSo.Fields("mdate").Value = CDate(txtDate.Text)

            If lCount = 0 Then
                rSo.Update()
            Else
                rSo.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            ' The payee's debit balance grows by the cheque amount: a balance of 10000 with a
            ' cheque of 2500 becomes 12500.
            RsAdo3.Fields("debit").Value = RsAdo3.Fields("debit").Value + Val(txtAmount.Text)
            If lCount = 0 Then
                RsAdo3.Update()
            Else
                RsAdo3.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If lCount = 0 Then
                RsAdo3.Update()
            Else
                RsAdo3.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If

        End If
        If Not RsAdo3 Is Nothing Then
            RsAdo3.Close()
        End If

        ' With Check3 ticked a second detail line is always added for the credit side.
        If Check3.Checked = True Then
            rSo.AddNew()
            rSo.Fields("mno").Value = NoD
        Else
            If lCount = 0 Then
                rSo.AddNew()
            End If
            If lCount = 0 Then rSo.Fields("mno").Value = NoD
        End If
        ' Second detail line: a credit of the same amount to the bank code from the bank tag box.
        rSo.Fields("acctype").Value = "Cr"
        rSo.Fields("pcode").Value = Val(txtBankTag.Text.Trim)

        rSo.Fields("cramount").Value = Val(txtAmount.Text)

        rSo.Fields("mdate").Value = CDate(txtDate.Text)
        If Check3.Checked = True Then
            rSo.Update()
        Else
            If lCount = 0 Then
                rSo.Update()
            Else
                rSo.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
        End If

        ' The party row with pcode 1 has its credit balance raised by the cheque amount.
        Qrystr = "select * from party where pcode =" & 1
        RsAdo3.Open(Qrystr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        lCount = RsAdo3.RecordCount
        If lCount > 0 Then
            RsAdo3.Fields("credit").Value = RsAdo3.Fields("credit").Value + Val(txtAmount.Text)
            If lCount = 0 Then
                RsAdo3.Update()
            Else
                RsAdo3.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If lCount = 0 Then
                RsAdo3.Update()
            Else
                RsAdo3.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
        End If
        If Not RsAdo3 Is Nothing Then
            RsAdo3.Close()
        End If

        ' The voucher header is committed last, after both detail lines and both balance changes.
        If lCount = 0 Then
            RsAdo.Update()
        Else
            RsAdo.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)

        End If
        If Not RsAdo Is Nothing Then
            RsAdo.Close()
        End If

        If Not rSo Is Nothing Then
            rSo.Close()
        End If

        ' The used voucher number is handed to SK_CheckMultiStrSno together with the box that held
        ' the candidate number.
        v1.Text = NoD
        Call SK_CheckMultiStrSno(v2, v1, "mno", "", "voucher", G_Con)
        RsAdo = Nothing
        RsAdo1 = Nothing
        Rs2 = Nothing
        RsAdo2 = Nothing
        RsAdo3 = Nothing
        RsAdo4 = Nothing
        v1 = Nothing
        v2 = Nothing
        Qrystr = Nothing
        NoD = 0
        ml = Nothing
        lvcode = 0
        NumD = 0
        MVend = Nothing
        lCount = 0
        MCode = 0
        rSo = Nothing
        RcSo = 0
        MNo = 0

        Exit Sub
HandleError:
        Dim StackT As StackTrace = New StackTrace(Err.GetException, True) 'get the StackTrace object
        Dim LineNum As String = Microsoft.VisualBasic.Right(StackT.ToString, 8)
        Dim FunName As String = String.Empty
        Dim Frame As System.Diagnostics.StackFrame
        For Each Frame In StackT.GetFrames()
            FunName = Frame.GetMethod.Name + vbCrLf
        Next
        common.createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN:  -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
            If MsgBox(Err.Description, MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then Exit Sub
            Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN: -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
        Resume Next

    End Sub
    ''' <summary>
    ''' Suggests the next cheque number for the chosen bank from the cheques already issued on it
    ''' and the bank's cheque-book ranges in bankcheque. It runs when the bank box loses focus.
    ''' </summary>
    Sub rkReturncheckno()
        On Error GoTo HandleError
        Dim QryStr As String = String.Empty
        QryStr = ""
        Dim QryStr1 As String = String.Empty
        QryStr1 = ""
        Dim QryStr2 As String = String.Empty
        QryStr2 = ""
        Dim RecordCount As Integer = 0
        Dim Cno As Integer
        Dim Rs As New ADODB.Recordset
        Dim Rs1 As New ADODB.Recordset
        Dim Rs2 As New ADODB.Recordset


        ' Val turns each stored cheque number into a number before Max, so "100" beats "99"
        ' numerically; null numbers count as 0.
        QryStr = "Select Max(val(iif(isnull(chno),0,chno))) As Cno from chequeIssue where chequeIssue.bcode=" & Val(txtBankTag.Text) & ""
        Rs.Open(QryStr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        RecordCount = Rs.RecordCount
        If RecordCount > 0 Then
            ' A null maximum leaves Cno at 0, which takes the first-book branch below.
            If Not IsDBNull(Rs.Fields("Cno").Value) Then

                Cno = Val(Rs.Fields("Cno").Value)
            End If
            If Cno > 0 Then
                ' Finds the cheque book of this bank whose fromno to tono range contains the
                ' highest issued number.
                QryStr2 = "select fromno,tono from bankcheque where  bankcheque.pcode=" & Val(txtBankTag.Text) & "  And " & Cno & " BETWEEN Fromno AND Tono"
                Rs2.Open(QryStr2, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
                RecordCount = Rs2.RecordCount
                If RecordCount > 0 Then
                    ' The next number is suggested only inside the same book. With a book of
                    ' 104001 to 104050 and 104025 issued, the box gets 104026; at 104050 no number
                    ' is suggested.
                    If Cno <> Rs2.Fields("tono").Value Then
                        txtChNo.Text = Val(Cno) + 1
                    Else
                        ' The "not found" message appears only when a bank is chosen and the
                        ' cheque box is still empty.
                        If txtBankName.Text <> "" Then
                            If txtChNo.Text = "" Then MsgBox("Check No Not Found In CheckBook!", MsgBoxStyle.Information, "Check No")
                        End If
                    End If
                End If
                If Not Rs2 Is Nothing Then
                    Rs2.Close()
                End If
            Else
                ' With no cheques issued on the bank, the start of its highest-numbered book is
                ' suggested: with books starting 1001 and 2001, the box gets 2001.
                QryStr1 = "select Max(fromno) as Fno from bankcheque where bankcheque.pcode=" & Val(txtBankTag.Text) & ""
                Rs1.Open(QryStr1, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
                RecordCount = Rs1.RecordCount
                If RecordCount > 0 Then
                    If Not IsDBNull(Rs1.Fields("Fno").Value) Then
                        txtChNo.Text = Val(Rs1.Fields("Fno").Value)
                    End If
                End If
                If Not Rs1 Is Nothing Then
                    Rs1.Close()
                End If
            End If
        End If
        If Not Rs Is Nothing Then
            Rs.Close()
        End If
        QryStr = Nothing
        QryStr1 = Nothing
        RecordCount = Nothing
        QryStr2 = Nothing
        Cno = Nothing
        Rs = Nothing
        Rs1 = Nothing
        Rs2 = Nothing
        Exit Sub
HandleError:
        Dim StackT As StackTrace = New StackTrace(Err.GetException, True) 'get the StackTrace object
        Dim LineNum As String = Microsoft.VisualBasic.Right(StackT.ToString, 8)
        Dim FunName As String = String.Empty
        Dim Frame As System.Diagnostics.StackFrame
        For Each Frame In StackT.GetFrames()
            FunName = Frame.GetMethod.Name + vbCrLf
        Next
        common.createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN:  -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
            Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN: -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
        Resume Next

    End Sub
	
	''' <summary>
	''' Focused boxes are highlighted in lime with their text selected, so typing replaces the
	''' value; lost focus restores the normal colour.
	''' </summary>
	Private Sub txtNo_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNo.GotFocus
		On Error Resume Next
		txtNo.SelectAll()
		txtNo.BackColor = System.Drawing.Color.Lime
	End Sub
	Private Sub txtNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyDown
		On Error Resume Next
		' The down arrow on an empty serial box keeps focus there, and only when
		' SK_SavemultiIntSno returns True.
		If SK_SavemultiIntSno(txtNo, "sno", "chequeissue", G_Con) = True Then
			If eventArgs.KeyCode = System.Windows.Forms.Keys.Down And txtNo.Text = "" Then
				txtNo.Focus()
			End If
		End If
	End Sub
   
	Private Sub txtNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNo.KeyPress
		On Error Resume Next
		' Esc jumps to Accept when a party is filled in and to Reject otherwise; the other entry
		' boxes use the same rule.
		If Asc(eventArgs.KeyChar) = 27 Then
			If txtPartyName.Text.Trim <> "" Then
				cmdAccept.Focus()
			Else
				cmdReject.Focus()
			End If
		End If
		' Codes 97 to 122 are the lower-case letters a to z; they are raised to upper case before
		' the key goes on.
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString.ToUpper)
		End If
		
		Call KeyF(eventArgs)

	End Sub
	
	''' <summary>
	''' Lets the user browse serials from the keyboard and opens a searchable list of all cheque
	''' issues on F2.
	''' </summary>
	Private Sub txtNo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyUp
		On Error GoTo HandleError
		Dim mQuery As String = String.Empty
		Dim asds As Boolean
		Dim qSr As String
		Dim rsP As New ADODB.Recordset
		' The list's sort direction is read from the parameter table on every key release.
		qSr = "select parameter.comboascdsc as ASDS From parameter"
		rsP.Open(qSr, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
		If Not IsDBNull(rsP.Fields("ASDS").Value) Then
			asds = rsP.Fields("ASDS").Value
		Else
			' A null setting counts as ascending.
			asds = True
		End If
		If Not rsP Is Nothing Then
			rsP.Close()
		End If
		Call JK_PrevMultiIntSno(eventArgs.KeyCode, txtNo, "sno", "", "chequeissue", G_Con, Date.MinValue, "", 0)
		If eventArgs.KeyCode = System.Windows.Forms.Keys.F2 Then
			Dim col1, col2, col3 As String
			col1 = String.Empty
			col2 = String.Empty
			col3 = String.Empty
			' col1 names the list columns, col2 gives their widths and col3 gives a per-column
			' code for each of the nine columns.
			col1 = "SNO,SDATE,PARTY NAME,BANK NAME,CH NO,CH DATE,AMOUNT,CLEAR DATE,REMARKS"
			col2 = "700,1200,2500,2500,1000,1100,1200,1400,3000"
			col3 = "1,1,1,1,1,1,7,1,1"
			If asds = True Then
				' Ascending and descending differ only in the sort on sdate.
				mQuery = "SELECT chequeissue.sno, chequeissue.sdate, party.pname as PartyName, Bank.pname as BankName, chequeissue.chno, chequeissue.chdate, chequeissue.amount, chequeissue.cleardate,chequeissue.remarks FROM (chequeissue LEFT JOIN party ON chequeissue.pcode = party.pcode) LEFT JOIN party AS Bank ON chequeissue.bcode = Bank.pcode ORDER BY  chequeissue.sdate  asc,chequeissue.sdate  asc"
				Call Sk_MultiColSelectionWindow(txtNo, mQuery, G_Con, txtDate, col1, col2, col3, 0, 0, Nothing, "CHEQUE ISSUE DETAILS", 1, 1, "", 0, Nothing, "", "", 0, "", 0)
			Else
				mQuery = "SELECT chequeissue.sno, chequeissue.sdate, party.pname as PartyName, Bank.pname as BankName, chequeissue.chno, chequeissue.chdate, chequeissue.amount, chequeissue.cleardate,chequeissue.remarks FROM (chequeissue LEFT JOIN party ON chequeissue.pcode = party.pcode) LEFT JOIN party AS Bank ON chequeissue.bcode = Bank.pcode ORDER BY  chequeissue.sdate  desc,chequeissue.sdate  desc"
				Call Sk_MultiColSelectionWindow(txtNo, mQuery, G_Con, txtDate, col1, col2, col3, 0, 0, Nothing, "CHEQUE ISSUE DETAILS", 1, 1, "", 0, Nothing, "", "", 0, "", 0)
			End If
			col1 = Nothing
			col2 = Nothing
			col3 = Nothing
		End If		
		mQuery = Nothing
		Exit Sub
HandleError:
		Dim StackT As StackTrace = New StackTrace(Err.GetException, True) 'get the StackTrace object
		Dim LineNum As String = Microsoft.VisualBasic.Right(StackT.ToString, 8)
		Dim FunName As String = String.Empty
		Dim Frame As System.Diagnostics.StackFrame
		For Each Frame In StackT.GetFrames()
			FunName = Frame.GetMethod.Name + vbCrLf
		Next
        common.createErrorLogDir()
		If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
			My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN:  -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
			Threading.Thread.Sleep(2000)
			Resume
		End If
		My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN: -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
		Resume Next
	End Sub
	
	Private Sub txtNo_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNo.LostFocus
		On Error Resume Next
		txtNo.BackColor = System.Drawing.Color.White
	End Sub
	
	''' <summary>
	''' Every change to the serial, typed or set in code, reloads the form. A serial with no row
	''' clears the boxes and returns to new-entry mode.
	''' </summary>
	Private Sub txtNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNo.TextChanged
		On Error Resume Next
		Call SK_CheckMultiIntSno(txtNo, txtno1, "sno", "sno", "chequeissue", G_Con)
		Call SK_SavemultiIntSno(txtNo, "sno", "chequeissue", G_Con)
		' Val turns a non-numeric serial into 0.
		Call AS_ChequeIssue_CallData_091011(Val(txtNo.Text))

	End Sub
	
	Private Sub txtDate_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDate.GotFocus
		On Error Resume Next
		txtDate.SelectAll()
		txtDate.BackColor = System.Drawing.Color.Lime
	End Sub
	''' <summary>
	''' Keyb handles the key first, then Esc moves to Accept or Reject as in the other boxes.
	''' </summary>
	Private Sub txtDate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDate.KeyDown
		On Error Resume Next
		Call Keyb(eventArgs)
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
			If txtPartyName.Text.Trim <> "" Then
				cmdAccept.Focus()
			Else
				cmdReject.Focus()
			End If
		End If

	End Sub


	Private Sub txtDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDate.KeyPress
		On Error Resume Next
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString.ToUpper)
		End If
		Call KeyF(eventArgs)
	
	End Sub
	
	Private Sub txtDate_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDate.LostFocus
		On Error Resume Next
		txtDate.BackColor = System.Drawing.Color.White
	End Sub
    ''' <summary>
    ''' Keeps focus in the entry date until it is blank or valid. A real date that fails
    ''' Sk_MskDateValidate is replaced with today and focus stays.
    ''' </summary>
    Private Sub txtDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDate.Validating
        On Error Resume Next
        Dim TdApi As Boolean
        ' A text that is not a date is first completed by Sk_Fulldate. If the box is still not in
        ' its blank state, leaving is cancelled.
        If IsDate(txtDate.Text) = False Then
            Sk_Fulldate(txtDate)
            If Sk_IsNullMskDate(txtDate, 0) = False Then
                eventArgs.Cancel = True
            End If
            txtPartyName.Focus()
        Else
            TdApi = Sk_MskDateValidate(txtDate, 0)
            If TdApi = False Then
                ' The rejected date is overwritten with today's date before leaving is cancelled.
                txtDate.Text = VB.Format(System.DateTime.Now, "dd/MM/yyyy")
                eventArgs.Cancel = True
            End If
        End If
        TdApi = Nothing
    End Sub

	''' <summary>
	''' Double-click opens the party list and then checks the chosen name against party to fill
	''' txtPartyTag.
	''' </summary>
	Private Sub txtPartyName_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartyName.DoubleClick
		On Error Resume Next
		Dim mQuery As String = String.Empty
		Dim Cols As String = String.Empty
        Dim width As String = String.Empty
		Dim col3 As String = String.Empty
		Sk_FrmSelection = New Sk_FrmSelectionJK
        Cols = "PCODE,PARTY NAME,ADDRESS 1,ADDRESS 2,PHONE 1,PHONE 2,CITY,STATE,ACCOUNT NAME,REF BY"
        width = "900,2500,3000,2000,1200,1200,1200,1200,2000,1000"
		col3 = "1,1,1,1,1,1,1,1,1,1"
        ' The list shows only parties whose accounttype is 1, 2 or 17, sorted by name.
        mQuery = "SELECT party.pcode, party.pname, party.address1, party.address2, party.phone1, party.phone2, party.city, party.state, groupaccount.groupname,party.prefby FROM party LEFT JOIN groupaccount ON party.accounttype = groupaccount.groupaccno WHERE party.accounttype in (1,2,17) ORDER BY party.pname"
		Call Sk_MultiColSelectionWindow(txtPartyName, mQuery, G_Con, txtBankName, Cols, width, col3, 1, 1, Nothing, "PARTY LIST", 0, 1, "", 0, Nothing, "", "", 0, "", 0)
		Call SK_Strvalidate(txtPartyName, txtPartyTag, "pcode", "pname", "party", G_Con, "")
		mQuery = Nothing
		Cols = Nothing
        width = Nothing
		col3 = Nothing
	End Sub
	Private Sub txtPartyName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartyName.GotFocus
		On Error Resume Next
		txtPartyName.SelectAll()
		txtPartyName.BackColor = System.Drawing.Color.Lime
	End Sub
	Private Sub txtPartyName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPartyName.KeyDown
		On Error Resume Next
		Call Keyb(eventArgs)
		' The down arrow acts like Tab and moves to the next control.
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Down Then
			Windows.Forms.SendKeys.Send(vbTab)
		End If
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
			' Esc leaves the box only when SK_Strvalidate accepts the party name.
			If SK_Strvalidate(txtPartyName, txtPartyTag, "pcode", "pname", "party", G_Con, "") = True Then
				If txtPartyName.Text.Trim <> "" Then
					cmdAccept.Focus()
				Else
					cmdReject.Focus()
				End If
			End If
		End If
	End Sub
	
	Private Sub txtPartyName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPartyName.KeyPress
		On Error GoTo HandleError
		Dim mQuery As String = String.Empty
		Dim Col1, Col2, Col3 As String
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString.ToUpper)
		End If
		If Asc(eventArgs.KeyChar) = 13 Then
			' Enter opens the party list when the name is empty or not accepted by SK_Strvalidate;
			' a valid name passes the key on to KeyF.
			If Trim(txtPartyName.Text = "") Or SK_Strvalidate(txtPartyName, txtPartyTag, "pcode", "pname", "party", G_Con, "") = False Then
				Col1 = String.Empty
				Col2 = String.Empty
				Col3 = String.Empty
				Sk_FrmSelection = New Sk_FrmSelectionJK
                Col1 = "PCODE,PARTY NAME,ADDRESS 1,ADDRESS 2,PHONE 1,PHONE 2,CITY,STATE,ACCOUNT NAME,REF BY"
                Col2 = "900,2500,3000,2000,1200,1200,1200,1200,2000,1000"
				Col3 = "1,1,1,1,1,1,1,1,1,1"
                mQuery = "SELECT party.pcode, party.pname, party.address1, party.address2, party.phone1, party.phone2, party.city, party.state, groupaccount.groupname,party.prefby FROM party LEFT JOIN groupaccount ON party.accounttype = groupaccount.groupaccno WHERE party.accounttype in (1,2,17) ORDER BY party.pname"
				Call Sk_MultiColSelectionWindow(txtPartyName, mQuery, G_Con, txtBankName, Col1, Col2, Col3, 1, 1, Nothing, "PARTY LIST", 0, 1, "", 0, Nothing, "", "", 0, "", 0)
				Call SK_Strvalidate(txtPartyName, txtPartyTag, "pcode", "pname", "party", G_Con, "")
				Col1 = Nothing
				Col2 = Nothing
				Col3 = Nothing
			Else
				Call KeyF(eventArgs)
			End If
		End If
		mQuery = Nothing
		Exit Sub
HandleError:
		Dim StackT As StackTrace = New StackTrace(Err.GetException, True) 'get the StackTrace object
		Dim LineNum As String = Microsoft.VisualBasic.Right(StackT.ToString, 8)
		Dim FunName As String = String.Empty
		Dim Frame As System.Diagnostics.StackFrame
		For Each Frame In StackT.GetFrames()
			FunName = Frame.GetMethod.Name + vbCrLf
		Next
        common.createErrorLogDir()
		If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
			My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN:  -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
			Threading.Thread.Sleep(2000)
			Resume
		End If
		My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN: -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
		Resume Next
	End Sub
	
	Private Sub txtPartyName_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartyName.LostFocus
		On Error Resume Next
		' On leaving, the party box returns to its pale yellow (255, 255, 192) rather than white.
		txtPartyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		
	End Sub
	Private Sub txtPartyName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPartyName.Validating
		On Error Resume Next
		' Focus cannot leave the party box while SK_Strvalidate rejects the name.
		If SK_Strvalidate(txtPartyName, txtPartyTag, "pcode", "pname", "party", G_Con, "") = False Then eventArgs.Cancel = True
	End Sub
	Private Sub txtBankName_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBankName.DoubleClick
		On Error Resume Next
		Dim MQuery1 As String = String.Empty
		' Banks are the party rows with accounttype 17, listed by name only.
		MQuery1 = "Select pname As B From party where accounttype=17 Order By pname"
		Sk_FrmSelection = New Sk_FrmSelectionJK
		Call Sk_Selectionwindow(txtBankName, MQuery1, "BANK LIST", G_Con, txtChNo, Nothing, Nothing)
		Call SK_Strvalidate(txtBankName, txtBankTag, "pcode", "pname", "party", G_Con, "")
		MQuery1 = Nothing
	End Sub
	
	Private Sub txtBankName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBankName.GotFocus
		On Error Resume Next
		txtBankName.SelectAll()
		txtBankName.BackColor = System.Drawing.Color.Lime
	End Sub
	Private Sub txtBankName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtBankName.KeyDown
		On Error Resume Next
		Call Keyb(eventArgs)

		If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
			If SK_Strvalidate(txtBankName, txtBankTag, "pcode", "pname", "party", G_Con, "") = True Then
				If txtPartyName.Text.Trim <> "" Then
					cmdAccept.Focus()
				Else
					cmdReject.Focus()
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Same Enter handling as the party box, but it opens the single-column bank list and validates
	''' into txtBankTag.
	''' </summary>
	Private Sub txtBankName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBankName.KeyPress
		On Error Resume Next
		Dim mQuery As String = String.Empty
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = UCase(eventArgs.KeyChar)
		End If


		If Asc(eventArgs.KeyChar) = 13 Then
			If Trim(txtBankName.Text = "") Or SK_Strvalidate(txtBankName, txtBankTag, "pcode", "pname", "party", G_Con, "") = False Then
				mQuery = "Select pname As B From party where accounttype=17 Order By pname"
				Sk_FrmSelection = New Sk_FrmSelectionJK
				Call Sk_Selectionwindow(txtBankName, mQuery, "BANK LIST", G_Con, txtChNo, Nothing, Nothing)
				Call SK_Strvalidate(txtBankName, txtBankTag, "pcode", "pname", "party", G_Con, "")
			Else
				Call KeyF(eventArgs)

			End If
		End If
		mQuery = Nothing
	End Sub
	
	Private Sub txtBankName_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBankName.LostFocus
		On Error Resume Next
		txtBankName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ' After the colour reset, leaving the bank box fills in the next suggested cheque number.
        rkReturncheckno()
	End Sub
	Private Sub txtBankName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBankName.TextChanged
		On Error Resume Next
		' Clearing the bank name sets the bank code to 0 and empties the cheque number, so an old
		' suggestion does not stay with a blank bank.
		If txtBankName.Text.Trim = "" Then
			txtBankTag.Text = 0
            txtChNo.Text = ""
		End If
	End Sub
	Private Sub txtBankName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBankName.Validating
		On Error Resume Next
		' Focus cannot leave the bank box while SK_Strvalidate rejects the name.
		If SK_Strvalidate(txtBankName, txtBankTag, "pcode", "pname", "party", G_Con, "") = False Then eventArgs.Cancel = True
	End Sub
	
	Private Sub txtChNo_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtChNo.GotFocus
		On Error Resume Next
		txtChNo.BackColor = System.Drawing.Color.Lime
		txtChNo.SelectAll()
	End Sub
	Private Sub txtChNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtChNo.KeyDown
		On Error Resume Next
		Call Keyb(eventArgs)
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
			If txtPartyName.Text.Trim <> "" Then
				cmdAccept.Focus()
			Else
				cmdReject.Focus()
			End If
		End If
	End Sub
	
	Private Sub txtChNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtChNo.KeyPress
		On Error Resume Next
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = UCase(eventArgs.KeyChar)
		End If
		Call KeyF(eventArgs)

	End Sub
	
	Private Sub txtChNo_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtChNo.LostFocus
		On Error Resume Next
		txtChNo.BackColor = System.Drawing.Color.White
	End Sub
   	
	Private Sub txtChDate_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtChDate.GotFocus
		On Error Resume Next
		txtChDate.BackColor = System.Drawing.Color.Lime
		txtChDate.SelectAll()
	End Sub
	Private Sub txtChDate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtChDate.KeyDown
		On Error Resume Next
		Call Keyb(eventArgs)
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
			If txtPartyName.Text.Trim <> "" Then
				cmdAccept.Focus()
			Else
				cmdReject.Focus()
			End If
		End If
	End Sub

	Private Sub txtChDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtChDate.KeyPress
		On Error Resume Next
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = UCase(eventArgs.KeyChar)
		End If
		Call KeyF(eventArgs)
		
	End Sub
	
	Private Sub txtChDate_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtChDate.LostFocus
		On Error Resume Next
		txtChDate.BackColor = System.Drawing.Color.White
	End Sub
	''' <summary>
	''' Keeps focus in the cheque date until it is blank or a date. A valid date is rewritten as
	''' dd/MM/yyyy, so a one-digit day or month gains a leading zero.
	''' </summary>
	Private Sub txtChDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtChDate.Validating
		On Error Resume Next
		Dim TdApi As Integer
		' A text that is not a date is completed by Sk_Fulldate, and leaving is cancelled unless
		' the box then reads as blank.
		If IsDate(txtChDate.Text) = False Then
			Sk_Fulldate(txtChDate)
			If Sk_IsNullMskDate(txtChDate, 0) = False Then
				eventArgs.Cancel = True
			End If
		Else
			If TdApi = 1 Then
				eventArgs.Cancel = True
			End If
			txtChDate.Text = VB.Format(CDate(txtChDate.Text), "dd/MM/yyyy")
		End If
		TdApi = 0
	End Sub
	
	Private Sub txtAmount_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAmount.GotFocus
		On Error Resume Next
		txtAmount.BackColor = System.Drawing.Color.Lime
		txtAmount.SelectAll()
	End Sub
	Private Sub txtAmount_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
		On Error Resume Next
		Call Keyb(eventArgs)
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
			If txtPartyName.Text.Trim <> "" Then
				cmdAccept.Focus()
			Else
				cmdReject.Focus()
			End If
		End If
	End Sub
	
	Private Sub txtAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
		On Error Resume Next
        ' Each amount key goes through KeyValidate before KeyF.
        Call KeyValidate(eventArgs)
        Call KeyF(eventArgs)

	End Sub
	
	Private Sub txtAmount_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAmount.LostFocus
		On Error Resume Next
		txtAmount.BackColor = System.Drawing.Color.White
		
	End Sub
	
	Private Sub txtClearDate_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtClearDate.GotFocus
		On Error Resume Next
		txtClearDate.BackColor = System.Drawing.Color.Lime
		txtClearDate.SelectAll()
	End Sub
	Private Sub txtClearDate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtClearDate.KeyDown
		On Error Resume Next
		Call Keyb(eventArgs)
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
			If Trim(txtPartyName.Text) <> "" Then
				cmdAccept.Focus()
			Else
				cmdReject.Focus()
			End If
		End If
	End Sub
	
	''' <summary>
	''' This handler is also attached to txtChDate.KeyPress, so cheque-date keys pass through it as
	''' well as through that box's own handler.
	''' </summary>
	Private Sub txtClearDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtClearDate.KeyPress, txtChDate.KeyPress
		On Error Resume Next
		If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
			eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString.ToUpper)
		End If
        Call KeyF(eventArgs)

	End Sub
	
	Private Sub txtClearDate_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtClearDate.LostFocus
		On Error Resume Next
		txtClearDate.BackColor = System.Drawing.Color.White
	End Sub
	''' <summary>
	''' Requires the clear date to be blank or a date not earlier than the cheque date. A valid
	''' clear date is rewritten as dd/MM/yyyy.
	''' </summary>
	Private Sub txtClearDate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtClearDate.Validating
		On Error GoTo HandleError
        If IsDate(txtClearDate.Text) = False Then
            Sk_Fulldate(txtClearDate)
            If Sk_IsNullMskDate(txtClearDate, 0) = False Then
                eventArgs.Cancel = True
            End If
        Else
            ' The order of the two dates is compared only when both boxes hold a date.
            If Sk_IsNullMskDate(txtChDate, 0) = False And Sk_IsNullMskDate(txtClearDate, 0) = False Then
                ' A cheque date after the clear date is refused: the clear date is emptied and
                ' focus stays there.
                If CDate(txtChDate.Text) > CDate(txtClearDate.Text) Then
                    MsgBox("Cheque Issue Date Is Less Than Clear Date.", MsgBoxStyle.Information, "Product Conversion")
                    eventArgs.Cancel = True
                    ' The mask is removed for a moment so Text can be set to empty, then
                    ' "##/##/####" is put back for the next entry.
                    txtClearDate.Mask = ""
                    txtClearDate.Text = ""
                    txtClearDate.Mask = "##/##/####"
                    txtClearDate.Focus()
                Else
                    txtClearDate.Text = Format(CDate(txtClearDate.Text), "dd/MM/yyyy")
                End If

            End If
        End If
        Exit Sub
HandleError:
        Dim StackT As StackTrace = New StackTrace(Err.GetException, True) 'get the StackTrace object
        Dim LineNum As String = Microsoft.VisualBasic.Right(StackT.ToString, 8)
        Dim FunName As String = String.Empty
        Dim Frame As System.Diagnostics.StackFrame
        For Each Frame In StackT.GetFrames()
            FunName = Frame.GetMethod.Name + vbCrLf
        Next
        common.createErrorLogDir()
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN:  -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
            Threading.Thread.Sleep(2000)
            Resume
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\ChequeIssueDetailSaveErr.txt", "  LN: -" & LineNum & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & FunName & vbCrLf, True)
        Resume Next
    End Sub
    Private Sub Check3_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.GotFocus
        On Error Resume Next
        Check3.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Check3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Check3.KeyPress
        On Error Resume Next
        Call KeyF(eventArgs)

    End Sub

    Private Sub Check3_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.LostFocus
        On Error Resume Next
        ' Check3 returns to its own light orange (255, 224, 192) after losing focus.
        Check3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    End Sub

    Private Sub txtRemarks_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRemarks.GotFocus
        On Error Resume Next
        txtRemarks.SelectAll()
        txtRemarks.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub txtRemarks_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRemarks.KeyDown
        On Error Resume Next
        Call Keyb(eventArgs)
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            If txtPartyName.Text.Trim <> "" Then
                cmdAccept.Focus()
            Else
                cmdReject.Focus()
            End If
        End If
    End Sub

    Private Sub txtRemarks_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRemarks.KeyPress
        On Error Resume Next
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
            eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString.ToUpper)
        End If
        Call KeyF(eventArgs)
    End Sub

    Private Sub txtRemarks_Layout(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LayoutEventArgs) Handles txtRemarks.Layout

    End Sub

    Private Sub txtRemarks_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRemarks.LostFocus
        On Error Resume Next
        txtRemarks.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
        On Error Resume Next
        ' The save routine does its own confirmation and validation; this click handler only
        ' starts it.
        AS_ChequeIssue_AcceptModifyData_091011()
    End Sub
    Private Sub cmdAccept_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.GotFocus
        On Error Resume Next
        cmdAccept.BackColor = System.Drawing.Color.Orange
    End Sub
    Private Sub cmdAccept_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmdAccept.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer
        If KeyAscii = 27 Then
            txtNo.Focus()
        End If

        KeyAscii = 0
     End Sub
    Private Sub cmdAccept_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.LostFocus
        On Error Resume Next
        cmdAccept.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        On Error Resume Next
        AS_ChequeIssue_Delete_091011()

    End Sub
    Private Sub cmdDelete_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.GotFocus
        On Error Resume Next
        cmdDelete.BackColor = System.Drawing.Color.Orange
    End Sub
    Private Sub cmdDelete_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmdDelete.KeyPress
        On Error Resume Next
        ' Esc on the Delete button sends focus back to the serial box.
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        If KeyAscii = 27 Then
            txtNo.Focus()
        End If

        KeyAscii = 0
    End Sub
    Private Sub cmdReject_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReject.Click
        On Error Resume Next
        Dim MsgVal As String = String.Empty
        ' Closing needs a Yes answer to this prompt.
        MsgVal = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Product Conversion")
        If MsgVal = MsgBoxResult.Yes Then
            ' Turning off automatic validation lets the form close even when a box's Validating
            ' handler would cancel, for example an unfinished date.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        MsgVal = Nothing
    End Sub
    Private Sub cmdReject_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReject.GotFocus
        On Error Resume Next
        cmdReject.BackColor = System.Drawing.Color.Orange
    End Sub
    Private Sub cmdReject_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmdReject.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer
        If KeyAscii = 27 Then
            txtNo.Focus()
        End If

        KeyAscii = 0

    End Sub
    Private Sub cmdReject_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReject.LostFocus
        On Error Resume Next
        cmdReject.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub cmdDelete_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.LostFocus
        On Error Resume Next
        cmdDelete.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub as_FrmChequeIssueDetail_091011_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error Resume Next
        ' Alt+R and Alt+C both act like clicking Reject, including its confirmation prompt.
        If (eventArgs.Alt AndAlso eventArgs.KeyCode = System.Windows.Forms.Keys.R) Or eventArgs.Alt And eventArgs.KeyCode = System.Windows.Forms.Keys.C Then
            cmdReject_Click(eventSender, Nothing)
        End If

    End Sub

    Private Sub as_FrmChequeIssueDetail_091011_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Setting the serial fires txtNo_TextChanged, which loads or clears the form before
        ' today's date is put into txtDate below.
        txtNo.Text = SK_NewMultiIntSNo("sno", "chequeissue", G_Con, "", "")
        txtDate.Text = VB.Format(System.DateTime.Now, "dd/MM/yyyy")
    End Sub
    ''' <summary>
    ''' Closes the passed connection if it is open (state 1), then opens a new connection to
    ''' common.File with ".accdb" appended. Because the parameter is ByVal and shadows the form's
    ''' G_Con, callers get the new connection only through the return value.
    ''' </summary>
    Public Function asOpenDB(ByVal G_Con As ADODB.Connection) As ADODB.Connection
        On Error Resume Next
        If G_Con.State = 1 Then
            G_Con.Close()
        End If
        ADOStrcnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & common.File & ".accdb;Persist Security Info=False"
        G_Con = New ADODB.Connection
        G_Con.Open(ADOStrcnn)
        asOpenDB = G_Con
        Return asOpenDB
    End Function
    Public Function asCloseDB(ByVal G_Con As Object) As ADODB.Connection
        On Error Resume Next
        ' Returns the object passed in without changing or closing it.
        asCloseDB = G_Con
        Return asCloseDB
    End Function

    Private Sub txtPartyName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartyName.TextChanged

    End Sub

    Private Sub cmdAccept_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdAccept.KeyDown
        On Error Resume Next
        ' Esc on Accept or Reject returns focus to the serial box.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            txtNo.Focus()
        End If
    End Sub

    Private Sub cmdReject_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmdReject.KeyDown
        On Error Resume Next
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            txtNo.Focus()
        End If
    End Sub

    Private Sub as_FrmChequeIssueDetail_091011_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        ' The close goes ahead only when SK_UnloadForm returns True; otherwise it is cancelled and
        ' the form stays open.
        If SK_UnloadForm(CheckBox1, "Reject ???") Then
            Call SK_CheckMultiIntSno(txtNo, txtno1, "sno", "sno", "chequeissue", G_Con)
        Else
            eventArgs.Cancel = True
        End If
        ' A full garbage collection runs on every closing attempt, including one that was just
        ' cancelled.
        GC.Collect()

    End Sub

    Private Sub txtNo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNo.Validating

    End Sub

    Private Sub txtDate_MaskInputRejected(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtDate.MaskInputRejected

    End Sub

    Private Sub JK_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' After the form has closed, jkMemoryCleaner.FlushMem is called once.
        Dim clean As New jkMemoryCleaner
        clean.FlushMem()
    End Sub

End Class
