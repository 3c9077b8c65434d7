Option Compare Text
Imports ADODB
Imports PmsConversionNet4.common
Partial Module JK_ModProductionEntry
    ''' <summary>
    ''' Resets the input grid to its heading row alone, with the columns pno1, InProduct, Batch No,
    ''' InQty, Rate and Godown, the same layout as the output grid. The godown column is hidden
    ''' (1 twip wide) unless godowns are kept.
    ''' </summary>
    Public Sub JK_ResizeProcessInDetailgrid(ByVal JK_FrmProductionEntry As Object)
        On Error Resume Next
        Dim Obj As Object = JK_FrmProductionEntry
        Obj.MSHFlexGrid1.Clear()
        ' Two rows until FixedRows is set, then cut back to the heading row alone.
        Obj.MSHFlexGrid1.Rows = 2
        Obj.MSHFlexGrid1.Cols = 6
        Obj.MSHFlexGrid1.TextMatrix(0, 0) = "pno1"
        Obj.MSHFlexGrid1.ColWidth(0) = 1000
        Obj.MSHFlexGrid1.ColAlignment(0) = 1
        Obj.MSHFlexGrid1.ColAlignmentFixed(0) = 1

        Obj.MSHFlexGrid1.TextMatrix(0, 1) = "InProduct"
        Obj.MSHFlexGrid1.ColWidth(1) = 2800
        Obj.MSHFlexGrid1.ColAlignment(1) = 1
        Obj.MSHFlexGrid1.ColAlignmentFixed(1) = 1

        Obj.MSHFlexGrid1.TextMatrix(0, 2) = "Batch No"
        Obj.MSHFlexGrid1.ColWidth(2) = 1500
        Obj.MSHFlexGrid1.ColAlignment(2) = 1
        Obj.MSHFlexGrid1.ColAlignmentFixed(2) = 1

        Obj.MSHFlexGrid1.TextMatrix(0, 3) = "InQty"
        Obj.MSHFlexGrid1.ColWidth(3) = 1000
        Obj.MSHFlexGrid1.ColAlignment(3) = 7
        Obj.MSHFlexGrid1.ColAlignmentFixed(3) = 1

        Obj.MSHFlexGrid1.TextMatrix(0, 4) = "Rate"
        Obj.MSHFlexGrid1.ColWidth(4) = 1200
        Obj.MSHFlexGrid1.ColAlignment(4) = 7
        Obj.MSHFlexGrid1.ColAlignmentFixed(4) = 1

        Dim Rs As New Recordset
        Rs.Open("select Godown From parameter", G_Con, 3, 2)
        Obj.MSHFlexGrid1.TextMatrix(0, 5) = "Godown"
        If Rs("Godown").Value Then
            Obj.MSHFlexGrid1.ColWidth(5) = 1000
        Else
            ' Hidden but kept: the save and the row removal read column 5.
            Obj.MSHFlexGrid1.ColWidth(5) = 1
        End If
        Obj.MSHFlexGrid1.ColAlignment(5) = 1
        Obj.MSHFlexGrid1.ColAlignmentFixed(5) = 1
        Rs.Close()

        Obj.MSHFlexGrid1.FixedCols = 0
        Obj.MSHFlexGrid1.FixedRows = 1
        Obj.MSHFlexGrid1.Rows = Obj.MSHFlexGrid1.Rows - 1

        ' Repaints each heading cell in the fixed colours. This leaves Row at 0, which the form
        ' reads as "no input lines yet".
        For i = 0 To Obj.MSHFlexGrid1.Cols - 1
            Obj.MSHFlexGrid1.Row = 0
            Obj.MSHFlexGrid1.Col = i
            Obj.MSHFlexGrid1.CellBackColor = Obj.MSHFlexGrid1.BackColorFixed
            Obj.MSHFlexGrid1.CellForeColor = Obj.MSHFlexGrid1.ForeColorFixed
            Obj.MSHFlexGrid1.CellAlignment = 1
        Next
        Rs = Nothing
        Obj = Nothing
    End Sub

    ''' <summary>
    ''' Appends one input line from the In boxes (product, batch, quantity, rate, godown) to the end
    ''' of the input grid in the columns JK_ResizeProcessInDetailgrid lays out, selects it, and
    ''' clears the boxes for the next line. Nothing is added unless a product and a non-zero
    ''' quantity are given.
    ''' </summary>
    Public Sub JK_FillProcessInDetailgrid(ByVal JK_FrmProductionEntry As Object)
        On Error Resume Next
        Dim I As Integer
        With JK_FrmProductionEntry
            If .TxtInProduct.Text.Trim = "" Then
                MsgBox("Please Enter InProduct ???", MsgBoxStyle.Information, "Product Conversion")
                .TxtInProduct.Focus()
                Exit Sub
            End If
            ' The quantity must not round to zero at five decimals, e.g. 0.000004 is rejected.
            If .TxtInQty.Text.Trim = "" Or Val(Format(Val(.TxtInQty.Text), "########0.000##")) = 0 Then
                MsgBox("Please Enter InQty ???", MsgBoxStyle.Information, "Product Conversion")
                .TxtInQty.Focus()
                Exit Sub
            End If
            I = .MSHFlexGrid1.Rows
            .MSHFlexGrid1.Rows = I + 1
            .MSHFlexGrid1.set_TextMatrix(I, 0, .TxtInPNo1.Text)
            .MSHFlexGrid1.set_TextMatrix(I, 1, .TxtInProduct.Text)
            .MSHFlexGrid1.set_TextMatrix(I, 2, .TxtInProBatchNo.Text)
            .MSHFlexGrid1.set_TextMatrix(I, 3, Format(Val(.TxtInQty.Text), "########0.000##"))
            .MSHFlexGrid1.set_TextMatrix(I, 4, Format(Val(.TxtInProRate.Text), "########0.00"))
            .MSHFlexGrid1.set_TextMatrix(I, 5, .TxtIngodown.Text.Trim)
            If .MSHFlexGrid1.Rows > 1 Then .MSHFlexGrid1.FixedRows = 1
            ' The new line becomes the current row, so Row > 0 tells the form that input lines exist.
            .MSHFlexGrid1.Row = I
            ' Clearing the product also clears its number, batch and rate (TxtInProduct_TextChanged).
            .TxtInProduct.Text = ""
            .TxtInPNo1.Text = ""
            .TxtInProBatchNo.Text = ""
            .TxtInProRate.Text = ""
            .TxtInQty.Text = ""
            .TxtInQtyxxx.Text = ""
            .TxtInProduct.Focus()
        End With
        I = 0
    End Sub

    ''' <summary>
    ''' Appends one output line from the Out boxes to the end of the output grid and puts the total
    ''' output quantity in txtTotQty. On return P_Val is True when the line was added; P_Val1 is
    ''' True when the Out boxes are done with (added, or the same product and batch is already in
    ''' the grid), so a caller may clear them. A missing product or quantity leaves both False and
    ''' the boxes as typed.
    ''' </summary>
    Public Sub JK_FillProcessOutDetailgrid(ByVal JK_FrmProductionEntry As Object, ByRef P_Val As Boolean, ByRef P_Val1 As Boolean)
        On Error Resume Next
        Dim I As Integer
        P_Val = False
        P_Val1 = False
        With JK_FrmProductionEntry
            If .TxtOutproduct.Text.Trim = "" Then
                MsgBox("Please Enter OutProduct ???", MsgBoxStyle.Information, "Product Conversion")
                .TxtOutproduct.Focus()
                Exit Sub
            End If
            If .TxtOutQty.Text.Trim = "" Or Val(Format(Val(.TxtOutQty.Text), "########0.000##")) = 0 Then
                MsgBox("Please Enter OutQty ???", MsgBoxStyle.Information, "Product Conversion")
                .TxtOutQty.Focus()
                Exit Sub
            End If
            ' One line per product and batch: the save adds each line's quantity to that batch.
            For I = 1 To .MSHFlexGrid2.Rows - 1
                If Val(.MSHFlexGrid2.get_TextMatrix(I, 0)) = Val(.TxtOutPno1.Text) And .MSHFlexGrid2.get_TextMatrix(I, 2).Trim = .TxtOutProBatchNo.Text.Trim Then
                    MsgBox(.TxtOutproduct.Text.Trim & " Already Added ???", MsgBoxStyle.Information, "Product Conversion")
                    P_Val1 = True
                    Exit Sub
                End If
            Next
            I = .MSHFlexGrid2.Rows
            .MSHFlexGrid2.Rows = I + 1
            .MSHFlexGrid2.set_TextMatrix(I, 0, .TxtOutPno1.Text)
            .MSHFlexGrid2.set_TextMatrix(I, 1, .TxtOutproduct.Text)
            .MSHFlexGrid2.set_TextMatrix(I, 2, .TxtOutProBatchNo.Text)
            .MSHFlexGrid2.set_TextMatrix(I, 3, Format(Val(.TxtOutQty.Text), "########0.000##"))
            .MSHFlexGrid2.set_TextMatrix(I, 4, Format(Val(.TxtOutproRate.Text), "########0.00#"))
            .MSHFlexGrid2.set_TextMatrix(I, 5, .TxtOutgodown.Text.Trim)
            If .MSHFlexGrid2.Rows > 1 Then .MSHFlexGrid2.FixedRows = 1
            .MSHFlexGrid2.Row = I
            .txtTotQty.Text = CStr(sumOutProductQty(JK_FrmProductionEntry))
            .TxtOutproduct.Text = ""
            .TxtOutPno1.Text = ""
            .TxtOutProBatchNo.Text = ""
            .TxtOutproRate.Text = ""
            .TxtOutQty.Text = ""
            .TxtOutproduct.Focus()
            P_Val = True
            P_Val1 = True
        End With
        I = 0
    End Sub

End Module
