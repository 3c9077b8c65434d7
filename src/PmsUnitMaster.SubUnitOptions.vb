' Drives the sub-unit section of the unit master form. Two radio buttons darken when checked and
' load an explanatory note. A one-row grid works as a single-choice primary-unit selector, using
' cell Tags and two images. Menu items move a unit column within both grids together. A query
' locks the multi-unit panel once stock exists for the unit, and unit-name suggestions are
' attached to the name box.
Option Compare Text

Imports PMS_IEAUTO4
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class PmsUnitMaster
    Inherits System.Windows.Forms.Form

    Private Sub rbBatch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBatch.CheckedChanged
        ' The note text only changes when this option is checked, so unchecking leaves the other
        ' option's handler to supply its own note. The worked example in the note is 2 bundles ×
        ' batch 85 = 170 meters.
        If rbBatch.Checked = True Then
            rbBatch.ForeColor = Color.Black
            lblNote.Text = "Factor Value From Batch:- In this option you can create formula for quantity classification based on Batch no value (numeric only), Quantity classification will be happen during  transaction entry (SALE / PURCHASE etc.)." & vbCrLf & vbCrLf & "Let See Example:- Suppose that your business is Fabric (Cloth), And you maintain stock in BUNDLE And METER, but there is no Fixed METER length for all bundle, Now you have to create BUNDLE and METER Through Create  Sub Unit. " & vbCrLf & vbCrLf & "Now, Put Factor  * in BUNDLE and  / in METER. " & vbCrLf & vbCrLf & "While Sale / Purchase entry, you will enter 2 In BUNDLE and batch no is 85 (METER)  then it will automatically set 170 in METER and both value save in transaction and also display in REPORT."
        Else
            rbBatch.ForeColor = Color.FromName("ControlDarkDark")
        End If
    End Sub

    Private Sub rbPack_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPack.CheckedChanged
        ' Same pattern as the batch option: here the factor comes from the product's Pack2, e.g. 2
        ' strips × 10 = 20 tablets.
        If rbPack.Checked = True Then
            rbPack.ForeColor = Color.Black
            lblNote.Text = "Factor Value From Product Pack2:- In this option you can create formula for quantity classification based on Pack2 of product, Quantity classification will be happen during  transaction entry (SALE / PURCHASE etc.)." & vbCrLf & vbCrLf & "Let See Example:- Suppose that your business is Retail Medical, And you maintain stock in STRIP And TAB, In Product entry Pack2 is already defined (1 X 10)." & vbCrLf & vbCrLf & "Now you have to create STRIP and TAB through create sub unit. Now, Put Factor  * in STRIP and /  in TAB." & vbCrLf & vbCrLf & "While Sale / Purchase entry, you will enter 2 In STRIP and Pack2 is 10 then it will automatically set 20 in TAB and both value save in transaction and also display in REPORT. You Can set primary sub unit, when you set primary then in main quantity box only take primary unit value."
        Else
            rbPack.ForeColor = Color.FromName("ControlDarkDark")
        End If
    End Sub
    Private Sub dgprimary2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPrimary.CellClick
        ' Column 0 is never a selectable unit. A Tag of 0 means unselected and 1 means selected.
        ' Clicking an already selected column does nothing, so the mark can only be moved, never
        ' cleared.
        If e.ColumnIndex > 0 Then
            Dim i As Integer = e.ColumnIndex
            If dgPrimary.Rows(0).Cells(i).Tag = 0 Then
                dgPrimary.Rows(0).Cells(i).Value = Image4.Image
                dgPrimary.Rows(0).Cells(i).Tag = 1
                ' Every other unit column is reset to the unselected image and Tag 0, which keeps
                ' at most one column marked as primary.
                For j As Integer = 1 To dgPrimary.Columns.Count - 1
                    ' Skips the clicked column so the mark just set on it is not undone.
                    If j = i Then GoTo TT
                    dgPrimary.Rows(0).Cells(j).Value = Image3.Image
                    dgPrimary.Rows(0).Cells(j).Tag = 0
