' Runs the entry side of a sales target form: header fields (serial number, target month and date,
' headquarter, MSR or party) and a product grid are checked, the month is tested for a duplicate
' target, and after a Yes/No prompt rkSTargetAdd is called. Lookup text boxes share one pattern:
' Enter or double-click opens a picker window (a fresh Sk_FrmSelection or SK_FrmMulticolSelection
' each time), and SK_Strvalidate then matches the name to its code box. Quantity and rate allow
' only numeric-style keys and call calTargetPms on every change. The serial number is checked and
' saved when txtno is validated and handed to SK_CheckMultiIntSno when the form closes, all
' through the shared G_Con connection. Option Compare Text makes every string "=" below
' case-insensitive.
Option Compare Text

Partial Public Class pmsFrmTargetEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in a fixed order, and each failing check shows one message, focuses the field at
    ''' fault and exits, so only the first problem is reported per click. On Error Resume Next means
    ''' a failing statement is skipped and execution continues on the next line.
    ''' </summary>
    Private Sub btnaccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaccept.Click
        On Error Resume Next
        Dim GMsgBoxDefaultButton As Windows.Forms.DialogResult
        Dim MsgStyle As MsgBoxStyle
        Dim str_Style As String = String.Empty
        Dim str_Message As String = String.Empty


        If txtno.Text.Trim = "" Then
            MsgBox("Please Enter The Sno !!!", MsgBoxStyle.Information)
            txtno.Focus()
            Exit Sub
        End If

        ' Only the exact text "0" is caught here; text such as "00" is a different string and
        ' passes.
        If txtno.Text = "0" Then
            MsgBox("Serial No. Cannot Be Zero !!!", MsgBoxStyle.Information)
            txtno.Focus()
            Exit Sub
        End If

        ' Once spaces are stripped from an unfilled month mask, only its literal separator is
        ' left, so "/" means nothing was typed. A partly filled month passes this check.
        If Replace(Maskedtxttargetmonth.Text.Trim, " ", "") = "/" Then
            MsgBox("Target Month Is Required!", MsgBoxStyle.Information)
            Maskedtxttargetmonth.Focus()
            Exit Sub
        End If

        ' Same test for the date mask, whose two separators leave "//" when it is empty.
        If Replace(MaskTargetDate.Text.Trim, " ", "") = "//" Then
            MsgBox("Target Date Is Required!", MsgBoxStyle.Information)
            MaskTargetDate.Focus()
            Exit Sub
        End If

        If txtheadqtr.Text.Trim = "" Then
            MsgBox("HeadQtr Is Required!", MsgBoxStyle.Information)
            txtheadqtr.Focus()
            Exit Sub
        End If

        If txtmsrname.Text.Trim = "" Then
            MsgBox("MSR Name Is Required!", MsgBoxStyle.Information)
            txtmsrname.Focus()
            Exit Sub
        End If


        ' A grid with no rows at all fails at once; the loop below handles rows that exist but are
        ' blank.
        If dgproduct.Rows.Count = 0 Then
            MsgBox("No Item Selected !!! " & vbCrLf & "Please Select the Product !!!")
            txtparticulars.Focus()
            Exit Sub
        End If

        ' At least one row must have text in column 0 or column 1. Convert.ToString turns Nothing
        ' and DBNull into "", so empty cells count as blank.
        If dgproduct.Rows.Count > 0 Then
            Dim nRec As Boolean = False
            For cntr = 0 To dgproduct.Rows.Count - 1 Step 1
                If (Convert.ToString(dgproduct(0, cntr).Value) <> "" Or Convert.ToString(dgproduct(1, cntr).Value) <> "") Then
                    nRec = True
                    Exit For
                End If
            Next
            If (nRec = False) Then
                MsgBox("No Item Selected !!! " & vbCrLf & "Please Select the Product !!!")
                Txtgroup.Focus()
                Exit Sub
            End If

        End If

        ' The duplicate-month check runs only in Accept mode. Option Compare Text also matches a
        ' caption such as "&accept".
        If btnaccept.Text = "&Accept" Then
            Dim TargetDate As String = String.Empty
            Dim TargetDateExist As String = String.Empty
            Dim iMSRNo As Integer
            ' Val returns 0 for text with no leading number, so an empty MSR code queries msrno =
            ' 0.
            iMSRNo = Val(txtmsrno.Text)
            Dim nRecordCount As Integer
            Dim rststockinit As New ADODB.Recordset
            Dim TableQuery As String = String.Empty
            ' Clears earlier errors that were skipped over, so the Err.Number test below reflects
            ' only CDate, the query open and RecordCount.
            Err.Clear()
            ' The month is re-formatted as MM/dd/yyyy inside # delimiters, the date literal form
            ' of Jet/Access SQL, so the query matches that exact date for this MSR.
            TableQuery = "" : TableQuery = "Select msrno,targetmonth from target where msrno = " & iMSRNo & " and targetmonth=#" & Format(CDate(Maskedtxttargetmonth.Text), "MM/dd/yyyy") & "#"
            ' Cursor type 3 is adOpenStatic and lock type 2 is adLockPessimistic. A static cursor
            ' gives a real RecordCount, where a forward-only cursor would give -1.
            rststockinit.Open(TableQuery, G_Con, 3, 2)
            nRecordCount = rststockinit.RecordCount
            ' A month that CDate cannot parse, or a failed open, lands here because Resume Next
            ' carried execution past the failing line.
            If Err.Number <> 0 Then
                rststockinit.Close()
                MsgBox("Target Month Could Not Be Checked!", MsgBoxStyle.Information)
                Maskedtxttargetmonth.Focus()
                Exit Sub
            End If
            ' Only the first returned row is compared, by month and year. For example, an existing
            ' row and the entered month that both format to "04/" plus the same year block the
            ' save.
            If nRecordCount > 0 Then
                TargetDateExist = Format(CDate(rststockinit.Fields("targetmonth").Value), "MM/yyyy")
                TargetDate = Format(CDate(Maskedtxttargetmonth.Text), "MM/yyyy")
                If TargetDate = TargetDateExist Then
                    rststockinit.Close()
                    MsgBox("Duplicate Target For Same Month Not allowed")
                    Maskedtxttargetmonth.Focus()
                    Exit Sub
                End If
            End If
            rststockinit.Close()
        End If

        MsgStyle = MsgBoxStyle.Question
        MsgStyle = MsgStyle Or MsgBoxStyle.YesNo

        ' The prompt is built from the button caption. Mid from position 2 drops the leading "&"
        ' accelerator, so "&Accept" gives "    Accept !!! " followed by "Are You Sure ?" on a new
        ' line. A length past the end just stops at the end of the string.
        str_Style = btnaccept.Text.Trim

        str_Message = Space(4) & Mid(str_Style, 2, str_Style.Length) & " !!! " & vbCr & "Are You Sure ?"
        GMsgBoxDefaultButton = MsgBox(str_Message, MsgStyle)
        ' MsgBox returns a MsgBoxResult, which is compared with DialogResult members. Yes (6) and
        ' No (7) have the same values in both enums. A No answer does nothing.
        Select Case GMsgBoxDefaultButton
            Case System.Windows.Forms.DialogResult.No
            Case System.Windows.Forms.DialogResult.Yes


                rkSTargetAdd()
        End Select

        ' In Modify mode ReadTarget runs after the prompt whether the answer was Yes or No.
        If btnaccept.Text = "&Modify" Then
            ReadTarget()
        End If

    End Sub

    ''' <summary>
    ''' Passes both serial boxes and the "targetno" column of the "Target" table to
    ''' SK_CheckMultiIntSno, which pairs with the number handling in txtno_Validating. A forced
    ''' garbage collection follows.
    ''' </summary>
    Private Sub TARGETPMS_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        SK_CheckMultiIntSno(txtno, txtno1, "targetno", " ", "Target", G_Con)
        '------------------------------------------------------------
        ' Purpose   : Destroy The Memory
        ' Receive   : None
        ' Return    : Nothing
        '------------------------------------------------------------
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Alt+R calls the reject handler directly with an empty EventArgs, the same as clicking the
    ''' button.
    ''' </summary>
    Private Sub TARGETPMS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        If e.Alt = True Then
            If e.KeyCode = Keys.R Then
                btnreject_Click(sender, System.EventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' AllowResize is cleared after the first resize, so later loads skip ResizeSelectionFormjk.
    ''' Reject has CausesValidation off, so clicking it does not fire txtno_Validating, which can
    ''' cancel and hold focus in txtno. Txtgroup is taken out of the tab order only after TargetLoad
    ''' has run.
    ''' </summary>
    Private Sub TARGETPMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        If AllowResize Then
            ResizeSelectionFormjk(Me, False, 0, 0)
            AllowResize = False
        End If
        txtno.TabStop = True
        btnreject.CausesValidation = False
        TargetLoad()
        Txtgroup.TabStop = False
    End Sub

    ''' <summary>
    ''' ChkPartyWise chooses the picker source: parties with accounttype 1, or distinct MSR names.
    ''' After the picker, SK_Strvalidate fills txtmsrno from the code column of the same table,
    ''' PCODE or msrno.
    ''' </summary>
    Private Sub txtmsrname_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmsrname.DoubleClick
        On Error Resume Next
        Dim strselectquery As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        If ChkPartyWise.Checked Then
            strselectquery = "Select p.pname, p.pcode from party As p where p.accounttype=1 Order By p.pname asc"
            Sk_Selectionwindow(txtmsrname, strselectquery, "PARTY", G_Con, txtprevno, Nothing, Nothing)
            SK_Strvalidate(txtmsrname, txtmsrno, "PCODE", "PNAME", "PARTY", G_Con, "")
        Else
            strselectquery = "Select distinct msrname As B From msr Order By msrname"
            Sk_Selectionwindow(txtmsrname, strselectquery, "MSR LIST", G_Con, txtprevno, Nothing, Nothing)
            SK_Strvalidate(txtmsrname, txtmsrno, "msrno", "msrname", "msr", G_Con, "")
        End If
        strselectquery = Nothing
    End Sub

    Private Sub txtmsrname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmsrname.GotFocus
        On Error Resume Next
        txtmsrname.SelectAll()
        txtmsrname.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Down arrow sends Tab, moving focus to the next control in tab order after Keyb has seen the
    ''' key.
    ''' </summary>
    Private Sub txtmsrname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtmsrname.KeyDown
        '------------------------------------------------------------
        ' Purpose   : Validate the Entry
        ' Receive   : e As System.Windows.Forms.KeyEventArgs
        ' Return    : Nothing
        '------------------------------------------------------------
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Lowercase ASCII a–z (97–122) are uppercased before KeyValidateSpecialChar runs.
    ''' </summary>
    Private Sub txtmsrname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmsrname.KeyPress
        '------------------------------------------------------------
        ' Purpose   : Level 1 Validation
        ' Receive   : e As System.Windows.Forms.KeyPressEventArgs
        ' Return    : Nothing
        '------------------------------------------------------------
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyValidateSpecialChar(e)
        If Asc(e.KeyChar) = 13 Then
            ' Enter opens the picker when the box is blank or SK_Strvalidate returns False, and
            ' otherwise passes the key to KeyF. Because "Or" is not short-circuiting,
            ' SK_Strvalidate runs even when the text is blank.
            If txtmsrname.Text.Trim = "" Or If(ChkPartyWise.Checked, SK_Strvalidate(txtmsrname, txtmsrno, "PCODE", "PNAME", "PARTY", G_Con, ""), SK_Strvalidate(txtmsrname, txtmsrno, "msrno", "msrname", "msr", G_Con, "")) = False Then
                Dim strselectquery As String = String.Empty
                Sk_FrmSelection = New Sk_FrmSelectionJK
                If ChkPartyWise.Checked Then
                    strselectquery = "Select p.pname, p.pcode from party As p where p.accounttype=1 Order By p.pname asc"
                    ' The control that takes focus after the picker depends on whether txtprevno
                    ' is enabled. Otherwise focus goes to Txtgroup in party mode or to
                    ' txtparticulars in MSR mode.
                    If txtprevno.Enabled Then
                        Sk_Selectionwindow(txtmsrname, strselectquery, "PARTY", G_Con, txtprevno, Nothing, Nothing)
                    Else
                        Sk_Selectionwindow(txtmsrname, strselectquery, "PARTY", G_Con, Txtgroup, Nothing, Nothing)
                    End If
                    SK_Strvalidate(txtmsrname, txtmsrno, "PCODE", "PNAME", "PARTY", G_Con, "")

                Else
                    strselectquery = "Select distinct msrname As B From msr Order By msrname"
                    If txtprevno.Enabled Then
                        Sk_Selectionwindow(txtmsrname, strselectquery, "MSR LIST", G_Con, txtprevno, Nothing, Nothing)
                    Else
                        Sk_Selectionwindow(txtmsrname, strselectquery, "MSR LIST", G_Con, txtparticulars, Nothing, Nothing)
                    End If
                    SK_Strvalidate(txtmsrname, txtmsrno, "msrno", "msrname", "msr", G_Con, "")
                End If
            Else
                KeyF(e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Headquarter names come from the district table. After the pick, SK_Strvalidate puts
    ''' districtno into txtheadqtrNo, and the picker then hands focus to txtmsrname.
    ''' </summary>
    Private Sub txtheadqtr_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtheadqtr.DoubleClick
        On Error Resume Next
        Dim strselectquery As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        strselectquery = "Select distinct districtname As B From district Order By districtname"
        Sk_Selectionwindow(txtheadqtr, strselectquery, "DISTRICT LIST", G_Con, txtmsrname, Nothing, Nothing)
        SK_Strvalidate(txtheadqtr, txtheadqtrNo, "districtno", "districtname", "district", G_Con, "")
        strselectquery = Nothing
    End Sub

    Private Sub txtheadqtr_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtheadqtr.GotFocus
        On Error Resume Next
        txtheadqtr.SelectAll()
        txtheadqtr.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Escape skips ahead: to Txtgroup in party mode, otherwise to txtparticulars. Keyb still
    ''' receives the key afterwards.
    ''' </summary>
    Private Sub txtheadqtr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtheadqtr.KeyDown
        On Error Resume Next
        If ChkPartyWise.Checked Then
            If e.KeyCode = Keys.Escape Then
                Txtgroup.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            txtparticulars.Focus()
        End If
        Keyb(e)
    End Sub

    Private Sub txtheadqtr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtheadqtr.KeyPress
        On Error Resume Next
        Dim strselectquery As String = String.Empty
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = UCase(e.KeyChar)
        End If
        KeyValidateSpecialChar(e)
        If Asc(e.KeyChar) = 13 Then
            ' Same Enter rule as the MSR box: a blank box or a False match opens the district
            ' picker. "Or" again evaluates SK_Strvalidate in both cases.
            If txtheadqtr.Text.Trim = "" Or SK_Strvalidate(txtheadqtr, txtheadqtrNo, "districtno", "districtname", "district", G_Con, "") = False Then
                Sk_FrmSelection = New Sk_FrmSelectionJK
                strselectquery = "Select distinct districtname As B From district Order By districtname"
                Sk_Selectionwindow(txtheadqtr, strselectquery, "DISTRICT LIST", G_Con, txtmsrname, Nothing, Nothing)
                SK_Strvalidate(txtheadqtr, txtheadqtrNo, "districtno", "districtname", "district", G_Con, "")
            Else
                KeyF(e)
            End If
        End If
        strselectquery = Nothing
    End Sub

    Private Sub txtheadqtr_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtheadqtr.LostFocus
        On Error Resume Next
        ' Unlike the other fields, which go back to White, this box is restored to LemonChiffon
        ' when it loses focus.
        txtheadqtr.BackColor = Color.LemonChiffon
    End Sub

    ''' <summary>
    ''' Errors jump to L0, which logs them and either retries or continues.
    ''' </summary>
    Private Sub txtparticulars_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtparticulars.DoubleClick
        On Error GoTo L0
        Dim strselectquery As String = String.Empty
        Dim strcolname As String = String.Empty
        Dim strcolwidth As String = String.Empty
        Dim strfor As String = String.Empty
        strcolname = "PNO1, PRODUCT NAME, PRODUCT GROUP, COMPANY, SALE TAX, PURCHASE TAX"
        strcolwidth = "1000, 3000, 2000, 2100"
        strfor = "1, 1, 1, 1, 1, 1"
        ' The left join keeps products with no matching party; their company column is null. The
        ' picker lists every product by name and then moves focus to txtquantity.
        strselectquery = "Select product.pno1, PRODUCT.pname, PRODUCT.groupname, party.pname, PRODUCT.SALETAX, PRODUCT.PURCHASETAX" & _
                         " FROM product" & _
                         " left join party On product.company=party.pcode" & _
                         " ORDER BY product.pname"
        Sk_MultiColSelectionWindow(txtparticulars, strselectquery, G_Con, txtquantity, strcolname, strcolwidth, strfor, 1, 0, Nothing, "LIST Of PRODUCT", 0, 1, strselectquery, 0, Nothing, "", "", 0, "", 0)
        ' Matches the picked product name to its pno1 and puts that code in txtpno.
        SK_Strvalidate(txtparticulars, txtpno, "pno1", "pname", "product", G_Con, "")
        strselectquery = Nothing
        strcolname = Nothing
        strcolwidth = Nothing
        strfor = Nothing
        Exit Sub
L0:
        ' The stack trace is built from the current exception with file information. Its last 8
        ' characters are logged as the line text.
        Dim AppExp As New StackTrace(Err.GetException(), True)
        Dim strLineNumber As String = Microsoft.VisualBasic.Right(AppExp.ToString, 8)
        Dim strProcedureName As String = ""
        Dim sFrame As StackFrame
        Dim sFrames As StackFrame() = AppExp.GetFrames
        ' Each pass overwrites the name, so the logged procedure name is that of the last frame.
        For Each sFrame In sFrames
            strProcedureName = sFrame.GetMethod.Name & vbNewLine
        Next
        createErrorLogDir()
        ' When a lock or "Could not update" error occurs, it is appended to
        ' TargetEntrySaveErr.txt, the code waits 2 seconds, and Resume retries the same statement.
        ' This repeats for as long as the error recurs.
        If Err.Description.Contains("currently locked") = True Or Err.Description.Contains("Could not update") = True Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" & strLineNumber & Err.Number.ToString & " -Run Time Ex:(" & _
                                                                                         Err.Description & ") Fun:" & strProcedureName & vbCrLf, True)
            Threading.Thread.Sleep(2000)
            Resume
        End If
        ' Any other error is appended to the same log, and Resume Next continues after the failing
        ' statement.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" & strLineNumber & Err.Number.ToString & " -Run Time Ex:(" & _
            Err.Description & ") Fun:" & strProcedureName & vbCrLf, True)
        Resume Next
    End Sub

    Private Sub txtparticulars_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtparticulars.GotFocus
        txtparticulars.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' F9 jumps to the product grid. Escape goes to Accept when the grid has rows, otherwise to
    ''' Reject. Shift+Tab goes back to Txtgroup only in party mode.
    ''' </summary>
    Private Sub txtparticulars_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtparticulars.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F9 Then
            dgproduct.Focus()
        End If
        If e.KeyCode = Keys.Escape Then
            If dgproduct.Rows.Count > 0 Then
                btnaccept.Focus()
            Else
                btnreject.Focus()
            End If
        End If
        If (e.KeyCode = Keys.Tab And e.Shift = True) Then
            If ChkPartyWise.Checked Then
                Txtgroup.Focus()
            Else
            End If
        End If
        Keyb(e)

    End Sub

    Private Sub txtparticulars_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtparticulars.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyValidateSpecialChar(e)
        Dim strselectquery As String = String.Empty
        strselectquery = ""
        If Asc(e.KeyChar) = 13 Then
            ' Enter on a blank or unmatched product opens the multi-column picker; a matched
            ' product passes the key to KeyF.
            If txtparticulars.Text.Trim = "" Or SK_Strvalidate(txtparticulars, txtpno, "pno1", "pname", "product", G_Con, "") = False Then
                SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
                Dim sMulticolName As String = String.Empty
                Dim sMulticolWid As String = String.Empty
                Dim sMulticolFor As String = String.Empty
                sMulticolName = "PNO1, PRODUCT NAME, PRODUCT GROUP, COMPANY, SALE TAX, PURCHASE TAX"
                sMulticolWid = "1000, 3000, 2000, 2100"
                sMulticolFor = "1, 1, 1, 1, 1, 1"
                ' When a group is entered, the list is filtered to that groupname. Single quotes
                ' are doubled for the SQL literal, so A'B becomes 'A''B'.
                If Txtgroup.Text.Trim = "" Then
                    strselectquery = "Select product.pno1, PRODUCT.pname, PRODUCT.groupname, party.pname, PRODUCT.SALETAX, PRODUCT.PURCHASETAX" & _
                                    " FROM product" & _
                                    " left join party On product.company=party.pcode" & _
                                    " ORDER BY product.pname"
                Else
                    strselectquery = "Select product.pno1, PRODUCT.pname, PRODUCT.groupname, party.pname, PRODUCT.SALETAX, PRODUCT.PURCHASETAX" & _
                                  " FROM product" & _
                                  " left join party On product.company=party.pcode where groupname='" & Replace(Txtgroup.Text.Trim, "'", "''") & "'" & _
                                  " ORDER BY product.pname"
                End If
                Sk_MultiColSelectionWindow(txtparticulars, strselectquery, G_Con, txtquantity, sMulticolName, sMulticolWid, sMulticolFor, 1, 0, Nothing, "LIST OF PRODUCT", 0, 1, strselectquery, 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(txtparticulars, txtpno, "pno1", "pname", "product", G_Con, "")
                sMulticolName = Nothing
                sMulticolWid = Nothing
                sMulticolFor = Nothing
            Else
                KeyF(e)
            End If
        End If
    End Sub

    Private Sub txtquantity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtquantity.GotFocus
        On Error Resume Next
        txtquantity.SelectAll()
        txtquantity.BackColor = Color.Lime
    End Sub

    Private Sub txtquantity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquantity.KeyDown
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Handled keys are blocked: A–O, S–Z, a–o, s–z and the characters - / * +. P, Q and R in
    ''' either case are not blocked here and go on to KeyValidate.
    ''' </summary>
    Private Sub txtquantity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtquantity.KeyPress
        On Error Resume Next
        Dim i As Integer
        If (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 79) Or (Asc(e.KeyChar) >= 83 And Asc(e.KeyChar) <= 90) Or (Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 111) Or (Asc(e.KeyChar) >= 115 And Asc(e.KeyChar) <= 122) Or (Asc(e.KeyChar) = 45) Or (Asc(e.KeyChar) = 47) Or (Asc(e.KeyChar) = 42) Or (Asc(e.KeyChar) = 43) Then
            e.Handled = True
        End If
        ' A second "." is blocked once asCountChar finds one already in the text, so only one
        ' decimal point is allowed.
        If Asc(e.KeyChar) = 46 Then
            i = asCountChar(txtquantity.Text, ".")
            If i >= 1 Then
                e.Handled = True
            End If
        End If
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        ' Enter moves to txtrate. KeyValidate still runs afterwards on the same key.
        If Asc(e.KeyChar) = 13 Then
            txtrate.Focus()
        End If
        KeyValidate(e)
    End Sub

    ''' <summary>
    ''' The total is recalculated both on leaving the box and on every text change below, so it
    ''' stays current while typing.
    ''' </summary>
    Private Sub txtquantity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtquantity.LostFocus
        On Error Resume Next
        txtquantity.BackColor = Color.White
        calTargetPms()
    End Sub

    Private Sub txtquantity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtquantity.TextChanged
        On Error Resume Next
        calTargetPms()
    End Sub

    Private Sub txtrate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrate.GotFocus
        On Error Resume Next
        txtrate.SelectAll()
        txtrate.BackColor = Color.Lime
    End Sub

    Private Sub txtrate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrate.KeyDown
        '------------------------------------------------------------
        ' Purpose   : Validate the Entry
        ' Receive   : e As System.Windows.Forms.KeyEventArgs
        ' Return    : Nothing
        '------------------------------------------------------------
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same key filter and single-decimal rule as quantity. Enter moves focus to btnok.
    ''' </summary>
    Private Sub txtrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress
        On Error Resume Next
        Dim i As Integer
        If (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 79) Or (Asc(e.KeyChar) >= 83 And Asc(e.KeyChar) <= 90) Or (Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 111) Or (Asc(e.KeyChar) >= 115 And Asc(e.KeyChar) <= 122) Or (Asc(e.KeyChar) = 45) Or (Asc(e.KeyChar) = 47) Or (Asc(e.KeyChar) = 42) Or (Asc(e.KeyChar) = 43) Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 46 Then
            i = asCountChar(txtrate.Text, ".")
            If i >= 1 Then
                e.Handled = True
            End If
        End If
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        If Asc(e.KeyChar) = 13 Then
            btnok.Focus()
        End If
        KeyValidate(e)
    End Sub

    Private Sub txtrate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrate.LostFocus
        On Error Resume Next
        ' Leaving reformats the rate to two decimals: Val("12.5") gives "12.50", and text with no
        ' leading number gives "0.00". Setting Text fires TextChanged, so calTargetPms runs once
        ' there and again below.
        txtrate.Text = Format(Val(txtrate.Text), "#######0.00")
        txtrate.BackColor = Color.White
        calTargetPms()
    End Sub

    Private Sub txtrate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged
        On Error Resume Next
        calTargetPms()
    End Sub

    Private Sub txtamount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtamount.GotFocus
        On Error Resume Next
        txtamount.SelectAll()
        txtamount.BackColor = Color.Lime
    End Sub

    Private Sub txtamount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtamount.KeyDown
        '------------------------------------------------------------
        ' Purpose   : Validate the Entry
        ' Receive   : e As System.Windows.Forms.KeyEventArgs
        ' Return    : Nothing
        '------------------------------------------------------------
        On Error Resume Next
        Keyb(e)
        If e.KeyCode = Keys.Down Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Unlike quantity and rate, this box has no character filter here; it only uppercases letters
    ''' and sends Enter to btnok.
    ''' </summary>
    Private Sub txtamount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtamount.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        If Asc(e.KeyChar) = 13 Then
            btnok.Focus()
        End If
        KeyValidate(e)
    End Sub

    Private Sub txtamount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtamount.LostFocus
        On Error Resume Next
        ' Reformatted to two decimals on leaving, the same way as the rate, but this box does not
        ' call calTargetPms.
        txtamount.Text = Format(Val(txtamount.Text), "#######0.00")
        txtamount.BackColor = Color.White
    End Sub

    Private Sub MaskTargetDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskTargetDate.GotFocus
        On Error Resume Next
        MaskTargetDate.SelectAll()
        MaskTargetDate.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Every key is passed to KeyF.
    ''' </summary>
    Private Sub MaskTargetDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaskTargetDate.KeyPress
        On Error Resume Next
        KeyF(e)
    End Sub

    Private Sub MaskTargetDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskTargetDate.LostFocus
        On Error Resume Next
        MaskTargetDate.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The Accept button is red while it has focus and lime otherwise.
    ''' </summary>
    Private Sub btnaccept_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaccept.GotFocus
        On Error Resume Next
        btnaccept.BackColor = Color.Red
    End Sub
    Private Sub btnaccept_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaccept.LostFocus
        On Error Resume Next
        btnaccept.BackColor = Color.Lime
    End Sub

    Private Sub Maskedtxttargetmonth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Maskedtxttargetmonth.GotFocus
        On Error Resume Next
        Maskedtxttargetmonth.SelectAll()
        Maskedtxttargetmonth.BackColor = Color.Lime
    End Sub

    Private Sub Maskedtxttargetmonth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Maskedtxttargetmonth.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        ' Enter moves from the month to the headquarter box.
        If Asc(e.KeyChar) = 13 Then
            txtheadqtr.Focus()
        End If
    End Sub

    Private Sub Maskedtxttargetmonth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Maskedtxttargetmonth.LostFocus
        On Error Resume Next
        Maskedtxttargetmonth.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Runs when focus leaves txtno. Setting e.Cancel keeps focus in txtno until a usable number is
    ''' entered.
    ''' </summary>
    Private Sub txtno_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtno.Validating
        On Error Resume Next
        Dim bCreatable As Boolean
        Dim sFoundIn As String = String.Empty
        sFoundIn = ""

        ' The machine name is passed in sFoundIn. The message below shows whatever sFoundIn holds
        ' after Sk_MultiIntNoCreatable returns.
        sFoundIn = My.Computer.Name
        bCreatable = Sk_MultiIntNoCreatable(txtno, "targetno", "", "Target", G_Con, sFoundIn)
        If bCreatable = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & sFoundIn & " ???", MsgBoxStyle.Information)
            e.Cancel = True
            Exit Sub
        End If
        ' A False result from SK_SavemultiIntSno also cancels. Otherwise, if txtno1 holds text
        ' that converts to True (such as "True" or a nonzero number), ReadTarget loads the target.
        If SK_SavemultiIntSno(txtno, "targetno", "Target", G_Con) = False Then
            e.Cancel = True
            Exit Sub
        Else
            If txtno1.Text = True Then
                ReadTarget()
            End If
        End If
        sFoundIn = Nothing
    End Sub

End Class
