' Computes the net quantity on hand of one product (matched by pno1), in one batch and one godown.
' It adds every inward movement and subtracts every outward movement recorded in the database
' reached through G_Con. The function opens one static ADODB recordset per movement detail table,
' each filtered on the same product, batch and godown, then walks them in turn while keeping one
' running balance. Besides the returned balance, it reports through the godownok argument whether
' any of those tables holds a row for that combination. Option Compare Text makes string
' comparisons in this file, such as the TypeName checks, ignore case.
Option Compare Text

Partial Module JK_ModProductionEntry
    ''' <summary>
    ''' Returns the balance as a Double, and it is not clamped: ten units in from a purchase against
    ''' fifteen out on sales gives -5. godownok is ByRef and optional, so a caller that passes a
    ''' variable gets 1 when at least one detail row matched and 0 otherwise. That separates a batch
    ''' never seen in this godown from one whose movements net to zero. bth and ggod are ByVal, so
    ''' the quote doubling below leaves the caller's strings as they were.
    ''' </summary>
    Public Function jk_StockPno1BatchGodown(ByVal PPno As Integer, ByVal bth As String, ByVal ggod As String, Optional ByRef godownok As Integer = 0) As Double
        ' Runtime errors inside the function are skipped rather than raised, so a failed query or
        ' field read does not reach the caller; the result is whatever pstock held when the end
        ' was reached.
        On Error Resume Next
        Dim qty As Double
        Dim invno As Integer
        Dim invdate As Object
        Dim icount As Integer
        Dim rs4 As New ADODB.Recordset, rs5 As New ADODB.Recordset, rs6 As New ADODB.Recordset
        Dim rs7 As New ADODB.Recordset, rs8 As New ADODB.Recordset, rs9 As New ADODB.Recordset
        Dim rs10 As New ADODB.Recordset, rs11 As New ADODB.Recordset, rs12 As New ADODB.Recordset
        Dim rs13 As New ADODB.Recordset, rs14 As New ADODB.Recordset, rs15 As New ADODB.Recordset
        Dim rs16 As New ADODB.Recordset, rs17 As New ADODB.Recordset, rs18 As New ADODB.Recordset
        Dim rs19 As New ADODB.Recordset, rs20 As New ADODB.Recordset, rs21 As New ADODB.Recordset
        Dim rs22 As New ADODB.Recordset, rs23 As New ADODB.Recordset, rs24 As New ADODB.Recordset
        ' Reset first so a caller's earlier value cannot survive; the non-empty recordset checks
        ' below can only raise it to 1.
        godownok = 0
        ' Each apostrophe is doubled so a quote inside the batch or godown name stays part of the
        ' SQL string literal it is concatenated into; a batch written B'7 becomes B''7 in the
        ' query text.
        bth = Replace(bth, "'", "''")
        ggod = Replace(ggod, "'", "''")
        Dim ssql1 As String = "select * from product"
        rs24.Open(ssql1, G_Con, 3, -1)
        Dim ssql2 As String = "select * from party"
        rs23.Open(ssql2, G_Con, 3, -1)
        rs22.Open(ssql2, G_Con, 3, -1)
        Dim ssql3 As String = "select * from sale"
        rs21.Open(ssql3, G_Con, 3, -1)
        Dim ssql4 As String = "select * from credit"
        rs20.Open(ssql4, G_Con, 3, -1)
        Dim ssql5 As String = "select * from sale"
        rs19.Open(ssql5, G_Con, 3, -1)
        Dim ssql6 As String = "select * from msr"
        rs18.Open(ssql6, G_Con, 3, -1)
        Dim ssql7 As String = "select * from sale"
        rs17.Open(ssql7, G_Con, 3, -1)
        Dim ssql8 As String = "select * from purchase"
        rs16.Open(ssql8, G_Con, 3, -1)
        Dim ssql9 As String = "select * from sale"
        rs15.Open(ssql9, G_Con, 3, -1)
        Dim ssql10 As String = "select * from sale"
        rs14.Open(ssql10, G_Con, 3, -1)
        Dim ssql11 As String = "select * from sale"
        rs13.Open(ssql11, G_Con, 3, -1)
        Dim ssql12 As String = "select * from credit"
        rs12.Open(ssql12, G_Con, 3, -1)
        Dim ssql13 As String = "select * from sale"
        rs11.Open(ssql13, G_Con, 3, -1)
        Dim ssql14 As String = "select * from sale"
        rs10.Open(ssql14, G_Con, 3, -1)
        Dim ssql15 As String = "select * from credit"
        rs9.Open(ssql15, G_Con, 3, -1)
        Dim ssql16 As String = "select * from sale"
        rs8.Open(ssql16, G_Con, 3, -1)
        Dim ssql17 As String = "select * from sale"
        rs7.Open(ssql17, G_Con, 3, -1)
        Dim ssql18 As String = "select * from sale"
        rs6.Open(ssql18, G_Con, 3, -1)
        Dim ssql19 As String = "select * from purchase"
        rs5.Open(ssql19, G_Con, 3, -1)
        Dim ssql20 As String = "select * from StockTransfer"
        rs4.Open(ssql20, G_Con, 3, -1)
        Dim pdate As Date
        Dim qbilled As Double, qfree As Double, qrepl As Double
        Dim sbilled As Double, sfree As Double, srepl As Double
        Dim pstock As Double
        Dim rsOpen As New ADODB.Recordset
        Dim rsPurchase As New ADODB.Recordset
        Dim rsDeduct As New ADODB.Recordset
        Dim rsSale As New ADODB.Recordset
        Dim rsSample As New ADODB.Recordset
        Dim rsDeduct1 As New ADODB.Recordset
        Dim rssurp As New ADODB.Recordset
        Dim rshold As New ADODB.Recordset
        Dim rsMove2 As New ADODB.Recordset
        Dim rsReplace As New ADODB.Recordset
        Dim rsBreak As New ADODB.Recordset
        Dim rsAdjust As New ADODB.Recordset
        Dim rsAdjust1 As New ADODB.Recordset
        Dim rsHoldConv As New ADODB.Recordset
        Dim rsConv2 As New ADODB.Recordset
        Dim rspack As New ADODB.Recordset
        Dim rsSale2 As New ADODB.Recordset
        Dim rsAdd1 As New ADODB.Recordset
        Dim rsAdd As New ADODB.Recordset
        Dim rsConv1 As New ADODB.Recordset
        Dim rsMove1 As New ADODB.Recordset
        Dim rsProcIn As New ADODB.Recordset
        Dim rsProcOut As New ADODB.Recordset
        icount = 1
        ' This query and those after it filter on the same three keys: pno1 as a bare number, and
        ' batchno and godownname as quoted text. Rows from prodstockopening supply the first
        ' additions to the balance.
        Dim pbthcrit As String = "select prodstockopening.* from prodstockopening" & " " & "where (pno1=" & PPno.ToString.Trim & " and " & "(batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsOpen.Open(pbthcrit, G_Con, 3, -1)
        ' The IN subquery keeps only detail rows whose sno still appears in the purchase header
        ' table, so a detail row without its header is not counted; most queries below repeat this
        ' header check against their own header table.
        Dim purchaseCrit As String = "select purchasedetail.* from purchasedetail" & " " & "where (sno in (select purchase.sno from purchase) and pno1=" & PPno.ToString.Trim & " and" & " (batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsPurchase.Open(purchaseCrit, G_Con, 3, -1)
        ' Credit detail rows count only with status 'F' and a creditno present in credit; the
        ' debit, replacein, sales return and transfer-out return queries below apply the same
        ' status filter.
        Dim deductCrit As String = "select creditdetail.* from creditdetail where ((creditno in (select credit.creditno from credit ) and pno1=" & PPno.ToString.Trim & " and status='F' and (batchno = '" & bth & "' and godownname='" & ggod & "')))"
        rsDeduct.Open(deductCrit, G_Con, 3, -1)
        Dim deduct1Crit As String = "select transferindetail.* from transferindetail where (sno in (select transferin.sno from transferin ) and pno1=" & PPno.ToString.Trim & " and" & " (batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsDeduct1.Open(deduct1Crit, G_Con, 3, -1)
        Dim add1Crit As String = "select surplusdetail.* from surplusdetail" & " " & "where (invno in (select surplus.invno from surplus ) and pno1=" & PPno.ToString.Trim & " and" & " (batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rssurp.Open(add1Crit, G_Con, 3, -1)
        Dim add2Crit As String = "select holddetail.* from holddetail where (invno in (select hold.invno from hold)" & " and pno1=" & PPno.ToString.Trim & " and " & "(batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rshold.Open(add2Crit, G_Con, 3, -1)
        ' Str puts a leading space before a non-negative number, which LTrim removes, so the text
        ' matches what PPno.ToString.Trim gives in the other queries; 42 becomes "42" either way.
        Dim saleCrit As String = "select saledetail.* from saledetail where (invno in " & "(select sale.invno from sale) and pno1=" & LTrim(RTrim(Str(PPno))) & " and " & "(batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsSale.Open(saleCrit, G_Con, 3, -1)
        Dim sampleCrit As String = "select sampledetail.* from sampledetail where (invno in (select sample.invno from sample ) and pno1=" & PPno.ToString.Trim & " and" & " (batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsSample.Open(sampleCrit, G_Con, 3, -1)
        ' Transfer-out detail rows are subtracted later, while the matching toutreturndetail rows
        ' queried below are added.
        Dim add11crit As String = "select transferoutdetail.* from transferoutdetail" & " " & "where (invno in (select transferout.invno from transferout) and pno1=" & PPno.ToString.Trim & " and" & " (batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsMove2.Open(add11crit, G_Con, 3, -1)
        Dim add3Crit As String = "select debitdetail.* from debitdetail where ((creditno in (select debit.creditno from debit ) and pno1=" & PPno.ToString.Trim & " and status='F' and (batchno = '" & bth & "' and godownname='" & ggod & "')))"
        rsReplace.Open(add3Crit, G_Con, 3, -1)
        Dim packCrit As String = "select breakagedetail.* from breakagedetail where (invno in (select breakage.invno from breakage ) and pno1=" & PPno.ToString.Trim & " and" & " (batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsBreak.Open(packCrit, G_Con, 3, -1)
        Dim invCrit5 As String = "select shortagedetail.* from shortagedetail where (invno in (select shortage.invno from shortage ) and pno1=" & PPno.ToString.Trim & " and" & " (batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsAdjust.Open(invCrit5, G_Con, 3, -1)
        Dim invCrit6 As String = "select replaceindetail.* from replaceindetail where ((creditno in (select replacein.creditno from replacein ) and pno1=" & PPno.ToString.Trim & " and status='F' and (batchno = '" & bth & "' and godownname='" & ggod & "')))"
        rsAdjust1.Open(invCrit6, G_Con, 3, -1)
        ' Replace-out, release and pack rows are matched by invno against their header tables;
        ' pack and the challan rows below also expose a convqty column that the loops use.
        Dim invCrit7 As String = "select replaceoutdetail.* from replaceoutdetail" & " " & "where (invno in (select replaceout.invno from replaceout) and pno1=" & PPno.ToString.Trim & " and" & " (batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsHoldConv.Open(invCrit7, G_Con, 3, -1)
        Dim invCrit8 As String = "select releasedetail.* from releasedetail where (invno in (select release.invno from release ) and pno1=" & LTrim(RTrim(Str(PPno))) & " and" & " (batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsConv2.Open(invCrit8, G_Con, 3, -1)
        Dim invCrit9 As String = "select packdetail.* from packdetail where (invno in (select pack.invno from pack ) and pno1=" & PPno.ToString.Trim & " and " & "(batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rspack.Open(invCrit9, G_Con, 3, -1)
        Dim invCrit As String = "select challandetail.* from challandetail where (sno in (select challan.sno from challan ) and pno1=" & PPno.ToString.Trim & " and " & "(batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsSale2.Open(invCrit, G_Con, 3, -1)
        ' Sales return rows are tied to headers by matching their creditno against sale.invno, not
        ' against a return header table.
        Dim invCrit2 As String = "select salesreturndetail.* from salesreturndetail where (creditno in " & "(select sale.invno from sale) and pno1=" & PPno.ToString.Trim & " and status='F' and" & " (batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsAdd1.Open(invCrit2, G_Con, 3, -1)
        Dim invCrit3 As String = "select toutreturndetail.* from toutreturndetail where (creditno in" & " " & "(select transferout.invno from transferout ) and pno1=" & PPno.ToString.Trim & " and status='F' and " & "(batchno = '" & bth & "' and godownname='" & ggod & "'))"
        rsAdd.Open(invCrit3, G_Con, 3, -1)
        ' Stock transfers are read directly, with no header check, twice: this set keeps rows
        ' leaving the godown (fromgno) and the next keeps rows arriving (togno). A transfer whose
        ' fromgno and togno are both ggod lands in both sets, adding and subtracting the same
        ' quantity for a net of zero.
        Dim invCrit4 As String = "select stocktransfer.* from stocktransfer where " & "pno1=" & PPno.ToString.Trim & " and fromgno='" & ggod & "' and batchno = '" & bth & "'"
        rsMove1.Open(invCrit4, G_Con, 3, -1)
        Dim invCrit1 As String = "select stocktransfer.* from stocktransfer where " & "pno1=" & PPno.ToString.Trim & " and togno='" & ggod & "' and batchno = '" & bth & "'"
        rsConv1.Open(invCrit1, G_Con, 3, -1)
        ' Processing detail tables name their product columns inpno1 and outpno1 rather than pno1;
        ' rows taken as processing input are subtracted later, and rows produced as output are
        ' added.
        Dim invCrit10 As String = "select processingindetail.* from processingindetail" & " " & "where (processingname in (select processing.processingname from processing) and inpno1=" & PPno.ToString.Trim & " and (BatchNo = '" & bth & "' and GodownName='" & ggod & "'))"
        rsProcIn.Open(invCrit10, G_Con, 3, -1)
        Dim invCrit11 As String = "select processingoutdetail.* from processingoutdetail" & " " & "where (processingname in (select processing.processingname from processing) and outpno1=" & PPno.ToString.Trim & " and (BatchNo = '" & bth & "' and GodownName='" & ggod & "'))"
        rsProcOut.Open(invCrit11, G_Con, 3, -1)
        ' Static cursors (cursor type 3) report a real RecordCount, which these checks rely on.
        ' Any one non-empty set marks the batch as present in the godown. The MoveFirst calls here
        ' do not affect the totals, because each loop below rewinds its own set again.
        If rsOpen.RecordCount > 0 Then
            rsOpen.MoveFirst()
            godownok = 1
        End If
        If rsPurchase.RecordCount > 0 Then
            rsPurchase.MoveFirst()
            godownok = 1
        End If
        If rsDeduct.RecordCount > 0 Then
            rsDeduct.MoveFirst()
            godownok = 1
        End If
        If rsSale.RecordCount > 0 Then
            rsSale.MoveFirst()
            godownok = 1
        End If
        If rsSample.RecordCount > 0 Then
            rsSample.MoveFirst()
            godownok = 1
        End If
        If rsDeduct1.RecordCount > 0 Then
            rsDeduct1.MoveFirst()
            godownok = 1
        End If
        If rssurp.RecordCount > 0 Then
            rssurp.MoveFirst()
            godownok = 1
        End If
        If rshold.RecordCount > 0 Then
            rshold.MoveFirst()
            godownok = 1
        End If
        If rsMove2.RecordCount > 0 Then
            rsMove2.MoveFirst()
            godownok = 1
        End If
        If rsReplace.RecordCount > 0 Then
            rsReplace.MoveFirst()
            godownok = 1
        End If
        If rsBreak.RecordCount > 0 Then
            rsBreak.MoveFirst()
            godownok = 1
        End If
        If rsAdjust.RecordCount > 0 Then
            rsAdjust.MoveFirst()
            godownok = 1
        End If
        If rsAdjust1.RecordCount > 0 Then
            rsAdjust1.MoveFirst()
            godownok = 1
        End If
        If rsHoldConv.RecordCount > 0 Then
            rsHoldConv.MoveFirst()
            godownok = 1
        End If
        If rsConv2.RecordCount > 0 Then
            rsConv2.MoveFirst()
            godownok = 1
        End If
        If rspack.RecordCount > 0 Then
            rspack.MoveFirst()
            godownok = 1
        End If
        If rsSale2.RecordCount > 0 Then
            rsSale2.MoveFirst()
            godownok = 1
        End If
        If rsAdd1.RecordCount > 0 Then
            rsAdd1.MoveFirst()
            godownok = 1
        End If
        If rsAdd.RecordCount > 0 Then
            rsAdd.MoveFirst()
            godownok = 1
        End If
        If rsMove1.RecordCount > 0 Then
            rsMove1.MoveFirst()
            godownok = 1
        End If
        If rsConv1.RecordCount > 0 Then
            rsConv1.MoveFirst()
            godownok = 1
        End If
        ' The two processing sets are checked only when TypeName finds a live object, guarding the
        ' reads in case the reference is Nothing.
        If TypeName(rsProcIn) <> "Nothing" Then
            If rsProcIn.RecordCount > 0 Then
                rsProcIn.MoveFirst()
                godownok = 1
            End If
        End If
        If TypeName(rsProcOut) <> "Nothing" Then
            If rsProcOut.RecordCount > 0 Then
                rsProcOut.MoveFirst()
                godownok = 1
            End If
        End If
        ' pstock is the only running value that reaches the result. qbilled, qfree and qrepl tally
        ' the inward billed, free and replacement quantities alongside it, and sbilled, sfree and
        ' srepl tally the outward ones.
        pstock = 0
        pdate = invdate
        invno = 0
        ' Inward movements start here: opening stock adds quantity plus quantityfree.
        Do While rsOpen.EOF = False
            pstock = pstock + rsOpen.Fields("quantity").Value + rsOpen.Fields("quantityfree").Value
            qbilled = qbilled + rsOpen.Fields("quantity").Value
            qfree = qfree + rsOpen.Fields("quantityfree").Value
            rsOpen.MoveNext()
        Loop
        ' Each set is rewound before its loop; when a set is empty, EOF is already true and the
        ' loop body never runs, leaving pstock unchanged.
        If rsPurchase.RecordCount > 0 Then
            rsPurchase.MoveFirst()
        End If
        ' Purchases add billed, free and replacement quantities; 100 billed, 10 free and 2
        ' replaced raise pstock by 112.
        Do While rsPurchase.EOF = False
            pstock = pstock + rsPurchase.Fields("qtybilled").Value + rsPurchase.Fields("qtyfree").Value + rsPurchase.Fields("qtyrepl").Value
            qbilled = qbilled + rsPurchase.Fields("qtybilled").Value
            qfree = qfree + rsPurchase.Fields("qtyfree").Value
            qrepl = qrepl + rsPurchase.Fields("qtyrepl").Value
            rsPurchase.MoveNext()
        Loop
        If rsDeduct.RecordCount > 0 Then
            rsDeduct.MoveFirst()
        End If
        ' Credit detail rows are added, not subtracted, with their quantity and free quantity.
        Do While rsDeduct.EOF = False
            pstock = pstock + rsDeduct.Fields("quantity").Value + rsDeduct.Fields("quantityfree").Value
            qbilled = qbilled + rsDeduct.Fields("quantity").Value
            qfree = qfree + rsDeduct.Fields("quantityfree").Value
            rsDeduct.MoveNext()
        Loop
        If rsDeduct1.RecordCount > 0 Then
            rsDeduct1.MoveFirst()
        End If
        ' Transfer-in rows add their three quantities through qty, which holds only the current
        ' row's sum.
        Do While rsDeduct1.EOF = False
            qty = rsDeduct1.Fields("qtybilled").Value + rsDeduct1.Fields("qtyfree").Value + rsDeduct1.Fields("qtyrepl").Value
            pstock = pstock + qty
            qbilled = qbilled + rsDeduct1.Fields("qtybilled").Value
            qfree = qfree + rsDeduct1.Fields("qtyfree").Value
            qrepl = qrepl + rsDeduct1.Fields("qtyrepl").Value
            rsDeduct1.MoveNext()
        Loop
        If rssurp.RecordCount > 0 Then
            rssurp.MoveFirst()
        End If
        ' Surplus rows add quantity plus freequantity; this table and several below name the free
        ' column freequantity instead of quantityfree.
        Do While rssurp.EOF = False
            qbilled = qbilled + rssurp.Fields("quantity").Value
            qfree = qfree + rssurp.Fields("freequantity").Value
            pstock = pstock + rssurp.Fields("quantity").Value + rssurp.Fields("freequantity").Value
            rssurp.MoveNext()
        Loop
        If rsAdjust1.RecordCount > 0 Then
            rsAdjust1.MoveFirst()
        End If
        ' Replace-in rows add their quantity and quantityfree.
        Do While rsAdjust1.EOF = False
            rs23.Find("pcode =" & rs9.Fields("pcode").Value)
            qbilled = qbilled + rsAdjust1.Fields("quantity").Value
            qfree = qfree + rsAdjust1.Fields("quantityfree").Value
            pstock = pstock + rsAdjust1.Fields("quantity").Value + rsAdjust1.Fields("quantityfree").Value
            rsAdjust1.MoveNext()
        Loop
        If rsConv2.RecordCount > 0 Then
            rsConv2.MoveFirst()
        End If
        ' Release rows add quantity plus freequantity.
        Do While rsConv2.EOF = False
            qbilled = qbilled + rsConv2.Fields("quantity").Value
            qfree = qfree + rsConv2.Fields("freequantity").Value
            pstock = pstock + rsConv2.Fields("quantity").Value + rsConv2.Fields("freequantity").Value
            rsConv2.MoveNext()
        Loop
        If rsConv1.RecordCount > 0 Then
            rsConv1.MoveFirst()
        End If
        ' Transfers into this godown add only the quantity column; transfer rows contribute no
        ' free quantity here.
        Do While rsConv1.EOF = False
            qbilled = qbilled + rsConv1.Fields("quantity").Value
            pstock = pstock + rsConv1.Fields("quantity").Value
            rsConv1.MoveNext()
        Loop
        If rsSale2.RecordCount > 0 Then
            rsSale2.MoveFirst()
        End If
        Do While rsSale2.EOF = False
            ' When a challan line has a positive convqty, that part is left out: qtybilled 10 with
            ' convqty 4 adds 6, while a convqty of 0 or less adds all 10.
            If rsSale2.Fields("convqty").Value > 0 Then
                qbilled = qbilled + rsSale2.Fields("qtybilled").Value - rsSale2.Fields("convqty").Value
                pstock = pstock + (rsSale2.Fields("qtybilled").Value - rsSale2.Fields("convqty").Value)
            Else
                qbilled = qbilled + rsSale2.Fields("qtybilled").Value
                pstock = pstock + rsSale2.Fields("qtybilled").Value
            End If
            rsSale2.MoveNext()
        Loop
        If rsAdd1.RecordCount > 0 Then
            rsAdd1.MoveFirst()
        End If
        ' Sales returns, and the transfer-out returns in the next loop, both add quantity plus
        ' quantityfree.
        Do While rsAdd1.EOF = False
            qbilled = qbilled + rsAdd1.Fields("quantity").Value
            qfree = qfree + rsAdd1.Fields("quantityfree").Value
            pstock = pstock + rsAdd1.Fields("quantity").Value + rsAdd1.Fields("quantityfree").Value
            rsAdd1.MoveNext()
        Loop
        If rsAdd.RecordCount > 0 Then
            rsAdd.MoveFirst()
        End If
        Do While rsAdd.EOF = False
            qbilled = qbilled + rsAdd.Fields("quantity").Value
            qfree = qfree + rsAdd.Fields("quantityfree").Value
            pstock = pstock + rsAdd.Fields("quantity").Value + rsAdd.Fields("quantityfree").Value
            rsAdd.MoveNext()
        Loop
        If rsHoldConv.RecordCount > 0 Then
            rsHoldConv.MoveFirst()
        End If
        ' Outward movements start here and lower pstock: replace-out rows subtract quantity plus
        ' freequantity.
        Do While rsHoldConv.EOF = False
            sbilled = sbilled + rsHoldConv.Fields("quantity").Value
            sfree = sfree + rsHoldConv.Fields("freequantity").Value
            pstock = pstock - rsHoldConv.Fields("quantity").Value - rsHoldConv.Fields("freequantity").Value
            rsHoldConv.MoveNext()
        Loop
        If rsMove1.RecordCount > 0 Then
            rsMove1.MoveFirst()
        End If
        ' Transfers out of this godown subtract the quantity column.
        Do While rsMove1.EOF = False
            sbilled = sbilled + rsMove1.Fields("quantity").Value
            pstock = pstock - rsMove1.Fields("quantity").Value
            rsMove1.MoveNext()
        Loop
        If rsSale.RecordCount > 0 Then
            rsSale.MoveFirst()
        End If
        ' Sales subtract billed, free and replacement quantities together; 20 + 2 + 1 lowers
        ' pstock by 23.
        Do While rsSale.EOF = False
            sbilled = sbilled + rsSale.Fields("quantity").Value
            sfree = sfree + rsSale.Fields("freequantity").Value
            srepl = srepl + rsSale.Fields("repqty").Value
            pstock = pstock - rsSale.Fields("quantity").Value - rsSale.Fields("freequantity").Value - rsSale.Fields("repqty").Value
            rsSale.MoveNext()
        Loop
        If TypeName(rsProcIn) <> "Nothing" Then
            If rsProcIn.RecordCount > 0 Then
                rsProcIn.MoveFirst()
            End If
            ' Quantities consumed as processing input (inpno1qty) are subtracted.
            Do While rsProcIn.EOF = False
                sbilled = sbilled + rsProcIn.Fields("inpno1qty").Value
                pstock = pstock - rsProcIn.Fields("inpno1qty").Value
                rsProcIn.MoveNext()
            Loop
        End If
        If TypeName(rsProcOut) <> "Nothing" Then
            If rsProcOut.RecordCount > 0 Then
                rsProcOut.MoveFirst()
            End If
            ' Processing output (outpno1qty) is added back even though it sits among the outward
            ' loops; since only sums are taken, the order of the loops does not change the result.
            Do While rsProcOut.EOF = False
                pstock = pstock + rsProcOut.Fields("outpno1qty").Value
                qbilled = qbilled + rsProcOut.Fields("outpno1qty").Value
                rsProcOut.MoveNext()
            Loop
        End If
        If rsSample.RecordCount > 0 Then
            rsSample.MoveFirst()
        End If
        ' Sample rows, and the transfer-out rows after them, subtract all three quantities the
        ' same way sales do.
        Do While rsSample.EOF = False
            sbilled = sbilled + rsSample.Fields("quantity").Value
            sfree = sfree + rsSample.Fields("freequantity").Value
            srepl = srepl + rsSample.Fields("repqty").Value
            pstock = pstock - rsSample.Fields("quantity").Value - rsSample.Fields("freequantity").Value - rsSample.Fields("repqty").Value
            rsSample.MoveNext()
        Loop
        If rsMove2.RecordCount > 0 Then
            rsMove2.MoveFirst()
        End If
        Do While rsMove2.EOF = False
            sbilled = sbilled + rsMove2.Fields("quantity").Value
            sfree = sfree + rsMove2.Fields("freequantity").Value
            srepl = srepl + rsMove2.Fields("repqty").Value
            pstock = pstock - rsMove2.Fields("quantity").Value - rsMove2.Fields("freequantity").Value - rsMove2.Fields("repqty").Value
            rsMove2.MoveNext()
        Loop
        If rsReplace.RecordCount > 0 Then
            rsReplace.MoveFirst()
        End If
        ' Debit detail rows with status 'F' subtract quantity plus quantityfree.
        Do While rsReplace.EOF = False
            rs12.Find("creditno =", rsReplace.Fields("creditno").Value)
            pstock = pstock - rsReplace.Fields("quantity").Value - rsReplace.Fields("quantityfree").Value
            sbilled = sbilled + rsReplace.Fields("quantity").Value
            sfree = sfree + rsReplace.Fields("quantityfree").Value
            rsReplace.MoveNext()
        Loop
        If rsBreak.RecordCount > 0 Then
            rsBreak.MoveFirst()
        End If
        ' Breakage rows here, and the shortage and hold rows in the next two loops, each subtract
        ' quantity plus freequantity.
        Do While rsBreak.EOF = False
            sbilled = sbilled + rsBreak.Fields("quantity").Value
            sfree = sfree + rsBreak.Fields("freequantity").Value
            pstock = pstock - rsBreak.Fields("quantity").Value - rsBreak.Fields("freequantity").Value
            rsBreak.MoveNext()
        Loop
        If rsAdjust.RecordCount > 0 Then
            rsAdjust.MoveFirst()
        End If
        Do While rsAdjust.EOF = False
            sbilled = sbilled + rsAdjust.Fields("quantity").Value
            sfree = sfree + rsAdjust.Fields("freequantity").Value
            pstock = pstock - rsAdjust.Fields("quantity").Value - rsAdjust.Fields("freequantity").Value
            rsAdjust.MoveNext()
        Loop
        If rshold.RecordCount > 0 Then
            rshold.MoveFirst()
        End If
        Do While rshold.EOF = False
            sbilled = sbilled + rshold.Fields("quantity").Value
            sfree = sfree + rshold.Fields("freequantity").Value
            pstock = pstock - rshold.Fields("quantity").Value - rshold.Fields("freequantity").Value
            rshold.MoveNext()
        Loop
        If rspack.RecordCount > 0 Then
            rspack.MoveFirst()
        End If
        Do While rspack.EOF = False
            ' With a positive convqty the converted part stays in stock: quantity 10, free 2,
            ' repqty 1 and convqty 3 subtract 10, and all 10 goes to sbilled. With convqty 0 the
            ' full 13 is subtracted and split across sbilled, sfree and srepl.
            If rspack.Fields("convqty").Value > 0 Then
                sbilled = sbilled + rspack.Fields("quantity").Value + rspack.Fields("freequantity").Value + rspack.Fields("repqty").Value - rspack.Fields("convqty").Value
                pstock = pstock - ((rspack.Fields("quantity").Value + rspack.Fields("freequantity").Value + rspack.Fields("repqty").Value) - rspack.Fields("convqty").Value)
            Else
                sbilled = sbilled + rspack.Fields("quantity").Value
                sfree = sfree + rspack.Fields("freequantity").Value
                srepl = srepl + rspack.Fields("repqty").Value
                pstock = pstock - rspack.Fields("quantity").Value - rspack.Fields("freequantity").Value - rspack.Fields("repqty").Value
            End If
            rspack.MoveNext()
        Loop
        ' The result is set here and again at the end; pstock is not touched in between, so both
        ' assignments carry the same value.
        jk_StockPno1BatchGodown = pstock
        ' From here to the end, the locals are reset and the recordset and query string references
        ' are set to Nothing; none of this alters pstock or godownok.
        qty = 0
        invno = 0
        invdate = Nothing
        icount = 0
        rs4 = Nothing
        rs5 = Nothing
        rs6 = Nothing
        rs7 = Nothing
        rs8 = Nothing
        rs9 = Nothing
        rs10 = Nothing
        rs11 = Nothing
        rs12 = Nothing
        rs13 = Nothing
        rs14 = Nothing
        rs15 = Nothing
        rs16 = Nothing
        rs17 = Nothing
        rs18 = Nothing
        rs19 = Nothing
        rs20 = Nothing
        rs21 = Nothing
        rs22 = Nothing
        rs23 = Nothing
        rs24 = Nothing
        pdate = Date.MinValue
        qbilled = 0
        qfree = 0
        qrepl = 0
        sbilled = 0
        sfree = 0
        srepl = 0
        rsOpen = Nothing
        rsPurchase = Nothing
        rsDeduct = Nothing
        rsSale = Nothing
        rsSample = Nothing
        rsDeduct1 = Nothing
        rssurp = Nothing
        rshold = Nothing
        rsMove2 = Nothing
        rsReplace = Nothing
        rsBreak = Nothing
        rsAdjust = Nothing
        rsAdjust1 = Nothing
        rsHoldConv = Nothing
        rsConv2 = Nothing
        rspack = Nothing
        rsSale2 = Nothing
        rsAdd1 = Nothing
        rsAdd = Nothing
        rsConv1 = Nothing
        rsMove1 = Nothing
        rsProcIn = Nothing
        rsProcOut = Nothing
        ssql1 = Nothing
        ssql2 = Nothing
        ssql3 = Nothing
        ssql4 = Nothing
        ssql5 = Nothing
        ssql6 = Nothing
        ssql7 = Nothing
        ssql8 = Nothing
        ssql9 = Nothing
        ssql10 = Nothing
        ssql11 = Nothing
        ssql12 = Nothing
        ssql13 = Nothing
        ssql14 = Nothing
        ssql15 = Nothing
        ssql16 = Nothing
        ssql17 = Nothing
        ssql18 = Nothing
        ssql19 = Nothing
        ssql20 = Nothing
        pbthcrit = Nothing
        purchaseCrit = Nothing
        deductCrit = Nothing
        deduct1Crit = Nothing
        add1Crit = Nothing
        add2Crit = Nothing
        saleCrit = Nothing
        sampleCrit = Nothing
        add11crit = Nothing
        add3Crit = Nothing
        packCrit = Nothing
        invCrit5 = Nothing
        invCrit6 = Nothing
        invCrit7 = Nothing
        invCrit8 = Nothing
        invCrit9 = Nothing
        invCrit = Nothing
        invCrit2 = Nothing
        invCrit3 = Nothing
        invCrit4 = Nothing
        invCrit1 = Nothing
        invCrit10 = Nothing
        invCrit11 = Nothing
        ' Final assignment of the function's return value, the net stock balance.
        jk_StockPno1BatchGodown = pstock
    End Function
End Module
