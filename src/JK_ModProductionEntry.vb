' Two routines act on a production-entry form that is passed in untyped, so every control is
' reached late-bound. One moves the selected row of the first grid back into the input boxes and
' deletes it from the grid, so the line can be edited and entered again. The other rebuilds the
' second grid with a six-column header, giving the Godown column real width only when the
' parameter table's Godown field is true. Both use On Error Resume Next, so any failing step is
' skipped silently.
Imports ADODB
Imports PmsConversionNet4.common

Partial Module JK_ModProductionEntry
    Public Sub JK_RemoveProcessInDetailgridItem(ByVal JK_FrmProductionEntry As Object)

        On Error Resume Next
        Dim Obj As Object = JK_FrmProductionEntry
        Dim Rw As Integer
        Rw = Obj.MSHFlexGrid1.Row
        ' Row 0 is the header, so only a data row is taken out.
        If Rw > 0 Then
            Obj.TxtInProduct.Text = Obj.MSHFlexGrid1.TextMatrix(Rw, 1)
            ' Val gives 0 for blank or non-numeric text; both quantity boxes get the same number.
            Obj.TxtInQty.Text = Val(Obj.MSHFlexGrid1.TextMatrix(Rw, 3))
            Obj.TxtInQtyxxx.Text = Val(Obj.MSHFlexGrid1.TextMatrix(Rw, 3))
            Obj.TxtInPNo1.Text = Obj.MSHFlexGrid1.TextMatrix(Rw, 0)
            Obj.TxtInProBatchNo.Text = Obj.MSHFlexGrid1.TextMatrix(Rw, 2)
            Obj.TxtInProRate.Text = Obj.MSHFlexGrid1.TextMatrix(Rw, 4)
            Obj.TxtIngodown.Text = Obj.MSHFlexGrid1.TextMatrix(Rw, 5)
            ' Moving the row to the end and then cutting Rows by one deletes it; with Rows = 5 and
            ' row 2 selected, row 2 goes to index 4 and Rows becomes 4.
            Obj.MSHFlexGrid1.RowPosition(Rw) = Obj.MSHFlexGrid1.Rows - 1
            Obj.MSHFlexGrid1.Rows = Obj.MSHFlexGrid1.Rows - 1
            Obj.TxtInProduct.Focus()
        End If
        Rw = 0
        Obj = Nothing
    End Sub
    Public Sub JK_ResizeProcessOutDetailgrid(ByVal JK_FrmProductionEntry As Object)
        On Error Resume Next
        Dim Obj As Object = JK_FrmProductionEntry
        Obj.MSHFlexGrid2.Clear()
        ' The header plus one spare row, which is removed once the header row is fixed.
        Obj.MSHFlexGrid2.Rows = 2
        Obj.MSHFlexGrid2.Cols = 6
        Obj.MSHFlexGrid2.TextMatrix(0, 0) = "pno1"

        Obj.MSHFlexGrid2.ColWidth(0) = 1000
        ' Alignment 1 is left-centre and 7 is right-centre, which puts quantity and rate flush
        ' right.
        Obj.MSHFlexGrid2.ColAlignment(0) = 1
        Obj.MSHFlexGrid2.ColAlignmentFixed(0) = 1

        Obj.MSHFlexGrid2.TextMatrix(0, 1) = "OutProduct"
        Obj.MSHFlexGrid2.ColWidth(1) = 2800
        Obj.MSHFlexGrid2.ColAlignment(1) = 1
        Obj.MSHFlexGrid2.ColAlignmentFixed(1) = 1

        Obj.MSHFlexGrid2.TextMatrix(0, 2) = "Batch No"
        Obj.MSHFlexGrid2.ColWidth(2) = 1500
        Obj.MSHFlexGrid2.ColAlignment(2) = 1
        Obj.MSHFlexGrid2.ColAlignmentFixed(2) = 1

        Obj.MSHFlexGrid2.TextMatrix(0, 3) = "OutQty"
        Obj.MSHFlexGrid2.ColWidth(3) = 1000
        Obj.MSHFlexGrid2.ColAlignment(3) = 7
        Obj.MSHFlexGrid2.ColAlignmentFixed(3) = 1

        Obj.MSHFlexGrid2.TextMatrix(0, 4) = "Net Rate"
        Obj.MSHFlexGrid2.ColWidth(4) = 1200
        Obj.MSHFlexGrid2.ColAlignment(4) = 7
        Obj.MSHFlexGrid2.ColAlignmentFixed(4) = 1
        Dim Str As String
        Dim Rs As New Recordset
        Str = "select Godown From parameter"
        Rs.Open(Str, G_Con, 3, 2)

        ' Only the first record of parameter is read.
        If Rs("Godown").Value Then
            Obj.MSHFlexGrid2.TextMatrix(0, 5) = "Godown"
            Obj.MSHFlexGrid2.ColWidth(5) = 1000
            Obj.MSHFlexGrid2.ColAlignment(5) = 7
            Obj.MSHFlexGrid2.ColAlignmentFixed(5) = 1
        Else
            Obj.MSHFlexGrid2.TextMatrix(0, 5) = "Godown"
            ' A width of 1 twip keeps the column but leaves it practically invisible.
            Obj.MSHFlexGrid2.ColWidth(5) = 1
            Obj.MSHFlexGrid2.ColAlignment(5) = 7
            Obj.MSHFlexGrid2.ColAlignmentFixed(5) = 1
        End If

        Obj.MSHFlexGrid2.FixedCols = 0
        Obj.MSHFlexGrid2.FixedRows = 1

        Obj.MSHFlexGrid2.Rows = Obj.MSHFlexGrid2.Rows - 1

        ' Each header cell is selected by Row and Col and painted in the fixed colours.
        For i = 0 To Obj.MSHFlexGrid2.Cols - 1
            Obj.MSHFlexGrid2.Row = 0
            Obj.MSHFlexGrid2.Col = i
            Obj.MSHFlexGrid2.CellBackColor = Obj.MSHFlexGrid2.BackColorFixed
            Obj.MSHFlexGrid2.CellForeColor = Obj.MSHFlexGrid2.ForeColorFixed
            Obj.MSHFlexGrid2.CellAlignment = 1

        Next
        Obj = Nothing
    End Sub

End Module
