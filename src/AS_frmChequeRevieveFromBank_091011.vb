' Records ranges of cheque numbers received from a bank in the bankcheque table (sno, sdate,
' pcode, fromno, tono, remarks), with party rows supplying the bank names. The serial number in
' txtNo is the key: editing it calls AS_BankCheque_CallData_091011, which either fills the form
' from the matching row or clears it through AS_BankCheque_ClearMain_091011. Changes to the From
' and To boxes keep lblPage in step through AS_GetChequePages_091011. Accept validates the fields,
' rejects ranges that overlap another range of the same bank via AS_CheckIDDuplicate_201011, then
' inserts or updates the row and writes a user-log entry. The caption of cmdAccept ("&Accept" or
' "&Modify") is the shared mode flag, and every query runs on the global G_Con connection.
Option Compare Text

Imports ADODB


Public Class AS_frmChequeRevieveFromBank_091011
    ''' <summary>
    ''' Machine name of this computer, passed to Sk_MultiIntNoCreatable and shown in the message
    ''' when the typed serial number cannot be used.
    ''' </summary>
    Dim P_Cl As String = My.Computer.Name.ToString

    Private Sub txtNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.GotFocus
        On Error Resume Next
        txtNo.SelectAll()
        txtNo.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub txtNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyDown
        ' On Error Resume Next skips any failing statement and carries on, so in these handlers a
        ' failed call leaves the form as it was without a message.
        On Error Resume Next
        ' The record for the typed number is reloaded on a key press only when SK_SavemultiIntSno
        ' returns True.
        If SK_SavemultiIntSno(txtNo, "sno", "bankcheque", G_Con) = True Then
            If e.KeyCode = Keys.Down And txtNo.Text = "" Then
                txtNo.Focus()
            End If
            ' Val reads the leading digits, so "12A" loads sno 12, and blank text gives 0, which
            ' matches no row and clears the form.
            AS_BankCheque_CallData_091011(Val(txtNo.Text))
        End If
    End Sub

    Private Sub txtNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNo.KeyPress
        On Error Resume Next
        ' Code 27 is Escape: it jumps to Accept when a bank name is already filled in, otherwise
        ' to Reject, and still passes the key to KeyF.
        If Asc(e.KeyChar) = 27 Then
            If txtBankName.Text.Trim <> "" Then
                cmdAccept.Focus()
            Else
                cmdReject.Focus()
            End If
            KeyF(e)
            Exit Sub
        End If
        ' Codes 97 to 122 are lowercase a to z, so replacing KeyChar upper-cases each typed
        ' letter, for example 'b' becomes 'B'; other keys pass through unchanged.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CStr(e.KeyChar).ToUpper
        End If
        KeyF(e)
    End Sub

    Private Sub txtNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyUp
        On Error Resume Next
        Dim MySql As String = String.Empty
        Dim NWindow_Caption As String = String.Empty
        Dim NWidth As String = String.Empty
        Dim NType As String = String.Empty
        Dim AS_ASDS As Boolean

        Dim MyData As New Recordset
        ' Only the first parameter row is read; a null comboascdsc counts as True, which gives the
        ' ascending order in the F2 list below.
        Dim PSql As String = "select parameter.comboascdsc as ASDS From parameter"
        MyData.Open(PSql, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        If Not IsDBNull(MyData.Fields("ASDS").Value) Then
            AS_ASDS = MyData.Fields("ASDS").Value
        Else
            AS_ASDS = True
        End If
        If Not MyData Is Nothing Then MyData.Close()

        ' Called for every released key before the F2 test, so it sees arrow and function keys as
        ' well.
        JK_PrevMultiIntSno(e.KeyCode, txtNo, "sno", "", "bankcheque", G_Con)

        ' F2 opens a multi-column picker over all bankcheque rows; the five entries in the
        ' caption, width and type strings line up one for one with the five selected columns.
        If e.KeyCode = Keys.F2 Then
            SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
            NWindow_Caption = "SNO,SDATE,BANK NAME,FROM NO,TO NO"
            NWidth = "700,1200,3500,1000,900"
            NType = "1,1,1,7,7"

            If AS_ASDS = True Then
                ' The LEFT JOIN keeps cheque rows whose pcode has no party row, and pname is then
                ' null in the list.
                MySql = "SELECT bankcheque.sno, FORMAT(bankcheque.sdate,'dd/MM/yyyy') as sdate, party.pname, bankcheque.fromno, bankcheque.tono FROM bankcheque LEFT JOIN party ON bankcheque.pcode = party.pcode ORDER BY  bankcheque.sno  asc,bankcheque.sno  asc "
                Sk_MultiColSelectionWindow(txtNo, MySql, G_Con, txtBankName, NWindow_Caption, NWidth, NType, 0, 0, Nothing, "LIST OF CHEQUE RECEIVE FROM BANK", 1, 1)
            Else
                MySql = "SELECT bankcheque.sno, FORMAT(bankcheque.sdate,'dd/MM/yyyy') as sdate, party.pname, bankcheque.fromno, bankcheque.tono FROM bankcheque LEFT JOIN party ON bankcheque.pcode = party.pcode ORDER BY  bankcheque.sno  desc,bankcheque.sno  desc "
                Sk_MultiColSelectionWindow(txtNo, MySql, G_Con, txtBankName, NWindow_Caption, NWidth, NType, 0, 0, Nothing, "LIST OF CHEQUE RECEIVE FROM BANK", 1, 1)
            End If
            MySql = Nothing
            NWindow_Caption = Nothing
            NWidth = Nothing
            NType = Nothing
        End If
    End Sub

    Private Sub txtNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.LostFocus
        On Error Resume Next
        txtNo.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub txtDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.GotFocus
        On Error Resume Next
        txtDate.SelectAll()
        txtDate.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub txtDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDate.KeyDown
        On Error Resume Next
        Keyb(e)
        ' Key code 40 is Down arrow, which is turned into a Tab so focus moves to the next
        ' control.
        If e.KeyCode = 40 Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDate.KeyPress
        On Error Resume Next
        KeyF(e)
    End Sub

    Private Sub txtDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.LostFocus
        On Error Resume Next
        txtDate.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Every edit of the number reloads the form, and because CallData clears the fields when no
    ''' row matches, typing a new number wipes the bank, range and remarks.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.TextChanged
        SK_CheckMultiStrSno(txtNo, txtno1, "sno", "sno", "bankcheque", G_Con)
        SK_SavemultiIntSno(txtNo, "sno", "bankcheque", G_Con)
        AS_BankCheque_CallData_091011(Val(txtNo.Text))
    End Sub

    ''' <summary>
    ''' While either check fails, e.Cancel keeps focus in the number box; once both pass, Check2 is
    ''' unticked.
    ''' </summary>
    Private Sub txtNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNo.Validating
        On Error Resume Next
        If Sk_MultiIntNoCreatable(txtNo, "sno", "sno", "bankcheque", G_Con, P_Cl) = False Then
            MsgBox("Please Try anohter no!!!" & Chr(13) & "No Reserved By " & P_Cl & "!", MsgBoxStyle.Information, "Product Conversion")
            e.Cancel = True
        Else
            If SK_SavemultiIntSno(txtNo, "sno", "bankcheque", G_Con) = False Then
                e.Cancel = True
            Else
                If Check2.Checked = True Then
                    Check2.Checked = False
                End If
            End If
        End If
    End Sub

    Private Sub txtDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDate.Validating
        On Error Resume Next
        Dim TestDate As Boolean
        ' Text that is not a date goes through Sk_Fulldate; leaving is cancelled only when
        ' Sk_IsNullMskDate returns False, and focus is then sent to the bank name.
        If Not IsDate(txtDate.Text) Then
            Sk_Fulldate(txtDate)
            If Sk_IsNullMskDate(txtDate) = False Then e.Cancel = True
            txtBankName.Focus()
        Else
            TestDate = Sk_MskDateValidate(txtDate)
            If TestDate = False Then
                ' A date that parses but fails Sk_MskDateValidate is replaced with today in
                ' dd/MM/yyyy, the same pattern CallData writes, and the user stays in the box.
                txtDate.Text = Format(Now, "dd/MM/yyyy")
                e.Cancel = True
            End If
        End If
        TestDate = Nothing
    End Sub

    Private Sub txtBankName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankName.DoubleClick
        On Error Resume Next
        Dim MySql As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' Banks are the party rows with accounttype=17, sorted by name; SK_Strvalidate afterwards
        ' looks up the chosen name in party so txtBankTag carries its pcode.
        MySql = "Select pname As B From party where accounttype=17 Order By pname"
        Sk_Selectionwindow(txtBankName, MySql, "BANK LIST", G_Con, txtFromNo)
        SK_Strvalidate(txtBankName, txtBankTag, "pcode", "pname", "party", G_Con)
        MySql = Nothing
    End Sub

    Private Sub txtBankName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankName.GotFocus
        On Error Resume Next
        txtBankName.SelectAll()
        txtBankName.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub txtBankName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBankName.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = 40 Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtBankName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBankName.KeyPress
        On Error Resume Next
        Dim MySql As String = String.Empty
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CStr(e.KeyChar).ToUpper
        End If
        ' Enter (13) opens the bank list when the box is blank or the name fails SK_Strvalidate; a
        ' known name is passed on to KeyF instead.
        If Asc(e.KeyChar) = 13 Then
            If txtBankName.Text.Trim = "" Or SK_Strvalidate(txtBankName, txtBankTag, "pcode", "pname", "party", G_Con) = False Then
                Sk_FrmSelection = New Sk_FrmSelectionJK
                MySql = "Select pname As B From party where accounttype=17 Order By pname"
                Sk_Selectionwindow(txtBankName, MySql, "BANK LIST", G_Con, txtFromNo)
                SK_Strvalidate(txtBankName, txtBankTag, "pcode", "pname", "party", G_Con)
            Else
                KeyF(e)
            End If
        End If
        MySql = Nothing
    End Sub

    Private Sub txtBankName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBankName.LostFocus
        ' Leaving the bank name sets the number and date boxes back to tab stops.
        txtBankName.BackColor = Color.FromArgb(255, 255, 192)
        txtNo.TabStop = True
        txtDate.TabStop = True
    End Sub

    Private Sub txtFromNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromNo.GotFocus
        On Error Resume Next
        txtFromNo.SelectAll()
        txtFromNo.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub txtFromNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFromNo.KeyDown
        Keyb(e)
        If e.KeyCode = 40 Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtFromNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromNo.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CStr(e.KeyChar).ToUpper
        End If
        KeyF(e)
    End Sub

    Private Sub txtFromNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromNo.LostFocus
        On Error Resume Next
        txtFromNo.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Each change to the From number recomputes the page count, so lblPage follows the typing.
    ''' </summary>
    Private Sub txtFromNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromNo.TextChanged
        On Error Resume Next
        AS_GetChequePages_091011()
    End Sub

    Private Sub txtToNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToNo.GotFocus
        On Error Resume Next
        txtToNo.SelectAll()
        txtToNo.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub txtToNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToNo.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = 40 Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtToNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToNo.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CStr(e.KeyChar).ToUpper
        End If
        KeyF(e)
    End Sub

    Private Sub txtToNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToNo.LostFocus
        On Error Resume Next
        txtToNo.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Same recompute as for the From box, so either end of the range updates lblPage.
    ''' </summary>
    Private Sub txtToNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToNo.TextChanged
        On Error Resume Next
        AS_GetChequePages_091011()
    End Sub

    Private Sub txtRemarks_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.GotFocus
        On Error Resume Next
        txtRemarks.SelectAll()
        txtRemarks.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub txtRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRemarks.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = 40 Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemarks.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = CStr(e.KeyChar).ToUpper
        End If
        KeyF(e)
    End Sub

    Private Sub txtRemarks_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.LostFocus
        On Error Resume Next
        txtRemarks.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' The same button inserts or modifies; AS_BankCheque_AcceptModifyData_091011 tells the two
    ''' apart by its caption.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        On Error Resume Next
        AS_BankCheque_AcceptModifyData_091011()
    End Sub

    Private Sub cmdAccept_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccept.GotFocus
        On Error Resume Next
        cmdAccept.BackColor = Color.Orange
    End Sub

    Private Sub cmdAccept_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdAccept.KeyDown
        Keyb(e)
        If e.KeyCode = 40 Then SendKeys.Send(vbTab)
        ' Escape on Accept returns to the number box.
        If e.KeyCode = 27 Then txtNo.Focus()
    End Sub

    Private Sub cmdAccept_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdAccept.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer
        If KeyAscii = 27 Then
            txtNo.Focus()
        End If
        KeyAscii = 0
    End Sub

    Private Sub cmdAccept_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccept.LostFocus
        On Error Resume Next
        cmdAccept.BackColor = Color.Lime
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        On Error Resume Next
        AS_BankCheque_Delete_091011()
    End Sub

    Private Sub cmdDelete_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.GotFocus
        On Error Resume Next
        cmdDelete.BackColor = Color.Orange
    End Sub

    Private Sub cmdDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdDelete.KeyDown
        Keyb(e)
        If e.KeyCode = 40 Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cmdDelete_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdDelete.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ' Escape (27) on Delete returns focus to the number box.
            txtNo.Focus()
        End If
        KeyAscii = 0
    End Sub

    Private Sub cmdDelete_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.LostFocus
        On Error Resume Next
        cmdDelete.BackColor = Color.Lime
    End Sub

    Private Sub cmdReject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReject.Click
        On Error Resume Next
        Dim Ans As MsgBoxResult
        ' The prompt is answered with Yes or No; only Yes closes the form.
        Ans = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", vbQuestion + vbYesNo, "Product Conversion")
        If Ans = MsgBoxResult.Yes Then
            ' Turning off AutoValidate first lets the form close even if the focused control would
            ' cancel its Validating event.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        Ans = Nothing
    End Sub

    Private Sub cmdReject_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReject.GotFocus
        On Error Resume Next
        cmdReject.BackColor = Color.Orange
    End Sub

    Private Sub cmdReject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdReject.KeyDown
        On Error Resume Next
        ' Escape is handled before Keyb so it only moves focus back to the number box.
        If e.KeyCode = 27 Then
            txtNo.Focus()
            Exit Sub
        End If
        Keyb(e)
        If e.KeyCode = 40 Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cmdReject_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdReject.KeyPress
        On Error Resume Next
        Dim KeyAscii As Integer
        If KeyAscii = 27 Then
            txtNo.Focus()
        End If
        KeyAscii = 0
    End Sub

    Private Sub cmdReject_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReject.LostFocus
        On Error Resume Next
        cmdReject.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Loads the bankcheque row with the given sno into the controls and sets the caption to
    ''' "&amp;Modify"; with no row it clears the form, which resets the caption to "&amp;Accept".
    ''' </summary>
    Public Sub AS_BankCheque_CallData_091011(ByVal Id As Long)
        Dim Sql As String = String.Empty
        Dim MyData As New Recordset

        Sql = ""
        Sql = "SELECT bankcheque.sno, FORMAT(bankcheque.sdate,'dd/MM/yyyy') as sdate, party.pname,party.pcode, bankcheque.fromno,bankcheque.tono,bankcheque.remarks FROM bankcheque LEFT JOIN party ON bankcheque.pcode = party.pcode where bankcheque.sno=" & Id
        MyData.Open(Sql, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        ' A static cursor reports the real row count, so a count above zero means the sno exists.
        If MyData.RecordCount > 0 Then
            MyData.MoveFirst()
            If Not IsDBNull(MyData.Fields("sdate").Value) Then
                txtDate.Text = Format(CDate(MyData.Fields("sdate").Value), "dd/MM/yyyy")
            Else
                txtDate.Text = ""
            End If
            If IsDBNull(MyData.Fields("pname").Value) Then
                txtBankName.Text = ""
                txtBankTag.Text = ""
            Else
                txtBankName.Text = MyData.Fields("pname").Value
                ' txtBankTag holds the pcode of the bank; this code, not the name, is what the
                ' save writes and what the duplicate check filters on.
                txtBankTag.Text = MyData.Fields("pcode").Value
            End If

            ' Val turns a stored number into its text form and gives 0 if the field is null.
            txtFromNo.Text = Val(MyData.Fields("fromno").Value)
            txtToNo.Text = Val(MyData.Fields("tono").Value)
            lblPage.Text = Val(txtToNo.Text) - Val(txtToNo.Text)

            txtRemarks.Text = IIf(IsDBNull(MyData.Fields("remarks").Value), "", MyData.Fields("remarks").Value)
            cmdAccept.Text = "&Modify"
        Else
            AS_BankCheque_ClearMain_091011()
        End If

        ' Runs in both branches, so lblPage ends up as the inclusive count of the From and To
        ' boxes whatever was assigned above.
        AS_GetChequePages_091011()

        If Not MyData Is Nothing Then MyData.Close()
        Sql = Nothing
        MyData = Nothing
    End Sub

    ''' <summary>
    ''' Puts the form in new-entry state: today's date, empty bank and range, zero pages and the
    ''' "&amp;Accept" caption. txtNo is left untouched, so callers set the next number themselves.
    ''' </summary>
    Public Sub AS_BankCheque_ClearMain_091011()
        On Error Resume Next
        txtDate.Text = Format(Now, "dd/MM/yyyy")
        txtBankName.Text = ""
        txtBankTag.Text = ""
        txtFromNo.Text = ""
        txtToNo.Text = ""
        lblPage.Text = 0
        txtRemarks.Text = ""
        cmdAccept.Text = "&Accept"
    End Sub

    ''' <summary>
    ''' Asks for confirmation, runs the checks in order and stops at the first failure with focus on
    ''' the offending box; only when all pass does it write the row, log it and reset or refocus.
    ''' </summary>
    Public Sub AS_BankCheque_AcceptModifyData_091011()
        On Error Resume Next
        Dim MStyle As MsgBoxStyle
        Dim mtitle As String = String.Empty
        Dim mmsg As String = String.Empty

        MStyle = MsgBoxStyle.YesNo + MsgBoxStyle.Question
        mtitle = cmdAccept.Text.Trim
        ' Mid from position 2 drops the leading ampersand of the caption, so "&Modify" gives the
        ' prompt "Modify !!!".
        mmsg = Space(4) & Mid(mtitle, 2, mtitle.Length) & " !!! " & Chr(13) & "Are You Sure ?"

        Dim MyAns As Integer = MsgBox(mmsg, MStyle, "Product Conversion")

        ' 6 is the Yes result of MsgBox; any other answer skips straight to the end.
        If MyAns = 6 Then
            ' An empty masked date shows only its separators, for example "  /  /", so removing
            ' spaces leaves "//".
            If Replace(txtDate.Text.Trim, " ", "", 1, -1, CompareMethod.Text) = "//" Then
                MsgBox("Please enter S Date!", MsgBoxStyle.Information, "S Date")
                txtDate.Focus()
                Exit Sub
            End If
            If txtBankTag.Text.Trim = "" Then
                MsgBox("Please enter Bank Name!", MsgBoxStyle.Information, "Bank Name")
                txtBankName.Focus()
                Exit Sub
            End If
            ' Both ends must be above zero and To must be strictly greater than From: 100 to 150
            ' passes, 100 to 100 and 150 to 100 are refused.
            If Val(txtFromNo.Text) <= 0 Then
                MsgBox("Invalid From Cheque No!", MsgBoxStyle.Information, "Check No")
                txtFromNo.Focus()
                txtFromNo.SelectAll()
                Exit Sub
            End If
            If Val(txtToNo.Text) <= 0 Then
                MsgBox("Invalid To Cheque No!", MsgBoxStyle.Information, "Check No")
                txtToNo.Focus()
                txtToNo.SelectAll()
                Exit Sub
            End If
            If Val(txtToNo.Text) < Val(txtFromNo.Text) Then
                MsgBox("Invalid To Cheque No!", MsgBoxStyle.Information, "Check No")
                txtToNo.Focus()
                txtToNo.SelectAll()
                Exit Sub
            End If
            If Val(txtToNo.Text) = Val(txtFromNo.Text) Then
                MsgBox("From Cheque No and To Cheque No can't be equal!!", MsgBoxStyle.Information, "Check No")
                txtFromNo.Focus()
                txtFromNo.SelectAll()
                Exit Sub
            End If

            Dim DupID As String = String.Empty
            DupID = ""
            ' In Accept mode 0 is passed so every range of this bank is checked; in Modify mode
            ' the current sno is passed so the row being edited is not compared with itself.
            DupID = AS_CheckIDDuplicate_201011(Val(txtBankTag.Text), Val(txtFromNo.Text), Val(txtToNo.Text), IIf(cmdAccept.Text = "&Accept", 0, Val(txtNo.Text)))

            If DupID <> "" Then
                MsgBox(DupID, MsgBoxStyle.Information, "Product Conversion")
                txtFromNo.Focus()
                txtFromNo.SelectAll()
                Exit Sub
            End If

            If Val(lblPage.Text) < 0 Then
                MsgBox("Invalide Cheque No!", MsgBoxStyle.Information, "Check No Name")
                txtFromNo.Focus()
                txtFromNo.SelectAll()
                Exit Sub
            End If


            Dim Sql As String = String.Empty
            Sql = ""
            Dim MyData As New Recordset
            Dim MyLogData As New ADODB.Command
            ' Clears Err so the check after the write reports only errors raised while opening,
            ' filling or saving the recordset.
            Err.Clear()
            Sql = "Select * from bankcheque where sno=" & Val(txtNo.Text)
            MyData.Open(Sql, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
            Dim rst As Integer = MyData.RecordCount
            ' No row for this sno means a new entry: AddNew and set sno; otherwise the fields of
            ' the existing row are overwritten in place.
            If rst = 0 Then MyData.AddNew()

            If rst = 0 Then MyData.Fields("sno").Value = Val(txtNo.Text)

            ' A blank date is stored as DBNull rather than as the separator text.
            If Replace(txtDate.Text, " ", "", 1, -1, CompareMethod.Text) = "//" Then
                MyData.Fields("sdate").Value = DBNull.Value
            Else
                MyData.Fields("sdate").Value = txtDate.Text
            End If

            '     bankcheque sno,sdate,pcode,fromno,tono,remarks

            MyData.Fields("pcode").Value = Val(txtBankTag.Text)
            MyData.Fields("fromno").Value = Val(txtFromNo.Text)
            MyData.Fields("tono").Value = Val(txtToNo.Text)
            ' Remarks are upper-cased on save, which also covers pasted text that KeyPress never
            ' saw.
            MyData.Fields("remarks").Value = txtRemarks.Text.ToUpper

            ' A new row is saved with Update and an existing one with UpdateBatch limited to the
            ' current record.
            If rst = 0 Then
                MyData.Update()
            Else
                MyData.UpdateBatch(AffectEnum.adAffectCurrent)
            End If
            ' Because of Resume Next, a failed save shows up only here: the message is shown,
            ' pending changes are cancelled, and no log entry is written.
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Information, "Product Conversion")
                MyData.CancelUpdate()
                If Not MyData Is Nothing Then MyData.Close()
                Exit Sub
            End If
            If Not MyData Is Nothing Then MyData.Close()

            ' The log action code is 1 for a new entry and 2 for an edit; Delete uses 3.
            WriteUserlog_Thread(IIf(rst = 0, "Bank Cheque Receive Entry", "Bank Cheque Receive Edit"), txtNo.Text.Trim, "MASTERCREATION", "", "", "", "", "", , IIf(rst = 0, 1, 2), 0)

            ' After a new entry the form is cleared and SK_NewMultiIntSNo supplies the next serial
            ' number; after a modify the fields stay and focus returns to the number.
            If cmdAccept.Text = "&Accept" Then
                AS_BankCheque_ClearMain_091011()
                txtNo.Text = SK_NewMultiIntSNo("sno", "bankcheque", G_Con)
                txtBankName.Focus()
            Else
                txtNo.Focus()
            End If
            Sql = Nothing
            MyData = Nothing
            rst = Nothing
            DupID = Nothing
        End If
        MStyle = Nothing
        mtitle = Nothing
        mmsg = Nothing
        MyAns = Nothing
    End Sub

    Public Sub AS_BankCheque_Delete_091011()
        On Error Resume Next
        Dim msg As String = String.Empty
        Dim SNo As String = String.Empty
        msg = ""
        msg = " Delete???" & vbNewLine & "Are you sure?"
        If MsgBox(msg, vbQuestion + vbYesNo, "Delete???") = vbYes Then
            SNo = txtNo.Text.Trim
            ' Deletes by the numeric value of the number box; if no row matches, nothing is
            ' removed, but the log entry and reset below still run.
            G_Con.Execute("Delete * from bankcheque where sno=" & Val(txtNo.Text))
            WriteUserlog_Thread("Bank Cheque Receive Delete", SNo, "MASTERCREATION", "", "", "", "", "", , 3)
            AS_BankCheque_ClearMain_091011()
            txtNo.Text = SK_NewMultiIntSNo("sno", "bankcheque", G_Con)
            txtBankName.Focus()
        End If
        msg = Nothing
    End Sub

    ''' <summary>
    ''' Shows the inclusive count of cheques in the range, To minus From plus 1: 100 to 149 gives
    ''' 50. A blank, zero or negative box gives 0, and a To below From also gives 0, for example 150
    ''' to 100 gives -49, which becomes 0.
    ''' </summary>
    Public Sub AS_GetChequePages_091011()
        On Error Resume Next
        Dim FirstNo As Integer = 0
        Dim LastNo As Integer = 0
        Dim ComboNo As String = String.Empty
        ComboNo = "00"
        If Val(txtFromNo.Text) > 0 Then
            ' CInt raises an overflow for values beyond Integer range; under Resume Next the
            ' assignment is skipped, the number stays 0 and the count shows 0.
            FirstNo = CInt(Val(txtFromNo.Text))
        End If
        If Val(txtToNo.Text) > 0 Then
            LastNo = CInt(Val(txtToNo.Text))
        End If
        ComboNo = FirstNo.ToString & LastNo.ToString
        If FirstNo = 0 Or LastNo = 0 Then
            lblPage.Text = 0
        Else
            lblPage.Text = Val(txtToNo.Text) + 1 - Val(txtFromNo.Text)
            If Val(lblPage.Text) < 0 Then
                lblPage.Text = 0
            End If
        End If
        FirstNo = 0
        LastNo = 0
        ComboNo = Nothing
    End Sub


    ''' <summary>
    ''' Returns an empty string when the new range shares no number with another range of the same
    ''' bank, or a message naming the clashing cheque number, its date and its sno. A non-zero Id
    ''' leaves out the row with that sno.
    ''' </summary>
    Private Function AS_CheckIDDuplicate_201011(ByVal BankCode As Integer, ByVal FromChk As Integer, ByVal ToChk As Integer, Optional ByVal Id As Integer = 0) As String
        On Error Resume Next
        Dim MySql As String = String.Empty
        Dim MyData As New Recordset
        Dim ChkNo As String = String.Empty
        Dim ChkVNo As String = String.Empty
        Dim ErrMsg As String = ""
        Dim X As Integer

        For X = FromChk To ToChk
            If ChkNo = "" Then
                ChkNo = X.ToString
            Else
                ChkNo = ChkNo & "," & X
            End If
        Next
        If Id = 0 Then
            ' Dates come back as dd/MM/yy in ChkDate, only for use in the message.
            MySql = "Select sno,fromno, tono,format(sdate,'dd/MM/yy') as ChkDate from bankcheque where pcode=" & BankCode
        Else
            MySql = "Select sno,fromno, tono,format(sdate,'dd/MM/yy') as ChkDate from bankcheque where pcode=" & BankCode & " and sno<>" & Id
        End If

        MyData.Open(MySql, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        If MyData.RecordCount > 0 Then
            Do While Not MyData.EOF
                Dim Fno As Integer = MyData.Fields("fromno").Value
                Dim TNo As Integer = MyData.Fields("tono").Value
                ' Compares every stored number with every new number, so the work per row is the
                ' product of the two range sizes; for a stored 100 to 150 and a new 140 to 160,
                ' the first match is X=140, and 140 is reported.
                For X = Fno To TNo
                    Dim i As Integer
                    For i = FromChk To ToChk
                        If i = X Then
                            ErrMsg = "Cheque No: " & X.ToString & " allready received as on " & MyData.Fields("chkDate").Value & " for SNo " & MyData.Fields("sno").Value & "!"
                            ' Exit Do leaves the row loop too, so only the first clashing row in
                            ' recordset order is reported.
                            Exit Do
                        End If
                    Next
                Next

                MyData.MoveNext()
            Loop
        End If
        If Not MyData Is Nothing Then MyData.Close()
        AS_CheckIDDuplicate_201011 = ErrMsg
        MySql = Nothing
        MyData = Nothing
        ChkNo = Nothing
        ChkVNo = Nothing
        ErrMsg = Nothing
        X = Nothing
    End Function

    Private Sub AS_frmChequeRevieveFromBank_091011_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Alt+R and Alt+C both go through the same close confirmation as the Reject button.
        If (e.Alt = True And e.KeyCode = Keys.R) Or (e.Alt = True And e.KeyCode = Keys.C) Then
            cmdReject_Click(sender, System.EventArgs.Empty)
            Exit Sub
        End If
    End Sub

    Private Sub AS_frmChequeRevieveFromBank_091011_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        txtBankName.Focus()
        ' A new form starts in new-entry state with the next serial number and today's date.
        txtNo.Text = SK_NewMultiIntSNo("sno", "bankcheque", G_Con)
        txtDate.Text = Format(Now, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Closes the given connection if it is open (State 1) and opens a new one with the Jet OLE DB
    ''' provider on File plus ".accdb", storing the string in ADOStrcnn. The parameter is ByVal and
    ''' shadows the global name, so callers must use the returned connection.
    ''' </summary>
    Public Function asOpenDB(ByVal G_Con As Connection) As Connection
        On Error Resume Next

        If G_Con.State = 1 Then
            G_Con.Close()
        End If

        ADOStrcnn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & File & ".accdb;Persist Security Info=False"
        G_Con = New Connection
        G_Con.Open(ADOStrcnn)

        Return G_Con

    End Function

    Public Function asCloseDB(ByVal G_Con) As Connection

        On Error Resume Next
        Return G_Con

    End Function

    Private Sub txtBankName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBankName.TextChanged

    End Sub

    Private Sub txtDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtDate.MaskInputRejected

    End Sub

    Private Sub txtBankName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBankName.Validating
        ' Leaving the bank box is cancelled while SK_Strvalidate returns False for the typed name.
        If SK_Strvalidate(txtBankName, txtBankTag, "pcode", "pname", "party", G_Con) = False Then e.Cancel = True
    End Sub

    Private Sub AS_frmChequeRevieveFromBank_091011_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Called once when the form has closed, with the number box and the "SNO" and "sdate"
        ' column names.
        SK_CheckMultiIntSno(txtNo, txtno1, "SNO", "sdate", "bankcheque", G_Con)
    End Sub

    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs after the form has closed, so no control is used any more.
        Dim N_jkMemoryClean As New jkMemoryCleaner
        N_jkMemoryClean.FlushMem()
    End Sub
End Class
