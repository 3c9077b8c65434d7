' Handles the keyboard flow, focus colours, validation and button actions of the product
' conversion entry form. Escape on most controls sends focus back along the entry sequence, and
' most key handlers then pass the key to SK_ModGlobal.Keyb. The shared Bkcolor field keeps one
' control's colour from its GotFocus until a LostFocus writes it back, so only one saved colour
' exists at any time. Accept, delete and print act on the entry numbered in Txtsno, which
' Txtsno_Validating must reserve first. The output batch handlers take rate and quantity from a
' stock list, or work them out from the input when both sides name the same product, and Option
' Compare Text makes those name comparisons ignore case.
Option Compare Text

Partial Class JK_FrmProductionEntryJK
    Inherits System.Windows.Forms.Form

    Private Sub TxtNetRate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtNetRate.KeyDown
        On Error Resume Next
        ' Escape goes to Btnok only when a product is named and the quantity is non-zero.
        ' Otherwise it goes to BtnReject. Either way, the key is then handed to Keyb.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Txtproduct.Text.Trim <> "" And Val(TxtQty.Text) <> 0 Then
                Btnok.Focus()
            Else
                BtnReject.Focus()
            End If
        End If
        SK_ModGlobal.Keyb(e)
    End Sub

    Private Sub TxtNetRate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNetRate.KeyPress
        On Error Resume Next

        SK_ModGlobal.KeyF(e)
        SK_ModGlobal.KeyValidate(e)

    End Sub

    Private Sub TxtNetRate_LostFocus(sender As Object, e As System.EventArgs) Handles TxtNetRate.LostFocus
        ' Puts back whatever colour was last stored in the shared Bkcolor field. That is the
        ' colour saved by the most recent GotFocus handler that wrote it.
        TxtNetRate.BackColor = Bkcolor
    End Sub

    Private Sub TxtNetRate_TextChanged(sender As Object, e As System.EventArgs) Handles TxtNetRate.TextChanged

    End Sub

    Private Sub BtnAccept_Click(sender As Object, e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next

        Dim userLogProduct As New List(Of common.UserLogModel)
        ' The accept call gets the empty list first and the log gets it afterwards. Action code 1
        ' marks an accept, under the same form code 2101 that delete uses.
        ' The number is kept before the accept moves Txtsno on to the next entry.
        Dim sno As String = Txtsno.Text
        JK_ModProductionEntry.JK_AcceptProductionEntryno(Me, userLogProduct)
        common.WriteUserlog_Thread("PRODUCT CONVERSION", sno, "PURCHASE", "", "", "", "", "", userLogProduct, 1, 2101)
        ' After the accept, the date box is reset to the current date and time, ready for the next
        ' entry.
        MTxtdate.Text = DateTime.Now

    End Sub

    Private Sub BtnAccept_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BtnAccept.KeyDown
        On Error Resume Next
        ' Both branches send focus to Txtsno, so Escape always returns there whatever the product
        ' box holds.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Txtproduct.Text.Trim <> "" Then
                Txtsno.Focus()
            Else
                Txtsno.Focus()
            End If
        End If
        SK_ModGlobal.Keyb(e)
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As System.EventArgs) Handles BtnPrint.Click
        On Error Resume Next
        ' Nothing is previewed unless Txtsno holds a positive number. Focus still returns to
        ' Txtsno below.
        If Val(Txtsno.Text) > 0 Then
            Dim MsgAns As MsgBoxResult

            MsgAns = MsgBox("Print Preview !!!" + vbCr + "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Product Conversion")
            ' MsgBoxResult.Yes has the value 6, so the preview runs only when the user answers
            ' Yes.
            If MsgAns = "6" Then
                JK_ModProductionEntry.RG_ProductConversionPreview(Val(Txtsno.Text))
            End If
        End If
        Txtsno.Focus()
    End Sub

    Private Sub BtnPrint_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BtnPrint.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Txtproduct.Text.Trim <> "" Then
                Txtsno.Focus()
            Else
                Txtsno.Focus()
            End If
        End If
        SK_ModGlobal.Keyb(e)
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next

        Dim userLogProduct As New List(Of common.UserLogModel)
        ' A positive journal number means a journal receipt is linked to this conversion. That
        ' receipt has to be deleted first.
        If Val(lblJRLNo.Text) > 0 Then
            Dim journalDeleted As Boolean = True
            journalDeleted = JK_ModProductionEntry.JournalReceiptProdConversionFormDelete(Me)
            ' False means the journal entry is adjusted. The handler returns here, so the
            ' conversion itself is never deleted while such a journal stands.
            If journalDeleted = False Then
                MsgBox("Product Conversion Have Journal No: " + lblJRLNo.Text.Trim + " And It Has Been Found Adjusted." + Chr(13) + Chr(10) + "Please Delete The Adjustment First Then Delete Product Conversion.", MsgBoxStyle.Information, "Product Conversion")
                Return
            End If
        End If
        JK_ModProductionEntry.JK_DeleteProductionEntry(Me, userLogProduct)
        ' Txtsno is read after the delete has run, so the log records whatever Txtsno holds at
        ' that point. Action code 3 marks the delete.
        common.WriteUserlog_Thread("PRODUCT CONVERSION", Txtsno.Text, "", "", "", "", "", "", userLogProduct, 3, 2101)

    End Sub

    Private Sub BtnDelete_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BtnDelete.KeyDown
        On Error Resume Next
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Txtproduct.Text.Trim <> "" Then
                Txtsno.Focus()
            Else
                Txtsno.Focus()
            End If
        End If

        SK_ModGlobal.Keyb(e)

    End Sub

    Private Sub BtnReject_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BtnReject.KeyDown
        On Error Resume Next


        ' Like the other buttons, Escape here always returns focus to Txtsno.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Txtproduct.Text.Trim <> "" Then
                Txtsno.Focus()
            Else
                Txtsno.Focus()

            End If
        End If
        SK_ModGlobal.Keyb(e)


    End Sub

    Private Sub BtnINProcOk_GotFocus(sender As Object, e As System.EventArgs) Handles BtnINProcOk.GotFocus
        On Error Resume Next

        ' Saves the button's colour into the shared Bkcolor before painting it orange. The
        ' LostFocus handler below puts the saved colour back.
        Bkcolor = BtnINProcOk.BackColor
        BtnINProcOk.BackColor = System.Drawing.Color.Orange

    End Sub

    Private Sub BtnINProcOk_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BtnINProcOk.KeyDown
        On Error Resume Next

        If e.KeyCode = System.Windows.Forms.Keys.Escape Then

            ' Escape goes to Btnok once a product and a non-zero quantity exist, and otherwise
            ' back to the input product box. F2 jumps to the first grid.
            If Txtproduct.Text.Trim <> "" And Val(TxtQty.Text) <> 0 Then
                Btnok.Focus()
            Else
                TxtInProduct.Focus()
            End If
        End If
        If e.KeyCode = System.Windows.Forms.Keys.F2 Then
            MSHFlexGrid1.Focus()
        End If

        SK_ModGlobal.Keyb(e)


    End Sub

    Private Sub BtnINProcOk_LostFocus(sender As Object, e As System.EventArgs) Handles BtnINProcOk.LostFocus
        BtnINProcOk.BackColor = Bkcolor

    End Sub

    Private Sub BtnOutProdOk_GotFocus(sender As Object, e As System.EventArgs) Handles BtnOutProdOk.GotFocus
        On Error Resume Next

        Bkcolor = BtnOutProdOk.BackColor
        BtnOutProdOk.BackColor = System.Drawing.Color.Orange

    End Sub

    Private Sub BtnOutProdOk_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles BtnOutProdOk.KeyDown
        On Error Resume Next
        ' Escape steps back to TextBox5, and F2 jumps to the second grid.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            TextBox5.Focus()
        End If
        If e.KeyCode = System.Windows.Forms.Keys.F2 Then
            MSHFlexGrid2.Focus()
        End If

        SK_ModGlobal.Keyb(e)


    End Sub

    Private Sub BtnAccept_Enter(sender As Object, e As System.EventArgs) Handles BtnAccept.Enter
        On Error Resume Next

        ' Entering any of the four action buttons sets one fixed colour, and leaving it sets
        ' another. No colour is saved or restored through Bkcolor.
        BtnAccept.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)

    End Sub

    Private Sub BtnReject_Enter(sender As Object, e As System.EventArgs) Handles BtnReject.Enter
        On Error Resume Next

        BtnReject.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)

    End Sub

    Private Sub BtnDelete_Enter(sender As Object, e As System.EventArgs) Handles BtnDelete.Enter
        On Error Resume Next

        BtnDelete.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)

    End Sub


    Private Sub BtnPrint_Enter(sender As Object, e As System.EventArgs) Handles BtnPrint.Enter
        On Error Resume Next

        BtnPrint.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF)

    End Sub

    Private Sub BtnAccept_Leave(sender As Object, e As System.EventArgs) Handles BtnAccept.Leave
        On Error Resume Next

        BtnAccept.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)

    End Sub

    Private Sub BtnPrint_Leave(sender As Object, e As System.EventArgs) Handles BtnPrint.Leave
        On Error Resume Next

        BtnPrint.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)

    End Sub

    Private Sub BtnDelete_Leave(sender As Object, e As System.EventArgs) Handles BtnDelete.Leave
        On Error Resume Next

        BtnDelete.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)

    End Sub

    Private Sub BtnReject_Leave(sender As Object, e As System.EventArgs) Handles BtnReject.Leave
        On Error Resume Next

        BtnReject.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)


    End Sub

    Private Sub BtnOutProdOk_LostFocus(sender As Object, e As System.EventArgs) Handles BtnOutProdOk.LostFocus
        BtnOutProdOk.BackColor = Bkcolor

    End Sub

    Private Sub Btnok_GotFocus(sender As Object, e As System.EventArgs) Handles Btnok.GotFocus
        On Error Resume Next

        Bkcolor = Btnok.BackColor
        Btnok.BackColor = System.Drawing.Color.Orange

    End Sub

    Private Sub Btnok_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Btnok.KeyDown
        On Error Resume Next

        ' Escape from Btnok always steps back to the output product box.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            TxtOutproduct.Focus()
        End If

        SK_ModGlobal.Keyb(e)
    End Sub

    Private Sub MSHFlexGrid2_EnterCell(sender As Object, e As System.EventArgs) Handles MSHFlexGrid2.EnterCell
        On Error Resume Next

        ' Row 0 is skipped, so only cells from row 1 down are painted lime as the current cell
        ' moves.
        If MSHFlexGrid2.Row > 0 Then
            MSHFlexGrid2.CellBackColor = Color.Lime
        End If

    End Sub

    Private Sub MSHFlexGrid2_GotFocus(sender As Object, e As System.EventArgs) Handles MSHFlexGrid2.GotFocus
        On Error Resume Next

        If MSHFlexGrid2.Row > 0 Then
            MSHFlexGrid2.CellBackColor = Color.Lime
        End If

    End Sub

    ''' <summary>
    ''' Escape goes to BtnAccept when a product is named, and to BtnReject otherwise. A shift value
    ''' of 2 with A, or F9 on its own, goes back to the output product box to add another line.
    ''' </summary>
    Private Sub MSHFlexGrid2_KeyDownEvent(sender As Object, e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid2.KeyDownEvent
        On Error Resume Next

        If e.keyCode = System.Windows.Forms.Keys.Escape Then
            If Txtproduct.Text.Trim <> "" Then
                BtnAccept.Focus()
            Else
                BtnReject.Focus()
            End If
        End If
        If (e.shift = 2 And e.keyCode = System.Windows.Forms.Keys.A) Or e.keyCode = System.Windows.Forms.Keys.F9 Then
            TxtOutproduct.Focus()
        End If

    End Sub

    Private Sub MSHFlexGrid2_LeaveCell(sender As Object, e As System.EventArgs) Handles MSHFlexGrid2.LeaveCell
        On Error Resume Next

        ' Row 0 is skipped here as well. The cell being left gets the grid's own background colour
        ' back.
        If MSHFlexGrid2.Row > 0 Then
            MSHFlexGrid2.CellBackColor = MSHFlexGrid2.BackColor
        End If

    End Sub

    Private Sub MSHFlexGrid2_LostFocus(sender As Object, e As System.EventArgs) Handles MSHFlexGrid2.LostFocus
        ' Unlike the other grid handlers, this one has no error trap, so an error here is not
        ' skipped.
        If MSHFlexGrid2.Row > 0 Then
            MSHFlexGrid2.CellBackColor = MSHFlexGrid2.BackColor
        End If

    End Sub

    Private Sub Btnok_LostFocus(sender As Object, e As System.EventArgs) Handles Btnok.LostFocus
        Btnok.BackColor = Bkcolor

    End Sub

    Private Sub Txtsno_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Txtsno.Validating
        On Error Resume Next

        Dim reservedBy As String = ""
        ' The number must be free for this date before it is reserved. On refusal, reservedBy
        ' receives whoever holds it and focus stays here.
        If SK_ModGlobal.Sk_MultiIntNoCreatable(Txtsno, "sno", "dateofprocessing", "processing", common.G_Con, reservedBy) = False Then
            MsgBox("Please Try Other No !!!" + Chr(13) + "No Reserved By " + reservedBy + " ???", MsgBoxStyle.Information)
            e.Cancel = True
            Txtsno.Focus()

        Else
            ' Once the number is free, SK_SavemultiIntSno records it. If that fails, Cancel keeps
            ' focus in the box.
            If SK_ModGlobal.SK_SavemultiIntSno(Txtsno, "Sno", "processing", common.G_Con) = False Then
                e.Cancel = True
            Else
                ' When CheckBox2 is ticked, the existing entry for this number is loaded into the
                ' form. The box is then cleared, so later validations do not reload it.
                If CheckBox2.Checked = True Then
                    JK_ModProductionEntry.JK_GetProductionEntry(Me)
                    CheckBox2.Checked = False
                End If
            End If
        End If
        reservedBy = Nothing

    End Sub
    Private Sub Txtproduct_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Txtproduct.Validating
        ' The product text is checked against the product table's pno1 and pname columns, with
        ' TextBox2 passed in alongside. A false result cancels, which keeps focus here. This
        ' handler has no error trap, so an exception from the check is not skipped.
        If SK_ModGlobal.SK_Strvalidate(Txtproduct, TextBox2, "pno1", "pname", "product", common.G_Con, "") = False Then e.Cancel = True


    End Sub

    Private Sub TxtInProduct_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtInProduct.Validating
        On Error Resume Next

        ' Same check as the main product, with TxtInPNo1 as the companion box for the input
        ' product.
        If SK_ModGlobal.SK_Strvalidate(TxtInProduct, TxtInPNo1, "pno1", "pname", "product", common.G_Con, "") = False Then e.Cancel = True

    End Sub

    Private Sub TxtOutproduct_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtOutproduct.Validating
        On Error Resume Next

        ' Same check again for the output product. TxtOutPno1 ends up holding the number that the
        ' batch query below filters on.
        If SK_ModGlobal.SK_Strvalidate(TxtOutproduct, TxtOutPno1, "pno1", "pname", "product", common.G_Con, "") = False Then e.Cancel = True

    End Sub

    Private Sub TxtOutProBatchNo_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtOutProBatchNo.DoubleClick
        On Error Resume Next

        Dim BatchRate As String = ""
        Dim ColNames As String = "BATCH NO,NET RATE, QTY,EXP DATE"
        Dim ColWidths As String = "1500,1000,1000,2000"
        Dim ColAlignments As String = "1,7,7,1"
        ' Val turns the output product number into a number before it goes into the SQL text. A
        ' blank box gives 0.
        Dim query As String = "SELECT stock.batchno,Format( stock.purchaserate,'########0.00') as netrate , Format(stock.quantity,'##0.000') as qty ,stock.expdate FROM stock WHERE stock.pno1 = (" & Val(TxtOutPno1.Text) & ")"
        ' The three comma lists each hold one entry per query column, four in all, in the same
        ' order as the SELECT. The batch's rate comes back through BatchRate.
        JK_ModProductionEntry.jk_AdittionalItemSelectionWindow1(TxtOutProBatchNo, query, common.G_Con, TxtOutQty, ColNames, ColWidths, ColAlignments, Nothing, Nothing, Nothing, "BATCH LIST", 1, 1, query, Nothing, Nothing, "", "", Nothing, "", Nothing, BatchRate, "", 0, "", "")
        ' The batch rate comes back as text, and Val turns it into a number, giving 0 if no batch
        ' was picked.
        TxtOutproRate.Text = Val(BatchRate)
        ' When the output is the same product as the input (same name and same number, ignoring
        ' case), the batch rate is replaced by a derived unit rate. For example, net rate 500 over
        ' quantity 10 gives 50.00, and a loss of 5 on quantity 10 gives 10 - 10*5/100 = 9.5 out.
        If Txtproduct.Text.Trim = TxtOutproduct.Text.Trim And TextBox2.Text.Trim = TxtOutPno1.Text.Trim Then
            TxtOutproRate.Text = Format(Val(TxtNetRate.Text) / Val(TxtQty.Text), "###0.00#")
            TxtOutQty.Text = Val(TxtQty.Text) - (Val(TxtQty.Text) * Val(TxtProductLoss.Text) / 100)
        End If

        ' A new selection window object is put in the shared field, so the next list opens from a
        ' fresh instance.
        common.SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK()
        ColNames = Nothing
        ColWidths = Nothing
        ColAlignments = Nothing
        query = Nothing
        BatchRate = Nothing

    End Sub

    Private Sub TxtOutProBatchNo_GotFocus(sender As Object, e As System.EventArgs) Handles TxtOutProBatchNo.GotFocus
        On Error Resume Next
        ' The whole batch text is selected on entry, so typing replaces it. The old colour is
        ' saved to Bkcolor before the lime highlight.
        TxtOutProBatchNo.SelectAll()
        Bkcolor = TxtOutProBatchNo.BackColor
        TxtOutProBatchNo.BackColor = System.Drawing.Color.Lime

    End Sub

    Private Sub TxtOutProBatchNo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtOutProBatchNo.KeyDown
        On Error Resume Next

        ' Escape steps back to the loss box, and F9 jumps to the second grid.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            TxtProductLoss.Focus()
        End If
        If e.KeyCode = System.Windows.Forms.Keys.F9 Then
            MSHFlexGrid2.Focus()
        End If
        SK_ModGlobal.Keyb(e)

    End Sub

    Private Sub TxtOutProBatchNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtOutProBatchNo.KeyPress
        On Error Resume Next

        Dim BatchRate As String = ""
        With common.SK_FrmMulticolSelection
            ' Lower-case letters a to z (codes 97 to 122) are turned to upper case as they are
            ' typed.
            If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = UCase(e.KeyChar)
            ' For a same-product line, rate and quantity are worked out again on every keypress,
            ' not only when Enter is pressed.
            If Txtproduct.Text.Trim = TxtOutproduct.Text.Trim And TextBox2.Text.Trim = TxtOutPno1.Text.Trim Then
                TxtOutproRate.Text = Format(Val(TxtNetRate.Text) / Val(TxtQty.Text), "###0.00#")
                TxtOutQty.Text = Val(TxtQty.Text) - (Val(TxtQty.Text) * Val(TxtProductLoss.Text) / 100)
            End If
            ' Enter on an empty box opens the batch list, the same as a double-click. Enter on a
            ' box that already has text only goes to KeyF.
            If Asc(e.KeyChar) = 13 Then
                If TxtOutProBatchNo.Text.Trim = "" Then
                    TxtOutProBatchNo.Text = ""
                    Dim ColNames As String = "BATCH NO,NET RATE,QTY,EXP DATE"
                    Dim ColWidths As String = "1500,1000,1000,2000"
                    Dim ColAlignments As String = "1,7,7,1"
                    Dim query As String = "SELECT stock.batchno,Format( stock.purchaserate,'########0.00') as netrate , Format(stock.quantity,'##0.000') as qty ,stock.expdate FROM stock WHERE stock.pno1 = (" & Val(TxtOutPno1.Text) & ")"
                    JK_ModProductionEntry.jk_AdittionalItemSelectionWindow1(TxtOutProBatchNo, query, common.G_Con, TxtOutQty, ColNames, ColWidths, ColAlignments, Nothing, Nothing, Nothing, "BATCH LIST", 1, 1, query, Nothing, Nothing, "", "", Nothing, "", Nothing, BatchRate, "", 0, "", "")
                    TxtOutproRate.Text = Val(BatchRate)
                    If Txtproduct.Text.Trim = TxtOutproduct.Text.Trim And TextBox2.Text.Trim = TxtOutPno1.Text.Trim Then
                        TxtOutproRate.Text = Format(Val(TxtNetRate.Text) / Val(TxtQty.Text), "###0.00#")
                        TxtOutQty.Text = Val(TxtQty.Text) - (Val(TxtQty.Text) * Val(TxtProductLoss.Text) / 100)
                    End If
                    ColNames = Nothing
                    ColWidths = Nothing
                    ColAlignments = Nothing
                    query = Nothing

                Else

                    SK_ModGlobal.KeyF(e)
                End If
            End If
        End With


        ' The shared selection window is replaced after every keypress, whether or not a list was
        ' shown.
        common.SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK()

    End Sub

    Private Sub TxtOutProBatchNo_LostFocus(sender As Object, e As System.EventArgs) Handles TxtOutProBatchNo.LostFocus
        On Error Resume Next

        TxtOutProBatchNo.BackColor = Bkcolor

    End Sub

    Private Sub TxtOutProBatchNo_TextChanged(sender As Object, e As System.EventArgs) Handles TxtOutProBatchNo.TextChanged

    End Sub

    Private Sub MTxtexpdate_GotFocus(sender As Object, e As System.EventArgs) Handles MTxtexpdate.GotFocus
        On Error Resume Next

        MTxtexpdate.SelectAll()
        Bkcolor = MTxtexpdate.BackColor
        MTxtexpdate.BackColor = System.Drawing.Color.Lime

    End Sub

    Private Sub MTxtexpdate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MTxtexpdate.KeyDown
        On Error Resume Next

        ' Enter passes the masked expiry date to Sk_Fulldate, and Escape jumps back to the input
        ' product box.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            SK_ModGlobal.Sk_Fulldate(MTxtexpdate)
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            TxtInProduct.Focus()
        End If
        SK_ModGlobal.Keyb(e)

    End Sub

    Private Sub MTxtexpdate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MTxtexpdate.KeyPress
        On Error Resume Next

        SK_ModGlobal.KeyF(e)

    End Sub

    Private Sub MTxtexpdate_LostFocus(sender As Object, e As System.EventArgs) Handles MTxtexpdate.LostFocus
        On Error Resume Next

        MTxtexpdate.BackColor = Bkcolor

    End Sub

    Private Sub RadNetRate_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadNetRate.CheckedChanged

    End Sub

    Private Sub RadNetRate_GotFocus(sender As Object, e As System.EventArgs) Handles RadNetRate.GotFocus
        On Error Resume Next

        ' When either rate option gets focus, tab stops are turned back on for Txtsno and
        ' MTxtdate. The option's colour is also saved before the lime highlight.
        Bkcolor = RadNetRate.BackColor
        RadNetRate.BackColor = System.Drawing.Color.Lime
        Txtsno.TabStop = True
        MTxtdate.TabStop = True

    End Sub

    Private Sub RadNetRate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RadNetRate.KeyDown
        On Error Resume Next

        ' Keyb runs before the Escape check here, so it sees the key first. Escape then goes back
        ' to the product box.
        SK_ModGlobal.Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Txtproduct.Focus()

        End If

    End Sub

    Private Sub RadNetRate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RadNetRate.KeyPress
        On Error Resume Next

        SK_ModGlobal.KeyF(e)
    End Sub

    Private Sub RadNetRate_LostFocus(sender As Object, e As System.EventArgs) Handles RadNetRate.LostFocus
        On Error Resume Next

        RadNetRate.BackColor = Bkcolor


    End Sub

    Private Sub RadPurRate_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadPurRate.CheckedChanged

    End Sub

    Private Sub RadPurRate_GotFocus(sender As Object, e As System.EventArgs) Handles RadPurRate.GotFocus
        On Error Resume Next

        Bkcolor = RadPurRate.BackColor
        RadPurRate.BackColor = System.Drawing.Color.Lime
        Txtsno.TabStop = True
        MTxtdate.TabStop = True
    End Sub

    Private Sub RadPurRate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RadPurRate.KeyDown
        On Error Resume Next

        ' Same order as the net-rate option: the key goes to Keyb first, and Escape then returns
        ' to the product box.
        SK_ModGlobal.Keyb(e)
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then

            Txtproduct.Focus()

        End If

    End Sub

    Private Sub RadPurRate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RadPurRate.KeyPress
        On Error Resume Next

        SK_ModGlobal.KeyF(e)

    End Sub

    Private Sub RadPurRate_LostFocus(sender As Object, e As System.EventArgs) Handles RadPurRate.LostFocus
        On Error Resume Next


        RadPurRate.BackColor = Bkcolor

    End Sub

    Private Sub MTxtmfgdate_GotFocus(sender As Object, e As System.EventArgs) Handles MTxtmfgdate.GotFocus
        On Error Resume Next

        MTxtmfgdate.SelectAll()
        Bkcolor = MTxtmfgdate.BackColor
        MTxtmfgdate.BackColor = System.Drawing.Color.Lime

    End Sub

    Private Sub MTxtmfgdate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MTxtmfgdate.KeyDown
        On Error Resume Next

        ' Enter passes the masked manufacture date to Sk_Fulldate. This box has no Escape
        ' handling.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            SK_ModGlobal.Sk_Fulldate(MTxtmfgdate)

        End If
        SK_ModGlobal.Keyb(e)

    End Sub

    Private Sub MTxtmfgdate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MTxtmfgdate.KeyPress
        On Error Resume Next

        SK_ModGlobal.KeyF(e)

    End Sub

    Private Sub MTxtmfgdate_LostFocus(sender As Object, e As System.EventArgs) Handles MTxtmfgdate.LostFocus
        On Error Resume Next

        MTxtmfgdate.BackColor = Bkcolor

    End Sub


    Private Sub MTxtmfgdate_MaskInputRejected(sender As Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MTxtmfgdate.MaskInputRejected

    End Sub

    Private Sub MTxtmfgdate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MTxtmfgdate.Validating
        On Error Resume Next

        ' The masked text is converted first. A box that is empty apart from its slashes passes
        ' without any check.
        MTxtmfgdate.Text = kmdldailyconsuption.Sk_MaskDateConversion(MTxtmfgdate.Text)

        Dim earliestMfgDate As Date
        earliestMfgDate = Nothing
        If MTxtmfgdate.Text.Replace("/", "").Trim = "" Then Return
        ' The limit is the yearfrom value of Mytable1000 moved back ten years, on the same day and
        ' month. A year start in year Y gives a limit in year Y minus 10.
        earliestMfgDate = Convert.ToDateTime(JK_RModFunctions.Mytable1000.Fields("yearfrom").Value).AddYears(-10)
        ' A manufacture date before that limit shows a message and sets Cancel. That keeps the
        ' user in the box until an allowed date or a blank is entered.
        If MTxtmfgdate.Text < earliestMfgDate Then
            MsgBox("Can Be Made Ten Year Behind The FinanCial Only MFG Date")
            e.Cancel = True
            MTxtmfgdate.Focus()
        End If
    End Sub

End Class
