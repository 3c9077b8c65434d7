Option Compare Text

''' <summary>
''' The bank copy (as_frmbankcopy): a list of invoices handed to a bank for one party. The header is
''' one bankcopy row (number, date, bank and party codes from the party master, the party's bank,
''' transport, L.R. number and date, type 0 Sale / 1 Tout, remarks); each invoice of the list is a
''' bankcopydetail row. The grid msItem holds the invoices: number, date, party name, L.R. number,
''' L.R. date, gross, cases, items and the party code (hidden). Everything runs on G_Con.
''' </summary>
Module AS_ModBankCopy

    ''' <summary>
    ''' An ADODB command on P_Con whose ? marks take P_Values in order: text as text, anything else
    ''' as a number.
    ''' </summary>
    Private Function AS_BankCopy_Command(ByVal P_Con As ADODB.Connection, ByVal P_Sql As String, ByVal ParamArray P_Values() As Object) As ADODB.Command
        Dim mCmd As New ADODB.Command
        mCmd.ActiveConnection = P_Con
        mCmd.CommandText = P_Sql
        For Each mValue As Object In P_Values
            If TypeOf mValue Is String Then
                mCmd.Parameters.Append(mCmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, mValue))
            Else
                mCmd.Parameters.Append(mCmd.CreateParameter("", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, , mValue))
            End If
        Next
        Return mCmd
    End Function

    ''' <summary>
    ''' P_Field of the first P_Table row whose P_KeyField is P_Key, as text; "" when there is none.
    ''' P_Type "N" compares the key as a number, anything else as text. Table and field names go
    ''' into the SQL as given, so callers pass fixed names.
    ''' </summary>
    Public Function AS_BankCopy_GetValue(ByVal P_Table As String, ByVal P_Field As String, ByVal P_KeyField As String, ByVal P_Key As Object, ByVal P_Con As ADODB.Connection, ByVal P_Type As String) As String
        Dim Rs As New ADODB.Recordset
        Dim mValue As String = ""
        If P_Type = "N" Then
            Rs.Open(AS_BankCopy_Command(P_Con, "Select " & P_Field & " From " & P_Table & " Where Val(" & P_KeyField & ") = ?", Val(P_Key & "")), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Else
            Rs.Open(AS_BankCopy_Command(P_Con, "Select " & P_Field & " From " & P_Table & " Where " & P_KeyField & " = ?", P_Key & ""), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        End If
        If Rs.RecordCount > 0 Then
            If Not IsDBNull(Rs.Fields(0).Value) Then mValue = Rs.Fields(0).Value.ToString
        End If
        Rs.Close()
        Return mValue
    End Function

    ''' <summary>
    ''' A stored date as dd/MM/yyyy for the ##/##/#### boxes, or a space when there is none.
    ''' </summary>
    Private Function AS_BankCopy_DateText(ByVal P_Value As Object) As String
        If TypeOf P_Value Is Date Then Return Format(CDate(P_Value), "dd/MM/yyyy")
        Return " "
    End Function

    ''' <summary>
    ''' A masked date box as a value to store: Null when it is empty ("  /  /" reads "//").
    ''' </summary>
    Private Function AS_BankCopy_DateValue(ByVal P_Text As String) As Object
        If Replace(Trim(P_Text & ""), " ", "") = "//" Or Trim(P_Text & "") = "" Then Return DBNull.Value
        Return Trim(P_Text)
    End Function

    ''' <summary>
    ''' Recounts the bills, items, cases and gross of the grid into the total boxes.
    ''' </summary>
    Private Sub AS_BankCopy_Totals(ByVal frm As as_frmbankcopy, ByVal grid As DataGridView)
        Dim mGross As Double, mCases As Double, mItems As Double
        For I As Integer = 0 To grid.Rows.Count - 1
            mGross += Val(grid.Item(5, I).Value & "")
            mCases += Val(grid.Item(6, I).Value & "")
            mItems += Val(grid.Item(7, I).Value & "")
        Next
        frm.lbltotalbills.Text = grid.Rows.Count
        frm.txtTotalItems.Text = mItems
        frm.txtTotalCases.Text = mCases
        frm.txtTotalGross.Text = Format(mGross, "0.00")
    End Sub

    ''' <summary>
    ''' Blanks the header (not txtNo, so its TextChanged does not fire again): today's date, type
    ''' Sale, button back to Accept.
    ''' </summary>
    Public Sub AS_BankCopy_ClearMain(ByVal frm As as_frmbankcopy)
        On Error Resume Next
        frm.txtDate.Text = Format(Now, "dd/MM/yyyy")
        frm.txtBankName.Text = ""
        frm.txtBankTag.Text = ""
        frm.txtPartyName.Text = ""
        frm.txtPartyTag.Text = ""
        frm.txtAdd1.Text = ""
        frm.txtAdd2.Text = ""
        frm.txtAdd3.Text = ""
        frm.txtPartyBank.Text = ""
        frm.txtTransport.Text = ""
        frm.txtLRNo.Text = ""
        frm.txtLRDate.Text = " "
        frm.txtRemarks.Text = ""
        frm.cmbType.Text = "Sale"
        frm.cmbTypeTag.Text = 0
        frm.cmdAccept.Text = "&Accept"
    End Sub

    ''' <summary>
    ''' Blanks the invoice boxes, empties the grid and zeroes the totals.
    ''' </summary>
    Public Sub AS_BankCopy_ClearItems(ByVal frm As as_frmbankcopy)
        On Error Resume Next
        frm.txtInvNo.Text = ""
        frm.txtInvDate.Text = " "
        frm.txtInvPartyName.Text = ""
        frm.txtInvLRNo.Text = ""
        frm.txtInvLRDate.Text = " "
        frm.txtGross.Text = ""
        frm.txtCase.Text = ""
        frm.txtItems.Text = ""
        frm.txtc.Text = ""
        frm.Txtgridindex.Text = ""
        frm.msItem.Rows.Clear()
        AS_BankCopy_Totals(frm, frm.msItem)
    End Sub

    ''' <summary>
    ''' Loads bank copy P_No into the header and the grid and switches the button to Modify; when
    ''' there is no such number the form is left blank for a new entry.
    ''' </summary>
    Public Sub AS_BankCopy_CallData(ByVal P_No As Long, ByVal frm As as_frmbankcopy, ByVal grid As DataGridView)
        Dim Rs As New ADODB.Recordset
        Rs.Open(AS_BankCopy_Command(G_Con, "Select * From bankcopy Where Val(Sno) = ?", CDbl(P_No)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        If Rs.RecordCount = 0 Then
            Rs.Close()
            AS_BankCopy_ClearMain(frm)
            Exit Sub
        End If
        frm.txtDate.Text = AS_BankCopy_DateText(Rs.Fields("sdate").Value)
        ' The names come first: their TextChanged clears the code box when a name is blank and the
        ' party's fills its address.
        frm.txtBankName.Text = AS_BankCopy_GetValue("party", "pname", "pcode", Rs.Fields("bcode").Value, G_Con, "N")
        frm.txtBankTag.Text = Rs.Fields("bcode").Value & ""
        frm.txtPartyName.Text = AS_BankCopy_GetValue("party", "pname", "pcode", Rs.Fields("pcode").Value, G_Con, "N")
        frm.txtPartyTag.Text = Rs.Fields("pcode").Value & ""
        frm.txtPartyBank.Text = Rs.Fields("partybank").Value & ""
        frm.txtTransport.Text = Rs.Fields("transport").Value & ""
        frm.txtLRNo.Text = Rs.Fields("lrno").Value & ""
        frm.txtLRDate.Text = AS_BankCopy_DateText(Rs.Fields("lrdate").Value)
        frm.txtRemarks.Text = Rs.Fields("remarks").Value & ""
        If Val(Rs.Fields("type").Value & "") = 1 Then
            frm.cmbType.Text = "Tout"
            frm.cmbTypeTag.Text = 1
        Else
            frm.cmbType.Text = "Sale"
            frm.cmbTypeTag.Text = 0
        End If
        Rs.Close()

        grid.Rows.Clear()
        Rs = New ADODB.Recordset
        Rs.Open(AS_BankCopy_Command(G_Con, "Select * From bankcopydetail Where Val(Sno) = ? Order By Slno", CDbl(P_No)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not Rs.EOF
            grid.Rows.Add(Rs.Fields("invno").Value & "", AS_BankCopy_DateText(Rs.Fields("invdate").Value).Trim, Rs.Fields("partyname").Value & "",
                          Rs.Fields("lrno").Value & "", AS_BankCopy_DateText(Rs.Fields("lrdate").Value).Trim, Format(Val(Rs.Fields("gross").Value & ""), "0.00"),
                          Val(Rs.Fields("cases").Value & ""), Val(Rs.Fields("items").Value & ""), Rs.Fields("pcode").Value & "")
            Rs.MoveNext()
        Loop
        Rs.Close()
        AS_BankCopy_Totals(frm, grid)
        frm.cmdAccept.Text = "&Modify"
    End Sub

    ''' <summary>
    ''' Fills the address boxes from the party master row named in txtPartyName (Address1, Address2,
    ''' City); blank when no party has that name.
    ''' </summary>
    Public Sub AS_BankCopyPartyDetails_050311(ByVal frm As as_frmbankcopy)
        Dim Rs As New ADODB.Recordset
        frm.txtAdd1.Text = ""
        frm.txtAdd2.Text = ""
        frm.txtAdd3.Text = ""
        If Trim(frm.txtPartyName.Text) = "" Then Exit Sub
        Rs.Open(AS_BankCopy_Command(G_Con, "Select Address1, Address2, City From party Where Pname = ?", Trim(frm.txtPartyName.Text)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        If Rs.RecordCount > 0 Then
            frm.txtAdd1.Text = Rs.Fields("address1").Value & ""
            frm.txtAdd2.Text = Rs.Fields("address2").Value & ""
            frm.txtAdd3.Text = Rs.Fields("city").Value & ""
        End If
        Rs.Close()
    End Sub

    ''' <summary>
    ''' Looks up the invoice number in txtInvNo among the sales (P_Type Sale) or transfers out
    ''' (Tout) and fills its date, party, L.R., gross, cases and item count (its detail lines);
    ''' the boxes are blanked when there is no such invoice.
    ''' </summary>
    Public Sub AS_BankCopy_InvoiceChange(ByVal frm As as_frmbankcopy, ByVal P_Type As String)
        Dim Rs As New ADODB.Recordset
        Dim mTable As String, mDetail As String
        frm.txtInvDate.Text = " "
        frm.txtInvPartyName.Text = ""
        frm.txtInvLRNo.Text = ""
        frm.txtInvLRDate.Text = " "
        frm.txtGross.Text = ""
        frm.txtCase.Text = ""
        frm.txtItems.Text = ""
        frm.txtc.Text = ""
        If P_Type = "Sale" Then
            mTable = "sale" : mDetail = "saledetail"
        ElseIf P_Type = "Tout" Then
            mTable = "transferout" : mDetail = "transferoutdetail"
        Else
            Exit Sub
        End If
        If Trim(frm.txtInvNo.Text) = "" Then Exit Sub
        Rs.Open(AS_BankCopy_Command(G_Con, "Select * From " & mTable & " Where Invno = ?", Trim(frm.txtInvNo.Text)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        If Rs.RecordCount > 0 Then
            frm.txtInvDate.Text = AS_BankCopy_DateText(Rs.Fields("invdate").Value)
            frm.txtc.Text = Rs.Fields("pcode").Value & ""
            frm.txtInvPartyName.Text = AS_BankCopy_GetValue("party", "pname", "pcode", Rs.Fields("pcode").Value, G_Con, "N")
            frm.txtInvLRNo.Text = Rs.Fields("lrno").Value & ""
            frm.txtInvLRDate.Text = AS_BankCopy_DateText(Rs.Fields("lrdate").Value)
            frm.txtGross.Text = Format(Val(Rs.Fields("gross").Value & ""), "0.00")
            frm.txtCase.Text = Val(Rs.Fields("cases").Value & "")
            Rs.Close()
            Rs = New ADODB.Recordset
            Rs.Open(AS_BankCopy_Command(G_Con, "Select Count(*) As Cnt From " & mDetail & " Where Invno = ?", Trim(frm.txtInvNo.Text)), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            frm.txtItems.Text = Val(Rs.Fields("cnt").Value & "")
        End If
        Rs.Close()
    End Sub

    ''' <summary>
    ''' Puts the invoice in the boxes into the grid: back at the row it was taken from (Txtgridindex)
    ''' or at the end. An invoice already in the grid is refused.
    ''' </summary>
    Public Sub AS_BankCopy_AddItemInGrid(ByVal frm As as_frmbankcopy, ByVal grid As DataGridView)
        Dim mRow As Integer
        If Trim(frm.txtInvNo.Text) = "" Then
            MsgBox("Please enter Invoice No!", MsgBoxStyle.Information, "Invoice No")
            frm.txtInvNo.Focus()
            Exit Sub
        End If
        For I As Integer = 0 To grid.Rows.Count - 1
            If Trim(grid.Item(0, I).Value & "") = Trim(frm.txtInvNo.Text) Then
                MsgBox("Invoice Already In The List!", MsgBoxStyle.Information, "Invoice No")
                frm.txtInvNo.Focus()
                frm.txtInvNo.SelectAll()
                Exit Sub
            End If
        Next
        If frm.Txtgridindex.Text <> "" AndAlso Val(frm.Txtgridindex.Text) <= grid.Rows.Count Then
            mRow = Val(frm.Txtgridindex.Text)
            grid.Rows.Insert(mRow, 1)
        Else
            mRow = grid.Rows.Add()
        End If
        grid.Item(0, mRow).Value = Trim(frm.txtInvNo.Text)
        grid.Item(1, mRow).Value = IIf(IsDBNull(AS_BankCopy_DateValue(frm.txtInvDate.Text)), "", Trim(frm.txtInvDate.Text))
        grid.Item(2, mRow).Value = Trim(frm.txtInvPartyName.Text)
        grid.Item(3, mRow).Value = Trim(frm.txtInvLRNo.Text)
        grid.Item(4, mRow).Value = IIf(IsDBNull(AS_BankCopy_DateValue(frm.txtInvLRDate.Text)), "", Trim(frm.txtInvLRDate.Text))
        grid.Item(5, mRow).Value = Format(Val(frm.txtGross.Text), "0.00")
        grid.Item(6, mRow).Value = Val(frm.txtCase.Text)
        grid.Item(7, mRow).Value = Val(frm.txtItems.Text)
        grid.Item(8, mRow).Value = Trim(frm.txtc.Text)

        frm.txtInvNo.Text = ""
        frm.txtInvDate.Text = " "
        frm.txtInvPartyName.Text = ""
        frm.txtInvLRNo.Text = ""
        frm.txtInvLRDate.Text = " "
        frm.txtGross.Text = ""
        frm.txtCase.Text = ""
        frm.txtItems.Text = ""
        frm.txtc.Text = ""
        frm.Txtgridindex.Text = ""
        AS_BankCopy_Totals(frm, grid)
        frm.txtInvNo.Focus()
    End Sub

    ''' <summary>
    ''' Takes the current grid row back into the invoice boxes and off the grid, remembering its
    ''' place; Add puts it back there, and leaving it out drops the invoice from the list.
    ''' </summary>
    Public Sub AS_BankCopy_ItemClick(ByVal frm As as_frmbankcopy, ByVal grid As DataGridView)
        If grid.CurrentRow Is Nothing Then Exit Sub
        Dim mRow As Integer = grid.CurrentRow.Index
        ' The number goes first: its TextChanged looks the invoice up, and the row's own values
        ' below then take over.
        frm.txtInvNo.Text = grid.Item(0, mRow).Value & ""
        frm.txtInvDate.Text = grid.Item(1, mRow).Value & ""
        frm.txtInvPartyName.Text = grid.Item(2, mRow).Value & ""
        frm.txtInvLRNo.Text = grid.Item(3, mRow).Value & ""
        frm.txtInvLRDate.Text = grid.Item(4, mRow).Value & ""
        frm.txtGross.Text = grid.Item(5, mRow).Value & ""
        frm.txtCase.Text = grid.Item(6, mRow).Value & ""
        frm.txtItems.Text = grid.Item(7, mRow).Value & ""
        frm.txtc.Text = grid.Item(8, mRow).Value & ""
        grid.Rows.RemoveAt(mRow)
        frm.Txtgridindex.Text = mRow
        AS_BankCopy_Totals(frm, grid)
        frm.txtInvNo.Focus()
    End Sub

    ''' <summary>
    ''' Saves the bank copy after confirmation: the bankcopy row (added or rewritten) and its
    ''' invoices (the stored ones replaced by the grid's). A new entry then clears the form and takes
    ''' the next number; a modified one stays on screen. Both callers pass P_Mode 0.
    ''' </summary>
    Public Sub AS_BankCopy_AcceptModifyData(ByVal frm As as_frmbankcopy, ByVal grid As DataGridView, ByVal P_Mode As Integer)
        Dim Message As String
        Dim Rs As New ADODB.Recordset
        Dim lCount As Integer
        Dim mNo As Double

        Message = Space(4) & Mid(frm.cmdAccept.Text.Trim, 2) & " !!! " & Chr(13) & "Are You Sure ?"
        If MsgBox(Message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Bank Copy") <> MsgBoxResult.Yes Then Exit Sub
        If frm.txtNo.Text.Trim = "" Or Val(frm.txtNo.Text) = 0 Then
            MsgBox("Please enter Serial No!", MsgBoxStyle.Information, "Serial No")
            frm.txtNo.Focus()
            Exit Sub
        ElseIf IsDBNull(AS_BankCopy_DateValue(frm.txtDate.Text)) Then
            MsgBox("Please enter Date!", MsgBoxStyle.Information, "Date")
            frm.txtDate.Focus()
            Exit Sub
        ElseIf Trim(frm.txtBankTag.Text) = "" Then
            MsgBox("Please enter Bank Name!", MsgBoxStyle.Information, "Bank Name")
            frm.txtBankName.Focus()
            Exit Sub
        ElseIf Trim(frm.txtPartyTag.Text) = "" Then
            MsgBox("Please enter Party Name!", MsgBoxStyle.Information, "Party Name")
            frm.txtPartyName.Focus()
            Exit Sub
        ElseIf grid.Rows.Count = 0 Then
            MsgBox("Please add an Invoice!", MsgBoxStyle.Information, "Invoice")
            frm.txtInvNo.Focus()
            Exit Sub
        End If
        mNo = Val(frm.txtNo.Text)

        Rs.Open(AS_BankCopy_Command(G_Con, "Select * From bankcopy Where Val(Sno) = ?", mNo), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        lCount = Rs.RecordCount
        If lCount = 0 Then
            Rs.AddNew()
            Rs.Fields("sno").Value = mNo
        End If
        Rs.Fields("sdate").Value = AS_BankCopy_DateValue(frm.txtDate.Text)
        Rs.Fields("bcode").Value = Val(frm.txtBankTag.Text)
        Rs.Fields("pcode").Value = Val(frm.txtPartyTag.Text)
        Rs.Fields("partybank").Value = Trim(frm.txtPartyBank.Text)
        Rs.Fields("transport").Value = Trim(frm.txtTransport.Text)
        Rs.Fields("lrno").Value = Trim(frm.txtLRNo.Text)
        Rs.Fields("lrdate").Value = AS_BankCopy_DateValue(frm.txtLRDate.Text)
        Rs.Fields("type").Value = IIf(frm.cmbType.Text.Trim = "Tout", 1, 0)
        Rs.Fields("remarks").Value = frm.txtRemarks.Text.ToUpper
        Rs.Update()
        Rs.Close()

        AS_BankCopy_Command(G_Con, "Delete From bankcopydetail Where Val(Sno) = ?", mNo).Execute()
        Rs = New ADODB.Recordset
        Rs.Open(AS_BankCopy_Command(G_Con, "Select * From bankcopydetail Where Val(Sno) = ?", mNo), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        For I As Integer = 0 To grid.Rows.Count - 1
            Rs.AddNew()
            Rs.Fields("sno").Value = mNo
            Rs.Fields("slno").Value = I + 1
            Rs.Fields("invno").Value = grid.Item(0, I).Value & ""
            Rs.Fields("invdate").Value = AS_BankCopy_DateValue(grid.Item(1, I).Value & "")
            Rs.Fields("partyname").Value = grid.Item(2, I).Value & ""
            Rs.Fields("lrno").Value = grid.Item(3, I).Value & ""
            Rs.Fields("lrdate").Value = AS_BankCopy_DateValue(grid.Item(4, I).Value & "")
            Rs.Fields("gross").Value = Val(grid.Item(5, I).Value & "")
            Rs.Fields("cases").Value = Val(grid.Item(6, I).Value & "")
            Rs.Fields("items").Value = Val(grid.Item(7, I).Value & "")
            Rs.Fields("pcode").Value = Val(grid.Item(8, I).Value & "")
            Rs.Update()
        Next
        Rs.Close()

        WriteUserlog_Thread(IIf(lCount = 0, "Bank Copy Entry", "Bank Copy Edit"), frm.txtNo.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, IIf(lCount = 0, 1, 2), 0)

        If lCount = 0 Then
            AS_BankCopy_ClearMain(frm)
            AS_BankCopy_ClearItems(frm)
            ' Setting the number runs txtNo_TextChanged, which finds no such entry and clears again.
            frm.txtNo.Text = SK_NewMultiIntSNo("sno", "bankcopy", G_Con, "", "")
            frm.txtBankName.Focus()
        Else
            frm.txtNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the bank copy in txtNo with its invoices after confirmation, then blanks the form.
    ''' </summary>
    Public Sub AS_BankCopy_Delete(ByVal frm As as_frmbankcopy, ByVal grid As DataGridView)
        If MsgBox("   Delete???" & vbCrLf & "Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete???") <> MsgBoxResult.Yes Then Exit Sub
        Dim mNo As Double = Val(frm.txtNo.Text)
        AS_BankCopy_Command(G_Con, "Delete From bankcopydetail Where Val(Sno) = ?", mNo).Execute()
        AS_BankCopy_Command(G_Con, "Delete From bankcopy Where Val(Sno) = ?", mNo).Execute()
        WriteUserlog_Thread("Bank Copy Delete", frm.txtNo.Text.Trim, "MASTERCREATION", "", "", "", "", "", Nothing, 3, 0)
        AS_BankCopy_ClearMain(frm)
        AS_BankCopy_ClearItems(frm)
        frm.txtNo.Focus()
    End Sub

End Module
