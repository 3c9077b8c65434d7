' Handles the production-entry form's output-product and input-batch pickers, type-to-search over
' the output grid, serial-number navigation, and the OK button that builds an output line from the
' main product's totals. Each focus handler stores the control's colour in the shared Bkcolor
' field on GotFocus and restores it on LostFocus, so the two events must come in pairs. After a
' picker closes, the shared SK_FrmMulticolSelection field is replaced with a new instance. Option
' Compare Text makes plain string comparisons here case-insensitive.
Option Compare Text
Imports ADODB
Imports System.Drawing.Color

Partial Public Class JK_FrmProductionEntryJK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lowercase letters are uppercased as typed. Enter on a blank name, or on a name
    ''' SK_Strvalidate rejects, opens a product picker limited to products whose group has type 'F'.
    ''' The product is then checked again, and if that yields a pno1, a batch picker from stock
    ''' opens for that product, and its returned value becomes the output rate. Enter on an accepted
    ''' name passes to KeyF instead. On Error Resume Next makes any failing step fall through to the
    ''' next one.
    ''' </summary>
    Private Sub TxtOutproduct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtOutproduct.KeyPress
        On Error Resume Next
        Dim P_Val As String = ""
        Dim Frmobject As New SK_FrmMulticolSelectionJK
        If Asc(e.KeyChar) >= Asc("a") And Asc(e.KeyChar) <= Asc("z") Then
            e.KeyChar = UCase(e.KeyChar)
        End If
        If Asc(e.KeyChar) = Keys.Enter Then
            If TxtOutproduct.Text.Trim = "" Or SK_Strvalidate(TxtOutproduct, TextBox4, "pno1", "pname", "product", G_Con) = False Then
                Dim Sql, Caption, Width, Col As String
                ' The old pno1 and batch are cleared first, so the pno1 test below only succeeds
                ' if the picker or the second validation fills it again.
                TxtOutPno1.Text = ""
                TxtOutProBatchNo.Text = ""
                Caption = "PRODUCT NAME,PNO1,COMPANY,GROUP NAME,UNIT"
                Width = "3000,1000,2000,2000,1000"
                Col = "1,1,1,1,1"
                Sql = "SELECT product.pname,product.pno1,product.mfg,product.groupname,product.unit FROM ProdGroupType INNER JOIN product ON product.groupname = ProdGroupType.Groupname  WHERE ProdGroupType.Type ='F' "
                Jk_AdittionalItemSelectionWindow(TxtOutproduct, Sql, G_Con, TxtOutProBatchNo, Caption, Width, Col, , , , "OUT PRODUCT LIST", 1, 1, Sql, , , , , , , , TxtOutPno1, 1)
                SK_Strvalidate(TxtOutproduct, TextBox4, "pno1", "pname", "product", G_Con)
                Dim Caption1, Width1, Col1, Sql1 As String
                If Not TxtOutPno1.Text.Trim = "" Then
                    Caption1 = "BATCH NO,NET RATE,QTY,EXP DATE"
                    Width1 = "1500,1000,1000,2000"
                    Col1 = "1,7,7,1"
                    ' Val keeps only a number in the SQL text; for example "12abc" gives 12, and
                    ' blank text gives 0, which matches no stock row unless a product has pno1 0.
                    Sql1 = "SELECT stock.batchno,Format(stock.netrate,'########0.00##') as netrate, " _
                         & "Format(stock.quantity,'##0.000##') as qty,stock.expdate FROM stock WHERE stock.pno1 = (" & Val(TxtOutPno1.Text) & ")"
                    jk_AdittionalItemSelectionWindow1(TxtOutProBatchNo, Sql1, G_Con, TxtOutQty, Caption1, Width1, Col1, , , , "BATCH LIST", 1, 1, Sql1, , , , , , , , P_Val, , , , )
                    ' P_Val comes back from the batch picker, and Val turns it into a number,
                    ' giving 0 for blank or non-numeric text.
                    TxtOutproRate.Text = Val(P_Val)
                End If
                Caption = Nothing
                Width = Nothing
                Col = Nothing
                Sql = Nothing
                Caption1 = Nothing
                Width1 = Nothing
                Col1 = Nothing
                Sql1 = Nothing
            Else
                KeyF(e)
            End If
        End If
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Frmobject = Nothing
    End Sub

    Private Sub TxtOutproduct_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutproduct.LostFocus
        TxtOutproduct.BackColor = Bkcolor
    End Sub
    ''' <summary>
    ''' Does incremental search in a flex grid. P_Lbl holds the typed prefix, P_Col is the column
    ''' searched, and P_Lbl2 names a column that needs a numeric-suffix sort. ColData value 10 marks
    ''' the column already sorted, so only the first keystroke on a column re-sorts. The first row
    ''' whose cell starts with the prefix, compared case-insensitively, is scrolled to the top and
    ''' coloured green.
    ''' </summary>
    Public Function SK_ResetgridtextMultiColWnd_ListGrid(ByRef Tgt As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByRef P_Lbl As Label, ByRef P_Col As Object, ByRef P_Lbl2 As Label)
        On Error Resume Next
        Dim FColText, COLText, SText, RText As String
        Dim FJ, I, ProcessingRow As Integer
        Dim P_Txt1 As String
        Dim P_Fir, P_FirReverse, P_RText, P_RTextReverse As String
        Dim P_Col2, P_Row2, P_Row3 As Integer

        P_Txt1 = P_Lbl.Text
        If Not P_Txt1 = "" Then
            P_Col2 = Tgt.Col
            P_Row2 = Tgt.Rows
            ' ColData 0 means this column has not been sorted since another column was chosen.
            If Val(Tgt.get_ColData(P_Col)) = 0 Then
                Tgt.Sort = 0
                Tgt.Refresh()
                ' Clears the green highlight from the previously found cell before rows move.
                Tgt.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                If LTrim(RTrim(P_Lbl2.Text)) <> "" Then
                    If P_Col = Val(P_Lbl2.Text) Then
                        ' A temporary helper column holds a numeric key for each row, is sorted
                        ' on, and then removed.
                        Tgt.Cols += 1
                        For FJ = 1 To Tgt.Rows - 1
                            ' The key is the cell's trailing digits followed by 1. For "AB123",
                            ' reversing "AB1231" gives "1321BA", Val gives 1321, and reversing
                            ' again gives 1231. For "X10" the appended 1 keeps the zero: "X101"
                            ' gives 101, whereas plain "X10" would give only 1. A cell with no
                            ' trailing digits gets key 1.
                            P_FirReverse = StrReverse(Tgt.get_TextMatrix(FJ, P_Col) & "1")
                            P_Fir = Val(P_FirReverse)
                            P_RTextReverse = StrReverse(P_Fir)
                            P_RText = Val(P_RTextReverse)
                            Tgt.set_TextMatrix(FJ, Tgt.Cols - 1, Val(StrReverse(P_Fir)))
                        Next
                        Tgt.Col = Tgt.Cols - 1
                        ' Sort value 3 orders rows by the helper key column as numbers, ascending.
                        Tgt.Sort = 3
                        Tgt.Refresh()
                        Tgt.Cols -= 1
                        Tgt.Col = P_Col
                    Else
                        ' When the current cell is numeric, the rows are left in their existing
                        ' order. Otherwise Sort 5 orders them as text, ascending, ignoring case.
                        If IsNumeric(LTrim(RTrim(Tgt.Text))) Then

                        Else
                            Tgt.Sort = 5
                            Tgt.Refresh()
                        End If
                    End If
                Else

                End If
                ' Clears the sorted mark on every other column and sets it on this one, so
                ' switching columns sorts again.
                For I = 0 To Tgt.Cols - 1
                    If I <> P_Col Then Tgt.set_ColData(I, 0)
                Next
                Tgt.set_ColData(P_Col, 10)
            Else
                Tgt.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
            End If
            P_Row3 = Tgt.Rows
            P_Col2 = Tgt.Col
            ' With an empty Tag the search starts at row 0. Otherwise it resumes from the current
            ' row, which the grid's backspace handler sets up by copying the prefix into the Tag.
            If P_Lbl.Tag = "" Then
                ProcessingRow = 0
            Else
                ProcessingRow = Tgt.Row
            End If
            For FJ = ProcessingRow To P_Row3 - 1
                FColText = Len(Trim(P_Txt1))
                COLText = Tgt.get_TextMatrix(FJ, P_Col2)
                SText = P_Txt1
                ' For prefix "AB", each cell's first two characters are compared, so "ABC12"
                ' matches and "XAB" does not.
                RText = Strings.Left(COLText, FColText)

                If UCase(SText) = UCase(RText) Then
                    Tgt.TopRow = FJ
                    Tgt.Row = FJ
                    Tgt.Col = P_Col2
                    Tgt.CellBackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 255, 0))
                    Exit For
                End If
            Next
        Else
            ' An empty prefix ends the search: the highlight is cleared, the column is sorted and
            ' marked once, and row 0 is selected and coloured green.
            Tgt.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
            If Val(Tgt.get_ColData(P_Col)) = 0 Then
                Tgt.Sort = 0
                Tgt.Refresh()
                Tgt.Refresh()
                Tgt.set_ColData(P_Col, 10)
            End If
            Tgt.TopRow = 0
            Tgt.Row = 0
            Tgt.CellBackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 255, 0))
        End If
    End Function

    ''' <summary>
    ''' Clearing the product name also clears the pno1, rate and batch that depend on it.
    ''' </summary>
    Private Sub TxtOutproduct_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutproduct.TextChanged
        If TxtOutproduct.Text = "" Then
            TxtOutPno1.Text = ""
            TxtOutproRate.Text = ""
            TxtOutProBatchNo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Opens the batch picker for the input product, showing purchase rate as the net rate. The
    ''' picker's returned value is put into the input rate with Val.
    ''' </summary>
    Private Sub TxtInProBatchNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInProBatchNo.DoubleClick
        Dim P_Val As String = ""
        Dim Caption, Width, Col As String
        Caption = "BATCH NO,NET RATE, QTY,EXP DATE"
        Width = "1500,1000,1000,2000"
        Col = "1,7,7,1"
        Dim query As String
        query = "SELECT stock.batchno,Format( stock.purchaserate,'########0.00') as netrate , Format(stock.quantity,'##0.000') as qty ,stock.expdate FROM stock WHERE stock.pno1 = (" & Val(TxtInPNo1.Text) & ")"
        jk_AdittionalItemSelectionWindow1(TxtInProBatchNo, query, G_Con, TxtInQty, Caption, Width, Col, , , , "BATCH LIST", 1, 1, query, , , , , , , , P_Val)
        TxtInProRate.Text = Val(P_Val)
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Caption = Nothing
        Width = Nothing
        Col = Nothing
        query = Nothing
    End Sub
    ''' <summary>
    ''' Saves the current colour in the shared Bkcolor field so LostFocus can restore it.
    ''' </summary>
    Private Sub TxtInProBatchNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInProBatchNo.GotFocus
        On Error Resume Next
        Bkcolor = TxtInProBatchNo.BackColor
        TxtInProBatchNo.BackColor = Lime
    End Sub

    ''' <summary>
    ''' Escape goes to the loss field, Delete clears the batch, and F9 moves to the input grid. Keyb
    ''' runs for every key.
    ''' </summary>
    Private Sub TxtInProBatchNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInProBatchNo.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            TxtProductLoss.Focus()
        End If
        If e.KeyCode = Keys.Delete Then
            TxtInProBatchNo.Text = ""
        End If
        If e.KeyCode = Keys.F9 Then
            MSHFlexGrid1.Focus()
        End If
        Keyb(e)
    End Sub

    ''' <summary>
    ''' Enter on a blank batch lists all godown names, joined by commas in name order (for example
    ''' rows A, B, C give "A,B,C"). It passes that list and the input pno1 to the batch picker.
    ''' Enter on a filled batch goes to KeyF.
    ''' </summary>
    Private Sub TxtInProBatchNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInProBatchNo.KeyPress

        On Error Resume Next
        Dim P_Val As String = ""
        Dim Frmobject As New SK_FrmMulticolSelectionJK
        If Asc(e.KeyChar) >= Asc("a") And Asc(e.KeyChar) <= Asc("z") Then
            e.KeyChar = UCase(e.KeyChar)
        End If
        If Asc(e.KeyChar) = Keys.Enter Then
            If TxtInProBatchNo.Text.Trim = "" Then
                TxtInProBatchNo.Text = ""
                Dim Caption, Width, Col As String
                Dim sql As String
                Dim GodownList As String
                sql = "select godownname from godown order by godownname"
                Dim rs_temp As New Recordset
                rs_temp.Open(sql, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)

                GodownList = ""
                Do While Not rs_temp.EOF
                    If GodownList = "" Then
                        GodownList = rs_temp.Fields("godownname").Value
                    Else
                        GodownList = GodownList & "," & rs_temp.Fields("godownname").Value
                    End If
                    rs_temp.MoveNext()
                Loop
                rs_temp.Close()


                Caption = "BATCH NO,NET RATE, QTY,EXP DATE"
                Width = "1500,1000,1000,2000"
                Col = "1,7,7,1"
                Dim query As String
                query = "SELECT stock.batchno,Format( stock.purchaserate,'########0.00') as netrate , Format(stock.quantity,'##0.000') as qty ,stock.expdate FROM stock WHERE stock.pno1 = (" & Val(TxtInPNo1.Text) & ")"
                jk_AdittionalItemSelectionWindow1(TxtInProBatchNo, query, G_Con, TxtInQty, Caption, Width, Col, , , , "BATCH LIST", 1, 1, query, , , , , , , , P_Val, GodownList, Val(TxtInPNo1.Text))
                TxtInProRate.Text = Val(P_Val)
                Caption = Nothing
                Width = Nothing
                Col = Nothing
                query = Nothing
            Else
                KeyF(e)
            End If
        End If
        Frmobject = Nothing
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
    End Sub

    Private Sub TxtInProBatchNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInProBatchNo.LostFocus
        TxtInProBatchNo.BackColor = Bkcolor
    End Sub

    Private Sub TxtInProBatchNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInProBatchNo.TextChanged

    End Sub


    ''' <summary>
    ''' KeyPress codes are ASCII, and Keys.Enter, Tab, Escape and Back share those values (13, 9,
    ''' 27, 8). Enter removes an output line through JK_RemoveProcessOutDetailgridItem. Escape and
    ''' Enter both refresh the item count, which is Rows minus the header row.
    ''' </summary>
    Private Sub MSHFlexGrid2_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid2.KeyPressEvent
        On Error Resume Next
        If e.keyAscii = Keys.Escape Then
            LabOutProItem.Text = MSHFlexGrid2.Rows - 1
        End If
        If e.keyAscii = Keys.Enter Then
            JK_RemoveProcessOutDetailgridItem(Me)
            LabOutProItem.Text = MSHFlexGrid2.Rows - 1
        End If
        Select Case e.keyAscii
            Case Keys.Return, Keys.Tab, Keys.Escape
            ' Backspace drops the last character of the search text; for example "ABC" becomes
            ' "AB". The grid is searched again, and the column is restored in case the search
            ' moved it. The Tag is set to the text so the next search resumes from the current
            ' row.
            Case Keys.Back
                Dim Ln, LTxt, U As Integer
                Ln = lblMSHSearch.Text.Trim.Length
                If Ln > 0 Then
                    U = Ln - 1
                    lblMSHSearch.Text = Mid(lblMSHSearch.Text.Trim, 1, U).ToUpper
                End If
                If lblMSHSearch.Text.Trim = "" Then
                    lblMSHSearch.Text = ""
                End If
                LTxt = MSHFlexGrid2.Col
                SK_ResetgridtextMultiColWnd_ListGrid(MSHFlexGrid2, lblMSHSearch, MSHFlexGrid2.Col, Label22)
                MSHFlexGrid2.Col = LTxt
                lblMSHSearch.Tag = lblMSHSearch.Text

            ' Any other key is appended in upper case and searched. Tab, Return and Escape fall
            ' into the empty case and are never added to the search text.
            Case Else
                lblMSHSearch.Text = lblMSHSearch.Text & Chr(e.keyAscii)
                lblMSHSearch.Text = lblMSHSearch.Text.ToUpper
                If lblMSHSearch.Text.Trim = "" Then
                    lblMSHSearch.Text = ""
                End If
                Dim DF As Integer
                DF = MSHFlexGrid2.Col
                SK_ResetgridtextMultiColWnd_ListGrid(MSHFlexGrid2, lblMSHSearch, MSHFlexGrid2.Col, Label22)
                MSHFlexGrid2.Col = DF
        End Select
    End Sub

    ''' <summary>
    ''' Builds one output line from the main product. If the main pno1 is blank, it is read from the
    ''' processing row with the current sno. The output rate is net rate per unit, and the output
    ''' quantity is the quantity less the loss percentage.
    ''' </summary>
    Private Sub Btnok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnok.Click
        Dim P_Val, P_Val1 As Boolean
        P_Val = True
        P_Val1 = True

        Dim querystr As String = ""
        ' Row 0 is the header, so a grid of one row has no input product entered.
        If MSHFlexGrid1.Rows = 1 Then
            MsgBox("Please Enter In Product Details ???", MsgBoxStyle.Information)
            TxtInProduct.Focus()
        Else
            TxtOutproduct.Text = Txtproduct.Text
            TxtOutPno1.Text = TxtProductPno1.Text
            ' Falls back to the stored product number of the processing record for this serial
            ' number.
            If TxtOutPno1.Text.Trim = "" Then
                Dim rstemp As New Recordset
                querystr = "Select Prodno as Pno1 From processing Where sno = ( " & Val(Txtsno.Text) & ")"
                rstemp.Open(querystr, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockPessimistic)
                If rstemp.RecordCount > 0 Then
                    TxtOutPno1.Text = rstemp.Fields("Pno1").Value
                End If
                rstemp.Close()
                rstemp = Nothing
            End If


            TxtOutProBatchNo.Text = TxtNetRate.Text
            TextBox10.Text = TxtNetRate.Text
            ' For net rate 500 and quantity 20, the rate is 500 / 20 = 25, shown as "25.00".
            TxtOutproRate.Text = Format((Val(TxtNetRate.Text) / Val(TxtQty.Text)), "###0.00#")
            ' For quantity 20 and loss 5, the output is 20 - 20 * 5 / 100 = 19.
            TxtOutQty.Text = Val(TxtQty.Text) - (Val(TxtQty.Text) * Val(TxtProductLoss.Text) / 100)
            JK_FillProcessOutDetailgrid(Me, P_Val, P_Val1)
            ' The flags are read after JK_FillProcessOutDetailgrid. False then True clears the
            ' output fields, and True for the first flag moves focus to TextBox5.
            If P_Val = False And P_Val1 = True Then
                TxtOutproduct.Text = ""
                TxtOutPno1.Text = ""
                TxtOutProBatchNo.Text = ""
                TxtOutQty.Text = ""
            End If
            LabOutProItem.Text = MSHFlexGrid2.Rows - 1
            If P_Val = True Then
                TextBox5.Focus()
            End If
            P_Val = False
            P_Val1 = False
        End If
    End Sub

    ''' <summary>
    ''' Looks up the batchtable Sno for the new product number. TxtMainSno is left unchanged when no
    ''' row matches. When both product and quantity are filled, DkproductconversationReadgrid is
    ''' called with the numeric quantity.
    ''' </summary>
    Private Sub TxtProductPno1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtProductPno1.TextChanged
        Dim rs As Recordset
        rs = New Recordset
        rs.Open("SELECT batchtable.Sno  FROM batchtable WHERE batchtable.ProductNo =( " & Val(TxtProductPno1.Text) & ")", G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            TxtMainSno.Text = rs.Fields("Sno").Value
        End If
        If Not rs Is Nothing Then
            rs.Close()
        End If
        If Not TxtProductPno1.Text = "" Then
            If Not TxtQty.Text = "" Then
                DkproductconversationReadgrid(Me, Val(TxtQty.Text))
            Else
                ' A blank quantity becomes a single space, which is no longer "", so the next
                ' product change calls DkproductconversationReadgrid with Val(" ") = 0.
                TxtQty.Text = " "
            End If
        End If
    End Sub

    Private Sub Label4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub Txtsno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtsno.GotFocus
        On Error Resume Next
        Bkcolor = Txtsno.BackColor
        Txtsno.BackColor = Lime
    End Sub

    ''' <summary>
    ''' Escape goes to the input product only when a main product name is present and its quantity
    ''' is non-zero. Otherwise it goes back to the main product.
    ''' </summary>
    Private Sub Txtsno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtsno.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            If Not Txtproduct.Text.Trim = "" And Val(TxtQty.Text) <> 0 Then
                TxtInProduct.Focus()
            Else
                Txtproduct.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyF, SK_SerialNoValidate (given CheckBox2) and KeyValidate each see the same key event in
    ''' this order.
    ''' </summary>
    Private Sub Txtsno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtsno.KeyPress
        KeyF(e)
        SK_SerialNoValidate(e, CheckBox2)
        KeyValidate(e)
    End Sub

    ''' <summary>
    ''' JK_PrevMultiIntSno sees every released key first. F2 then opens a list of all processing
    ''' records, passing Caption, Width and Col while they are still unassigned.
    ''' </summary>
    Private Sub Txtsno_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtsno.KeyUp
        On Error Resume Next
        Dim key As Integer = e.KeyCode
        JK_PrevMultiIntSno(key, Txtsno, "sno", "dateofprocessing", "processing", G_Con)
        Dim Caption, Width, Col As String
        If key = Keys.F2 Then
            Dim strSql As String
            strSql = "SELECT * FROM processing "
            Sk_MultiColSelectionWindow(Txtsno, strSql, G_Con, TxtOutQty, Caption, Width, Col, , , , "PRODUCTION ENTRY LIST", 1, 1, strSql)
            Txtsno.Focus()
            Caption = Nothing
            Width = Nothing
            Col = Nothing
            strSql = Nothing
        End If
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
    End Sub

    Private Sub Txtsno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtsno.LostFocus
        On Error Resume Next
        Txtsno.BackColor = Bkcolor
    End Sub

    ''' <summary>
    ''' Runs on every change to the serial number: it checks and saves the number, sets the date to
    ''' now, then has JK_GetProductionEntry load the entry. Both item counts are refreshed
    ''' afterwards as Rows minus the header row.
    ''' </summary>
    Private Sub Txtsno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtsno.TextChanged
        On Error Resume Next
        SK_CheckMultiIntSno(Txtsno, TextBox1, "sno", "dateofprocessing", "processing", G_Con)
        SK_SavemultiIntSno(Txtsno, "Sno", "processing", G_Con)
        MTxtdate.Text = Date.Now
        JK_GetProductionEntry(Me)
        LabInProItem.Text = MSHFlexGrid1.Rows - 1
        LabOutProItem.Text = MSHFlexGrid2.Rows - 1
    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached with AddHandler.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Txtproduct.Focus()
        End If
        Keyb(e)
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        KeyF(e)
    End Sub

    Private Sub TxtInQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInQty.GotFocus
        On Error Resume Next
        Bkcolor = TxtInQty.BackColor
        TxtInQty.BackColor = Lime
    End Sub

    ''' <summary>
    ''' Escape goes to the loss field and F9 to the input grid, before Keyb handles the key.
    ''' </summary>
    Private Sub TxtInQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInQty.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            TxtProductLoss.Focus()
        End If
        If e.KeyCode = Keys.F9 Then
            MSHFlexGrid1.Focus()
        End If
        Keyb(e)
    End Sub

    Private Sub TxtInQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInQty.KeyPress
        On Error Resume Next
        KeyF(e)
        KeyValidate(e)
    End Sub

    Private Sub TxtInQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInQty.LostFocus
        TxtInQty.BackColor = Bkcolor
    End Sub

    Private Sub TxtInQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInQty.TextChanged

    End Sub

    Private Sub TxtOutQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutQty.GotFocus
        On Error Resume Next
        Bkcolor = TxtOutQty.BackColor
        TxtOutQty.BackColor = Lime
    End Sub

    ''' <summary>
    ''' Same key routing as the input quantity, except F9 moves to the output grid.
    ''' </summary>
    Private Sub TxtOutQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOutQty.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            TxtProductLoss.Focus()
        End If
        If e.KeyCode = Keys.F9 Then
            MSHFlexGrid2.Focus()
        End If
        Keyb(e)
    End Sub

    ''' <summary>
    ''' KeyF runs before KeyValidate sees the character.
    ''' </summary>
    Private Sub TxtOutQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtOutQty.KeyPress
        On Error Resume Next
        KeyF(e)
        KeyValidate(e)
    End Sub

    Private Sub TxtOutQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutQty.LostFocus
        On Error Resume Next
        TxtOutQty.BackColor = Bkcolor
    End Sub

    ''' <summary>
    ''' Same colour swap as the other fields, using the shared Bkcolor field.
    ''' </summary>
    Private Sub TxtNetRate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNetRate.GotFocus
        On Error Resume Next
        Bkcolor = TxtNetRate.BackColor
        TxtNetRate.BackColor = Lime
    End Sub

End Class
