' Lists unit records in a grid whose three later column headings come from the Parameter table,
' and loads a chosen row into the edit boxes on double-click or Enter. Helper functions read one
' Parameter column and check whether any product refers to a unit. The three subheading text boxes
' share one saved back colour: they are highlighted while focused, upper-case typed letters and
' send Page Down to the accept or reject button. A click handler builds two grids with one column
' per selected unit name, for sub-unit values and for the primary unit. Option Compare Text makes
' the = and <> string tests here case-insensitive.
Option Compare Text

Partial Public Class PmsUnitMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the three subheading boxes: GotFocus stores the box's colour here and LostFocus
    ''' puts it back, so it holds only one saved colour at a time.
    ''' </summary>
    Private BkColor As Object
    Friend WithEvents btnCrtSubUnit As System.Windows.Forms.Button

#Region "User Defined Function"
    ''' <summary>
    ''' Rebuilds dg from the unit table. Grid columns 0 to 6 take unitno, unitname and Subhead1 to
    ''' subhead5. Under On Error Resume Next a failing statement is skipped rather than raised, so a
    ''' failed query leaves the grid cleared and empty.
    ''' </summary>
    Public Sub Sk_unitGrid()
        On Error Resume Next
        Dim MD As String = ""
        Dim ID As String = ""
        Dim RD As String = ""
        ' Sk_ParameterValue returns "" for a null or empty value, so the Trim tests below fall
        ' back to the default headings.
        MD = Sk_ParameterValue("Prodcasesname")
        ID = Sk_ParameterValue("ProdUnitsizename")
        RD = Sk_ParameterValue("ProdDpackname")
        ' The DataSource is dropped first because Rows.Clear cannot be used on a data-bound grid.
        dg.DataSource = Nothing
        dg.Rows.Clear()

        If MD.Trim <> "" Then
            dg.Columns(4).HeaderText = MD.Trim
        Else
            dg.Columns(4).HeaderText = "SUB HEADING 3"
        End If
        If ID.Trim <> "" Then
            dg.Columns(5).HeaderText = ID.Trim
        Else
            dg.Columns(5).HeaderText = "SUB HEADING 4"
        End If

        If RD.Trim <> "" Then
            dg.Columns(6).HeaderText = RD.Trim
        Else
            dg.Columns(6).HeaderText = "SUB HEADING 5"
        End If

        Dim Count As Integer = 0
        Dim Str As String = ""
        Dim UnitRs As New ADODB.Recordset
        Str = "Select unitno ,unitname,Subhead1,Subhead2,Subhead3,Subhead4,subhead5 from [unit] where ltrim(rtrim(unitname)) is not null order By unitname"
        ' Cursor type 3 is a static cursor, which gives a real RecordCount. A forward-only cursor
        ' would report -1, and the Count > 0 test would then skip the loop.
        UnitRs.Open(Str, G_Con, 3, 2)

        Count = UnitRs.RecordCount
        If Count > 0 Then
            While (Not UnitRs.EOF)
                dg.Rows.Add()
                ' Each record fills the row it has just added, taken as the last row of the grid.
                Dim currentrow As Integer = dg.RowCount - 1
                dg.Item(0, currentrow).Value = UnitRs.Fields("unitno").Value
                ' Null fields become "" so that each cell holds text and rKEditUnitNameRecordGrid
                ' copies strings, not DBNull, into the edit boxes.
                If IsDBNull(UnitRs.Fields("unitname").Value) Then
                    dg.Item(1, currentrow).Value = ""
                Else
                    dg.Item(1, currentrow).Value = UnitRs.Fields("unitname").Value
                End If
                If IsDBNull(UnitRs.Fields("Subhead1").Value) Then
                    dg.Item(2, currentrow).Value = ""
                Else
                    dg.Item(2, currentrow).Value = UnitRs.Fields("Subhead1").Value
                End If
                If IsDBNull(UnitRs.Fields("Subhead2").Value) Then
                    dg.Item(3, currentrow).Value = ""
                Else
                    dg.Item(3, currentrow).Value = UnitRs.Fields("Subhead2").Value
                End If
                If IsDBNull(UnitRs.Fields("Subhead3").Value) Then
                    dg.Item(4, currentrow).Value = ""
                Else
                    dg.Item(4, currentrow).Value = UnitRs.Fields("Subhead3").Value
                End If
                If IsDBNull(UnitRs.Fields("Subhead4").Value) Then
                    dg.Item(5, currentrow).Value = ""
                Else
                    dg.Item(5, currentrow).Value = UnitRs.Fields("Subhead4").Value
                End If
                If IsDBNull(UnitRs.Fields("subhead5").Value) Then
                    dg.Item(6, currentrow).Value = ""
                Else
                    dg.Item(6, currentrow).Value = UnitRs.Fields("subhead5").Value
                End If
                UnitRs.MoveNext()
                If UnitRs.EOF Then Exit While
            End While
        Else
        End If
        If Not UnitRs Is Nothing Then UnitRs.Close()
        MD = Nothing
        ID = Nothing
        RD = Nothing
        Count = 0
        Str = Nothing
        UnitRs = Nothing
    End Sub

#End Region


#Region "User Defined Function"

    ''' <summary>
    ''' Builds "Select &lt;P_Type&gt; From Parameter" by plain concatenation, so P_Type must be a
    ''' column name, and returns the first field of the first row. A null or empty value becomes "".
    ''' For example, "Prodcasesname" gives the text shown as the heading of dg column 4.
    ''' </summary>
    Function Sk_ParameterValue(ByVal P_Type As Object) As Object
        On Error Resume Next
        Dim ParaRs As New ADODB.Recordset
        Dim StrPara As String = "Select " & P_Type & " From Parameter"
        ParaRs.Open(StrPara, G_Con, 3, -1)
        If IsDBNull(ParaRs.Fields(0).Value) = False Then
            If ParaRs.Fields(0).Value.ToString <> "" Then
                Sk_ParameterValue = ParaRs.Fields(0).Value
            Else
                Sk_ParameterValue = ""
            End If
        Else
            Sk_ParameterValue = ""
        End If
        If Not ParaRs Is Nothing Then ParaRs.Close()
        ParaRs = Nothing
        StrPara = Nothing
    End Function

    ''' <summary>
    ''' Returns False when at least one Product row's Val(Unit) matches the unit number and True
    ''' when none does. Quotes in P_Unitno are doubled before quoting, so 5 becomes '5' in the
    ''' query.
    ''' </summary>
    Function Sk_ProdUnitDelPermission(ByVal P_Unitno As Object) As Boolean
        On Error Resume Next
        Dim UnitDelRs As New ADODB.Recordset
        Dim Count As Integer
        Dim Str As String = "Select * From Product Where Val(Unit) = '" & Replace(P_Unitno & "", "'", "''") & "'"
        UnitDelRs.Open(Str, G_Con, 3, -1)
        ' The static cursor (3) is what makes RecordCount usable for this test.
        Count = UnitDelRs.RecordCount
        If Count > 0 Then
            Sk_ProdUnitDelPermission = False
        Else
            Sk_ProdUnitDelPermission = True
        End If
        If Not UnitDelRs Is Nothing Then UnitDelRs.Close()
        UnitDelRs = Nothing
        Count = 0
        Str = Nothing
    End Function

#End Region

#Region "User Generated Events"

    ''' <summary>
    ''' Selecting all the text lets typing replace the value. The colour is saved before the lime
    ''' highlight so that LostFocus can restore it.
    ''' </summary>
    Private Sub txtSubheading3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubheading3.GotFocus
        On Error Resume Next
        txtSubheading3.SelectAll()
        BkColor = txtSubheading3.BackColor
        txtSubheading3.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Keyb gets the key first. Page Down (Keys.Next) then jumps to Reject when the name box is
    ''' blank and to Accept otherwise.
    ''' </summary>
    Private Sub txtSubheading3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubheading3.KeyDown
        On Error Resume Next
        Call Keyb(e)
        If e.KeyCode = Keys.Next Then
            If txtSname.Text.Trim = "" Then BtnReject.Focus() Else BtnAccept.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Codes 97 to 122 are a to z, so a typed "b" (98) is turned into "B" before KeyF sees the key.
    ''' Other characters pass through unchanged.
    ''' </summary>
    Private Sub txtSubheading3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubheading3.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        Call KeyF(e)
    End Sub

    Private Sub txtSubheading3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubheading3.LostFocus
        On Error Resume Next
        txtSubheading3.BackColor = BkColor
    End Sub

    ''' <summary>
    ''' Same highlight behaviour as the subheading 3 box, saving into the shared BkColor.
    ''' </summary>
    Private Sub txtSubheading4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubheading4.GotFocus
        On Error Resume Next
        txtSubheading4.SelectAll()
        BkColor = txtSubheading4.BackColor
        txtSubheading4.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Same Page Down routing as the subheading 3 box.
    ''' </summary>
    Private Sub txtSubheading4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubheading4.KeyDown
        On Error Resume Next
        Call Keyb(e)
        If e.KeyCode = Keys.Next Then
            If txtSname.Text.Trim = "" Then BtnReject.Focus() Else BtnAccept.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same upper-casing of a to z as the subheading 3 box.
    ''' </summary>
    Private Sub txtSubheading4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubheading4.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        Call KeyF(e)
    End Sub

    Private Sub txtSubheading4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubheading4.LostFocus
        On Error Resume Next
        txtSubheading4.BackColor = BkColor
    End Sub

    ''' <summary>
    ''' Same highlight behaviour for the subheading 5 box, again sharing BkColor.
    ''' </summary>
    Private Sub txtSubheading5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubheading5.GotFocus
        On Error Resume Next
        txtSubheading5.SelectAll()
        BkColor = txtSubheading5.BackColor
        txtSubheading5.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Same Page Down routing as the other subheading boxes.
    ''' </summary>
    Private Sub txtSubheading5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubheading5.KeyDown
        On Error Resume Next
        Call Keyb(e)
        If e.KeyCode = Keys.Next Then
            If txtSname.Text.Trim = "" Then BtnReject.Focus() Else BtnAccept.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same upper-casing as the other subheading boxes.
    ''' </summary>
    Private Sub txtSubheading5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSubheading5.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        Call KeyF(e)
    End Sub

    Private Sub txtSubheading5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubheading5.LostFocus
        On Error Resume Next
        txtSubheading5.BackColor = BkColor
    End Sub

    ''' <summary>
    ''' Copies the current dg row into the edit boxes using the column order that Sk_unitGrid fills,
    ''' then puts the cursor in the name box.
    ''' </summary>
    Public Sub rKEditUnitNameRecordGrid()
        On Error Resume Next
        Dim SelectCrop As Integer = 0
        SelectCrop = dg.CurrentRow.Index
        ' Val gives 0 for a blank or non-numeric unit number, so such a row loads nothing. A row
        ' with unitno 12 gives Val 12 and is loaded.
        If Val(dg(0, SelectCrop).Value) = 0 Then Exit Sub

        txtSno.Text = Val(dg(0, SelectCrop).Value)
        txtSname.Text = dg(1, SelectCrop).Value
        txtSubheading1.Text = dg(2, SelectCrop).Value
        txtSubheading2.Text = dg(3, SelectCrop).Value
        txtSubheading3.Text = dg(4, SelectCrop).Value
        txtSubheading4.Text = dg(5, SelectCrop).Value
        txtSubheading5.Text = dg(6, SelectCrop).Value
        txtSname.Focus()
        SelectCrop = 0
    End Sub

    Private Sub dg_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg.CellMouseDoubleClick
        On Error Resume Next
        Call rKEditUnitNameRecordGrid()
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then
            ' Marking the key as handled stops the grid from also acting on Enter, for example by
            ' moving down a row, so the row loaded is the one the key was pressed on.
            e.SuppressKeyPress = True
            Call rKEditUnitNameRecordGrid()
        End If
        If e.KeyCode = Keys.Escape Then
            txtSno.Focus()
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' Turning off auto-validation lets the form close even when the focused control would fail
        ' validation.
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrtSubUnit.Click
        On Error Resume Next
        ' ShowDialog is modal, so this handler waits until the unit variety window is closed.
        Dim objUnitVariety As New pmsUnitVariety
        objUnitVariety.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads every unit name into one comma-separated list. When there are none, it opens the
    ''' create dialog once and reads again. A second empty read ends the handler. Otherwise the
    ''' chosen names become columns of dgUnitName and dgPrimary.
    ''' </summary>
    Private Sub Button3_Click_G04082020(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SqlString As String = String.Empty
        Dim dtb As New DataTable
        Dim Oledbda As OleDb.OleDbDataAdapter
        Dim msg As Object
        Dim unitName As String
        Dim varietyCnt As Integer = 0
        ' Trace: the first empty read shows the message, clicks btnCrtSubUnit (modal), sets
        ' varietyCnt to 1 and loops to query again. A second empty read exits. Any non-empty read
        ' leaves the loop with unitName built.
        Do
            SqlString = "select sno,unitname from unitname order by unitname"
            Oledbda = New OleDb.OleDbDataAdapter(SqlString, JK_RModFunctions.ADOStrcnn)
            Oledbda.Fill(dtb)
            unitName = String.Empty
            If dtb.Rows.Count > 0 Then
                For i = 0 To dtb.Rows.Count - 1
                    If unitName = "" Then
                        unitName = dtb.Rows(i).Item("unitname")
                    Else
                        unitName = unitName & "," & dtb.Rows(i).Item("unitname")
                    End If
                Next
                Exit Do
            Else
                MessageBox.Show("No, Unit Variety Exist, Please Create First. ")
                If varietyCnt = 0 Then
                    btnCrtSubUnit.PerformClick()
                    varietyCnt = 1
                    Continue Do
                Else
                    Exit Sub
                End If
            End If
        Loop
        txtmUnitName.Text = ""

        ' The chosen names are read back from txtmUnitName after this call. An empty box ends the
        ' handler.
        msg = Sk_ModSelection.jk_SelectionwindowTx_multi(txtmUnitName, unitName, "Unit Name", txtmUnitName)
        Dim unitNameQ As String = String.Empty
        Dim unitNames() As String = Nothing
        If txtmUnitName.Text.ToString().Trim <> "" Then
            unitNames = Split(txtmUnitName.Text, ",")
            ' Makes one placeholder per name: three names give Space(2), whose two spaces each
            ' become ",?", so the result is "?,?,?".
            unitNameQ = "?" & Replace(Space(unitNames.Length - 1), " ", ",?")
        Else
            Exit Sub
        End If
        SqlString = "select sno,unitname from unitname where unitname in(" & unitNameQ & ") order by unitname"
        dtb = New DataTable
        Oledbda = New OleDb.OleDbDataAdapter(SqlString, JK_RModFunctions.ADOStrcnn)
        ' OleDb placeholders are positional, so parameters are added in split order. The "?" name
        ' given to each is not used for matching.
        For Each unitNamePart As String In unitNames
            Oledbda.SelectCommand.Parameters.AddWithValue("?", unitNamePart)
        Next
        Oledbda.Fill(dtb)
        ' Rows are cleared before columns, and the whole layout is rebuilt from the names just
        ' selected.
        dgUnitName.Rows.Clear()
        dgUnitName.Columns.Clear()

        dgPrimary.Visible = False

        ' The check box column and the label column "TP" are frozen so they stay visible while the
        ' unit columns scroll.
        Dim ColChk As New DataGridViewCheckBoxColumn
        ColChk.Name = "chk"
        ColChk.HeaderText = ""
        ColChk.Width = 30
        ColChk.Resizable = DataGridViewTriState.False
        ColChk.Frozen = True
        ColChk.SortMode = DataGridViewColumnSortMode.NotSortable
        dgUnitName.Columns.Add(ColChk)

        Dim ColTextBox As New System.Windows.Forms.DataGridViewTextBoxColumn()
        ColTextBox = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ColTextBox.Name = "TP"
        ColTextBox.HeaderText = ""
        ColTextBox.Width = 150
        ColTextBox.ReadOnly = True
        ColTextBox.Resizable = DataGridViewTriState.False
        ColTextBox.Frozen = True
        ColTextBox.SortMode = DataGridViewColumnSortMode.NotSortable
        dgUnitName.Columns.Add(ColTextBox)
        SqlString.ToString()
        If dtb.Rows.Count > 0 Then
            For i = 0 To dtb.Rows.Count - 1
                ColTextBox = New DataGridViewTextBoxColumn
                ' Each unit column is named "_" plus its sno and headed by its name. Width is 80
                ' for names of up to 8 characters, plus 8 per extra character, so a 12-character
                ' name gets 80 + 4 * 8 = 112.
                ColTextBox.Name = "_" & dtb.Rows(i).Item("sno").ToString
                ColTextBox.HeaderText = dtb.Rows(i).Item("unitname").ToString
                If Len(dtb.Rows(i).Item("unitname").ToString) < 9 Then
                    ColTextBox.Width = 80
                Else
                    ColTextBox.Width = 80 + (Len(dtb.Rows(i).Item("unitname").ToString) - 8) * 8
                End If
                ColTextBox.SortMode = DataGridViewColumnSortMode.NotSortable
                dgUnitName.Columns.Add(ColTextBox)
            Next


            ' The four rows are the value, the factor, and the two factor options (batch name and
            ' Pack2). Only the label column is filled here.
            dgUnitName.Rows.Add(4)
            dgUnitName.Rows.Item(0).Cells("TP").Value = "Sub Unit Value:"
            dgUnitName.Rows.Item(1).Cells("TP").Value = "Sub Unit Factor:"

            dgUnitName.Rows.Item(2).Cells("TP").Value = "Use " & batchName() & " As Factor:"
            dgUnitName.Item("TP", 2).ToolTipText = "Use " & batchName() & " As Factor:Here " & batchName() & " Value Will Use As Quantity Calculation Factor Value"

            dgUnitName.Rows.Item(3).Cells("TP").Value = "Use Pack2 As Factor:"
            dgUnitName.Item("TP", 3).ToolTipText = "Use Pack2 As Factor:" & "Here Product's Pack2 Value Will Use As Quantity Calculation Factor Value"

            ' Row 0's check box is locked and blacked out, and row 1 starts checked.
            dgUnitName.Rows.Item(0).Cells("chk").ReadOnly = True
            dgUnitName.Rows.Item(0).Cells("chk").Style.BackColor = Color.Black

            dgUnitName.Rows.Item(0).DefaultCellStyle.BackColor = Color.FromArgb(255, 127, 212)
            dgUnitName.Rows.Item(1).DefaultCellStyle.BackColor = Color.FromArgb(255, 127, 212)
            dgUnitName.Rows.Item(2).DefaultCellStyle.BackColor = Color.FromArgb(255, 192, 255)
            dgUnitName.Rows.Item(3).DefaultCellStyle.BackColor = Color.FromArgb(255, 212, 255)

            dgUnitName.Rows.Item(1).Cells("chk").Value = True
            ' k starts at 1, so in rows 2 and 3 every cell except the check box in column 0 is
            ' locked and greyed.
            For i = 2 To dgUnitName.Rows.Count - 1
                For k = 1 To dgUnitName.Columns.Count - 1
                    dgUnitName.Item(k, i).ReadOnly = True
                    dgUnitName.Item(k, i).Style.ForeColor = Color.Gray
                Next
            Next

            ' dgPrimary gets one check box column per unit, named and sized like the dgUnitName
            ' columns so that the columns of the two grids line up by name.
            Dim colText As New DataGridViewTextBoxColumn
            Dim ColckBox As New DataGridViewCheckBoxColumn

            dgPrimary.Rows.Clear()
            dgPrimary.Columns.Clear()

            colText = New DataGridViewTextBoxColumn()
            colText.Name = "TP"
            colText.HeaderText = ""
            colText.Width = 180
            colText.ReadOnly = True
            colText.Resizable = DataGridViewTriState.False
            colText.Frozen = True
            colText.SortMode = DataGridViewColumnSortMode.NotSortable
            dgPrimary.Columns.Add(colText)

            SqlString.ToString()
            For i = 0 To dtb.Rows.Count - 1
                ColckBox = New DataGridViewCheckBoxColumn
                ColckBox.Name = "_" & dtb.Rows(i).Item("sno").ToString
                ColckBox.HeaderText = dtb.Rows(i).Item("unitname").ToString
                If Len(dtb.Rows(i).Item("unitname").ToString) < 9 Then
                    ColckBox.Width = 80
                Else
                    ColckBox.Width = 80 + (Len(dtb.Rows(i).Item("unitname").ToString) - 8) * 8
                End If
                ColckBox.SortMode = DataGridViewColumnSortMode.NotSortable
                dgPrimary.Columns.Add(ColckBox)
            Next

            ' A single "Primary:" row holds one check box per unit.
            dgPrimary.Rows.Add(1)

            dgPrimary.Rows.Item(0).Cells("TP").Value = "Primary:"

            dgPrimary.Rows.Item(0).DefaultCellStyle.BackColor = Color.FromArgb(255, 200, 255)
            ' Selections are cleared so that neither grid opens with a highlighted cell.
            dgUnitName.Focus()
            dgUnitName.ClearSelection()
            dgPrimary.ClearSelection()
        End If
    End Sub
#End Region

End Class
