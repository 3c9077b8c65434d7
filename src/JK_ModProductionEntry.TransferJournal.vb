' Posts a two-line journal for a stock transfer's other cost: a debit to the party with account
' type 10 and a credit to the warehouse manager's party. Each line also moves that party's running
' debit or credit total. The Accept caption creates a new journal. The Modify caption rewrites the
' journal whose number is stored in StockTransfer.SalesManJrlNo, or deletes it when the tag is
' DELETE or the cost is zero. Old detail lines are reversed out of the party totals and removed
' before new lines are written. Option Compare Text makes the caption and tag comparisons
' case-insensitive.
Option Compare Text

Imports Microsoft.Office.Interop.Access.Dao

Partial Module JK_ModProductionEntry
    Public Sub JournalReceiptproductionentryFormAdd(ByRef myform As JK_FrmProductionEntryJK,
                                 Optional ByRef asTag As String = "",
                                 Optional ByRef frm As Object = Nothing)

        Dim salesmantrfjrlno As String
        Dim vno As String
        Dim wmanagerno As Int32
        Dim vamount As Double
        Dim vstate As String
        Dim vdate As String
        Dim vnoofentry As Integer
        Dim vpcode As Integer
        Dim vrecno As Integer
        Dim frs1 As Recordset
        Dim strstring As String
        Dim sno As String
        Dim numberd As Integer
        Dim rsst As Recordset
        Dim snono As Integer
        Dim comp As String = My.Computer.Name
        Dim othercostvalue As Double = 0
        Dim rssales As Recordset
        Dim rss As Recordset
        Dim rrg As Recordset

        wmanagerno = Val(myform.TxtWmanagerno.Text)
        othercostvalue = Val(myform.TxtOtherCost.Text)
        ' A new entry with no positive cost posts nothing, while a Modify with zero cost goes on
        ' to the deletion path.
        If othercostvalue <= 0 And myform.BtnAccept.Text = "&Accept" Then
            Exit Sub
        End If
        ' Without a manager party there is no account to credit, so no journal is created or
        ' changed.
        If wmanagerno <= 0 Then
            Exit Sub
        End If
        Dim pono As Double
        Dim rs12 As Recordset
        Dim vedit As Integer = 0
        Dim delt As Integer = 0
        Dim nrs As Recordset
        Dim vsuspendacc As Integer
        Dim tblacm As Recordset

        Dim mstring As String = String.Empty
        Dim abc As String = String.Empty

        mstring = ""
        ' The query returns one row per party of account type 10, and only the first row returned
        ' is used.
        abc = "select last(pcode) as pcode1,pname from party where accounttype=10 group by pcode,pname"

        tblacm = Db.OpenRecordset(abc, RecordsetTypeEnum.dbOpenDynaset)
        abc = Nothing
        If tblacm.RecordCount > 0 Then
            tblacm.MoveFirst()
            vsuspendacc = Val(tblacm!pcode1)
        End If
        ' If no such party exists, or its code is zero, party code 10 is used as the debit
        ' account.
        If Val(vsuspendacc) = 0 Then
            vsuspendacc = 10
        End If

        If myform.BtnAccept.Text = "&Accept" And asTag = "" Then

