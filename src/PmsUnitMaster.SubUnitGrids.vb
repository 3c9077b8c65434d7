' Builds and validates the sub-unit grids of the unit master form. Button3's click loads every
' unit name from the unitname table and lets the user pick several through a selection window. It
' then re-queries the chosen names with one placeholder per name and lays out two grids.
' dgUnitName gets a frozen label column plus one column per unit, named "_" & sno. dgPrimary gets
' matching image columns, each cell tagged 0. CellValidating checks row 0 for numbers and row 1
' for factor symbols, showing or hiding dgPrimary as the factors allow, while key, focus and
' CellEnter handlers move focus between grids and buttons and keep the two grids scrolled in step.
Option Compare Text
Imports System.Windows.Forms.DataGridView
Imports System.ComponentModel
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbConnection
Partial Public Class PmsUnitMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row of the cell to move to after a row 0 edit, set in dgUnitName_CellEndEdit together with
    ''' ColIndex and isEdit.
    ''' </summary>
    Dim RowIndex As Integer
    Dim ColIndex As Integer
    Dim isEdit As Boolean

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnCreatePrimary As System.Windows.Forms.Button

    ''' <summary>
    ''' Rebuilds both grids from the units the user picks. The first query joins every unit name
    ''' into one comma-separated string (e.g. BOX and METER give "BOX,METER") that is handed to the
    ''' selection window.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim SqlString As String = String.Empty
        Dim dtname As New DataTable
        Dim da As OleDbDataAdapter
        Dim res
        Dim unit As String
inst:
        SqlString = "select sno,unitname from unitname order by unitname"
        da = New OleDbDataAdapter(SqlString, ADOStrcnn)
        da.Fill(dtname)
        unit = String.Empty
        If dtname.Rows.Count > 0 Then
            For i = 0 To dtname.Rows.Count - 1
                ' The first name starts the string so no leading comma is written.
                If (unit = "") Then
                    unit = dtname.Rows(i)("unitname")
                Else
                    unit = unit & "," & dtname.Rows(i)("unitname")
                End If
            Next
        Else
            ' With no units in the table there is nothing to pick, so the method ends after the
            ' message.
            MessageBox.Show("No, Unit Variety Exist, Please Create First. ")
            Dim [type] As Integer
            If [type] = 0 Then
                Exit Sub
            Else
                btnCrtSubUnit.PerformClick()
                [type] = 1
                GoTo inst
            End If
        End If

