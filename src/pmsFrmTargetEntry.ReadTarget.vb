' Loads, edits and totals a sales target on a Windows form, using ADODB recordsets on the shared
' connection G_Con. ReadTarget takes the number in txtno, reads the target header joined to its
' salesman party, fills the header fields, looks up the MSR or party name and the district name,
' then loads the targetdetail lines into the dgproduct grid. Lines entered on the form go into the
' grid through rKParticulardetailAddinGrid, which then calls pmsCalcTarget to rebuild the quantity
' and amount totals from the grid. Grid columns are used by position: 0 group, 1 particulars, 2
' quantity, 3 rate, 4 amount, 5 product number.
Option Compare Text
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class pmsFrmTargetEntry
    Inherits System.Windows.Forms.Form

#Region "varialbles validations and get data validations"
    
    ''' <summary>
    ''' Setting e.Cancel when IsDate cannot parse the text keeps focus in the month box, so the user
    ''' cannot leave it until the text parses as a date; because of On Error Resume Next, an error
    ''' during the check lets focus move on.
    ''' </summary>
    Private Sub Maskedtxttargetmonth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Maskedtxttargetmonth.Validating
        'Signature of validating method look almost same as TextChange method.
        On Error Resume Next
        If IsDate(Maskedtxttargetmonth.Text) = False Then
            MessageBox.Show("Please enter valid date format (MM/YYYY).")
            e.Cancel = True ' this is the magic line that refuse to give focus 
        Else
        End If
    End Sub
    ''' <summary>
    ''' The result depends only on the trimmed text length. With a length of one, Mid from position
    ''' 2 is empty and Val gives 0, so the second test never holds. For example, "/" gives True and
    ''' "05/2024" gives False. target is late bound under Option Strict Off, so any object with a
    ''' Text property can be passed.
    ''' </summary>
    Function IsMaskDateBlankExp(ByRef target As Object) As Boolean
        On Error Resume Next

        If target.Text.ToString.Trim.Length <> 1 Or (target.Text.ToString.Trim.Length = 1 And Val(Mid(LTrim(RTrim(target.Text)), 2, 4)) > 0) Then
            IsMaskDateBlankExp = False
        Else
            IsMaskDateBlankExp = True
        End If

    End Function
    ''' <summary>
    ''' The outcome of SK_Strvalidate decides the result: a False return cancels the event and keeps
    ''' focus in the previous-number box.
    ''' </summary>
    Private Sub txtprevno_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtprevno.Validating
        On Error Resume Next
        If SK_Strvalidate(txtprevno, txtprevno, "targetno", "msrno", "Target", G_Con, "") = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The second control passed is txtpno, alongside the product table arguments; a False result
    ''' holds focus in the particulars box.
    ''' </summary>
    Private Sub txtparticulars_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtparticulars.Validating
        On Error Resume Next
        If SK_Strvalidate(txtparticulars, txtpno, "pno1", "pname", "product", G_Con, "") = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Mid is 1-based, so the zero-based loop reads position i + 1. For example, "01/05/2024" with
    ''' "/" returns 2, and an empty text skips the loop and returns 0. Under Option Compare Text the
    ''' = test ignores case, so "a" also counts "A".
    ''' </summary>
    Function asCountChar(ByVal txtValue As String, ByVal CharToCheck As String) As Integer
        'method will have two arguments string variable  e.g. txtValue and character to search
        On Error Resume Next
        Dim lsCharCount As Integer = 0
        Dim i As Integer
        For i = 0 To Len(txtValue) - 1
            If Mid(txtValue, i + 1, 1) = CharToCheck Then
                lsCharCount = lsCharCount + 1
            End If
        Next
        asCountChar = lsCharCount

        lsCharCount = 0
        i = 0
    End Function
#End Region