Num:
            ' A new mno is drawn again and again until Sk_MultiIntNoCreatable accepts it for this
            ' computer name.
            vno = SK_NewMultiIntSNo("Mno", "journal", G_Con, "", "")
            salesmantrfjrlno = vno
            myform.txtjournalno.Text = vno
            If Sk_MultiIntNoCreatable(myform.txtjournalno, "mno", "", "journal", G_Con, comp) = False Then
                GoTo Num
            End If

            snono = myform.Txtsno.Text.Trim
            numberd = 0

            'SAVE
            mstring = "select * from journal where mno='" & Replace(salesmantrfjrlno, "'", "''") & "'"
            ' The select by the new mno only serves to open an updatable dynaset for AddNew. The
            ' record stays pending until rss.Update near the end.
            rss = Db.OpenRecordset(mstring, RecordsetTypeEnum.dbOpenDynaset)
            rss.AddNew()
            rss!mno = salesmantrfjrlno
            rss!csno = Val(salesmantrfjrlno)
            rss!numberd = numberd
            vedit = 0
            delt = 0
            sno = myform.Txtsno.Text.Trim

        ElseIf myform.BtnAccept.Text = "&Modify" And asTag = "" Then
            sno = myform.Txtsno.Text.Trim()
            snono = myform.Txtsno.Text.Trim()
            vedit = 1
            ' In Modify mode a cost of zero or less means the existing journal is removed rather
            ' than rewritten.
            delt = If(othercostvalue <= 0, 1, 0)
        ElseIf myform.BtnAccept.Text = "&Modify" And asTag = "DELETE" Then
            sno = myform.Txtsno.Text.Trim()
            snono = myform.Txtsno.Text.Trim()
            vedit = 1
            delt = 1
        End If

        If vedit = 0 Then

        Else

            ' The journal to modify is found through the transfer row. If there is no transfer
            ' row, the number becomes 0 and the lookup below looks for journal "0".
            rs12 = Db.OpenRecordset("select SalesManJrlNo from [StockTransfer] where TransferNo =" & Val(sno), RecordsetTypeEnum.dbOpenDynaset)

            If rs12.RecordCount > 0 Then
                rs12.MoveFirst()
                salesmantrfjrlno = rs12!SalesManJrlNo
            Else
                salesmantrfjrlno = 0
            End If

            mstring = "select * from journal where mno='" & Replace(salesmantrfjrlno, "'", "''") & "'"
            rss = Db.OpenRecordset(mstring, RecordsetTypeEnum.dbOpenDynaset)
            If rss.RecordCount > 0 Then
                rss.Edit()
                ' Each old detail line is reversed from its party's totals before it is deleted.
                ' For example, a Dr line of 500 lowers that party's debit by 500.
                frs1 = Db.OpenRecordset("select journaldetail.* from journaldetail where mno ='" & Replace(salesmantrfjrlno.Trim, "'", "''") & "'", RecordsetTypeEnum.dbOpenDynaset)
                If frs1.RecordCount > 0 Then

                    frs1.MoveFirst()
                    Do While Not frs1.EOF

                        mstring = "select * from party where pcode='" & Val(frs1!pcode) & "'"
                        rssales = Db.OpenRecordset(mstring, RecordsetTypeEnum.dbOpenDynaset)
                        If rssales.RecordCount > 0 Then
                            rssales.Edit()
                            rssales!debit = rssales!debit - frs1!dramount
                            rssales!credit = rssales!credit - frs1!cramount
                            rssales.Update(1, False)
                        End If
                        frs1.Delete()
                        frs1.MoveNext()
                    Loop
                End If
                    If vedit = 1 Then
                        If delt = 1 Then
                            ' The pending Edit is committed before the SQL delete removes the
                            ' header, and the routine ends before any new lines are written.
                            rss.Update(1, False)

                            '////////////////DELETE THE ENTIRE JOURNAL TRANSACTION ...

                            abc = "delete * from journal where mno='" & Replace(salesmantrfjrlno, "'", "''") & "'"
                            Db.Execute(abc)
                            SK_CheckMultiStrSno(myform.txtjournalno, myform.txtjournalno, "mno", "", "journal", G_Con)
                            Exit Sub
                        End If
                    End If

            Else
                ' If no journal header exists, a delete has nothing to remove. Otherwise the
                ' header is recreated under the transfer's journal number through the table-type
                ' recordset on index journal1.
                If delt = 1 Then
                    Exit Sub
                End If
                rss = Db.OpenRecordset("journal", RecordsetTypeEnum.dbOpenTable)
                rss.Index = "journal1"
                numberd = 0

                rss.AddNew()
                rss!mno = salesmantrfjrlno
                rss!csno = Val(salesmantrfjrlno)
                rss!numberd = numberd
            End If
        End If
        ' These header fields are set for both new and rewritten journals. A noofitem value of 2
        ' matches the Dr and Cr lines added below.
        rss!mdate = CDate(myform.MTxtdate.Text)
        rss!noofitem = 2
        rss!narration = "FROM GODOWN TRANSFER NO: " & snono
        rss!fromwhere = 0
        rss!mop = "C"            'CASH

        If wmanagerno <= 0 Then
            Exit Sub
        End If

        vpcode = wmanagerno
        rrg = Db.OpenRecordset("select * from journaldetail where mno='" & Replace(salesmantrfjrlno, "'", "''") & "'", RecordsetTypeEnum.dbOpenDynaset)
        rssales = Db.OpenRecordset("select * from party", RecordsetTypeEnum.dbOpenDynaset)
        ' The debit line and its party update happen only when the debit party is found in party.
        ' The credit line below is written either way.
        rssales.FindFirst("pcode=" & Val(vsuspendacc))
        If rssales.NoMatch = False Then
            rrg.AddNew()
            rrg!mno = salesmantrfjrlno

            rrg!acctype = "Dr"
            rrg!pcode = Val(vsuspendacc)
            rrg!Dramount = Val(othercostvalue)
            rrg!mdate = CDate(myform.MTxtdate.Text)
            rrg.Update(1, False)
            rssales.Edit()
            ' The party totals change by the same amount as the detail lines. With a cost of 250,
            ' the debit party's debit rises by 250 and the manager's credit rises by 250.
            rssales!debit = rssales!debit + Val(othercostvalue)
            rssales.Update(1, False)

        End If
        rrg.AddNew()
        rrg!mno = salesmantrfjrlno

        rrg!acctype = "Cr"
        rrg!pcode = Val(wmanagerno)
        rrg!cramount = Val(othercostvalue)
        rrg!mdate = CDate(myform.MTxtdate.Text)
        rrg.Update(1, False)
        ' FindFirst reuses the same party dynaset to locate the manager's record for the credit
        ' total.
        rssales.FindFirst("pcode=" & Val(wmanagerno))
        If rssales.NoMatch = False Then
            rssales.Edit()
            rssales!credit = rssales!credit + Val(othercostvalue)
            rssales.Update(1, False)
        End If

        ' The header is committed last, after both detail lines. For a new journal this completes
        ' the AddNew started when the number was claimed.
        rss.Update(1, False)

        salesmantrfjrlno = Nothing
        vno = Nothing
        wmanagerno = 0
        vamount = 0
        vstate = Nothing
        vdate = Nothing
        vnoofentry = 0
        vpcode = 0
        vrecno = 0
        frs1 = Nothing
        strstring = Nothing
        sno = Nothing
        numberd = 0
        rsst = Nothing
        snono = 0
        comp = Nothing
        othercostvalue = 0
        pono = 0
        rs12 = Nothing
        vedit = 0
        delt = 0
        nrs = Nothing
        vsuspendacc = 0
        tblacm = Nothing

    End Sub


End Module