' Return point when a Batch or Pack choice has the wrong count, so the picker is shown again.
dsp:
        ' Cleared first so that a blank box after the picker ends the method without touching the
        ' grids.
        txtmUnitName.Text = ""
        res = jk_SelectionwindowTx_multi(txtmUnitName, unit, "Unit Name", txtmUnitName)
        Dim SelectName As String = String.Empty
        If Not txtmUnitName.Text.ToString.Trim = "" Then
            ' Quotes each chosen name, e.g. A,B becomes 'A','B'; the result is only used to count
            ' the choices below.
            SelectName = "'" & Replace(txtmUnitName.Text, ",", "','") & "'"
        Else
            Exit Sub
        End If
        If rbBatch.Checked Or rbPack.Checked Then
            ' Batch and Pack work on exactly one pair of units, so any count other than two sends
            ' the user back to the picker.
            If Split(SelectName, ",").Length <> 2 Then
                MessageBox.Show("For Batch Or Pack Factor you can choose only two sub unit. Not less or more than two.")
                GoTo dsp
            End If
        End If

        ' One ? placeholder per chosen name, e.g. three names give "?,?,?", and the names are
        ' bound in the same order because OleDb placeholders are positional.
        Dim unitNames() As String = Split(txtmUnitName.Text, ",")
        Dim inList As String = String.Empty
        For p = 0 To unitNames.Length - 1
            If p > 0 Then inList = inList & ","
            inList = inList & "?"
        Next
        SqlString = "select sno,unitname from unitname where unitname in(" & inList & ") order by unitname"
        dtname = New DataTable
        da = New OleDbDataAdapter(SqlString, ADOStrcnn)
        For p = 0 To unitNames.Length - 1
            da.SelectCommand.Parameters.AddWithValue("?", unitNames(p))
        Next
        da.Fill(dtname)

        ' Both grids are emptied before their columns are rebuilt so nothing from an earlier pick
        ' remains.
        dgUnitName.Rows.Clear()
        dgUnitName.Columns.Clear()

        dgPrimary.Visible = False

        Dim c As New DataGridView
        Dim dic As New DataGridViewTextBoxColumn
        dic = New DataGridViewTextBoxColumn
        ' TP is the frozen read-only label column at index 0; every handler below treats column 0
        ' as labels and columns from 1 onward as units.
        dic.Name = "TP"
        dic.HeaderText = ""
        dic.Width = 180
        dic.ReadOnly = True
        dic.Resizable = DataGridViewTriState.False
        dic.Frozen = True
        dic.SortMode = DataGridViewColumnSortMode.NotSortable
        dgUnitName.Columns.Add(dic)
        SqlString.ToString()
        If dtname.Rows.Count > 0 Then
            For i = 0 To dtname.Rows.Count - 1
                dic = New DataGridViewTextBoxColumn
                ' The column name is "_" plus the unit's sno, so a unit has the same column name
                ' in dgUnitName and dgPrimary.
                dic.Name = "_" & dtname.Rows(i)("sno").ToString
                dic.HeaderText = dtname.Rows(i)("unitname").ToString
                ' Width grows 8 pixels per character past eight: a 12-character name gives 80 +
                ' (12 - 8) * 8 = 112.
                If Len(dtname.Rows(i)("unitname").ToString) < 9 Then
                    dic.Width = 80
                Else
                    dic.Width = 80 + ((Len(dtname.Rows(i)("unitname").ToString) - 8) * 8)
                End If
                dic.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dic.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dic.SortMode = DataGridViewColumnSortMode.NotSortable
                ' The context menu is attached only when more than one unit was chosen.
                If (dtname.Rows.Count > 1) Then
                    dic.ContextMenuStrip = ContextMenuStrip1
                End If
                dgUnitName.Columns.Add(dic)
            Next
            ' Row 0 holds numeric custom factor values and row 1 the factor symbols that
            ' CellValidating checks.
            dgUnitName.Rows.Add(2)
            dgUnitName.Rows(0).Cells("TP").Value = "Custom Factor Value"

            If rbPack.Checked Or rbBatch.Checked Then
                dgUnitName.Rows(1).Cells("TP").Value = "Factor ( * Or / )"
            Else
                dgUnitName.Rows(1).Cells("TP").Value = "Factor ( + ) Or ( *, / )"
            End If

            ' Batch and Pack use only the symbol row, so the value row is hidden.
            If rbBatch.Checked Or rbPack.Checked Then
                dgUnitName.Rows(0).Visible = False
            End If


            dgUnitName.Rows(0).Height = 30
            dgUnitName.Rows(1).Height = 30

            dgUnitName.Rows(0).Cells(0).Style.Font = New Drawing.Font("Microsoft Sans Serif", 11, FontStyle.Bold)
            dgUnitName.Rows(1).Cells(0).Style.Font = New Drawing.Font("Microsoft Sans Serif", 11, FontStyle.Bold)

            Dim dicp As New DataGridViewTextBoxColumn
            Dim dip As New DataGridViewImageColumn
            dgPrimary.Rows.Clear()
            dgPrimary.Columns.Clear()
            dicp = New DataGridViewTextBoxColumn

            dicp.Name = "TP"
            dicp.HeaderText = ""
            dicp.Width = 180
            dicp.ReadOnly = True
            dicp.Resizable = DataGridViewTriState.False
            dicp.Frozen = True
            dicp.SortMode = DataGridViewColumnSortMode.NotSortable
            dgPrimary.Columns.Add(dicp)
            For i = 0 To dtname.Rows.Count - 1
                dip = New DataGridViewImageColumn
                dip.Name = "_" & dtname.Rows(i)("sno").ToString
                dip.HeaderText = dtname.Rows(i)("unitname").ToString
                If Len(dtname.Rows(i)("unitname").ToString) < 9 Then
                    dip.Width = 80
                Else
                    dip.Width = 80 + ((Len(dtname.Rows(i)("unitname").ToString) - 8) * 8)
                End If
                ' Each primary column starts with the same image from Image3.
                dip.Image = Image3.Image
                dgPrimary.Columns.Add(dip)
            Next
            dgPrimary.Rows.Add(1)
            dgPrimary.Rows(0).Cells("TP").Value = "Primary:"
            Dim ii As Integer
            ' Tag 0 is set on each unit cell from column 1 on; the label cell gets no Tag.
            ii = dgPrimary.Columns.Count - 1
            For l = 1 To ii
                dgPrimary.Rows(0).Cells(l).Tag = 0
            Next
            dgPrimary.Visible = True
            dgUnitName.Focus()

            dgUnitName.ClearSelection()
            dgPrimary.ClearSelection()


            ' Custom shows both 30-pixel rows, so the grid is 92 pixels instead of 62, and the
            ' panel stays 25 pixels taller than the grid.
            If (rbCustom.Checked) Then
                dgUnitName.Height = 92
                pnlGrid.Height = 92 + 25
            Else
                dgUnitName.Height = 62
                pnlGrid.Height = 62 + 25
            End If

        End If


    End Sub
    ''' <summary>
    ''' Rebuilds dgPrimary alone from a table with sno and unitname columns, using the same column
    ''' names, widths, image and zero Tags as Button3_Click so both paths give the same layout.
    ''' </summary>
    Private Sub PrimaryGridWithRadioButtonSelection(ByRef dt As DataTable)
        Dim dicp As New DataGridViewTextBoxColumn
        Dim dip As New DataGridViewImageColumn
        dgPrimary.Rows.Clear()
        dgPrimary.Columns.Clear()
        dicp = New DataGridViewTextBoxColumn
        dicp.Name = "TP"
        dicp.HeaderText = ""
        dicp.Width = 180
        dicp.ReadOnly = True
        dicp.Resizable = DataGridViewTriState.False
        dicp.Frozen = True
        dicp.SortMode = DataGridViewColumnSortMode.NotSortable
        dgPrimary.Columns.Add(dicp)
        For i = 0 To dt.Rows.Count - 1
            dip = New DataGridViewImageColumn
            dip.Name = "_" & dt.Rows(i)("sno").ToString
            dip.HeaderText = dt.Rows(i)("unitname").ToString
            If Len(dt.Rows(i)("unitname").ToString) < 9 Then
                dip.Width = 80
            Else
                dip.Width = 80 + ((Len(dt.Rows(i)("unitname").ToString) - 8) * 8)
            End If
            dip.Image = Image3.Image
            dgPrimary.Columns.Add(dip)
        Next
        dgPrimary.Rows.Add(1)
        dgPrimary.Rows(0).Cells("TP").Value = "Primary:"
        Dim intern As Integer
        intern = dgPrimary.Columns.Count - 1
        For i = 1 To intern
            dgPrimary.Rows(0).Cells(i).Tag = 0
        Next
        dgPrimary.Visible = True
    End Sub
    ''' <summary>
    ''' Checks an edit in dgUnitName before the cell is left: setting e.Cancel keeps focus in the
    ''' cell, while the No cursor and lblMsg show why. With On Error Resume Next a failing step
    ''' moves on to the next line.
    ''' </summary>
    Private Sub dgUnitName_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgUnitName.CellValidating
        On Error Resume Next
        If e.RowIndex = 0 And e.ColumnIndex > 0 Then
            ' CommitEdit pushes the typed text into the cell's Value so the checks read what was
            ' just entered.
            dgUnitName.CommitEdit(DataGridViewDataErrorContexts.Commit)
            ' An empty cell is accepted; only a non-numeric entry such as "abc" is refused.
            If dgUnitName.Rows(0).Cells(e.ColumnIndex).Value IsNot Nothing AndAlso Not IsDBNull(dgUnitName.Rows(0).Cells(e.ColumnIndex).Value) Then
                If IsNumeric(dgUnitName.Rows(0).Cells(e.ColumnIndex).Value) = False Then
                    e.Cancel = True
                    Me.Cursor = Cursors.No
                    lblMsg.Text = "Invalid Value:- Please Enter Valid Number!"
                    Exit Sub
                Else
                    Me.Cursor = Cursors.Arrow
                    lblMsg.Text = ""
                End If
            Else
                Me.Cursor = Cursors.Arrow
                lblMsg.Text = ""
            End If
        End If


        Dim rInd As Integer = e.RowIndex
        If e.RowIndex = 1 And e.ColumnIndex > 0 Then
            dgUnitName.CommitEdit(DataGridViewDataErrorContexts.Commit)
            If dgUnitName.Rows(rInd).Cells(e.ColumnIndex).Value IsNot Nothing Then
                Dim UnitValue As String = dgUnitName.Rows(rInd).Cells(e.ColumnIndex).Value.ToString.Trim
                If UnitValue = "" Then
                    Exit Sub
                End If
                ' Batch and Pack refuse + before the cross-column checks run.
                If rbBatch.Checked Or rbPack.Checked Then
                    If UnitValue = "+" Then
                        dgPrimary.Visible = False
                        Me.Cursor = Cursors.No
                        lblMsg.Text = "Invalid Factor:- + Factor Can not be accept please enter ( * Or / )!"
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
                ' Only +, * and / are accepted, and + cannot sit in row 1 beside * or / in another
                ' unit column; e.g. * under one unit and + under another is refused.
                If UnitValue = "+" Or UnitValue = "*" Or UnitValue = "/" Then
                    Dim i As Integer
                    For i = 1 To dgUnitName.Columns.Count - 1
                        ' Blank cells are skipped; the edited cell is also visited, but its own
                        ' symbol never conflicts with itself.
                        If String.IsNullOrWhiteSpace(dgUnitName.Rows(rInd).Cells(i).Value.ToString) Then
                            Continue For
                        End If

                        If UnitValue = "+" Then
                            If dgUnitName.Rows(rInd).Cells(i).Value.ToString.Trim = "*" Or dgUnitName.Rows(rInd).Cells(i).Value.ToString.Trim = "/" Then
                                dgPrimary.Visible = False
                                Me.Cursor = Cursors.No
                                lblMsg.Text = "Invalid Factor:- + Factor Can not be accept with ( * , / )!"
                                e.Cancel = True
                                Exit Sub
                            End If
                        End If

                        If UnitValue = "/" Or UnitValue = "*" Then
                            If dgUnitName.Rows(rInd).Cells(i).Value.ToString.Trim = "+" Then
                                dgPrimary.Visible = False
                                Me.Cursor = Cursors.No
                                lblMsg.Text = "Invalid Factor:- " & UnitValue & " Factor Can not be accept with ( + )!"
                                e.Cancel = True
                                Exit Sub
                            End If
                        End If
                    Next
                    'show primary Grid if another grid has * / and not any null field --------------------------------------------

                    If UnitValue = "/" Or UnitValue = "*" Then
                        ' With * or /, dgPrimary is shown only when every unit column in row 1
                        ' holds a symbol; a + always hides it.
                        Dim ck As Boolean = True
                        Dim j As Integer
                        For j = 1 To dgUnitName.Columns.Count - 1
                            If String.IsNullOrWhiteSpace(dgUnitName.Rows(rInd).Cells(j).Value.ToString) Then
                                ck = False : Exit For
                            End If
                        Next
                        dgPrimary.Visible = ck
                    ElseIf UnitValue = "+" Then
                        dgPrimary.Visible = False
                    End If
                    Me.Cursor = Cursors.Arrow
                    lblMsg.Text = ""
                Else
                    dgPrimary.Visible = False
                    e.Cancel = True
                    Me.Cursor = Cursors.No
                    lblMsg.Text = "Invalid Factor:- Please Enter Valid Factor( + ) Or ( * , / )!"
                    Exit Sub
                End If
            Else
                Me.Cursor = Cursors.Arrow
                lblMsg.Text = ""
            End If
        End If
        ' Row 2 takes a display position no larger than the count of unit columns and not used by
        ' another column; with three units, 4 or a repeat of 2 is refused.
        If e.RowIndex = 2 And e.ColumnIndex > 0 Then
            dgUnitName.CommitEdit(DataGridViewDataErrorContexts.Commit)
            If dgUnitName.Rows(rInd).Cells(e.ColumnIndex).Value IsNot Nothing Then

                If dgUnitName.Rows(rInd).Cells(e.ColumnIndex).Value.ToString = "" Then
                    Exit Sub
                End If
                If IsNumeric(dgUnitName.Rows(rInd).Cells(e.ColumnIndex).Value.ToString) Then
                    ' Val turns the text into a number; blank cells in other columns read as 0 in
                    ' the comparison below.
                    Dim inputCheck As Integer = Val(dgUnitName.Rows(rInd).Cells(e.ColumnIndex).Value)
                    If inputCheck > dgUnitName.Columns.Count - 1 Then
                        e.Cancel = True
                        Me.Cursor = Cursors.No
                        lblMsg.Text = "Please Enter Display Position Between (1 And " & dgUnitName.Columns.Count - 1 & ")."
                        Exit Sub
                    End If
                    For i = 1 To dgUnitName.Columns.Count - 1
                        If i = e.ColumnIndex Then
                            Continue For
                        Else
                            If inputCheck = Val(dgUnitName.Rows(rInd).Cells(i).Value) Then
                                e.Cancel = True
                                Me.Cursor = Cursors.No
                                lblMsg.Text = "This Position Has Already Assigned To Other Sub Unit."
                                Exit Sub
                            End If
                        End If
                    Next
                    Me.Cursor = Cursors.Arrow
                    lblMsg.Text = ""
                Else
                    e.Cancel = True
                    Me.Cursor = Cursors.No
                    lblMsg.Text = "Please Enter Display Position Between (1 And " & dgUnitName.Columns.Count - 1 & ")."
                End If
            Else
                Me.Cursor = Cursors.Arrow
                lblMsg.Text = ""

            End If
        End If
    End Sub
    ''' <summary>
    ''' Checked enlarges the form and the unit panel (225 + 50 + 10 + 14 = 299) to show the sub-unit
    ''' area and its create button; unchecked restores the small layout.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If (CheckBox2.Checked) Then
            Me.Height = 620
            btnCrtSubUnit.Visible = True
            Me.Width = 1020
            pnlMUnit.Height = 225 + 50 + 10 + 14
        Else
            btnCrtSubUnit.Visible = False
            Me.Height = 348
            Me.Width = 685
            pnlMUnit.Height = 35
        End If
    End Sub

    Private Sub dgPrimary_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPrimary.CellValueChanged

    End Sub

    Private Sub dgPrimary_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPrimary.CellEndEdit

    End Sub

    ''' <summary>
    ''' Shows dgPrimary and hides this button, only while the grid is hidden.
    ''' </summary>
    Private Sub btnCreatePrimary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreatePrimary.Click
        On Error Resume Next
        If dgPrimary.Visible = False Then
            dgPrimary.Visible = True
            btnCreatePrimary.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the editing text box of a unit column in txtSubUnit so its KeyPress handler receives
    ''' keys typed inside the cell; the label column is skipped.
    ''' </summary>
    Private Sub dgUnitName_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgUnitName.EditingControlShowing
        On Error Resume Next
        If dgUnitName.CurrentCell.ColumnIndex > 0 Then
            If TypeOf (e.Control) Is TextBox Then
                txtSubUnit = CType(e.Control, TextBox)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Enter character is marked handled here; moving on Enter is done in dgUnitName_KeyDown.
    ''' </summary>
    Private Sub dgUnitName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgUnitName.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSubUnit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubUnit.TextChanged

    End Sub
    Private Sub txtSubUnit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSubUnit.Validating

    End Sub
    ''' <summary>
    ''' Enter typed inside a unit cell's editor is passed to KeyF.
    ''' </summary>
    Private Sub txtSubUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubUnit.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            KeyF(e)
        End If
    End Sub
    Private Sub txtMultiUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = Keys.Enter Then
            KeyF(e)
        End If
    End Sub

    ''' <summary>
    ''' After a row 0 edit, records the cell to the right in RowIndex and ColIndex and sets isEdit;
    ''' from the last column it wraps to row 1, column 0.
    ''' </summary>
    Private Sub dgUnitName_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgUnitName.CellEndEdit
        On Error Resume Next
        If e.RowIndex = 0 Then
            RowIndex = 0
            ColIndex = e.ColumnIndex + 1
            isEdit = True
            If e.ColumnIndex = dgUnitName.Columns.Count - 1 Then
                RowIndex = 1
                ColIndex = 0
            End If
        End If
        ' Rows 2 and 3 exclude each other: once any unit cell in one holds a value the other
        ' becomes read-only, and it opens again when all those cells are empty.
        If e.RowIndex = 2 And e.ColumnIndex <> 0 Then
            dgUnitName.Rows(3).ReadOnly = False
            For cnt As Integer = 1 To dgUnitName.Columns.Count - 1
                If dgUnitName.Item(cnt, 2).Value <> "" Then
                    dgUnitName.Rows(3).ReadOnly = True
                End If
            Next
        End If
        If e.RowIndex = 3 And e.ColumnIndex <> 0 Then
            dgUnitName.Rows(2).ReadOnly = False
            For cnt As Integer = 1 To dgUnitName.Columns.Count - 1
                If dgUnitName.Item(cnt, 3).Value <> "" Then
                    dgUnitName.Rows(2).ReadOnly = True
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Works out the cell after the current one, wrapping from the last column to column 0 of the
    ''' next row.
    ''' </summary>
    Private Sub ChangeSelectionToNextCell(ByVal RowIndex As Integer)
        On Error Resume Next
        Dim rInd As Integer = dgUnitName.CurrentRow.Index()
        If Not dgUnitName.CurrentCell Is Nothing Then
            Dim ri As Integer = dgUnitName.CurrentCell.RowIndex
            Dim ci As Integer

            ci = dgUnitName.CurrentCell.ColumnIndex + 1

            If (ci = dgUnitName.ColumnCount) Then
                ci = 0
                ri = ri + 1
            End If

            If dgUnitName.Rows(RowIndex).Cells(0).Value <> "" Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives dgPrimary the same first displayed column as dgUnitName so the columns of a unit stay
    ''' aligned when either grid scrolls.
    ''' </summary>
    Private Sub dgUnitName_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgUnitName.CellEnter
        On Error Resume Next
        dgPrimary.FirstDisplayedScrollingColumnIndex = dgUnitName.FirstDisplayedScrollingColumnIndex
    End Sub

    Private Sub dgUnitName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgUnitName.KeyDown
        On Error Resume Next
        ' Enter moves one cell right within row 0 or row 1 and stops at the last column.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            If dgUnitName.CurrentCell.RowIndex = 0 And dgUnitName.CurrentCell.ColumnIndex <= (dgUnitName.Columns.Count - 2) Then
                dgUnitName.CurrentCell = dgUnitName.Item(dgUnitName.CurrentCell.ColumnIndex + 1, 0)
            End If
            If dgUnitName.CurrentCell.RowIndex = 1 And dgUnitName.CurrentCell.ColumnIndex <= (dgUnitName.Columns.Count - 2) Then
                dgUnitName.CurrentCell = dgUnitName.Item(dgUnitName.CurrentCell.ColumnIndex + 1, 1)
            End If
        End If
        ' Escape leaves the grid for the first visible target: the create-primary button, then
        ' dgPrimary, else BtnAccept.
        If e.KeyCode = Keys.Escape Then
            If btnCreatePrimary.Visible Then
                btnCreatePrimary.Focus()
            Else
                If dgPrimary.Visible Then
                    dgPrimary.Focus()
                Else
                    BtnAccept.Focus()
                End If
            End If
        End If

        ' Delete clears a unit cell in row 2 and repeats the read-only check of
        ' dgUnitName_CellEndEdit, so row 3 reopens once row 2 is empty.
        If (e.KeyCode = Keys.Delete) Then
            If (dgUnitName.CurrentCell.ColumnIndex > 0) And (dgUnitName.CurrentCell.RowIndex = 2) Then
                dgUnitName.Rows(dgUnitName.CurrentCell.RowIndex).Cells(dgUnitName.CurrentCell.ColumnIndex).Value = ""
                If dgUnitName.CurrentCell.RowIndex = 2 And dgUnitName.CurrentCell.ColumnIndex <> 0 Then
                    dgUnitName.Rows(3).ReadOnly = False
                    For cnt As Integer = 1 To dgUnitName.Columns.Count - 1
                        If dgUnitName.Item(cnt, 2).Value <> "" Then
                            dgUnitName.Rows(3).ReadOnly = True
                        End If
                    Next
                End If
                If dgUnitName.CurrentCell.RowIndex = 3 And dgUnitName.CurrentCell.ColumnIndex <> 0 Then
                    dgUnitName.Rows(2).ReadOnly = False
                    For cnt As Integer = 1 To dgUnitName.Columns.Count - 1
                        If dgUnitName.Item(cnt, 3).Value <> "" Then
                            dgUnitName.Rows(2).ReadOnly = True
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub pnlMenuArrangement_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlMenuArrangement.Paint

    End Sub

    ''' <summary>
    ''' Opens the first help PDF found in the startup folder, trying the compound unit file before
    ''' the unit variety one, and shows a message when neither exists.
    ''' </summary>
    Private Sub lblCallHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCallHelp.Click
        On Error Resume Next
        If IO.File.Exists(Application.StartupPath & "\" & "CompoundUnitPDF_11.4.0.0.pdf") Then
            System.Diagnostics.Process.Start(Application.StartupPath & "\" & "CompoundUnitPDF_11.4.0.0.pdf")
        Else
            If IO.File.Exists(Application.StartupPath & "\" & "UnitVarietyPDF_11.1.pdf") Then
                System.Diagnostics.Process.Start(Application.StartupPath & "\" & "UnitVarietyPDF_11.1.pdf")
            Else
                MessageBox.Show("Help file for Compound unit is not exist in PMS Help folder." & vbCr & "Please Contact PMS Support Center.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' With the sub-unit area open, Escape and Enter both go to Button3; otherwise Escape goes to
    ''' txtSno and Enter to BtnAccept.
    ''' </summary>
    Private Sub CheckBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckBox2.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            If CheckBox2.Checked Then
                Button3.Focus()
            Else
                txtSno.Focus()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            If CheckBox2.Checked Then
                Button3.Focus()
            Else
                BtnAccept.Focus()
            End If
        End If
    End Sub

    Private Sub Button3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button3.KeyDown
        If e.KeyCode = Keys.Escape Then
            dgUnitName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Escape goes to BtnAccept while this button is visible, otherwise to dgPrimary.
    ''' </summary>
    Private Sub btnCreatePrimary_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnCreatePrimary.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            If btnCreatePrimary.Visible Then
                BtnAccept.Focus()
            Else
                dgPrimary.Focus()
            End If
        End If
    End Sub

    Private Sub dgPrimary_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPrimary.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            BtnAccept.Focus()
        End If
    End Sub

    Private Sub Button2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCrtSubUnit.Enter
    End Sub
    Private Sub Button2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCrtSubUnit.Leave
    End Sub
    Private Sub Button3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Enter
    End Sub
    Private Sub Button3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Leave
    End Sub
    ''' <summary>
    ''' Red marks the focused button; Leave sets it back to ARGB 255,192,255.
    ''' </summary>
    Private Sub btnCreatePrimary_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCreatePrimary.Enter
        btnCreatePrimary.BackColor = System.Drawing.Color.Red
    End Sub
    Private Sub btnCreatePrimary_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCreatePrimary.Leave
        btnCreatePrimary.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub
    Private Sub dgPrimary_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgPrimary.Scroll
    End Sub

    ''' <summary>
    ''' Mirror of dgUnitName_CellEnter, so scrolling stays matched from either grid.
    ''' </summary>
    Private Sub dgPrimary_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPrimary.CellEnter
        On Error Resume Next
        dgUnitName.FirstDisplayedScrollingColumnIndex = dgPrimary.FirstDisplayedScrollingColumnIndex
    End Sub
    ''' <summary>
    ''' Reads batchprintname from the first parameter row, giving "BATCH" when that field is null.
    ''' </summary>
    Function batchName()
        On Error Resume Next
        Dim dba As New OleDbDataAdapter("select batchprintname from parameter", ADOStrcnn)
        Dim dtb As New DataTable

        dba.Fill(dtb)
        If dtb.Rows.Count > 0 Then
            If IsDBNull(dtb.Rows(0)("batchprintname")) Then
                batchName = "BATCH"
            Else
                batchName = dtb.Rows(0)("batchprintname")
            End If
        End If
    End Function

    ''' <summary>
    ''' Selection is cleared on Leave so no highlighted cell stays in a grid without focus.
    ''' </summary>
    Private Sub dgUnitName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgUnitName.Leave
        dgUnitName.ClearSelection()
    End Sub

    Private Sub dgPrimary_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgPrimary.Leave
        dgPrimary.ClearSelection()
    End Sub

    Private Sub dgUnitName_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgUnitName.CellClick


    End Sub

    ''' <summary>
    ''' The Custom option turns its text black and shows the BUNDLE and METER worked note; when
    ''' unchecked its text goes back to ControlDarkDark.
    ''' </summary>
    Private Sub rbCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCustom.CheckedChanged
        If (rbCustom.Checked) Then
            rbCustom.ForeColor = Color.Black
            lblNote.Text = "User Defined Factor Value :- In this option you can create custom formula for quantity classification , Quantity classification will be happen during Transaction Entry (SALE/PURCHASE etc)." & vbCrLf & vbCrLf & _
            "Let see example:- Suppose that your business is Fabric (Cloth), And you maintain stock in BUNDLE and METER. 1 BUNDLE=100 METER, Now you have to create BUNDLE and METER Through Create  Sub Unit." & vbCrLf & vbCrLf & _
            "Now, Put factor value 1 in BUNDLE and 100 in METER, Put Factor  * in BUNDLE and /  in METER." & vbCrLf & vbCrLf & _
            "While Sale / Purchase entry, you will enter 2 In BUNDLE Then it will automatically Set 200 In METER And both value save In transaction And also display In REPORT."
        Else
            rbCustom.ForeColor = Color.FromName("ControlDarkDark")
        End If
    End Sub
End Class