#Region "Target Entry"


    Sub TargetLoad()
        On Error Resume Next
        Dim RsTarget As New ADODB.Recordset
        Dim lstate As Object


        Dim LsMaxCode As String = String.Empty

        ' The date is set before the number is requested because its text is passed to
        ' SK_NewMultiIntSNo together with the date column name.
        MaskTargetDate.Text = Format(Now.Date, "dd/MM/yyyy")
        txtno.Text = SK_NewMultiIntSNo("targetno", "Target", G_Con, MaskTargetDate.Text, "targetdate")
        Maskedtxttargetmonth.Text = Format(Now.Date, "MM/yyyy")

        If lstate = 2071 Then
            btnaccept.Text = "&Accept"
            txtno1.Visible = True
            txtno.Visible = False

        ElseIf lstate = 2074 Then
        ElseIf lstate = 2072 Then 'view is press
        End If

        If lstate = 2074 Or lstate = 2072 Then
        End If

    End Sub

    Sub TargetAdd()
        On Error Resume Next
        Dim RsTarget As New ADODB.Recordset
        Dim LsCount As Integer = 0
        Dim LsDetail As String = String.Empty


        LsDetail = ""
        ' Val keeps only the leading number, so a blank txtno queries target number 0.
        LsDetail = "Select * from target where targetno = " & Val(txtno.Text) & " "
        ' A static cursor is used so RecordCount reports the real row count that decides between
        ' adding a row and updating the existing one.
        RsTarget.Open(LsDetail, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)

        LsCount = RsTarget.RecordCount
        If LsCount = 0 Then
            RsTarget.AddNew()
        End If

        If LsCount = 0 Then RsTarget.Fields("targetno").Value = txtno.Text.Trim()
        RsTarget.Fields("targetno").Value = txtno.Text.Trim()

        ' A newly added row is saved with Update. An existing row is saved with UpdateBatch,
        ' limited to the current record.
        If LsCount = 0 Then
            RsTarget.Update()
        Else
            RsTarget.UpdateBatch(AffectEnum.adAffectCurrent)
        End If

        If LsCount = 0 Then
            RsTarget.Update()
        Else
            RsTarget.UpdateBatch(AffectEnum.adAffectCurrent)
        End If

        If RsTarget Is Nothing = False Then RsTarget.Close()
        RsTarget = Nothing

        LsCount = 0
        LsDetail = Nothing
    End Sub

    ''' <summary>
    ''' Amount is rate times quantity, with blank or non-numeric text read as 0. For example, rate
    ''' 12.5 and quantity 4 put 50 in txtamount; the Double is converted to text implicitly under
    ''' Option Strict Off.
    ''' </summary>
    Public Sub calTargetPms()
        On Error Resume Next

        Dim lsamt As Double = Val(txtrate.Text)
        Dim lsQty As Double = Val(txtquantity.Text)
        Dim lsmultiple As Double

        lsmultiple = lsamt * lsQty

        txtamount.Text = lsmultiple

        lsamt = 0
        lsQty = 0
        lsmultiple = 0


    End Sub

    Private Function KeyValidateOtherAdj(ByVal Intkeyvalue As System.Windows.Forms.KeyPressEventArgs) As Integer
        On Error Resume Next
        Dim KeywordChar As String = String.Empty


        ' Only digits, ".", "-", "+", Backspace, Enter and "q" pass. CompareMethod.Text also lets
        ' "Q" through, and any other key is blanked out.
        KeywordChar = "0123456789.-+" & Chr(Keys.Back) & Chr(Keys.Enter) & "q"
        If InStr(KeywordChar, Intkeyvalue.KeyChar, CompareMethod.Text) = 0 Then
            Intkeyvalue.KeyChar = ""
        End If

        KeywordChar = Nothing
    End Function

    ''' <summary>
    ''' When txtcindexparticular is blank, a new grid row is appended; otherwise the row at that
    ''' index is overwritten with the entry fields.
    ''' </summary>
    Sub rKParticulardetailAddinGrid()
        On Error Resume Next
        Dim lscurrIndex As Integer

        txtnoofitemparticular.Text = Val(txtnoofitemparticular.Text) + 1

        If txtcindexparticular.Text = "" Then
            dgproduct.Rows.Add()
            lscurrIndex = dgproduct.RowCount - 1
        Else
            lscurrIndex = Val(txtcindexparticular.Text)
        End If

        dgproduct.Item(5, lscurrIndex).Value = Val(txtpno.Text)
        dgproduct.Item(0, lscurrIndex).Value = Trim(Txtgroup.Text)
        dgproduct.Item(1, lscurrIndex).Value = Trim(txtparticulars.Text)
        ' "#######0.00" always gives at least one integer digit and two decimals, so 3 becomes
        ' "3.00" and 1234.5 becomes "1234.50".
        dgproduct.Item(2, lscurrIndex).Value = Format(Val(txtquantity.Text), "#######0.00")

        ' These running totals are replaced shortly after by pmsCalcTarget, which totals the whole
        ' grid, so an overwritten row is not counted twice.
        Label12.Text = Val(Label12.Text) + Val(txtquantity.Text)
        dgproduct.Item(3, lscurrIndex).Value = Format(Val(txtrate.Text), "#######0.00")
        dgproduct.Item(4, lscurrIndex).Value = Format(Val(txtamount.Text), "#######0.00")

        Label15.Text = Val(Label15.Text) + Val(txtamount.Text)
        Label15.Text = Format(Val(Label15.Text), "#######0.00")

        Dim intNoOfItem As Integer = 0
        Dim lsIteratorLoop As Integer

        ' A row counts as an item when its group or particulars cell is non-empty, and that count
        ' is shown in Label13.
        For lsIteratorLoop = 0 To dgproduct.Rows.Count - 1
            If dgproduct.Item(0, lsIteratorLoop).Value <> "" Or dgproduct.Item(1, lsIteratorLoop).Value <> "" Then
                intNoOfItem = intNoOfItem + 1
            End If
        Next

        pmsCalcTarget()


        Label13.Text = intNoOfItem

        ' In party-wise mode, a group entered with no particulars sends focus back to the group
        ' box and clears it; every other case returns focus to particulars for the next line.
        If ChkPartyWise.Checked = True Then
            If Txtgroup.Text <> "" And txtparticulars.Text = "" Then
                Txtgroup.Focus()
                Txtgroup.Text = ""
            Else
                txtparticulars.Focus()
            End If
        Else
            txtparticulars.Focus()
        End If
        ' Clearing the edit index makes the next add append a row instead of overwriting the one
        ' just edited.
        txtcindexparticular.Text = ""
        txtpno.Text = ""
        txtparticulars.Text = ""
        txtquantity.Text = ""
        txtrate.Text = ""
        txtamount.Text = ""

        lscurrIndex = 0
        intNoOfItem = 0

    End Sub

    ''' <summary>
    ''' Quantity (column 2) and amount (column 4) are summed over every grid row, with blank cells
    ''' read as 0 by Val. For example, quantities 2.00 and 3.50 show "5.50" in Label12.
    ''' </summary>
    Sub pmsCalcTarget()

        On Error Resume Next

        Dim loopIterator As Integer
        Dim lsHead_Qty As Double = 0.0#
        Dim LsHead_Amt As Double = 0.0#


        For loopIterator = 0 To dgproduct.RowCount - 1
            lsHead_Qty = lsHead_Qty + Val(dgproduct.Item(2, loopIterator).Value)
            LsHead_Amt = LsHead_Amt + Val(dgproduct.Item(4, loopIterator).Value)
        Next

        Label12.Text = Format(lsHead_Qty, "#######0.00")
        Label15.Text = Format(LsHead_Amt, "#######0.00")


        lsHead_Qty = 0.0#
        LsHead_Amt = 0.0#

    End Sub

    Sub ReadTarget()
        Dim lsusertype As Integer
        On Error GoTo WriteErr


        ' Every field is cleared first, so values from a previously shown target do not stay on
        ' the form when the number is not found.
        Label13.Text = 0
        Label12.Text = 0
        Label15.Text = 0
        dgproduct.DataSource = Nothing
        dgproduct.Rows.Clear()
        Dim lsno As Integer = 0
        txtparticulars.Text = ""
        txtpno.Text = ""
        txtquantity.Text = ""
        txtrate.Text = ""
        txtamount.Text = ""
        txtmsrno.Text = ""
        txtmsrname.Text = ""
        txtheadqtr.Text = ""
        txtheadqtrNo.Text = ""
        Txtgroup.Text = ""
        MaskTargetDate.Text = ""
        txtprevno.Text = ""
        TxtSalesMan.Text = ""

        Dim RsTarget As New ADODB.Recordset
        Dim LsCriteria As String = String.Empty
        Dim ReccountDP As Integer = 0
        Dim lsno2 As Integer = 0


        LsCriteria = ""
        lsno = Val(txtno.Text)
        ' The left join keeps the target even when no party matches SalesManNo, and the salesman's
        ' pname is exposed as the Salesman column.
        LsCriteria = "Select Target.*,s.pname as Salesman From ([Target] Left Join Party As S On Target.SalesManNo=S.pcode) where [targetno] = " & lsno & " "
        RsTarget.Open(LsCriteria, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)

        If RsTarget.RecordCount > 0 Then

            ' A NULL partytype leaves lsusertype at 0, so the party-wise box is unchecked; only
            ' the value 2 checks it.
            If Not IsDBNull(RsTarget.Fields("partytype").Value) Then lsusertype = RsTarget.Fields("partytype").Value
            If lsusertype = 2 Then
                ChkPartyWise.Checked = True
            Else
                ChkPartyWise.Checked = False
            End If

            If Not IsDBNull(RsTarget.Fields("targetdate").Value) Then MaskTargetDate.Text = Format(CDate(RsTarget.Fields("targetdate").Value), "dd/MM/yyyy") Else MaskTargetDate.Text = ""
            If Not IsDBNull(RsTarget.Fields("targetmonth").Value) Then Maskedtxttargetmonth.Text = Format(CDate(RsTarget.Fields("targetmonth").Value), "MM/yyyy") Else Maskedtxttargetmonth.Text = ""

            txtmsrno.Text = RsTarget.Fields("msrno").Value
            Label13.Text = RsTarget.Fields("noofitem").Value
            Label12.Text = RsTarget.Fields("quantity").Value

            Label15.Text = Format(Val(RsTarget.Fields("amount").Value), "#######0.00")
            TextBox1.Text = RsTarget.Fields("SalesManNo").Value
            TxtSalesMan.Text = RsTarget.Fields("SalesMan").Value


            Dim RsParty As New ADODB.Recordset
            Dim LsPartyCriteria As String

            LsPartyCriteria = ""
            ' The name source follows the party type: party-wise targets take pname from party by
            ' pcode, and the others take msrname from msr by msrno. Both are aliased to msrname so
            ' the read below works for either.
            If lsusertype = 2 Then
                LsPartyCriteria = "select pname as msrname from party where pcode=" & Val(RsTarget.Fields("msrno").Value) & ""
                RsParty.Open(LsPartyCriteria, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
            Else
                LsPartyCriteria = "select msrname from msr where msrno=" & Val(RsTarget.Fields("msrno").Value) & ""
                RsParty.Open(LsPartyCriteria, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
            End If

            If RsParty.RecordCount > 0 Then
                If Not IsDBNull(RsParty.Fields("msrname").Value) Then txtmsrname.Text = RsParty.Fields("msrname").Value Else txtmsrname.Text = ""
            End If
            ' RsParty must be closed before it can be reopened for the district lookup.
            If Not RsParty Is Nothing Then RsParty.Close()

            txtheadqtrNo.Text = RsTarget.Fields("districtno").Value


            Dim LsPartyCriteria2 As String
            LsPartyCriteria2 = ""
            LsPartyCriteria2 = "select districtname from district where districtno=" & Val(RsTarget.Fields("districtno").Value) & ""

            RsParty.Open(LsPartyCriteria2, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)

            If RsParty.RecordCount > 0 Then
                If Not IsDBNull(RsParty.Fields("districtname").Value) Then txtheadqtr.Text = RsParty.Fields("districtname").Value Else txtheadqtr.Text = ""
            End If

            If Not RsParty Is Nothing Then RsParty.Close()

            ' A found target switches the buttons to Modify and locks the previous-number box.
            btnaccept.Text = "&Modify"
            txtprevno.Enabled = False
            btnacceptprint.Text = "Modify &Print"
        

        Else
            ' When no header exists, the form is set to Accept mode with today's date.
            MaskTargetDate.Text = Format(Now(), "dd/MM/yyyy")
            btnaccept.Text = "&Accept"
            txtprevno.Enabled = True
            btnacceptprint.Text = "Accept &Print"
        End If

        If RsTarget Is Nothing = False Then RsTarget.Close()
        ' Detail lines are loaded whether or not a header row was found.
        LsCriteria = "Select * from targetdetail where targetno = " & lsno & "" & ""
        RsTarget.Open(LsCriteria, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
        lsno2 = RsTarget.RecordCount
        If lsno2 > 0 Then
            While Not RsTarget.EOF
                If RsTarget.Fields("targetno").Value = lsno Then
                    dgproduct.Rows.Add()
                    Dim Rowscount As Integer = dgproduct.RowCount - 1

                    dgproduct.Item(5, Rowscount).Value = RsTarget.Fields("pno").Value
                    dgproduct.Item(2, Rowscount).Value = RsTarget.Fields("quantity").Value
                    dgproduct.Item(4, Rowscount).Value = Format(Val(RsTarget.Fields("amount").Value), "#######0.00")
                    dgproduct.Item(3, Rowscount).Value = Format(Val(RsTarget.Fields("rate").Value), "#######0.00")

                    If Not IsDBNull(RsTarget.Fields("groupname").Value) Then dgproduct.Item(0, Rowscount).Value = RsTarget.Fields("groupname").Value Else dgproduct.Item(0, Rowscount).Value = ""
                    ' The product name for each line is fetched separately through SK_CodeStr
                    ' using the line's pno.
                    dgproduct.Item(1, Rowscount).Value = SK_CodeStr("pname", "Pno1", RsTarget.Fields("pno").Value, "product", G_Con)

                    RsTarget.MoveNext()
                    If RsTarget.EOF Then
                        Exit While
                    End If
                End If
            End While


        End If
        If RsTarget Is Nothing = False Then RsTarget.Close()
       
        ReccountDP = dgproduct.Rows.Count
        txtnoofitemparticular.Text = Val(ReccountDP)
        lsno = 0
        LsCriteria = Nothing
        ReccountDP = 0
        lsno2 = 0
        lsusertype = 0
        Exit Sub

' The error handler logs the failure to TargetEntrySaveErr.txt under the startup folder, using the
' last 8 characters of the stack trace text and the error number and description.
WriteErr:
        Dim st As New System.Diagnostics.StackTrace(Err.GetException, True)
        Dim inst = Strings.Right(st.ToString, 8)
        Dim stname As String = ""
        ' Each pass overwrites stname, so only the last frame's method name is logged.
        For Each frame As System.Diagnostics.StackFrame In st.GetFrames
            stname = frame.GetMethod().Name & vbNewLine
        Next
        createErrorLogDir()
        ' Lock and update errors are logged, followed by a two-second wait, and then Resume
        ' retries the same statement, repeating for as long as that error recurs.
        If Err.Description.Contains("currently locked") Or Err.Description.Contains("Could not update") Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" & inst & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & stname & vbNewLine, True)
            Threading.Thread.Sleep(2000)
            Resume
        End If
        ' Any other error is logged, and execution continues at the statement after the one that
        ' failed.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Operation\ErrorLog\TargetEntrySaveErr.txt", "  LN: -" & inst & Err.Number.ToString & " -Run Time Ex:(" & Err.Description & ") Fun:" & stname & vbNewLine, True)
        Resume Next
    End Sub

#End Region

End Class
