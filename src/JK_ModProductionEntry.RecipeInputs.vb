' Fills the production entry's input grid with the recipe lines of the batch whose number is in
' TxtMainSno. For each input product it picks one stock batch and works out how much of it the
' entered output quantity needs. A stock query is chosen by the rate option and the
' negativebilling setting. Its rows are walked in product order, and godown stock can be checked
' through jk_StockPno1BatchGodown, with TextBox8.Tag carrying the chosen godown into the grid. A
' final recipe count is compared with the rows added, and the user may throw the grid away if they
' differ.
Option Compare Text

Imports PmsConversionNet4.JK_FrmProductionEntry
Imports PmsConversionNet4.common
Imports PmsConversionNet4.JK_ModDatabase_Operations
Imports PmsConversionNet4.JK_Generic_Module

Imports System.Math
Imports PmsConversionNet4.JK_DatabaseModule
Partial Module JK_ModProductionEntry
    ''' <summary>
    ''' Grid columns are 0 product number, 1 product name, 2 batch number, 3 required quantity, 4
    ''' rate and 5 godown. The routine only reads the form, Mytable328 and the database, and writes
    ''' to the form.
    ''' </summary>
    Sub JK_GetRecipeInDetailonProduct(ByVal JK_FrmProductionEntry As Object)
        ' Any runtime error moves on to the next statement. A failed query or field read therefore
        ' leaves the grid partly filled instead of stopping the routine.
        On Error Resume Next
        Dim k As Integer, m As Integer
        Dim Inqty As Integer, Avlqty As Double
        Dim Godwnqty As Double, IsItSameGodown As Integer
        Dim PGodownName As String
        Dim GodownFound As Integer
        m = 0
        Inqty = 0
        With JK_FrmProductionEntry
            ' The earlier input product, quantity and grid contents are cleared so that rows from
            ' a previous batch never mix with this one.
            .TxtInProduct.Text = ""
            .TxtInQty.Text = ""
            .MSHFlexGrid1.Clear()

            ' The grid is resized after Clear, so column layout and headers are set up again
            ' before any rows are appended at the current row count.
            JK_ResizeProcessInDetailgrid(JK_FrmProductionEntry)

            Dim MytableGodown As New ADODB.Recordset
            Dim Mytableprod As New ADODB.Recordset
            Dim mysql As String
            Dim rc As Integer
            Dim status As MsgBoxResult

            ' The full godown list stays open for the whole routine. Each product whose stock is
            ' short in the chosen godown scans it again from MoveFirst.
            mysql = "Select GodownName from godown"
            MytableGodown.Open(mysql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)


            ' This counts the recipe lines of the batch without joining stock. The same count is
            ' taken again after the grid is filled.
            mysql = "Select batchtabledetail1.Pno, batchtabledetail1.quantity, batchtabledetail1.Sno, product.pname from (batchtabledetail1 INNER JOIN product On batchtabledetail1.Pno = product.pno1)INNER JOIN batchtabledetail2 On batchtabledetail1.Sno = batchtabledetail2.Sno WHERE(((batchtabledetail1.Sno) =" & Val(.TxtMainSno.Text) & ") ) "
            Mytableprod.Open(mysql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            m = Mytableprod.RecordCount
            If Not (Mytableprod Is Nothing) Then
                Mytableprod.Close()
            End If

            ' Only the rate column differs between the two branches: purchaserate here and netrate
            ' in the RadNetRate branch. If neither option is checked, no rows are added.
            If .RadPurRate.Checked = True Then

                ' When negativebilling is -1, stock rows of any quantity are included, with the
                ' largest and newest first. Otherwise only positive stock is read, oldest entry
                ' first.
                If Mytable328.Fields.Item("negativebilling").Value = -1 Then

                    mysql = "Select stock.batchno, batchtabledetail1.Pno, batchtabledetail1.quantity As InQty, batchtabledetail1.Sno, product.pname, stock.quantity,stock.purchaserate, batchtabledetail2.quantity As OutQty " _
                                            & "FROM ((batchtabledetail1 INNER JOIN stock  On stock.pno1 = batchtabledetail1.Pno) INNER JOIN product On batchtabledetail1.Pno = product.pno1)INNER JOIN batchtabledetail2 On batchtabledetail1.Sno = batchtabledetail2.Sno " _
                                            & "WHERE(((batchtabledetail1.Sno) =" & Val(.TxtMainSno.Text) & ") ) " _
                                            & "ORDER BY  stock.pno1 asc,stock.quantity desc,stock.entdate desc"
                    Mytableprod.Open(mysql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                Else
                    ' Filtering on quantity > 0 and sorting by entdate ascending makes the first
                    ' row of each product its oldest batch that still has stock.
                    mysql = "Select stock.batchno, batchtabledetail1.Pno, batchtabledetail1.quantity As InQty, batchtabledetail1.Sno, product.pname, stock.quantity,stock.purchaserate, batchtabledetail2.quantity As OutQty " _
                                            & "FROM ((batchtabledetail1 INNER JOIN stock  On stock.pno1 = batchtabledetail1.Pno) INNER JOIN product On batchtabledetail1.Pno = product.pno1)INNER JOIN batchtabledetail2 On batchtabledetail1.Sno = batchtabledetail2.Sno " _
                                            & "WHERE(((batchtabledetail1.Sno) =" & Val(.TxtMainSno.Text) & ") And ((stock.quantity) > 0)) " _
                                            & "ORDER BY  stock.pno1 asc,stock.entdate asc,stock.quantity asc"
                    Mytableprod.Open(mysql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

                End If

                ' The stock join is an inner join, so a recipe product with no matching stock row
                ' returns nothing and never reaches the grid.
                rc = Mytableprod.RecordCount
                If rc > 0 Then
                    PGodownName = ""
                    IsItSameGodown = 0
                    ' Rows arrive sorted by product number, so all stock rows of one product are
                    ' consecutive.
                    Do While Mytableprod.EOF <> True
                        ' IsItSameGodown holds the product number of the last row actually added.
                        ' For example, rows 7/A, 7/B, 9/C add 7/A and 9/C only. If 7/A fails the
                        ' godown check, the value is not updated, so 7/B is tried next.
                        If Mytableprod.Fields.Item("Pno").Value <> IsItSameGodown Then
                            k = .MSHFlexGrid1.Rows
                            .MSHFlexGrid1.Rows = k + 1

                            If IsDBNull(Mytableprod.Fields.Item("pname").Value) = True Then
                                .MSHFlexGrid1.set_TextMatrix(k, 1, "")
                            Else
                                .MSHFlexGrid1.set_TextMatrix(k, 1, Mytableprod.Fields.Item("pname").Value)
                            End If
                            If IsDBNull(Mytableprod.Fields.Item("Pno").Value) = True Then
                                .MSHFlexGrid1.set_TextMatrix(k, 0, 0)
                            Else
                                .MSHFlexGrid1.set_TextMatrix(k, 0, Mytableprod.Fields.Item("Pno").Value)
                            End If
                            ' Required input equals entered output quantity times the recipe's
                            ' input quantity over its output quantity. For example, TxtQty 10,
                            ' InQty 2 and OutQty 5 give 4.
                            Godwnqty = Val(.TxtQty.Text) * Val(Mytableprod.Fields.Item("InQty").Value) / Val(Mytableprod.Fields.Item("OutQty").Value)
                            .TextBox8.Tag = ""

                            ' Godown checks run only when the Godown setting is on and a godown
                            ' name has been typed in TextBox8. Otherwise Tag stays empty and
                            ' column 5 is left blank.
                            If Mytable328.Fields.Item("Godown").Value = True And .TextBox8.Text.Trim <> "" Then
                                ' When GodNegative is False, the chosen godown must hold enough
                                ' stock of this product and batch. If it does not, another godown
                                ' that does is looked for.
                                If Mytable328.Fields.Item("GodNegative").Value = False And Mytable328.Fields.Item("Godown").Value = True And .TextBox8.Text.Trim <> "" Then
                                    .TextBox8.Tag = .TextBox8.Text
                                    Avlqty = jk_StockPno1BatchGodown(Mytableprod.Fields.Item("Pno").Value, Mytableprod.Fields.Item("batchno").Value, .TextBox8.Text, 0)
                                    ' The typed godown is kept in Tag when it has enough stock.
                                    ' Only a shortfall starts the search through other godowns.
                                    If Val(Avlqty) < Val(Godwnqty) Then
                                        MytableGodown.MoveFirst()
                                        If MytableGodown.RecordCount > 0 Then
                                            Do While MytableGodown.EOF <> True
                                                ' The first godown in list order holding at least
                                                ' the required quantity wins, and its name replaces
                                                ' the typed one in Tag.
                                                Avlqty = jk_StockPno1BatchGodown(Mytableprod.Fields.Item("Pno").Value, Mytableprod.Fields.Item("batchno").Value, MytableGodown.Fields.Item(0).Value, 0)
                                                If Val(Avlqty) >= Val(Godwnqty) Then
                                                    .TextBox8.Tag = MytableGodown.Fields.Item(0).Value
                                                    Exit Do
                                                Else
                                                    Avlqty = 0
                                                End If
                                                MytableGodown.MoveNext()
                                            Loop
                                            ' A failed search leaves Avlqty at 0 because each
                                            ' failing godown resets it. That drops the row and
                                            ' shows a message.
                                            If Avlqty <= 0 Then
                                                MsgBox(Mytableprod.Fields.Item("pname").Value & " Not Sufficient Available In Any Godown", MsgBoxStyle.Information, "Product Conversion")
                                                ' The row appended for this product is removed
                                                ' again, and the jump skips updating IsItSameGodown
                                                ' and the added-row counter.
                                                .MSHFlexGrid1.Rows = .MSHFlexGrid1.Rows - 1
                                                GoTo endzzz

                                            End If

                                        End If
                                    End If
                                Else
                                    ' With GodNegative on, the quantity is not compared. The row
                                    ' is kept unless GodownFound is still 0 after the call.
                                    Avlqty = jk_StockPno1BatchGodown(Mytableprod.Fields.Item("Pno").Value, Mytableprod.Fields.Item("batchno").Value, .TextBox8.Text, GodownFound)

                                    .TextBox8.Tag = .TextBox8.Text
                                    If GodownFound = 0 Then
                                        MsgBox(Mytableprod.Fields.Item("pname").Value & " Not Available In This Godown", MsgBoxStyle.Information, "Product Conversion")
                                        .MSHFlexGrid1.Rows = .MSHFlexGrid1.Rows - 1
                                        GoTo endzzz
                                    End If

                                End If
                            End If

                            ' The quantity is written with three decimals, so 4 becomes "4.000";
                            ' the rate below gets two, so 12.5 becomes "12.50".
                            .MSHFlexGrid1.set_TextMatrix(k, 3, Format(Godwnqty, "########0.000"))
                            If IsDBNull(Mytableprod.Fields.Item("batchno").Value) = True Then
                                .MSHFlexGrid1.set_TextMatrix(k, 2, "")
                            Else
                                .MSHFlexGrid1.set_TextMatrix(k, 2, Mytableprod.Fields.Item("batchno").Value)
                            End If
                            .MSHFlexGrid1.set_TextMatrix(k, 4, Format(Val(Mytableprod.Fields.Item("purchaserate").Value.ToString), "########0.00"))
                            ' When the godown checks were skipped, Tag is empty and column 5 is
                            ' left blank.
                            If .TextBox8.Tag.ToString.Trim <> "" Then .MSHFlexGrid1.set_TextMatrix(k, 5, .TextBox8.Tag)
                            If IsDBNull(Mytableprod.Fields.Item("batchno").Value) = True Then
                                PGodownName = ""
                            Else
                                PGodownName = Mytableprod.Fields.Item("batchno").Value
                            End If
                            ' Recording the product number here is what makes later stock rows of
                            ' the same product get skipped.
                            If IsDBNull(Mytableprod.Fields.Item("Pno").Value) = True Then
                                IsItSameGodown = 0
                            Else
                                IsItSameGodown = Mytableprod.Fields.Item("Pno").Value
                            End If
                            Godwnqty = 0
                            ' Inqty counts grid rows added and is compared with the recipe line
                            ' count after the loop.
                            Inqty = Inqty + 1
                        End If

' Both the normal path and the skip path advance the recordset here, so a dropped row never stops
' the loop.
endzzz:
                        Mytableprod.MoveNext()
                    Loop
                End If


            ' This mirrors the purchase-rate branch step for step, except that column 4 is filled
            ' from netrate.
            ElseIf .RadNetRate.Checked = True Then


                ' The same negativebilling rule chooses between all stock, newest and largest
                ' first, and positive stock only, oldest first.
                If Mytable328.Fields.Item("negativebilling").Value = -1 Then
                    mysql = "Select stock.batchno, batchtabledetail1.Pno, batchtabledetail1.quantity As InQty, batchtabledetail1.Sno, product.pname, stock.quantity,stock.netrate, batchtabledetail2.quantity As OutQty " _
                                            & "FROM ((batchtabledetail1 INNER JOIN stock  On stock.pno1 = batchtabledetail1.Pno) INNER JOIN product On batchtabledetail1.Pno = product.pno1)INNER JOIN batchtabledetail2 On batchtabledetail1.Sno = batchtabledetail2.Sno " _
                                            & "WHERE(((batchtabledetail1.Sno) =" & Val(.TxtMainSno.Text) & ") ) " _
                                            & "ORDER BY  stock.pno1 asc,stock.quantity desc,stock.entdate desc"
                    Mytableprod.Open(mysql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                Else

                    mysql = "Select stock.batchno, batchtabledetail1.Pno, batchtabledetail1.quantity As InQty, batchtabledetail1.Sno, product.pname, stock.quantity,stock.netrate, batchtabledetail2.quantity As OutQty " _
                                            & "FROM ((batchtabledetail1 INNER JOIN stock  On stock.pno1 = batchtabledetail1.Pno) INNER JOIN product On batchtabledetail1.Pno = product.pno1)INNER JOIN batchtabledetail2 On batchtabledetail1.Sno = batchtabledetail2.Sno " _
                                            & "WHERE(((batchtabledetail1.Sno) =" & Val(.TxtMainSno.Text) & ") And ((stock.quantity) > 0)) " _
                                            & "ORDER BY  stock.pno1 asc,stock.entdate asc,stock.quantity asc"
                    Mytableprod.Open(mysql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                End If

                rc = Mytableprod.RecordCount
                If rc > 0 Then
                    PGodownName = ""
                    IsItSameGodown = 0
                    Do While Mytableprod.EOF <> True
                        ' As above, only the first acceptable stock row per product number is
                        ' added.
                        If Mytableprod.Fields.Item("Pno").Value <> IsItSameGodown Then
                            k = .MSHFlexGrid1.Rows
                            .MSHFlexGrid1.Rows = k + 1

                            If IsDBNull(Mytableprod.Fields.Item("pname").Value) = True Then
                                .MSHFlexGrid1.set_TextMatrix(k, 1, "")
                            Else
                                .MSHFlexGrid1.set_TextMatrix(k, 1, Mytableprod.Fields.Item("pname").Value)
                            End If
                            If IsDBNull(Mytableprod.Fields.Item("Pno").Value) = True Then
                                .MSHFlexGrid1.set_TextMatrix(k, 0, 0)
                            Else
                                .MSHFlexGrid1.set_TextMatrix(k, 0, Mytableprod.Fields.Item("Pno").Value)
                            End If
                            ' The input quantity is computed as TxtQty times InQty over OutQty,
                            ' the same as in the purchase-rate branch.
                            Godwnqty = Val(.TxtQty.Text) * Val(Mytableprod.Fields.Item("InQty").Value) / Val(Mytableprod.Fields.Item("OutQty").Value)
                            .TextBox8.Tag = ""

                            ' The godown handling is identical to the purchase-rate branch,
                            ' including the fallback scan and the row removal on failure.
                            If Mytable328.Fields.Item("Godown").Value = True And .TextBox8.Text.Trim <> "" Then
                                If Mytable328.Fields.Item("GodNegative").Value = False And Mytable328.Fields.Item("Godown").Value = True And .TextBox8.Text.Trim <> "" Then
                                    .TextBox8.Tag = .TextBox8.Text
                                    Avlqty = jk_StockPno1BatchGodown(Mytableprod.Fields.Item("Pno").Value, Mytableprod.Fields.Item("batchno").Value, .TextBox8.Text, 0)
                                    If Val(Avlqty) < Val(Godwnqty) Then
                                        MytableGodown.MoveFirst()
                                        If MytableGodown.RecordCount > 0 Then
                                            Do While MytableGodown.EOF <> True
                                                Avlqty = jk_StockPno1BatchGodown(Mytableprod.Fields.Item("Pno").Value, Mytableprod.Fields.Item("batchno").Value, MytableGodown.Fields.Item(0).Value, 0)
                                                If Val(Avlqty) >= Val(Godwnqty) Then
                                                    .TextBox8.Tag = MytableGodown.Fields.Item(0).Value
                                                    Exit Do
                                                Else
                                                    Avlqty = 0
                                                End If
                                                MytableGodown.MoveNext()
                                            Loop
                                            If Avlqty <= 0 Then
                                                MsgBox(Mytableprod.Fields.Item("pname").Value & " Not Sufficient Available In Any Godown", MsgBoxStyle.Information, "Product Conversion")
                                                .MSHFlexGrid1.Rows = .MSHFlexGrid1.Rows - 1
                                                GoTo end_zzz

                                            End If

                                        End If
                                    End If
                                Else
                                    ' With GodNegative on, only whether the godown was found
                                    ' matters, not the quantity held in it.
                                    Avlqty = jk_StockPno1BatchGodown(Mytableprod.Fields.Item("Pno").Value, Mytableprod.Fields.Item("batchno").Value, .TextBox8.Text, GodownFound)

                                    .TextBox8.Tag = .TextBox8.Text
                                    If GodownFound = 0 Then
                                        MsgBox(Mytableprod.Fields.Item("pname").Value & " Not Available In This Godown", MsgBoxStyle.Information, "Product Conversion")
                                        .MSHFlexGrid1.Rows = .MSHFlexGrid1.Rows - 1
                                        GoTo end_zzz
                                    End If

                                End If
                            End If

                            .MSHFlexGrid1.set_TextMatrix(k, 3, Format(Godwnqty, "########0.000"))
                            If IsDBNull(Mytableprod.Fields.Item("batchno").Value) = True Then
                                .MSHFlexGrid1.set_TextMatrix(k, 2, "")
                            Else
                                .MSHFlexGrid1.set_TextMatrix(k, 2, Mytableprod.Fields.Item("batchno").Value)
                            End If
                            ' The net rate is formatted to two decimals in column 4.
                            .MSHFlexGrid1.set_TextMatrix(k, 4, Format(Val(Mytableprod.Fields.Item("netrate").Value.ToString), "########0.00"))
                            If .TextBox8.Tag.ToString.Trim <> "" Then .MSHFlexGrid1.set_TextMatrix(k, 5, .TextBox8.Tag)
                            If IsDBNull(Mytableprod.Fields.Item("batchno").Value) = True Then
                                PGodownName = ""
                            Else
                                PGodownName = Mytableprod.Fields.Item("batchno").Value
                            End If
                            If IsDBNull(Mytableprod.Fields.Item("Pno").Value) = True Then
                                IsItSameGodown = 0
                            Else
                                IsItSameGodown = Mytableprod.Fields.Item("Pno").Value
                            End If
                            Godwnqty = 0
                            Inqty = Inqty + 1
                        End If

end_zzz:
                        Mytableprod.MoveNext()
                    Loop
                End If

            End If

            ' Both recordsets are closed before Mytableprod is reopened for the final count.
            If Not (Mytableprod Is Nothing) Then
                Mytableprod.Close()
            End If
            If Not (MytableGodown Is Nothing) Then
                MytableGodown.Close()
            End If

            ' This count of recipe lines has no stock join. It therefore includes lines left out
            ' for lack of stock or failed godown checks.
            Mytableprod.Open("Select batchtabledetail1.Pno, batchtabledetail1.quantity As InQty, batchtabledetail1.Sno, product.pname, batchtabledetail2.quantity As OutQty " _
                              & "FROM ( batchtabledetail1 INNER JOIN product On batchtabledetail1.Pno = product.pno1)INNER JOIN batchtabledetail2 On batchtabledetail1.Sno = batchtabledetail2.Sno " _
                              & "WHERE batchtabledetail1.Sno =" & Val(.TxtMainSno.Text) & " ", G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            m = Mytableprod.RecordCount
            If Not (Mytableprod Is Nothing) Then
                Mytableprod.Close()
            End If
            ' Any difference between rows added and recipe lines means some inputs are missing
            ' from the grid. For example, 3 recipe lines with 2 rows added triggers the question.
            If Inqty <> m Then
                status = MsgBox("Some Items Not Added Due To Empty Qty ???" & vbCr & " Do Process Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Product Conversion")
                ' Answering No discards every added row and restores the empty layout. Answering
                ' Yes keeps the partial grid.
                If status = MsgBoxResult.No Then
                    .MSHFlexGrid1.Clear()
                    JK_ResizeProcessInDetailgrid(JK_FrmProductionEntry)
                    Exit Sub
                End If
            End If

            ' The header is fixed only when at least one data row lies below it, because a grid
            ' must have more rows than fixed rows.
            If .MSHFlexGrid1.Rows > 1 Then .MSHFlexGrid1.FixedRows = 1

            ' All locals and recordset references are reset before the routine ends.
            k = 0
            m = 0
            Inqty = 0
            PGodownName = Nothing
            Avlqty = 0
            Godwnqty = 0
            IsItSameGodown = 0
            status = Nothing
            Mytableprod = Nothing
            MytableGodown = Nothing
            rc = 0
            GodownFound = 0
        End With
    End Sub

End Module
