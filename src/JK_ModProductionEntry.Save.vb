' Saves a product conversion entry to the database. It first validates the form and asks for
' confirmation. For the serial number being saved, it reverses the stock effect of any detail rows
' already stored: inputs are added back and outputs are taken off. It then deletes those rows and
' rebuilds them from the two grids, taking input quantities out of batch stock and adding output
' quantities in. Finally it writes the processing header, posts a journal when there is a
' conversion cost, clears rows in xxx and offers a print preview. All steps share common.G_Con and
' reuse a few recordsets. The reversal must run before the delete and re-insert, so that saving an
' existing entry again does not count its quantities twice.
Option Compare Text
Imports ADODB
Imports PmsConversionNet4.common
Partial Module JK_ModProductionEntry
    ''' <summary>
    ''' userLogProduct is always replaced with a new list. It gets one entry per grid row, input
    ''' rows first and then output rows, built from grid columns 0, 2 and 4 and the row index. The
    ''' caller receives the list through ByRef.
    ''' </summary>
    Public Sub JK_AcceptProductionEntryno(ByVal JK_FrmProductionEntry As JK_FrmProductionEntryJK, Optional ByRef userLogProduct As List(Of UserLogModel) = Nothing)
        ' With this in place, a failing statement does not stop the save, and execution continues
        ' with the next line.
        On Error Resume Next
        Dim MtempStr, aD As String, tC As Double
        Dim slQ As Double
        Dim mP1 As Integer
        Dim rsTmp As New Recordset
        Dim extTmp1 As Integer
        Dim MsgAns As MsgBoxResult
        With JK_FrmProductionEntry
            If .Txtsno.Text.Trim = "" Then
                MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Information, "Product Conversion")
                .Txtsno.Focus()
                Exit Sub
            End If

            ' Val yields a Double, and "0" is converted to a number for the comparison. Text such
            ' as "abc" gives 0 and is rejected, while "12abc" gives 12 and passes.
            If Val(.Txtsno.Text) = "0" Then
                MsgBox("Serial No. Cannot Be Zero ???", MsgBoxStyle.Information, "Product Conversion")
                .Txtsno.Focus()
                Exit Sub
            End If

            If SK_ModGlobal.Sk_IsNullMskDate(.MTxtdate, 0) = True Then
                MsgBox("Please Enter Serial Date ???", MsgBoxStyle.Information, "Product Conversion")
                .MTxtdate.Focus()
                Exit Sub
            End If

            If .Txtproduct.Text.Trim = "" Then
                MsgBox("Please Enter Product ???", MsgBoxStyle.Information, "Product Conversion")
                .Txtproduct.Focus()
                Exit Sub
            End If
            ' Row 0 of each grid is its header, so Rows = 1 means no lines were entered. This is
            ' also why the loops below start at 1.
            If .MSHFlexGrid1.Rows = 1 Then
                MsgBox("Please Enter In Product ???", MsgBoxStyle.Information, "Product Conversion")
                .TxtInProduct.Focus()
                Exit Sub
            End If
            If .MSHFlexGrid2.Rows = 1 Then
                MsgBox("Please Enter Out Product ???", MsgBoxStyle.Information, "Product Conversion")
                .Btnok.Focus()
                Exit Sub
            End If

            ' The journal account is required only when the conversion cost is positive. A zero or
            ' blank cost needs no account.
            If Val(.TxtOtherCost.Text) > 0 And .txtPrdChargeJrlAc.Text.ToString.Trim = "" Then
                MsgBox("Please Select Journal Account for Product Conversion Charge.", MsgBoxStyle.Information, "Product Conversion")
                .txtPrdChargeJrlAc.Focus()
                Exit Sub
            End If
            ' Mid from position 2 drops the first character of the caption. For example, "&Accept"
            ' becomes "Accept", shown as "    Accept !!! Are You Sure ?".
            MsgAns = MsgBox(Space(4) & Mid(.BtnAccept.Text.Trim, 2, Len(.BtnAccept.Text.Trim)) & " !!! " & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Product Conversion")
            If MsgAns = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim StrQry As String = ""
            Dim Rs1, Rs2 As New Recordset
            Dim QtyIn As Double = 0.0
            Dim NewQty As Double = 0.0

            ' Reads the input rows saved earlier under this serial number so that their stock
            ' effect can be undone. For a new serial number no rows come back and the loop is
            ' skipped.
            StrQry = "Select " & _
                     "processingindetail.inpno1 , processingindetail.inpno1qty ,processingindetail.batchno,processingindetail.godownname " & _
                     "From  processingindetail  Where  processingindetail.Sno = (" & Val(.Txtsno.Text) & ")"
            ' The ADO arguments 3 and 2 open a static cursor with pessimistic locking. The static
            ' cursor is what makes RecordCount usable here.
            Rs2.Open(StrQry, common.G_Con, 3, 2)
            If Rs2.RecordCount > 0 Then
                Do While Not Rs2.EOF
                    QtyIn = 0.0
                    ' QtyIn stays 0 when the stored quantity is null or not positive, so such rows
                    ' change no stock.
                    If Not IsDBNull(Rs2.Fields.Item("inpno1qty").Value) And Rs2.Fields.Item("inpno1qty").Value > 0 Then
                        QtyIn = Val(Rs2.Fields.Item("inpno1qty").Value)
                    End If
                    If .TxtIngodown.Visible Then
                        ' Called with flag 0, the opposite of the flag 1 used when input rows are
                        ' saved, and only while the godown box is visible.
                        Call dmSaveGodownStock(0, Val(Rs2.Fields.Item("inpno1").Value.ToString), Rs2.Fields.Item("batchno").Value, QtyIn, 0, Rs2.Fields.Item("godownname").Value, "A", "")
                    End If

                    Dim strQ As String = "Select stock.quantity From stock  Where stock.pno1 = (" & Val(Rs2.Fields.Item("inpno1").Value) & ")"
                    ' Appending "" turns a null batch into an empty string, and apostrophes are
                    ' doubled so the batch can sit inside the quoted SQL literal.
                    strQ = strQ & "  And   stock.batchno = '" & Replace(Rs2.Fields.Item("batchno").Value & "", "'", "''") & "'"
                    Rs1 = New Recordset
                    Rs1.Open(strQ, common.G_Con, 3, 2)
                    If Rs1.RecordCount > 0 Then
                        If Not IsDBNull(Rs2.Fields.Item("inpno1qty").Value) And Rs2.Fields.Item("inpno1qty").Value > 0 Then
                            QtyIn = Val(Rs2.Fields.Item("inpno1qty").Value)
                        End If
                        ' Adds the consumed quantity back to the batch. For example, stock 16.5
                        ' with a saved input of 3.5 becomes "20.000".
                        NewQty = Val(Rs1.Fields.Item("quantity").Value)
                        NewQty = Val(NewQty + QtyIn)
                        Rs1.Fields.Item("quantity").Value = Format(NewQty, "######0.000")
                        Rs1.UpdateBatch()
                    End If
                    If Rs1.State = 1 Then Rs1.Close()
                    Rs2.MoveNext()
                Loop

                If Not Rs2 Is Nothing Then Rs2.Close()
                QtyIn = 0.0
                NewQty = 0.0
                If Not Rs1 Is Nothing Then
                    If Rs1.State = 1 Then
                        Rs1.Close()
                    End If
                End If
            End If
            Rs1 = Nothing
            If Not Rs2 Is Nothing Then
                If Rs2.State = 1 Then
                    Rs2.Close()
                End If
            End If

            Dim ConRs As New Recordset
            ' Removes the old input rows only after their stock has been restored. An action query
            ' returns no rowset, so ConRs normally stays closed afterwards.
            ConRs.Open("Delete * From processingindetail Where Sno = (" & Val(.Txtsno.Text) & ")", common.G_Con, 2, 2)

            If Not ConRs Is Nothing Then
                If ConRs.State = 1 Then
                    ConRs.Close()
                End If
            End If

            ' Anything the caller passed in is discarded here.
            userLogProduct = New List(Of UserLogModel)
            For extTmp1 = 1 To .MSHFlexGrid1.Rows - 1

                userLogProduct.Add(New UserLogModel(Val(.MSHFlexGrid1.get_TextMatrix(extTmp1, 0)), .MSHFlexGrid1.get_TextMatrix(extTmp1, 2), .MSHFlexGrid1.get_TextMatrix(extTmp1, 4), 0, "N", extTmp1))

                ' Opens the detail table filtered by Sno only to get an updatable recordset for
                ' AddNew. After the delete it holds just the rows added earlier in this loop.
                Dim StrTmp As String = "Select * From processingindetail Where Sno = (" & Val(.Txtsno.Text) & ")"
                ConRs.Open(StrTmp, common.G_Con, 3, 2)
                ConRs.AddNew()
                ConRs.Fields.Item("Sno").Value = Val(.Txtsno.Text)
                ' processingname receives the serial number, the same value written to the header
                ' further down.
                ConRs.Fields.Item("processingname").Value = Val(.Txtsno.Text)

                ' Input grid columns map as follows: 0 to inpno1, 2 to batchno, 3 to inpno1qty, 4
                ' to Rate, and 5 to GodownName.
                ConRs.Fields.Item("inpno1").Value = Val(.MSHFlexGrid1.get_TextMatrix(extTmp1, 0))
                mP1 = Val(.MSHFlexGrid1.get_TextMatrix(extTmp1, 0))
                slQ = Val(.MSHFlexGrid1.get_TextMatrix(extTmp1, 3))

                If .TxtIngodown.Visible Then
                    ' Inputs are saved to godown stock with flag 1; the reversal above used flag
                    ' 0.
                    Call dmSaveGodownStock(1, mP1, .MSHFlexGrid1.get_TextMatrix(extTmp1, 2), slQ, 0, .MSHFlexGrid1.get_TextMatrix(extTmp1, 5), "A", "")
                End If
                ' This format keeps two to four decimals. For example, 3.5 is stored as "3.50" and
                ' 1.23456 as "1.2346".
                ConRs.Fields.Item("inpno1qty").Value = Format(Val(.MSHFlexGrid1.get_TextMatrix(extTmp1, 3)), "########0.00##")
                ConRs.Fields.Item("batchno").Value = .MSHFlexGrid1.get_TextMatrix(extTmp1, 2)
                aD = .MSHFlexGrid1.get_TextMatrix(extTmp1, 2)
                ConRs.Fields.Item("Rate").Value = .MSHFlexGrid1.get_TextMatrix(extTmp1, 4)
                ConRs.Fields.Item("GodownName").Value = .MSHFlexGrid1.get_TextMatrix(extTmp1, 5)
                Rs1 = New Recordset
                ' The consumed quantity is taken from the batch, e.g. 20 - 3.5 gives 16.500. If no
                ' stock row exists for the product and batch, none is created for an input.
                Rs1.Open("Select stock.quantity From stock  Where stock.pno1 = (" & Val(mP1) & ") And   stock.batchno = '" & Replace(aD, "'", "''") & "'", common.G_Con, 3, 2)
                If Rs1.RecordCount > 0 Then
                    tC = Val(Rs1.Fields.Item("quantity").Value)
                    tC = Val(tC - slQ)
                    Rs1.Fields.Item("quantity").Value = Format(tC, "######0.000")
                    Rs1.UpdateBatch()
                    ' These resets happen only when a stock row was found. The next grid row
                    ' reassigns slQ and aD anyway.
                    slQ = 0
                    tC = 0
                    aD = ""
                End If
                If Not Rs1 Is Nothing Then
                    Rs1.Close()
                End If
                ' The detail row is committed after the stock change for its own row, and ConRs is
                ' closed so it can be reopened on the next pass.
                ConRs.Update()
                If Not ConRs Is Nothing Then
                    ConRs.Close()
                End If
            Next
            If Not Rs1 Is Nothing Then
                If Rs1.State = 1 Then Rs1.Close()
            End If
            If Not ConRs Is Nothing Then
                If ConRs.State = 1 Then
                    ConRs.Close()
                End If
            End If

            ' Reads the output rows saved earlier so that their produced quantities can be taken
            ' back out of stock.
            StrQry = "Select" & _
                     " processingoutdetail.outpno1  , processingoutdetail.outpno1qty ,processingoutdetail.batchno,processingoutdetail.GodownName " & _
                     "From  processingoutdetail  Where  processingoutdetail.Sno = (" & Val(.Txtsno.Text) & ")"
            Rs2.Open(StrQry, common.G_Con, 3, 2)
            If Rs2.RecordCount > 0 Then
                Do While Not Rs2.EOF
                    QtyIn = 0.0
                    If Not IsDBNull(Rs2.Fields.Item("outpno1qty").Value) And Rs2.Fields.Item("outpno1qty").Value > 0 Then
                        QtyIn = Val(Rs2.Fields.Item("outpno1qty").Value)
                    End If
                    ' Unlike the input reversal, this call depends on a stored godown name rather
                    ' than on the godown box being visible. It uses flag 1, the opposite of the
                    ' flag 0 used when outputs are saved.
                    If Not IsDBNull(Rs2.Fields.Item("GodownName").Value) Then
                        Call dmSaveGodownStock(1, Rs2.Fields.Item("outpno1").Value, Rs2.Fields.Item("batchno").Value, QtyIn, 0, Rs2.Fields.Item("GodownName").Value, "A", "")
                    End If

                    Dim queryString As String = "Select stock.quantity From stock  Where stock.pno1 = (" & Val(Rs2.Fields.Item("outpno1").Value) & ")"
                    queryString = queryString & "  And   stock.batchno = '" & Replace(Rs2.Fields.Item("batchno").Value & "", "'", "''") & "'"
                    Rs1.Open(queryString, common.G_Con, 3, 2)
                    If Rs1.RecordCount > 0 Then
                        If Not IsDBNull(Rs2.Fields.Item("outpno1qty").Value) And Rs2.Fields.Item("outpno1qty").Value > 0 Then
                            QtyIn = Val(Rs2.Fields.Item("outpno1qty").Value)
                        End If
                        ' Removes the earlier output from the batch. For example, stock 50 with a
                        ' saved output of 10 becomes "40.000".
                        NewQty = Val(Rs1.Fields.Item("quantity").Value)
                        NewQty = Val(NewQty - QtyIn)
                        Rs1.Fields.Item("quantity").Value = Format(NewQty, "######0.000")
                        Rs1.UpdateBatch()
                    End If
                    If Rs1.State = 1 Then Rs1.Close()
                    Rs2.MoveNext()
                Loop
                If Not Rs2 Is Nothing Then Rs2.Close()
                QtyIn = 0.0
                NewQty = 0.0
            End If
            If Not Rs1 Is Nothing Then
                If Rs1.State = 1 Then
                    Rs1.Close()
                End If
            End If
            If Not Rs2 Is Nothing Then
                If Rs2.State = 1 Then
                    Rs2.Close()
                End If
            End If
            ConRs = New Recordset
            Dim StrTmp1 As String = "Delete * From processingoutdetail Where Sno = (" & Val(.Txtsno.Text) & ")"
            ' Old output rows are deleted only after their stock has been reversed.
            ConRs.Open(StrTmp1, common.G_Con, 2, 2)
            If Not ConRs Is Nothing Then
                If ConRs.State = 1 Then
                    ConRs.Close()
                End If
            End If

            ' Output grid columns use the same layout as the input grid: 0 product, 2 batch, 3
            ' quantity, 4 rate, 5 godown.
            For extTmp1 = 1 To .MSHFlexGrid2.Rows - 1
                userLogProduct.Add(New UserLogModel(Val(.MSHFlexGrid2.get_TextMatrix(extTmp1, 0)), .MSHFlexGrid2.get_TextMatrix(extTmp1, 2), .MSHFlexGrid2.get_TextMatrix(extTmp1, 4), 0, "N", extTmp1))
                Dim StrTmp As String = "Select * From processingoutdetail Where Sno = (" & Val(.Txtsno.Text) & ")"
                ConRs.Open(StrTmp, common.G_Con, 3, 2)
                ConRs.AddNew()
                ConRs.Fields.Item("sno").Value = Val(.Txtsno.Text)
                ConRs.Fields.Item("processingname").Value = Val(.Txtsno.Text)
                ConRs.Fields.Item("outpno1").Value = Val(.MSHFlexGrid2.get_TextMatrix(extTmp1, 0))
                mP1 = Val(.MSHFlexGrid2.get_TextMatrix(extTmp1, 0))
                slQ = Val(.MSHFlexGrid2.get_TextMatrix(extTmp1, 3))
                If .TxtIngodown.Visible Then
                    Call dmSaveGodownStock(0, mP1, .MSHFlexGrid2.get_TextMatrix(extTmp1, 2), slQ, 0, .MSHFlexGrid2.get_TextMatrix(extTmp1, 5), "A", "")
                End If
                ConRs.Fields.Item("Rate").Value = .MSHFlexGrid2.get_TextMatrix(extTmp1, 4)
                ConRs.Fields.Item("GodownName").Value = .MSHFlexGrid2.get_TextMatrix(extTmp1, 5)
                ' The output quantity is stored as a plain number, without the fixed decimal
                ' format used for inputs.
                ConRs.Fields.Item("outpno1qty").Value = Val(.MSHFlexGrid2.get_TextMatrix(extTmp1, 3))
                ' A blank batch leaves batchno at whatever value the new row defaults to.
                If .MSHFlexGrid2.get_TextMatrix(extTmp1, 2).Trim <> "" Then
                    ConRs.Fields.Item("batchno").Value = .MSHFlexGrid2.get_TextMatrix(extTmp1, 2)
                End If
                If .MSHFlexGrid2.get_TextMatrix(extTmp1, 2).Trim <> "" Then
                    aD = .MSHFlexGrid2.get_TextMatrix(extTmp1, 2)
                Else
                    aD = ""
                End If
                ' Produced quantity is added to the matching batch. For example, 40 plus an output
                ' of 10 becomes "50.000".
                Rs1.Open("Select * From stock  Where stock.pno1 = (" & Val(mP1) & ") And   stock.batchno = '" & Replace(aD, "'", "''") & "'", common.G_Con, 3, 2)
                If Rs1.RecordCount > 0 Then
                    tC = Val(Rs1.Fields.Item("quantity").Value)
                    tC = Val(tC + slQ)
                    Rs1.Fields.Item("quantity").Value = Format(tC, "######0.000")
                    Rs1.UpdateBatch()
                    aD = ""
                    slQ = 0
                    tC = 0
                Else

                    ' A new stock row is created only when the output has a batch. An output with
                    ' a blank batch and no matching stock row changes no stock at all.
                    If aD <> "" Then
                        Rs1.AddNew()
                        Rs1.Fields.Item("quantity").Value = Format(slQ, "########0.000")
                        Rs1.Fields.Item("pno1").Value = mP1
                        ' Both netrate and purchaserate take the grid rate at two decimals. For
                        ' example, 12.345 is stored as "12.35".
                        Rs1.Fields.Item("netrate").Value = Format(Val(.MSHFlexGrid2.get_TextMatrix(extTmp1, 4)), "########0.00")
                        Rs1.Fields.Item("purchaserate").Value = Format(Val(.MSHFlexGrid2.get_TextMatrix(extTmp1, 4)), "########0.00")
                        ' Sale-side rates are first copied from the product row for this product
                        ' number.
                        rsTmp.Open("Select product.mrp as Mrp , product.salerate as SRate,product.instrate as IRate,product.traderate as tRate From product  Where product.pno1 = (" & Val(mP1) & ")", common.G_Con, 3, )
                        rsTmp.MoveFirst()
                        Rs1.Fields.Item("mrp").Value = Val(rsTmp.Fields.Item("Mrp").Value.ToString)
                        Rs1.Fields.Item("salerate").Value = Val(rsTmp.Fields.Item("SRate").Value.ToString)
                        Rs1.Fields.Item("instrate").Value = Val(rsTmp.Fields.Item("IRate").Value.ToString)
                        Rs1.Fields.Item("traderate").Value = Val(rsTmp.Fields.Item("tRate").Value.ToString)

                        If Not rsTmp Is Nothing Then rsTmp.Close()
                        rsTmp = New Recordset
                        ' Any rate that is still zero is filled from the most recent stock row of
                        ' the same product, taken as the first row when sorted by entdate
                        ' descending.
                        rsTmp.Open("Select stock.mrp as Mrp , stock.salerate as SRate,stock.instrate as IRate,stock.traderate as tRate From stock  Where stock.pno1 = (" & Val(mP1) & ") order by stock.entdate desc", common.G_Con, 3, )
                        rsTmp.MoveFirst()
                        If Val(Rs1.Fields.Item("mrp").Value) = 0 Then
                            Rs1.Fields.Item("mrp").Value = Val(rsTmp.Fields.Item("Mrp").Value)
                        End If
                        If Val(Rs1.Fields.Item("salerate").Value) = 0 Then
                            Rs1.Fields.Item("salerate").Value = Val(rsTmp.Fields.Item("SRate").Value)
                        End If
                        If Val(Rs1.Fields.Item("instrate").Value) = 0 Then
                            Rs1.Fields.Item("instrate").Value = Val(rsTmp.Fields.Item("IRate").Value)
                        End If
                        If Val(Rs1.Fields.Item("traderate").Value) = 0 Then
                            Rs1.Fields.Item("traderate").Value = Val(rsTmp.Fields.Item("tRate").Value)
                        End If
                        If Not rsTmp Is Nothing Then rsTmp.Close()
                        If aD <> "" Then
                            Rs1.Fields.Item("batchno").Value = aD
                        End If
                        ' Each date is written only when the box parses as a date, and it is
                        ' stored as dd/MM/yyyy text.
                        If IsDate(.MTxtdate.Text) Then
                            Rs1.Fields.Item("entdate").Value = Format(CDate(.MTxtdate.Text), "dd/MM/yyyy")
                        End If
                        If IsDate(.MTxtmfgdate.Text) Then
                            Rs1.Fields.Item("mfgdate").Value = Format(CDate(.MTxtmfgdate.Text), "dd/MM/yyyy")
                        End If
                        If IsDate(.MTxtexpdate.Text) Then
                            Rs1.Fields.Item("expdate").Value = Format(CDate(.MTxtexpdate.Text), "dd/MM/yyyy")
                        End If
                        ' Commits the new stock row before the detail row is committed.
                        Rs1.Update()
                    End If
                End If
                aD = ""
                mP1 = 0
                If Not Rs1 Is Nothing Then
                    If Rs1.State = 1 Then Rs1.Close()
                End If
                ConRs.Update()
                If Not ConRs Is Nothing Then
                    If ConRs.State = 1 Then
                        ConRs.Close()
                    End If
                End If
            Next
            ConRs = New Recordset
            Dim StrTmp2 As String = "Select * From processing Where Sno = (" & Val(.Txtsno.Text) & ")"
            ConRs.Open(StrTmp2, common.G_Con, 3, 2)
            ' The static cursor gives a real count. Zero means a new entry, so a row is added and
            ' sno is set. Otherwise the existing header is edited in place and keeps its sno.
            Dim headerCount As Integer = ConRs.RecordCount
            If headerCount = 0 Then
                ConRs.AddNew()
            End If

            If headerCount = 0 Then
                ConRs.Fields.Item("sno").Value = Val(.Txtsno.Text)
            End If
            ConRs.Fields.Item("processingname").Value = Val(.Txtsno.Text)
            ' Removing spaces from an empty masked date such as "  /  /    " leaves "//", so only
            ' filled-in dates are converted and written.
            If Replace(.MTxtdate.Text, " ", "") <> "//" Then
                ConRs.Fields.Item("dateofprocessing").Value = Format(CDate(.MTxtdate.Text), "dd/MM/yyyy")
            End If
            If Replace(.MTxtmfgdate.Text, " ", "") <> "//" Then
                ConRs.Fields.Item("mfgdate").Value = Format(CDate(.MTxtmfgdate.Text), "dd/MM/yyyy")
            End If
            If Replace(.MTxtexpdate.Text, " ", "") <> "//" Then
                ConRs.Fields.Item("expdate").Value = Format(CDate(.MTxtexpdate.Text), "dd/MM/yyyy")
            End If
            ConRs.Fields.Item("Prodno").Value = Val(.TxtProductPno1.Text)
            ConRs.Fields.Item("batchno").Value = .TextBox10.Text
            ConRs.Fields.Item("BatchSizeUnit").Value = Format(Val(.TxtQty.Text), "########0.000")
            ConRs.Fields.Item("planforprocessing").Value = .Txtproduct.Text
            ConRs.Fields.Item("ProdLoss").Value = Val(.TxtProductLoss.Text)
            ConRs.Fields.Item("MfgCost").Value = Format(Val(.TxtNetRate.Text), "########0.00")
            ConRs.Fields.Item("OtherCost").Value = Val(.TxtOtherCharge.Text)
            ConRs.Fields.Item("GodownName").Value = .TextBox8.Text
            If .TextBox5.Text.Trim <> "" Then
                ConRs.Fields.Item("Remarks").Value = .TextBox5.Text.Trim
            End If
            ' Net rate stores 1 and purchase rate stores 2; the second test is true when
            ' RadPurRate is checked. If neither is checked, CalculateOn keeps its current value.
            If .RadNetRate.Checked = True Then
                ConRs.Fields.Item("CalculateOn").Value = 1
            ElseIf Not .RadPurRate.Checked = False Then
                ConRs.Fields.Item("CalculateOn").Value = 2
            End If
            ConRs.Fields.Item("workman").Value = Val(.TxtWmanagerno.Text)
            ConRs.Fields.Item("totaloutqty").Value = Val(.txtTotQty.Text)
            ConRs.Fields.Item("convchargeperunit").Value = Val(.txtRatePerUnit.Text)
            ConRs.Fields.Item("ConvTotCost").Value = Val(.TxtOtherCost.Text)

            Dim StrWMJOURNAL As String = ""
            ' A journal is posted only for a positive conversion cost. Its trimmed return value
            ' goes into WMJRLNo, so a zero cost stores an empty string.
            If Val(.TxtOtherCost.Text) > 0 Then
                StrWMJOURNAL = JournalReceiptProdConversionFormAdd(JK_FrmProductionEntry)
            End If
            ConRs.Fields.Item("WMJRLNo").Value = StrWMJOURNAL.Trim
            ' Update is used for the newly added row and UpdateBatch for an existing row opened
            ' with the static cursor.
            If headerCount = 0 Then
                ConRs.Update()
            Else
                ConRs.UpdateBatch()
            End If
            If headerCount = 0 Then
                ConRs.Update()
            Else
                ConRs.UpdateBatch()
            End If
            If Not ConRs Is Nothing Then
                If ConRs.State = 1 Then
                    ConRs.Close()
                End If
            End If
            ' The caption "&Accept" marks a new entry. Its serial number is kept for the preview,
            ' and the box then receives the next number from SK_NewMultiIntSNo. In the other case
            ' the same serial stays on the form.
            If .BtnAccept.Text = "&Accept" Then

                ' Deletes the rows in xxx whose Name is 'processing' on both branches.
                ConRs.Open("delete * from xxx where  Name='processing'", common.G_Con, 3, )
                If Not ConRs Is Nothing Then
                    If ConRs.State = 1 Then
                        ConRs.Close()
                    End If
                End If
                ' MtempStr is captured before Txtsno is overwritten, so the preview below shows
                ' the entry that was just saved.
                MtempStr = Val(.Txtsno.Text)
                .Txtsno.Text = SK_ModGlobal.SK_NewMultiIntSNo("Sno", "processing", common.G_Con, "", "")
                .Txtproduct.Focus()
            Else
                ConRs.Open("delete * from xxx where  Name='processing'", common.G_Con, 3, )
                If Not ConRs Is Nothing Then
                    If ConRs.State = 1 Then
                        ConRs.Close()
                    End If
                End If
                MtempStr = Val(.Txtsno.Text)
                .Txtsno.Focus()
            End If

            ' DefaultButton2 makes No the default answer, so pressing Enter skips the preview.
            MsgAns = MsgBox("Print Preview !!!" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Product Conversion")
            If MsgAns = MsgBoxResult.Yes Then
                RG_ProductConversionPreview(Val(MtempStr))
            End If
            ' These lines only release references and reset locals. The save itself is already
            ' complete at this point.
            Rs1 = Nothing
            Rs2 = Nothing
            QtyIn = 0
            NewQty = 0
            ConRs = Nothing
        End With
        slQ = Nothing
        extTmp1 = Nothing
        mP1 = Nothing
        aD = Nothing
        rsTmp = Nothing
    End Sub
End Module
