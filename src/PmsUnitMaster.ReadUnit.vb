' Reloads the unit master form for the unit number typed in txtSno, in one of two layouts. Each
' method clears the text boxes and both grids, reads the header row from [unit] through G_Con, and
' sets the Accept/Modify caption and the Delete button by whether that row exists. It then reads
' the unit's unitdetail rows, joined to unitname and ordered by unitPos, through an OleDb adapter.
' From these rows it builds one factor column in dgUnitName and one image column in dgPrimary per
' detail row, in that order. Option Compare Text makes the string comparisons case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Partial Public Class PmsUnitMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SK_GetPrevunitno resizes this panel together with dgUnitName, keeping it 25 pixels taller in
    ''' both branches: 117 against 92, or 87 against 62.
    ''' </summary>
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel

    ''' <summary>
    ''' Builds the four-row layout: a frozen checkbox column, a frozen label column, then one column
    ''' per detail row. Each detail row's factor goes into the grid row that matches its kind.
    ''' </summary>
    Public Sub SK_GetPrevunitno_G05082020()
        ' Any failing statement from here on but the unit's read is skipped without a message, so
        ' a half-filled form is possible and no error reaches the caller.
        On Error Resume Next
        Dim SkSql As String = ""
        Dim SKG_RecCount As Integer = 0
        ' Clearing first means a unit number with no header row leaves an empty form ready for a
        ' new entry, not the previous unit's values.
        txtSname.Text = ""
        txtSubheading1.Text = ""
        txtSubheading2.Text = ""
        txtSubheading3.Text = ""
        txtSubheading4.Text = ""
        txtSubheading5.Text = ""
        dgUnitName.Rows.Clear()
        dgUnitName.Columns.Clear()
        dgPrimary.Rows.Clear()
        dgPrimary.Columns.Clear()
        CheckBox2.Checked = False

        Dim sk As New DataTable
        Dim rs As New ADODB.Recordset
        ' Val keeps only the leading number of the text, so "12abc" queries unit 12, and empty or
        ' non-numeric text queries unit 0.
        SkSql = "Select * from [unit] where unitno = " & Val(txtSno.Text) & ""
        ' Cleared so the check below sees only an error raised by Open, not one left over from the
        ' statements above under Resume Next.
        Err.Clear()
        rs.Open(SkSql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        ' A failed read is shown, and the form is not set up for a new unit.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A static cursor gives a real RecordCount. That count decides between edit mode (Modify,
        ' Delete enabled) and new-entry mode.
        SKG_RecCount = rs.RecordCount
        If SKG_RecCount > 0 Then
            BtnDelete.Enabled = True
            btnAccept.Text = "&Modify"
            ' A null or empty header column leaves its box empty. The same pattern repeats for
            ' each of the five subheadings.
            If IsDBNull(rs.Fields("unitname").value) = True Then
                txtSname.Text = ""
            Else
                txtSname.Text = rs.Fields("unitname").Value
            End If

            If IsDBNull(rs.Fields("Subhead1").value) = False Then
                If rs.Fields("subhead1").value.ToString <> "" Then
                    txtSubheading1.Text = rs.Fields("subhead1").value
                Else
                    txtSubheading1.Text = ""
                End If
            Else
                txtSubheading1.Text = ""
            End If

            If IsDBNull(rs.Fields("Subhead2").value) = False Then
                If rs.Fields("subhead2").value.ToString <> "" Then
                    txtSubheading2.Text = rs.Fields("subhead2").value
                Else
                    txtSubheading2.Text = ""
                End If
            Else
                txtSubheading2.Text = ""
            End If

            If IsDBNull(rs.Fields("Subhead3").value) = False Then
                If rs.Fields("subhead3").value.ToString <> "" Then
                    txtSubheading3.Text = rs.Fields("subhead3").value
                Else
                    txtSubheading3.Text = ""
                End If
            Else
                txtSubheading3.Text = ""
            End If

            If IsDBNull(rs.Fields("Subhead4").value) = False Then
                If rs.Fields("subhead4").value.ToString <> "" Then
                    txtSubheading4.Text = rs.Fields("subhead4").value
                Else
                    txtSubheading4.Text = ""
                End If
            Else
                txtSubheading4.Text = ""
            End If

            If IsDBNull(rs.Fields("subhead5").value) = False Then
                If rs.Fields("subhead5").value.ToString <> "" Then
                    txtSubheading5.Text = rs.Fields("subhead5").value
                Else
                    txtSubheading5.Text = ""
                End If
            Else
                txtSubheading5.Text = ""

            End If

            ' The left join keeps detail rows with no match in unitname. For those rows the name
            ' is null, and its ToString gives a blank header. unitPos order fixes the
            ' left-to-right column order in both grids.
            SkSql = "select A.*,B.unitname   from unitdetail as A left join unitname as B on A.unitNameNo = B.Sno  where A.unitno=" & Val(txtSno.Text) & " order by unitPos"

            ' This read uses a new OleDb adapter on the ADOStrcnn connection string, separate from
            ' the ADO connection used for the header. Fill opens and closes that connection
            ' itself.
            Dim adp As New OleDbDataAdapter(SkSql, ADOStrcnn)
            adp.Fill(sk)

            If sk.Rows.Count > 0 Then

                ' The checkbox column at index 0 decides, row by row, whether that row's cells
                ' stay editable; see the lock loop below.
                Dim chk As New DataGridViewCheckBoxColumn()
                chk.Name = "chk"
                chk.HeaderText = ""
                chk.Width = 30
                chk.Resizable = DataGridViewTriState.[False]
                chk.Frozen = True
                chk.SortMode = DataGridViewColumnSortMode.NotSortable
                dgUnitName.Columns.Add(chk)

                Dim tag As New DataGridViewTextBoxColumn()
                CheckBox2.Checked = True
                tag = New DataGridViewTextBoxColumn()
                tag.Name = "TP"
                tag.HeaderText = ""
                tag.Width = 150
                tag.ReadOnly = True
                tag.Resizable = DataGridViewTriState.False
                tag.Frozen = True
                tag.SortMode = DataGridViewColumnSortMode.NotSortable
                dgUnitName.Columns.Add(tag)

                For m As Integer = 0 To sk.Rows.Count - 1

                    tag = New DataGridViewTextBoxColumn()
                    tag.Name = "_" & sk.Rows(m).Item("unitNameNo").ToString()
                    tag.HeaderText = sk.Rows(m).Item("unitname").ToString()
                    ' Width grows 8 pixels per character past eight. A 12-character name gives 80
                    ' + (12 - 8) * 8 = 112 pixels, and names up to 8 characters get 80.
                    If Len(sk.Rows(m).Item("unitname").ToString()) < 9 Then
                        tag.Width = 80
                    Else
                        tag.Width = 80 + (Len(sk.Rows(m).Item("unitname").ToString()) - 8) * 8
                    End If

                    tag.SortMode = DataGridViewColumnSortMode.NotSortable
                    dgUnitName.Columns.Add(tag)
                Next

                ' Rows 0 to 3 are unit value, unit factor, batch factor and pack factor. Column n
                ' + 2 holds detail row n because chk and TP come first.
                dgUnitName.Rows.Add(4)
                dgUnitName.Item("TP", 2).ToolTipText = "Use " & batchName() & " As Factor:Here " & batchName() & " Value Will Use As Quantity Calculation Factor Value"
                dgUnitName.Rows.Item(3).Cells("TP").Value = "Use Pack2 As Factor:"
                dgUnitName.Item("TP", 3).ToolTipText = "Use Pack2 As Factor:Here Product's Pack2 Value Will Use As Quantity Calculation Factor Value"
                dgUnitName.Rows.Item(0).Cells("TP").Value = "Unit Value:"
                dgUnitName.Rows.Item(1).Cells("TP").Value = "Unit Factor:"
                dgUnitName.Rows.Item(2).Cells("TP").Value = batchName() & " Factor:"
                ' This overwrites the caption set on row 3 above. The cell shows "Pack Factor:"
                ' while its tooltip still describes Pack2.
                dgUnitName.Rows.Item(3).Cells("TP").Value = "Pack Factor:"
                ' Rows 1 to 3 start unchecked. Row 0 gets no value and is left out of the lock
                ' loop by its starting index.
                dgUnitName.Rows.Item(1).Cells("chk").Value = False
                dgUnitName.Rows.Item(2).Cells("chk").Value = False
                dgUnitName.Rows.Item(3).Cells("chk").Value = False

                For n As Integer = 0 To sk.Rows.Count - 1

                    dgUnitName.Rows.Item(0).Cells(n + 2).Value = sk.Rows(n).Item("factorValue")

                    ' Only the first non-empty kind is placed: factor before batchFactor, and
                    ' batchFactor before packFactor. A detail row with factor 5 and packFactor 2
                    ' shows 5 in row 1 and nothing in row 3.
                    If (sk.Rows(n).Item("factor").ToString() <> "") Then
                        dgUnitName.Rows.Item(1).Cells(n + 2).Value = sk.Rows(n).Item("factor")
                    Else

                        If (sk.Rows(n).Item("batchFactor").ToString() <> "") Then
                            dgUnitName.Rows.Item(2).Cells(n + 2).Value = sk.Rows(n).Item("batchFactor")
                        Else
                            If (sk.Rows(n).Item("packFactor").ToString() <> "") Then

                                dgUnitName.Rows.Item(3).Cells(n + 2).Value = sk.Rows(n).Item("packFactor")
                            End If

                        End If
                    End If
                Next
            End If

            ' Row 0's checkbox cannot be toggled. The row itself stays editable because the lock
            ' loop below starts at row 1.
            dgUnitName.Rows.Item(0).Cells("chk").ReadOnly = True
            dgUnitName.Rows.Item(0).Cells("chk").Style.BackColor = Color.Black
            dgUnitName.Rows.Item(0).DefaultCellStyle.BackColor = Color.FromArgb(255, 127, 212)
            dgUnitName.Rows.Item(1).DefaultCellStyle.BackColor = Color.FromArgb(255, 127, 212)
            dgUnitName.Rows.Item(2).DefaultCellStyle.BackColor = Color.FromArgb(255, 192, 255)
            dgUnitName.Rows.Item(3).DefaultCellStyle.BackColor = Color.FromArgb(255, 212, 255)

            ' Any row whose checkbox is not True gets every cell after chk made read-only and
            ' grey. Rows 1 to 3 were just set False, so all three are locked after a load.
            For m As Integer = 1 To dgUnitName.Rows.Count - 1

                If dgUnitName.Item(0, m).Value = True Then
                    Continue For

                Else
                    For i As Integer = 1 To dgUnitName.Columns.Count - 1
                        dgUnitName.Item(i, m).ReadOnly = True
                        dgUnitName.Item(i, m).Style.ForeColor = Color.Gray
                    Next
                End If
            Next

            ' The primary row has a frozen label column, then one image column per detail row in
            ' the same order as the factor columns.
            Dim tag1 As New DataGridViewTextBoxColumn()
            Dim img As New DataGridViewImageColumn()
            Dim isAnyPrimary As Boolean = False

            dgPrimary.Rows.Clear()
            dgPrimary.Columns.Clear()
            tag1 = New DataGridViewTextBoxColumn()
            tag1.Name = "TP"
            tag1.HeaderText = ""
            tag1.Width = 180
            tag1.ReadOnly = True
            tag1.Resizable = DataGridViewTriState.False
            tag1.Frozen = True
            tag1.SortMode = DataGridViewColumnSortMode.NotSortable
            dgPrimary.Columns.Add(tag1)

            For m As Integer = 0 To sk.Rows.Count - 1
                img = New DataGridViewImageColumn()
                ' Here columns are named by the detail row's sno, while the factor grid names its
                ' columns by unitNameNo.
                img.Name = "_" & sk.Rows(m).Item("sno").ToString()
                img.HeaderText = sk.Rows(m).Item("unitname").ToString()
                If Len(sk.Rows(m).Item("unitname").ToString()) < 9 Then
                    img.Width = 80
                Else
                    img.Width = 80 + (Len(sk.Rows(m).Item("unitname").ToString()) - 8) * 8
                End If

                img.SortMode = DataGridViewColumnSortMode.NotSortable
                img.Image = Image3.Image
                dgPrimary.Columns.Add(img)

            Next

            dgPrimary.Rows.Add(1)
            dgPrimary.Rows.Item(0).Cells("TP").Value = "Primary:"

            For m As Integer = 0 To sk.Rows.Count - 1

                ' Tag holds 1 when primaryUnit is 1 and 0 otherwise, beside the Image4 or Image3
                ' picture shown in the cell.
                If sk.Rows(m).Item("primaryUnit") = 1 Then
                    dgPrimary.Rows.Item(0).Cells(m + 1).Tag = 1
                    dgPrimary.Rows.Item(0).Cells(m + 1).Value = Image4.Image
                    isAnyPrimary = True
                Else
                    dgPrimary.Rows.Item(0).Cells(m + 1).Tag = 0
                    dgPrimary.Rows.Item(0).Cells(m + 1).Value = Image3.Image
                End If
            Next


            dgPrimary.Rows.Item(0).DefaultCellStyle.BackColor = Color.FromArgb(255, 200, 255)
            ' The primary row is shown only when at least one detail row is flagged as primary.
            If isAnyPrimary = True Then

                dgPrimary.Visible = True
            Else

                dgPrimary.Visible = False
            End If

            dgUnitName.ClearSelection()
            dgPrimary.ClearSelection()

        Else
            ' With no header row, the form stays cleared and in new-entry mode.
            BtnDelete.Enabled = False
            btnAccept.Text = "&Accept"

        End If
        ' The early exit after a failed Open never reaches this close; every other path does.
        If Not rs Is Nothing Then rs.Close()
        SkSql = Nothing
        SKG_RecCount = Nothing
        rs = Nothing
    End Sub
    ''' <summary>
    ''' Builds the two-row layout: a label column plus one centred column per detail row, a custom
    ''' value row and a single factor row. The factor row holds whichever factor kind each detail
    ''' row has. The method also gathers the unit-name column lists for CheckMultiUnitAlreadyUsing.
    ''' </summary>
    Public Sub SK_GetPrevunitno()
        On Error Resume Next
        Dim SkSql As String = ""
        Dim SKG_RecCount As Integer = 0
        txtSname.Text = ""
        txtSubheading1.Text = ""
        txtSubheading2.Text = ""
        txtSubheading3.Text = ""
        txtSubheading4.Text = ""
        txtSubheading5.Text = ""
        dgUnitName.Rows.Clear()
        dgUnitName.Columns.Clear()
        dgPrimary.Rows.Clear()
        dgPrimary.Columns.Clear()
        CheckBox2.Checked = False

        Dim sk As New DataTable
        Dim rs As New ADODB.Recordset
        SkSql = "Select * from [unit] where unitno = " & Val(txtSno.Text) & ""
        Err.Clear()
        rs.Open(SkSql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        ' A failed read is shown, and the form is not set up for a new unit.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        SKG_RecCount = rs.RecordCount
        If SKG_RecCount > 0 Then
            BtnDelete.Enabled = True
            btnAccept.Text = "&Modify"
            If IsDBNull(rs.Fields("unitname").value) = True Then
                txtSname.Text = ""
            Else
                txtSname.Text = rs.Fields("unitname").Value
            End If

            If IsDBNull(rs.Fields("Subhead1").value) = False Then
                If rs.Fields("subhead1").value.ToString <> "" Then
                    txtSubheading1.Text = rs.Fields("subhead1").value
                Else
                    txtSubheading1.Text = ""
                End If
            Else
                txtSubheading1.Text = ""
            End If

            If IsDBNull(rs.Fields("Subhead2").value) = False Then
                If rs.Fields("subhead2").value.ToString <> "" Then
                    txtSubheading2.Text = rs.Fields("subhead2").value
                Else
                    txtSubheading2.Text = ""
                End If
            Else
                txtSubheading2.Text = ""
            End If

            If IsDBNull(rs.Fields("Subhead3").value) = False Then
                If rs.Fields("subhead3").value.ToString <> "" Then
                    txtSubheading3.Text = rs.Fields("subhead3").value
                Else
                    txtSubheading3.Text = ""
                End If
            Else
                txtSubheading3.Text = ""
            End If

            If IsDBNull(rs.Fields("Subhead4").value) = False Then
                If rs.Fields("subhead4").value.ToString <> "" Then
                    txtSubheading4.Text = rs.Fields("subhead4").value
                Else
                    txtSubheading4.Text = ""
                End If
            Else
                txtSubheading4.Text = ""
            End If

            If IsDBNull(rs.Fields("subhead5").value) = False Then
                If rs.Fields("subhead5").value.ToString <> "" Then
                    txtSubheading5.Text = rs.Fields("subhead5").value
                Else
                    txtSubheading5.Text = ""
                End If
            Else
                txtSubheading5.Text = ""

            End If


            ' Both lists are built in the loop below. uNames lists each unitNameNo as a bracketed
            ' A column, and uNamesCriteria joins a "> 0" test on each with "or". For unitNameNo 3
            ' and 7 they become A.[3],A.[7] and A.[3] > 0 or A.[7] > 0.
            Dim uNames As String = String.Empty
            Dim uNamesCriteria As String = String.Empty

            SkSql = "select A.*,B.unitname   from unitdetail as A left join unitname as B on A.unitNameNo = B.Sno  where A.unitno=" & Val(txtSno.Text) & " order by unitPos"

            Dim adp As New OleDbDataAdapter(SkSql, ADOStrcnn)
            adp.Fill(sk)

            If sk.Rows.Count > 0 Then
                CheckBox2.Checked = True
                Dim tag As New DataGridViewTextBoxColumn()

                tag = New DataGridViewTextBoxColumn()
                tag.Name = "TP"
                tag.HeaderText = ""
                tag.Width = 180
                tag.ReadOnly = True
                tag.Resizable = DataGridViewTriState.False
                tag.Frozen = True
                tag.SortMode = DataGridViewColumnSortMode.NotSortable
                dgUnitName.Columns.Add(tag)

                For m As Integer = 0 To sk.Rows.Count - 1

                    tag = New DataGridViewTextBoxColumn()
                    tag.Name = "_" & sk.Rows(m).Item("unitNameNo").ToString()
                    tag.HeaderText = sk.Rows(m).Item("unitname").ToString()
                    If Len(sk.Rows(m).Item("unitname").ToString()) < 9 Then
                        tag.Width = 80
                    Else
                        tag.Width = 80 + (Len(sk.Rows(m).Item("unitname").ToString()) - 8) * 8
                    End If
                    tag.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    tag.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                    tag.SortMode = DataGridViewColumnSortMode.NotSortable

                    ' The column context menu is attached only when the unit has two or more
                    ' detail rows.
                    If sk.Rows.Count > 1 Then
                        tag.ContextMenuStrip = ContextMenuStrip1
                    End If

                    dgUnitName.Columns.Add(tag)

                    If uNames.Trim = "" Then
                        uNames = "A.[" & sk.Rows(m).Item("unitNameNo").ToString() & "]"

                        uNamesCriteria = "A.[" & sk.Rows(m).Item("unitNameNo").ToString() & "]" & " > 0"
                    Else
                        uNames = uNames & ",A.[" & sk.Rows(m).Item("unitNameNo").ToString() & "]"

                        uNamesCriteria = uNamesCriteria & " or A.[" & sk.Rows(m).Item("unitNameNo").ToString() & "]" & " > 0"

                    End If
                Next

                ' Row 0 holds custom factor values and row 1 the factor. Column n + 1 holds detail
                ' row n because only TP comes before it.
                dgUnitName.Rows.Add(2)
                ' rbCustom is the default. Each detail row that has a factor checks the button for
                ' its kind, so if the buttons share a container, the last such row decides which
                ' one stays checked.
                rbCustom.Checked = True

                For n As Integer = 0 To sk.Rows.Count - 1

                    dgUnitName.Rows.Item(0).Cells(n + 1).Value = sk.Rows(n).Item("factorValue")

                    ' Unlike the four-row layout, all three kinds go into row 1. factor still wins
                    ' over batchFactor and packFactor when several are filled.
                    If (sk.Rows(n).Item("factor").ToString() <> "") Then
                        dgUnitName.Rows.Item(1).Cells(n + 1).Value = sk.Rows(n).Item("factor")
                        rbCustom.Checked = True
                    Else

                        If (sk.Rows(n).Item("batchFactor").ToString() <> "") Then
                            dgUnitName.Rows.Item(1).Cells(n + 1).Value = sk.Rows(n).Item("batchFactor")
                            rbBatch.Checked = True
                        Else
                            If (sk.Rows(n).Item("packFactor").ToString() <> "") Then

                                dgUnitName.Rows.Item(1).Cells(n + 1).Value = sk.Rows(n).Item("packFactor")
                                rbPack.Checked = True
                            End If

                        End If
                    End If
                Next


                dgUnitName.Rows.Item(0).Cells("TP").Value = "Custom Factor Value"
                dgUnitName.Rows.Item(1).Cells("TP").Value = "Factor ( + ) Or ( *, / )"

                ' With a batch or pack factor the custom value row is hidden, so only the factor
                ' row shows.
                If rbBatch.Checked Or rbPack.Checked Then
                    dgUnitName.Rows.Item(0).Visible = False
                End If

                ' The row at index 2 is hidden so that only the two factor rows remain visible.
                dgUnitName.Rows.Item(2).Visible = False
                dgUnitName.Rows.Item(0).Height = 30
                dgUnitName.Rows.Item(1).Height = 30
                dgUnitName.Rows.Item(0).Cells(0).Style.Font = New Font("Microsoft Sans Serif", 11, FontStyle.Bold)
                dgUnitName.Rows.Item(1).Cells(0).Style.Font = New Font("Microsoft Sans Serif", 11, FontStyle.Bold)
                ' Called only when detail rows exist, after both column lists are complete.
                CheckMultiUnitAlreadyUsing(uNames, uNamesCriteria)
            End If

            Dim tag1 As New DataGridViewTextBoxColumn()
            Dim img As New DataGridViewImageColumn()
            Dim isAnyPrimary As Boolean = False

            dgPrimary.Rows.Clear()
            dgPrimary.Columns.Clear()
            tag1 = New DataGridViewTextBoxColumn()
            tag1.Name = "TP"
            tag1.HeaderText = ""
            tag1.Width = 180
            tag1.ReadOnly = True
            tag1.Resizable = DataGridViewTriState.False
            tag1.Frozen = True
            tag1.SortMode = DataGridViewColumnSortMode.NotSortable
            dgPrimary.Columns.Add(tag1)

            For m As Integer = 0 To sk.Rows.Count - 1
                img = New DataGridViewImageColumn()
                ' Unlike the four-row layout, image columns here are named by unitNameNo, the same
                ' names the factor grid uses.
                img.Name = "_" & sk.Rows(m).Item("unitNameNo").ToString()
                img.HeaderText = sk.Rows(m).Item("unitname").ToString()
                If Len(sk.Rows(m).Item("unitname").ToString()) < 9 Then
                    img.Width = 80
                Else
                    img.Width = 80 + (Len(sk.Rows(m).Item("unitname").ToString()) - 8) * 8
                End If
                img.SortMode = DataGridViewColumnSortMode.NotSortable
                img.Image = Image3.Image
                dgPrimary.Columns.Add(img)

            Next

            dgPrimary.Rows.Add(1)
            dgPrimary.Rows.Item(0).Cells("TP").Value = "Primary:"

            For m As Integer = 0 To sk.Rows.Count - 1

                If sk.Rows(m).Item("primaryUnit") = 1 Then
                    dgPrimary.Rows.Item(0).Cells(m + 1).Tag = 1
                    dgPrimary.Rows.Item(0).Cells(m + 1).Value = Image4.Image
                    isAnyPrimary = True
                Else
                    dgPrimary.Rows.Item(0).Cells(m + 1).Tag = 0
                    dgPrimary.Rows.Item(0).Cells(m + 1).Value = Image3.Image
                End If
            Next

            ' Grid height follows the visible 30-pixel rows: 92 pixels with the custom value row,
            ' 62 without it. The panel stays 25 pixels taller in either case.
            If rbCustom.Checked = True Then
                dgUnitName.Height = 92
                pnlGrid.Height = 117
            Else
                dgUnitName.Height = 62
                pnlGrid.Height = 87
            End If
            If isAnyPrimary = True Then

                dgPrimary.Visible = True
            Else

                dgPrimary.Visible = False
            End If

            dgUnitName.ClearSelection()
            dgPrimary.ClearSelection()

        Else
            BtnDelete.Enabled = False
            btnAccept.Text = "&Accept"

        End If
        If Not rs Is Nothing Then rs.Close()
        SkSql = Nothing
        SKG_RecCount = Nothing
        rs = Nothing
    End Sub

End Class