TT:             Next j
            End If
        End If
    End Sub


    Private Sub ShiftLeftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftLeftToolStripMenuItem.Click
        ' Column 0 stays in place, and display position 1 is the leftmost slot a unit column may
        ' take.
        If dgUnitName.CurrentCell.ColumnIndex = 0 Then Exit Sub
        If dgUnitName.Columns.Item(dgUnitName.CurrentCell.ColumnIndex).DisplayIndex = 1 Then Exit Sub

        dgUnitName.Columns(dgUnitName.CurrentCell.ColumnIndex).DisplayIndex -= 1
        ' The same column index is used on dgPrimary, so both grids must share column order.
        ' Shifting both keeps each primary marker under its unit name.
        dgPrimary.Columns(dgUnitName.CurrentCell.ColumnIndex).DisplayIndex -= 1

    End Sub
    Private Sub ShiftWightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftWightToolStripMenuItem.Click
        If dgUnitName.CurrentCell.ColumnIndex = 0 Then Exit Sub

        ' Stops once the column already sits at the last display position.
        If dgUnitName.Columns.Count - 1 = dgUnitName.Columns.Item(dgUnitName.CurrentCell.ColumnIndex).DisplayIndex Then Exit Sub

        dgUnitName.Columns(dgUnitName.CurrentCell.ColumnIndex).DisplayIndex += 1
        dgPrimary.Columns(dgUnitName.CurrentCell.ColumnIndex).DisplayIndex += 1

    End Sub
    Private Sub CheckMultiUnitAlreadyUsing(ByVal colNo As String, ByVal colNoFltr As String)
        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable
        Dim st As String = String.Empty
        st = " A.[11],A.[1]"
        st = " A.[11]>0 or A.[1] >0"
        ' colNo is placed directly into the select list. Rows count only when stockvariety has a
        ' positive value in column 11 or column 1 for this unit number.
        st = "select " & colNo & " from ((stockvariety as A left join product as B on A.pno1=B.pno1)  left join unit as C on B.unit= C.unitno)  left join unitdetail as D on C.unitno=D.unitno " & " where (A.[11]>0 or A.[1] >0)  and C.unitno=?"
        da = New OleDbDataAdapter(st, ADOStrcnn)
        ' Val turns non-numeric text in txtSno into 0, which is then used as the unit number.
        da.SelectCommand.Parameters.AddWithValue("@unitno", Val(txtSno.Text))
        da.Fill(dt)
        ' Any matching row locks the multi-unit panel. An empty result leaves the panel's current
        ' Enabled state unchanged rather than re-enabling it.
        If dt.Rows.Count > 0 Then pnlMUnit.Enabled = False
    End Sub

    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim mems As jkMemoryCleaner = New jkMemoryCleaner
        mems.FlushMem()
    End Sub
    Private Sub UnitNameSuggestionForGST()
        Dim str As String = "BAGS,BALE,BUNDLES,BUCKLES,BILLION OF UNITS,BOX,BOTTLES,BUNCHES,CANS,CUBIC METERS,CUBIC CENTIMETERS,CENTI METERS,CARTONS,DOZENS,DRUMS,GREAT GROSS,GRAMMES,GROSS,GROSS YARDS,KILOGRAMS,KILOLITRE,KILOMETRE,LITRES,MILILITRE,METERS,METRIC TON,NUMBERS,OTHERS,PACKS,PIECES,PAIRS,QUINTAL,ROLLS,SETS,SQUARE FEET,SQUARE METERS,SQUARE YARDS,TABLETS,TEN GROSS,THOUSANDS,TONNES,TUBES,US GALLONS,UNITS"
        Dim col As System.Windows.Forms.AutoCompleteStringCollection
        col = New AutoCompleteStringCollection()
        ' Splitting on commas gives one suggestion per unit name. Suggest mode then offers matches
        ' from this custom list as the user types.
        Dim myCollection() As String = Split(str.ToString, ",")
        col.AddRange(myCollection)
        txtSname.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        txtSname.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        txtSname.AutoCompleteCustomSource = col
    End Sub
End Class
