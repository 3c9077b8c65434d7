' Loads one processing record, chosen by the number in Txtsno, into the production entry form. The
' header fields are cleared, both detail grids go through the resize helpers, and then two joined
' queries fill the grids: MSHFlexGrid1 gets the input lines and MSHFlexGrid2 the output lines. A
' header query then fills the text boxes. If a header row exists, the accept button becomes Modify
' and printing is enabled; otherwise the form is set up as a new Accept entry dated today. One
' Recordset on G_Con is reopened for each query, so it must be closed before each next Open.
Option Compare Text

Imports ADODB
Partial Module JK_ModProductionEntry


    ''' <summary>
    ''' Txtsno must already hold the processing number; Val turns blank or non-numeric text into 0,
    ''' so every query then looks for sno 0.
    ''' </summary>
    Public Sub JK_GetProductionEntry(ByVal JK_FrmProductionEntry As JK_FrmProductionEntryJK)
        ' Any failing statement is skipped and execution continues, so a missing column or failed
        ' detail query leaves the affected fields at their cleared values instead of stopping the
        ' load. A failed header query is shown and stops the load, as its callers skip errors.
        On Error Resume Next
        Dim j As Integer, i As Integer
        With JK_FrmProductionEntry
            Dim rs As Recordset

            ' Clearing first means a number with no header row leaves these fields blank rather
            ' than showing the previous record.
            .MTxtdate.Text = ""
            .MTxtexpdate.Text = ""
            .MTxtmfgdate.Text = ""
            .TextBox5.Text = ""
            .TextBox8.Text = ""
            .TextBox9.Text = ""
            .TextBox10.Text = ""
            ' Net rate is the default; the header's CalculateOn value may switch it further down.
            .RadNetRate.Checked = True
            .Txtproduct.Text = ""
            .TxtQty.Text = ""
            .TxtInQty.Text = ""
            .TxtOutproRate.Text = ""
            .TxtMainSno.Text = ""
            .TxtOtherCharge.Text = ""
            .TxtOutPno1.Text = ""
            .TxtOutProBatchNo.Text = ""
            .TxtOutproduct.Text = ""
            .TxtOutQty.Text = ""
            .TxtProductLoss.Text = ""
            .TxtProductPno1.Text = ""
            .TxtInProduct.Text = ""
            .TxtInProBatchNo.Text = ""
            .TxtInPNo1.Text = ""
            .txtTotQty.Text = ""
            .TxtOtherCost.Text = ""
            .txtRatePerUnit.Text = ""
            .TxtWmanager.Text = ""
            .TxtWmanagerno.Text = ""
            .TxtNetRate.Text = ""

            .lblJRLNo.Text = ""

            ' The grids are resized before filling because the fill loops read the current Rows
            ' count and append after it.
            JK_ResizeProcessInDetailgrid(JK_FrmProductionEntry)
            JK_ResizeProcessOutDetailgrid(JK_FrmProductionEntry)

            rs = New ADODB.Recordset

            ' The number goes into the SQL through Val, so only numeric text reaches the query.
            ' The inner joins list a detail line only when its product and its stock batch both
            ' exist.
            rs.Open("SELECT Product.pname,processingindetail.*, stock.purchaserate " & _
                    "FROM (processingindetail INNER JOIN product ON product.Pno1 = processingindetail.inpno1)INNER JOIN stock " & _
                    "ON (processingindetail.batchno = stock.batchno) AND (processingindetail.inpno1 = stock.pno1) Where processingindetail.Sno = (" & Val(.Txtsno.Text) & ")", G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)



            ' The static cursor gives a usable RecordCount; zero skips the loop entirely.
            i = rs.RecordCount
            If i > 0 Then
                Do Until rs.EOF
                    ' The current row count becomes the index of the new row, e.g. a grid holding
                    ' only header row 0 gets its first line at index 1. Columns are 0 product
                    ' number, 1 name, 2 batch, 3 quantity, 4 rate, 5 godown.
                    j = .MSHFlexGrid1.Rows
                    .MSHFlexGrid1.Rows = j + 1
                    If IsDBNull(rs.Fields("pname").Value) Then
                        .MSHFlexGrid1.TextMatrix(j, 1) = ""
                    Else
                        .MSHFlexGrid1.TextMatrix(j, 1) = rs.Fields("pname").Value
                    End If
                    If IsDBNull(rs.Fields("inpno1").Value) Then
                        .MSHFlexGrid1.TextMatrix(j, 0) = ""
                    Else
                        .MSHFlexGrid1.TextMatrix(j, 0) = rs.Fields("inpno1").Value
                    End If

                    ' A null quantity gives empty text and so 0.000. The format keeps three to
                    ' five decimals, e.g. 2.5 shows as 2.500 and 1.234567 as 1.23457.
                    .MSHFlexGrid1.TextMatrix(j, 3) = Format(Val(rs.Fields("inpno1qty").Value.ToString), "########0.000##")

                    If IsDBNull(rs.Fields("batchno").Value) Then
                        .MSHFlexGrid1.TextMatrix(j, 2) = ""
                    Else
                        .MSHFlexGrid1.TextMatrix(j, 2) = rs.Fields("batchno").Value
                    End If


                    If IsDBNull(rs.Fields("Rate").Value) Then
                        ' A missing rate is shown as 0 rather than blank, unlike the text columns.
                        .MSHFlexGrid1.TextMatrix(j, 4) = 0
                    Else
                        .MSHFlexGrid1.TextMatrix(j, 4) = rs.Fields("Rate").Value
                    End If

                    If IsDBNull(rs.Fields("godownName").Value) Then
                        .MSHFlexGrid1.TextMatrix(j, 5) = ""
                    Else
                        .MSHFlexGrid1.TextMatrix(j, 5) = rs.Fields("godownName").Value
                    End If

                    rs.MoveNext()
                Loop
            End If
            rs.Close()
            ' Row 0 is made a fixed header only when at least one data row lies below it.
            If .MSHFlexGrid1.Rows > 1 Then
                .MSHFlexGrid1.FixedRows = 1
            End If

            '///////////////////outproduct grid filling starts

            rs.Open("SELECT Product.pname,processingoutdetail.*,stock.salerate FROM (processingoutdetail INNER JOIN product ON product.Pno1 = processingoutdetail.outpno1) INNER JOIN stock ON (processingoutdetail.batchno = stock.batchno) AND (processingoutdetail.outpno1 = stock.pno1) Where processingoutdetail.Sno = (" & Val(.Txtsno.Text) & ")", G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            ' Running total of output quantities, summed after each is rounded to the displayed
            ' format, e.g. 1.2345678 and 2 give 3.23457.
            Dim totqty As Double
            totqty = 0

            i = rs.RecordCount
            If i > 0 Then
                Do Until rs.EOF
                    j = .MSHFlexGrid2.Rows
                    .MSHFlexGrid2.Rows = j + 1
                    If IsDBNull(rs.Fields("pname").Value) Then
                        .MSHFlexGrid2.TextMatrix(j, 1) = ""
                    Else
                        .MSHFlexGrid2.TextMatrix(j, 1) = rs.Fields("pname").Value
                    End If
                    If IsDBNull(rs.Fields("outpno1").Value) Then
                        .MSHFlexGrid2.TextMatrix(j, 0) = ""
                    Else
                        .MSHFlexGrid2.TextMatrix(j, 0) = rs.Fields("outpno1").Value
                    End If

                    .MSHFlexGrid2.TextMatrix(j, 3) = Format(Val(rs.Fields("outpno1qty").Value.ToString), "########0.000##")
                    totqty = totqty + Val(Format(Val(rs.Fields("outpno1qty").Value.ToString), "########0.000##"))


                    If IsDBNull(rs.Fields("batchno").Value) Then
                        .MSHFlexGrid2.TextMatrix(j, 2) = ""
                    Else
                        .MSHFlexGrid2.TextMatrix(j, 2) = rs.Fields("batchno").Value
                    End If


                    If IsDBNull(rs.Fields("Rate").Value) Then
                        .MSHFlexGrid2.TextMatrix(j, 4) = 0
                    Else
                        .MSHFlexGrid2.TextMatrix(j, 4) = rs.Fields("Rate").Value
                    End If

                    If IsDBNull(rs.Fields("godownName").Value) Then
                        .MSHFlexGrid2.TextMatrix(j, 5) = ""
                    Else
                        .MSHFlexGrid2.TextMatrix(j, 5) = rs.Fields("godownName").Value
                    End If

                    rs.MoveNext()
                Loop
            End If

            ' This computed total stands only if the header lacks a usable totaloutqty, which
            ' replaces it further down.
            .txtTotQty.Text = totqty.ToString
            ' The state is checked because a failed Open is skipped under Resume Next and leaves
            ' nothing to close.
            If rs.State = ObjectStateEnum.adStateOpen Then
                rs.Close()
            End If
            If .MSHFlexGrid2.Rows > 1 Then
                .MSHFlexGrid2.FixedRows = 1
            End If


            ' Clearing here makes the check below reflect only the header query, not errors
            ' skipped while filling the grids.
            Err.Clear()
            rs.Open("SELECT * FROM processing  Where processing.sno = (" & Val(.Txtsno.Text) & ")", G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If Err.Number <> 0 Then
                ' Leaving here keeps the filled grids but the cleared header fields.
                MsgBox(Err.Description, MsgBoxStyle.Information, "Product Conversion")
                Exit Sub
            End If

            i = rs.RecordCount

            ' A header row exists, so the saved entry is shown for editing.
            If i > 0 Then
                .MTxtdate.Text = ""
                If IsDBNull(rs.Fields("dateofprocessing").Value) Then
                    .MTxtdate.Text = ""
                Else
                    .MTxtdate.Text = rs.Fields("dateofprocessing").Value
                End If


                If IsDBNull(rs.Fields("planforprocessing").Value) Then
                    .Txtproduct.Text = ""
                Else
                    .Txtproduct.Text = rs.Fields("planforprocessing").Value
                End If
                If IsDBNull(rs.Fields("BatchSizeUnit").Value) Then
                    ' Numeric fields fall back to 0 and text fields to empty when the column is
                    ' null.
                    .TxtQty.Text = 0
                Else
                    .TxtQty.Text = rs.Fields("BatchSizeUnit").Value
                End If
                If IsDBNull(rs.Fields("expdate").Value) Then
                    .MTxtexpdate.Text = ""
                Else
                    .MTxtexpdate.Text = rs.Fields("expdate").Value
                End If
                If IsDBNull(rs.Fields("mfgdate").Value) Then
                    .MTxtmfgdate.Text = ""
                Else
                    .MTxtmfgdate.Text = rs.Fields("mfgdate").Value
                End If

                If IsDBNull(rs.Fields("MfgCost").Value) Then
                    .TxtNetRate.Text = 0
                Else
                    .TxtNetRate.Text = rs.Fields("MfgCost").Value
                End If
                If IsDBNull(rs.Fields("OtherCost").Value) Then
                    .TxtOtherCharge.Text = 0
                Else
                    .TxtOtherCharge.Text = rs.Fields("OtherCost").Value
                End If

                If IsDBNull(rs.Fields("ProdLoss").Value) Then
                    .TxtProductLoss.Text = 0
                Else
                    .TxtProductLoss.Text = rs.Fields("ProdLoss").Value
                End If

                If IsDBNull(rs.Fields("Prodno").Value) Then
                    .TxtProductPno1.Text = 0
                Else
                    .TxtProductPno1.Text = rs.Fields("Prodno").Value
                End If
                If IsDBNull(rs.Fields("sno").Value) Then
                    .TxtMainSno.Text = 0
                Else
                    .TxtMainSno.Text = rs.Fields("sno").Value
                End If

                If IsDBNull(rs.Fields("remarks").Value) Then
                    .TextBox5.Text = ""
                Else
                    .TextBox5.Text = rs.Fields("remarks").Value
                End If

                If IsDBNull(rs.Fields("GodownName").Value) Then
                    .TextBox8.Text = ""
                Else
                    .TextBox8.Text = rs.Fields("GodownName").Value
                End If


                If IsDBNull(rs.Fields("WorkMan").Value) Then
                    .TxtWmanagerno.Text = 0
                Else
                    .TxtWmanagerno.Text = rs.Fields("WorkMan").Value
                End If
                If IsDBNull(rs.Fields("ConvTotCost").Value) Then
                    .TxtOtherCost.Text = ""
                Else
                    .TxtOtherCost.Text = rs.Fields("ConvTotCost").Value
                End If

                ' The stored total replaces the sum built from the output grid. A null value fails
                ' to convert and is skipped, keeping the computed sum.
                .txtTotQty.Text = rs.Fields("totaloutqty").Value


                ' Conversion charge per unit is shown with two decimals, e.g. 3.456 becomes 3.46.
                .txtRatePerUnit.Text = Format(rs.Fields("convchargeperunit").Value, "#######0.00")
                ' TxtOtherCost is overwritten with a two-decimal form of the value set above, e.g.
                ' 1234.5 becomes 1234.50.
                .TxtOtherCost.Text = Format(rs.Fields("ConvTotCost").Value, "########0.00")

                ' SK_CodeStr receives pname, pcode, the workman code and party along with the
                ' connection. Its result is the text shown beside the code held in TxtWmanagerno.
                .TxtWmanager.Text = SK_CodeStr("pname", "pcode", rs.Fields("WorkMan").Value, "party", G_Con)
                ' CalculateOn 1 selects net rate and 2 purchase rate. Any other value leaves the
                ' net rate default set when the form was cleared.
                If rs.Fields("CalculateOn").Value = 1 Then
                    .RadNetRate.Checked = True
                ElseIf rs.Fields("CalculateOn").Value = 2 Then
                    .RadPurRate.Checked = True
                End If

                ' ToString lets a null journal number show as empty text instead of failing.
                .lblJRLNo.Text = rs.Fields("WMJRLNo").Value.ToString

                ' The accept button's caption marks the entry as existing, and printing is only
                ' offered for a saved record.
                .BtnAccept.Text = "&Modify"
                .BtnPrint.Enabled = True
            Else
                .BtnPrint.Enabled = False
                .BtnAccept.Text = "&Accept"
                ' A new entry starts dated today in day/month/year form.
                .MTxtdate.Text = Format(Date.Now(), "dd/MM/yyyy")

            End If

            If Not rs Is Nothing Then
                rs.Close()
            End If
            ' Releasing the reference ends this use of the shared Recordset; the next load creates
            ' a fresh one.
            rs = Nothing
        End With
        i = 0


        j = 0

    End Sub

End Module
