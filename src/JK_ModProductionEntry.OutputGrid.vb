Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Partial Module JK_ModProductionEntry

#Region "COMMON FUNCTIONS OF ALL VOUCHERS"

#Region "OUTPUT PRODUCT GRID FUNCTIONS"

    'TO FIND TOTAL OF OUTPUT PRODUCT QTY COLUMN
    Public Function sumOutProductQty(ByVal frm As Object) As Double
        Dim Total As Double
        Total = 0
        With frm
            ' Row 0 is the header, so a grid with only a header totals 0.
            For i As Integer = 1 To .MSHFlexGrid2.rows - 1
                ' Val reads blank or non-numeric quantity text as 0, so such rows add nothing.
                Total = Total + Val(.MSHFlexGrid2.Get_textmatrix(i, 3))
            Next
        End With
        sumOutProductQty = Total
    End Function


    '//// FUNCTION OF OUTPUT PRODUCT ////

    '//THIS FUNCTION IS CALLED ONLY WHEN FIRST ROW IS SELECTED OF OUTPUT PRODUCT(PRODUCT NAME) COLUMN
    '//WHEN CLICK +
    '//THIS FUNCTION IS CALLED ONLY WHEN ANY ROW IS SELECTED OF OUTPUT PRODUCT(PRODUCT NAME) COLUMN
    '//WHEN PRESS NUMLOCK PLUS + KEY OF NUM KEYPAD
    Public Sub JK_RemoveProcessOutDetailgridItem(ByVal JK_FrmProductionEntry As Object)
        On Error Resume Next
        Dim frm As Object = JK_FrmProductionEntry
        Dim curr_Row As Integer

        curr_Row = frm.MSHFlexGrid2.Row
        ' The header row is never loaded or removed.
        If curr_Row > 0 Then
            frm.TxtOutproduct.Text = frm.MSHFlexGrid2.get_TextMatrix(curr_Row, 1)
            frm.TxtOutQty.Text = frm.MSHFlexGrid2.get_TextMatrix(curr_Row, 3)
            frm.TxtOutPno1.Text = frm.MSHFlexGrid2.get_TextMatrix(curr_Row, 0)
            frm.TxtOutProBatchNo.Text = frm.MSHFlexGrid2.get_TextMatrix(curr_Row, 2)
            frm.TxtOutproRate.Text = frm.MSHFlexGrid2.get_TextMatrix(curr_Row, 4)
            frm.TxtOutgodown.Text = frm.MSHFlexGrid2.get_TextMatrix(curr_Row, 5)
            ' Moves the selected row to the end so that shrinking Rows drops it; without this move
            ' the last row would be lost instead.
            frm.MSHFlexGrid2.set_RowPosition(curr_Row, frm.MSHFlexGrid2.Rows - 1)
            frm.MSHFlexGrid2.Rows = frm.MSHFlexGrid2.Rows - 1
            frm.TxtOutproduct.Focus()
        End If
        curr_Row = Nothing
        frm = Nothing
    End Sub

    '//// FUNCTION OF OUTPUT PRODUCT ////

#End Region

#End Region

End Module
