' Keeps water-analysis records in the DmWaterAnalysis table, each with ordered protocol lines in
' DmWaterAnalysisdetail, and moves them between the database and a late-bound form's text boxes,
' masked date boxes, combo and grids. A new record number is the highest stored sno plus one. The
' form's K_RejNo holds a pending number, which the read and reject routines delete and which
' K_EditAdd_DmWaterAnalysis zeroes once it is saved. Saving updates or inserts the header by sno,
' then replaces its detail lines with the dg grid's rows in order. The combo offers
' Dailymfgdmwater rows without a test report number, which K_Update_ReportNo fills in. Option
' Compare Text makes every string = and <> in the module ignore case.
Option Compare Text

Imports System.Data.OleDb

Module kmdlwateranalysis
    ''' <summary>
    ''' Blanks the header fields for a new entry. The receipt date box shows today's date and the
    ''' report date box gets the blank date pattern with its slashes, the same literal the read
    ''' routine uses; Combo1 and the dg grid are not touched here.
    ''' </summary>
    Public Sub K_Clear_DmWaterAnalysis(ByVal frm)
        ' Under Resume Next an assignment to a control the form lacks is skipped and the rest
        ' still run.
        On Error Resume Next
        frm.Text1.Text = "" 'sno
        frm.Text2.Text = "" 'batchno
        frm.Text3.Text = "" 'reportno
        frm.Text10.Text = "" 's.salmonella
        frm.Text11.Text = "" 'p.ml
        frm.Text12.Text = "" 's.ml
        frm.Text5.Text = "" 'arabicspc
        frm.Text6.Text = "" 'arabicres

        frm.Text7.Text = "" 'microspc
        frm.Text8.Text = "" 'microres
        frm.Text9.Text = "" 'e_ml
        frm.MaskEdBox1.Text = Today()
        frm.MaskEdBox2.Text = "  /  /    "

    End Sub
    ''' <summary>
    ''' Saves the form as one record keyed by the number in Text1: an existing sno is updated,
    ''' otherwise a row is inserted, and then the detail lines are rewritten for that same number.
    ''' </summary>
    Public Sub K_EditAdd_DmWaterAnalysis(ByVal frm)
        On Error Resume Next
        Dim i As Integer
        Dim PmsCommand As OleDbCommand
        Dim PmsSqlString As String
        Dim rows As Integer
        Dim vmaxsno As Integer
        Dim Lextquery As String
        Dim PmsConn As New OleDbConnection
        PmsConn.ConnectionString = PmsConMfg
        PmsConn.Open()
        Dim PmsRecordSet As New DataTable
        ' Val reads the leading number of the text, so "12abc" gives 12 and empty text gives 0;
        ' the same Val value keys the update, the insert and the detail lines.
        PmsSqlString = "select DmWaterAnalysis.* from DmWaterAnalysis where sno=" & Val(frm.Text1.Text.Trim)
        PmsRecordSet = New DataTable
        Dim PmsAdapter As New OleDbDataAdapter(PmsSqlString, PmsConn)
        PmsAdapter.Fill(PmsRecordSet)
        rows = PmsRecordSet.Rows.Count


        ' One or more stored rows with this sno means update; none means insert.
        If rows > 0 Then
            Lextquery = "Update DmWaterAnalysis " & _
            "set dmmfgsno=?, " & _
            "dateofreceipt=?, " & _
            "batchno=?," & _
            "analyticalreportno=?, " & _
            "dateofreport=?, " & _
            "totalarabicSpc=?," & _
            "totalarabicres=?, " & _
            "microbialspc=?, " & _
            "microbialres=?," & _
            "e_ml=?, " & _
            "salmonella=?, " & _
            "P_ml=?, " & _
            "S_ml=? " & _
            "where sno = ?"

            ' OleDb parameters are matched by position to the ? markers and the names given to
            ' AddWithValue are ignored, so the Add calls must follow the order of the SQL; @sno
            ' comes last here because the where clause is last.
            PmsCommand = New OleDbCommand(Lextquery, PmsConn)
            PmsCommand.Parameters.AddWithValue("@dmmfgsno", frm.Combo1.Text.Trim)
            ' CDate reads the masked text under the current culture and Format writes it as
            ' yyyy-MM-dd, e.g. 05/03/2024 read as dd/MM becomes 2024-03-05. A box left at its
            ' blank pattern makes CDate raise, which sets Err and is reported by the check after
            ' the If.
            PmsCommand.Parameters.AddWithValue("@dateofreceipt", Format(CDate(frm.MaskEdBox1.Text), "yyyy-MM-dd"))
            PmsCommand.Parameters.AddWithValue("@batchno", frm.Text2.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@analyticalreportno", frm.Text3.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@dateofreport", Format(CDate(frm.MaskEdBox2.Text), "yyyy-MM-dd"))
            PmsCommand.Parameters.AddWithValue("@totalarabicSpc", frm.Text5.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@totalarabicres", frm.Text6.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@microbialspc", frm.Text7.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@microbialres", frm.Text8.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@e_ml", frm.Text9.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@salmonella", frm.Text10.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@P_ml", frm.Text11.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@S_ml", frm.Text12.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@sno", Val(frm.Text1.Text.Trim))
            PmsCommand.ExecuteNonQuery()
            PmsCommand.Dispose()
        Else
            ' The insert names sno first, so here @sno is the first parameter added, unlike in the
            ' update.
            Lextquery = "Insert into DmWaterAnalysis(sno,dmmfgsno, dateofreceipt, batchno,analyticalreportno, dateofreport, " & _
            "totalarabicSpc,totalarabicres, microbialspc, microbialres,e_ml, salmonella, P_ml, S_ml) " & _
            "values( ?,?,?,?,?" & _
            ",?,?,?,?,?" & _
            ",?,?,?,?)"
            PmsCommand = New OleDbCommand(Lextquery, PmsConn)
            PmsCommand.Parameters.AddWithValue("@sno", Val(frm.Text1.Text.Trim))
            PmsCommand.Parameters.AddWithValue("@dmmfgsno", frm.Combo1.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@dateofreceipt", Format(CDate(frm.MaskEdBox1.Text), "yyyy-MM-dd"))
            PmsCommand.Parameters.AddWithValue("@batchno", frm.Text2.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@analyticalreportno", frm.Text3.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@dateofreport", Format(CDate(frm.MaskEdBox2.Text), "yyyy-MM-dd"))
            PmsCommand.Parameters.AddWithValue("@totalarabicSpc", frm.Text5.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@totalarabicres", frm.Text6.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@microbialspc", frm.Text7.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@microbialres", frm.Text8.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@e_ml", frm.Text9.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@salmonella", frm.Text10.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@P_ml", frm.Text11.Text.Trim)
            PmsCommand.Parameters.AddWithValue("@S_ml", frm.Text12.Text.Trim)
            PmsCommand.ExecuteNonQuery()
            PmsCommand.Dispose()
        End If
        ' A record that is not written keeps its lines; the user is told.
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : PmsConn.Close() : Exit Sub

        ' Either way the record's lines are replaced by the grid's.
        vmaxsno = Val(frm.Text1.Text.Trim)
        ' vmaxsno is the Val of Text1, the same key the header was written under.
        Lextquery = "delete from DmWaterAnalysisdetail where sno=" & vmaxsno
        PmsCommand = New OleDbCommand(Lextquery, PmsConn)
        PmsCommand.ExecuteNonQuery()
        PmsCommand.Dispose()

        ' Each grid row becomes one line, and porder stores its 1-based position so the read
        ' routine can restore the order: grid row 0 is saved as porder 1, row 1 as porder 2.
        For i = 0 To frm.dg.Rows.Count - 1
            PmsCommand = New OleDbCommand("insert into DmWaterAnalysisdetail(sno, protocol, protocolvalue, porder) values(?,?,?,?)", PmsConn)
            PmsCommand.Parameters.AddWithValue("@sno", vmaxsno)
            ' Column 1 holds the protocol key and column 2 its value, the layout the read routine
            ' fills; & "" turns an empty cell into an empty string.
            PmsCommand.Parameters.AddWithValue("@protocol", frm.dg(1, i).Value)
            PmsCommand.Parameters.AddWithValue("@protocolvalue", frm.dg(2, i).Value & "")
            PmsCommand.Parameters.AddWithValue("@porder", i + 1)
            PmsCommand.ExecuteNonQuery()
            PmsCommand.Dispose()
        Next
        ' The number is saved, so it is no longer a pending one for a read or a reject to delete.
        frm.K_RejNo = 0
        ' Under the error handler this Close is reached even when a line's insert above failed.
        PmsConn.Close()
    End Sub
    ''' <summary>
    ''' Puts the next record number in Text1: the highest sno plus one, or 1 when the table is empty
    ''' and Max gives null. With 7, 12 and 9 stored it shows 13.
    ''' </summary>
    Public Sub K_Increament_DmWaterAnalysis(ByVal frm)
        On Error Resume Next
        Dim PmsRecordSet As New DataTable
        Dim PmsSqlString As String
        Dim PmsAdapter As New OleDbDataAdapter()

        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        ' val inside the query makes Max compare numbers, so 10 counts above 9 even when the
        ' stored values are text.
        PmsSqlString = "select Max(val(sno)) as Sno from DmWaterAnalysis"
        PmsAdapter.SelectCommand = New OleDbCommand(PmsSqlString, scon)
        PmsAdapter.Fill(PmsRecordSet)
        If Not (IsDBNull(PmsRecordSet.Rows(0)("sno"))) Then
            frm.Text1.Text = Val(PmsRecordSet.Rows(0)("sno")) + 1
        Else
            frm.Text1.Text = 1
        End If
        scon.Close()
    End Sub
    Public Sub K_Increament_DmWaterAnalysis_Insert(ByVal frm As Object, ByRef K_Keycode As Short)
        On Error Resume Next
        Dim PmsCommand As New OleDbCommand
        Dim PmsAdapter As New OleDbDataAdapter
        Dim PmsRecordSet As New DataTable
        Dim PmsCommandBuilder As OleDbCommandBuilder
        Dim Strsql As String
        ' Acts only on the Insert key: deletes the row of the pending number, takes max(sno)+1 as
        ' the new number and records it in K_RejNo as the new pending number.
        If (K_Keycode = System.Windows.Forms.Keys.Insert) Then
            Strsql = "delete from DmWaterAnalysis where sno=" & frm.K_RejNo
            PmsCommand = New OleDbCommand(Strsql, scon)
            PmsCommand.ExecuteNonQuery()
            PmsCommand.Dispose()
            Strsql = "select max(sno) from DmWaterAnalysis"
            PmsAdapter.SelectCommand = New OleDbCommand(Strsql, scon)
            PmsCommandBuilder = New OleDbCommandBuilder(PmsAdapter)
            PmsAdapter.Fill(PmsRecordSet)
            If IsDBNull(PmsRecordSet.Rows(0)(0)) Then
                frm.Text1.Text = 1
            Else
                frm.Text1.Text = PmsRecordSet.Rows(0)(0) + 1
            End If
            PmsRecordSet.Dispose()

            Strsql = "Select * from DmWaterAnalysis"
            frm.K_RejNo = Val(frm.Text1.Text)
            PmsRecordSet.Rows.Add()
            PmsRecordSet.Rows(0)(0)("sno").Value = frm.K_RejNo
            PmsAdapter.Fill(PmsRecordSet)

        End If
    End Sub
    ''' <summary>
    ''' Fills Combo1 with Dailymfgdmwater rows whose testreportno is empty or null, newest sno
    ''' first, showing each row's sno.
    ''' </summary>
    Public Sub K_AddCombo_DmWaterAnalysis(ByVal frm)
        On Error Resume Next
        Dim commanstr As String = String.Empty
        Dim PmsRecordSet As DataTable = New DataTable()
        Dim adapter As OleDbDataAdapter = New OleDbDataAdapter()
        Dim PmsConn As OleDbConnection = New OleDbConnection()

        PmsConn.ConnectionString = PmsConMfg
        PmsConn.Open()
        commanstr = "select * from Dailymfgdmwater where testreportno='' or testreportno is null order by sno desc"
        adapter = New OleDbDataAdapter(commanstr, PmsConn)
        adapter.Fill(PmsRecordSet)
        ' A bound combo's Items cannot be cleared, so DataSource is released first.
        frm.Combo1.DataSource = Nothing
        frm.Combo1.items.Clear()
        frm.Combo1.Text = ""
        ' With no open rows the combo stays unbound and empty.
        If PmsRecordSet.Rows.Count > 0 Then
            frm.Combo1.DataSource = PmsRecordSet
            frm.Combo1.DisplayMember = "sno"
        End If
        PmsConn.Close()
    End Sub
    ''' <summary>
    ''' Deletes the header row of the pending number in K_RejNo and sets it to 0; with K_RejNo
    ''' already 0 nothing is deleted. There is no error handler, so a failed open or delete raises
    ''' to the caller.
    ''' </summary>
    Public Sub K_DeleteReject_DmWaterAnalysis(ByVal frm)

        Dim Strsql As String = String.Empty, PmsSqlString As String = String.Empty
        Dim PmsCommand As New OleDbCommand
        Dim PmsCommandBuilder As New OleDbCommandBuilder
        Dim PmsAdapter As New OleDbDataAdapter
        Dim vsqlstring As String = String.Empty
        scon = New OleDbConnection(PmsConMfg)

        scon.Open()

        Dim PmsRecordSet As New DataTable
        If frm.K_RejNo <> 0 Then
            PmsSqlString = "delete from DmWaterAnalysis where sno=" & frm.K_RejNo
            PmsCommand = New OleDbCommand(PmsSqlString, scon)
            PmsCommand.ExecuteNonQuery()
            frm.K_RejNo = 0
        End If
    End Sub
    ''' <summary>
    ''' Shows the record numbered Kno: clears the header fields, deletes the pending row, then loads
    ''' the header and its detail lines. When no record has that number the fields stay blank and
    ''' Text1 keeps what it held.
    ''' </summary>
    Public Sub K_Read_DmWaterAnalysis(ByVal frm, ByRef Kno)
        ' No On Error handler here: a failing query or a column value that cannot become text
        ' raises to the caller.
        Dim rows, i As Integer
        Dim PmsSqlString As String = String.Empty
        Dim Strsql As String = String.Empty
        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        frm.Text2.Text = ""
        frm.Text3.Text = ""
        frm.Text10.Text = "" 's.salmonella
        frm.Text11.Text = "" 'p.ml
        frm.Text12.Text = "" 's.ml
        frm.Text5.Text = ""
        frm.Text6.Text = ""
        frm.Text7.Text = ""
        frm.Text8.Text = ""

        frm.Text9.Text = ""
        frm.MaskEdBox1.Text = Today()
        frm.MaskEdBox2.Text = "  /  /    "
        ' The pending number is discarded before reading, whichever record is asked for.
        Strsql = "delete from DmWaterAnalysis where sno=" & frm.K_RejNo
        Dim PmsCommand As New OleDbCommand(Strsql, scon)
        PmsCommand.ExecuteNonQuery()
        frm.K_RejNo = 0

        PmsSqlString = "select DmWaterAnalysis.* from DmWaterAnalysis where sno=" & Val(Kno)
        Dim PmsRecordSet As New DataTable
        Dim PmsAdapter As New OleDbDataAdapter(PmsSqlString, scon)
        PmsAdapter.Fill(PmsRecordSet)
        rows = PmsRecordSet.Rows.Count
        If Val(rows) > 0 Then
            frm.Text1.Text = PmsRecordSet.Rows(0)("sno")
            frm.Text2.Text = PmsRecordSet.Rows(0)("batchno")
            frm.Text3.Text = PmsRecordSet.Rows(0)("analyticalreportno")

            frm.Text5.Text = PmsRecordSet.Rows(0)("totalarabicspc")
            frm.Text6.Text = PmsRecordSet.Rows(0)("totalarabicres")
            frm.Text7.Text = PmsRecordSet.Rows(0)("microbialspc")
            frm.Text8.Text = PmsRecordSet.Rows(0)("microbialres")
            frm.Text9.Text = PmsRecordSet.Rows(0)("e_ml")
            frm.Text10.Text = PmsRecordSet.Rows(0)("salmonella")
            frm.Text11.Text = PmsRecordSet.Rows(0)("p_ml")
            frm.Text12.Text = PmsRecordSet.Rows(0)("s_ml")
            frm.MaskEdBox1.Text = PmsRecordSet.Rows(0)("dateofreceipt")
            frm.MaskEdBox2.Text = PmsRecordSet.Rows(0)("dateofreport")
            frm.Combo1.Text = PmsRecordSet.Rows(0)("dmmfgsno")
            ' Selects the combo item equal to the stored dmmfgsno so SelectedIndex matches the
            ' shown text.
            K_ComboIndexDmWaterAnalysis(frm.Combo1)
            PmsRecordSet.Dispose()
            ' Joins each line to ProdAnalysismaster by val(protocol)=sno to get its name, sorted
            ' by porder, the order the save routine gave the grid rows.
            PmsSqlString = "select DmWaterAnalysisdetail.*,ProdAnalysismaster.sname from DmWaterAnalysisdetail,ProdAnalysismaster where DmWaterAnalysisdetail.sno=" & Val(Kno) & " and val(DmWaterAnalysisdetail.protocol)=ProdAnalysismaster.sno order by DmWaterAnalysisdetail.porder"
            Dim PmsAdapterd As New OleDbDataAdapter()
            Dim PmsRecordSetd As New DataTable()

            PmsAdapterd = New OleDbDataAdapter(PmsSqlString, scon)
            PmsRecordSet = New DataTable()
            PmsAdapterd.Fill(PmsRecordSet)
            rows = 0
            rows = PmsRecordSet.Rows.Count
            If Val(rows) > 0 Then

                For Each drow As DataRow In PmsRecordSet.Rows
                    ' dg is not cleared in this routine, so lines are appended after any rows it
                    ' already has.
                    frm.dg.rows.add()
                    i = frm.dg.Rowcount - 1
                    ' Column 0 gets the protocol name, column 1 its key and column 2 its value,
                    ' the columns the save routine reads back.
                    frm.dg(0, i).value = drow.Item("sname")
                    frm.dg(1, i).value = drow.Item("protocol")
                    frm.dg(2, i).value = drow.Item("protocolvalue")
                Next

            End If
        Else
            frm.Text2.Text = ""
            frm.Text3.Text = ""
            frm.Text10.Text = "" 's.salmonella
            frm.Text11.Text = "" 'p.ml
            frm.Text12.Text = "" 's.ml
            frm.Text5.Text = ""
            frm.Text6.Text = ""
            frm.Text7.Text = ""
            frm.Text8.Text = ""

            frm.Text9.Text = ""
            frm.MaskEdBox1.Text = Today()
            frm.MaskEdBox2.Text = "  /  /    "

        End If

    End Sub
    ''' <summary>
    ''' Removes the record numbered in Text1, first its header row and then its detail lines, both
    ''' keyed by the Val of the text.
    ''' </summary>
    Public Sub K_Delete_DmWaterAnalysis(ByVal frm)
        On Error Resume Next
        Dim rows As Integer
        Dim PmsSqlString As String
        Dim PmsRecordSet As New DataTable
        Dim PmsCommand As New OleDbCommand
        Dim PmsCommandBuilder As OleDbCommandBuilder
        Dim PmsAdapter As New OleDbDataAdapter
        Dim Strsql As String = String.Empty
        Dim groupname As String = String.Empty
        Dim vno As String
        Dim vsqlstring As String = String.Empty

        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        vno = Val(frm.Text1.Text)
        Strsql = "select * from DmWaterAnalysis where sno=" & vno

        PmsSqlString = "select DmWaterAnalysis.* from DmWaterAnalysis where sno=" & Val(frm.Text1.Text.Trim)
        PmsRecordSet = New DataTable
        PmsAdapter = New OleDbDataAdapter(PmsSqlString, scon)
        PmsAdapter.Fill(PmsRecordSet)
        rows = PmsRecordSet.Rows.Count
        If Val(rows) > 0 Then
            If Not (IsDBNull(PmsRecordSet.Rows(0)("analyticalreportno").Value)) Then
            End If
        End If


        PmsSqlString = "delete from DmWaterAnalysis where sno=" & Val(frm.Text1.Text.Trim)
        PmsCommand = New OleDbCommand(PmsSqlString, scon)
        PmsCommand.ExecuteNonQuery()
        PmsCommand.Dispose()


        ' Lines go by the same sno as the header, so none are left behind for the removed record.
        PmsSqlString = "delete from DmWaterAnalysisdetail where sno=" & Val(frm.Text1.Text.Trim)
        PmsCommand = New OleDbCommand(PmsSqlString, scon)
        PmsCommand.ExecuteNonQuery()
        PmsCommand.Dispose()


        scon.Close()
    End Sub

    ''' <summary>
    ''' Selects the first item whose text equals the combo's text, ignoring case; with no match
    ''' SelectedIndex is left as it was.
    ''' </summary>
    Public Sub K_ComboIndexDmWaterAnalysis(ByRef target As System.Windows.Forms.ComboBox)
        On Error Resume Next
        Dim i As Integer
        For i = 0 To target.Items.Count - 1
            If UCase(target.Text) = UCase(Compatibility.VB6.Support.GetItemString(target, i)) Then
                target.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Fills dgf2 with every record, newest number first when KSort is 0 and oldest first when it
    ''' is 1; any other KSort runs no query and ends in the no-record message.
    ''' </summary>
    Public Sub K_DmWaterAnalysis_List(ByVal frm As Object, Optional ByRef KSort As Object = 0)
        On Error Resume Next
        Dim PmsRecordSet As New DataTable
        Dim PmsAdapter As New OleDbDataAdapter
        Dim PmsSqlString As String
        Dim i As Integer
        scon = New OleDbConnection(PmsConMfg)

        scon.Open()
        ' The grid is unbound before Rows.Clear, which a bound grid does not allow.
        frm.dgf2.DataSource = Nothing
        frm.dgf2.Rows.Clear()
        If KSort = 0 Then
            PmsSqlString = "SELECT DmWaterAnalysis.* from DmWaterAnalysis  order by DmWaterAnalysis.sno desc"
            PmsAdapter.SelectCommand = New OleDbCommand(PmsSqlString, scon)
            PmsAdapter.Fill(PmsRecordSet)

        Else
            If KSort = 1 Then
                PmsSqlString = "SELECT DmWaterAnalysis.* from DmWaterAnalysis  order by DmWaterAnalysis.sno"
                PmsAdapter.SelectCommand = New OleDbCommand(PmsSqlString, scon)
                PmsAdapter.Fill(PmsRecordSet)

            End If
        End If

        If PmsRecordSet.Rows.Count > 0 Then
            For i = 0 To PmsRecordSet.Rows.Count - 1
                frm.dgf2.Rows.Add()
                ' Column map: 0 sno, 1 receipt date, 2 dmmfgsno, 3 batch, 4 report number, 5
                ' report date, 6 to 11 the result fields; the spc fields get no column. The row
                ' copy routine reads these same indices.
                frm.dgf2(0, i).value = PmsRecordSet.Rows(i)("sno")
                frm.dgf2(2, i).value = PmsRecordSet.Rows(i)("DMMFGsno")
                frm.dgf2(3, i).value = PmsRecordSet.Rows(i)("batchno")
                frm.dgf2(4, i).value = PmsRecordSet.Rows(i)("analyticalreportno")
                frm.dgf2(6, i).value = PmsRecordSet.Rows(i)("totalarabicres")
                frm.dgf2(7, i).value = PmsRecordSet.Rows(i)("microbialres")
                frm.dgf2(8, i).value = PmsRecordSet.Rows(i)("e_ml")
                frm.dgf2(9, i).value = PmsRecordSet.Rows(i)("salmonella")
                frm.dgf2(10, i).value = PmsRecordSet.Rows(i)("p_ml")
                frm.dgf2(11, i).value = PmsRecordSet.Rows(i)("s_ml")
                frm.dgf2(1, i).value = PmsRecordSet.Rows(i)("dateofreceipt")
                frm.dgf2(5, i).value = PmsRecordSet.Rows(i)("dateofreport")

                frm.Combo1.Text = PmsRecordSet.Rows(i)("dmmfgsno")
            Next
        Else
            MsgBox("No Esisting Record")
        End If
        scon.Close()
    End Sub
    ''' <summary>
    ''' Copies the current dgf2 row into the header fields using the list's column map, then hides
    ''' the grid and focuses Text1. A row whose first cell gives Val 0 is ignored; Text5 and Text7
    ''' have no column and keep their earlier values.
    ''' </summary>
    Public Function krfrmWaterAnalysisAddupFunction(ByVal frm)
        Dim i As Integer = 0
        i = frm.dgf2.CurrentRow.Index
        If Val(frm.dgf2(0, i).Value) = 0 Then
            Exit Function
        End If
        frm.Text1.Text = Val(frm.dgf2(0, i).Value)
        frm.MaskEdBox1.Text = frm.dgf2(1, i).Value
        frm.Combo1.Text = frm.dgf2(2, i).Value
        frm.Text2.Text = frm.dgf2(3, i).Value
        frm.Text3.Text = frm.dgf2(4, i).Value
        frm.MaskEdBox2.Text = frm.dgf2(5, i).Value
        frm.Text6.Text = frm.dgf2(6, i).Value
        frm.Text8.Text = frm.dgf2(7, i).Value
        frm.Text9.Text = frm.dgf2(8, i).Value
        frm.Text10.Text = frm.dgf2(9, i).Value
        frm.Text11.Text = frm.dgf2(10, i).Value
        frm.Text12.Text = frm.dgf2(11, i).Value
        frm.Text1.Focus()
        frm.dgf2.Visible = False
        i = 0
    End Function
    ''' <summary>
    ''' Gives the number to move to on Page Up or Page Down and writes it into the focused control.
    ''' With no current number, either key gives the lowest K_field value, or 1 on an empty table.
    ''' Otherwise Page Up takes the largest value below K_sno and Page Down the smallest above,
    ''' staying on K_sno at an end: with 3, 5 and 9 stored and K_sno 5, Page Up gives 3 and Page
    ''' Down 9. Other keys return K_sno unchanged.
    ''' </summary>
    Public Function K_PageUp_PageDownDmWaterAnalysis(ByRef k_table As Object, ByRef K_field As Object, ByRef K_sno As Object, ByRef K_Keycode As Object, Optional ByRef K_Str As Object = 0)

        On Error Resume Next
        Dim K_Q As String, vvno As Integer

        Dim PmsRecordSet As New DataTable

        If K_Keycode = System.Windows.Forms.Keys.PageUp Or K_Keycode = System.Windows.Forms.Keys.PageDown Then

            If Val(K_sno) = 0 Or Trim(K_sno) = "" Then

                ' Both keys read the first row of this ascending sort, so from an empty number
                ' Page Down also lands on the lowest value.
                K_Q = "select " & K_field & " from " & k_table & " order by " & K_field
                PmsRecordSet = K_PageUpDown_FirstTime(K_Q)
                If PmsRecordSet.Rows.Count > 0 Then
                    If K_Keycode = System.Windows.Forms.Keys.PageUp Then
                        K_PageUp_PageDownDmWaterAnalysis = (PmsRecordSet.Rows(0)(K_field).Value)
                        System.Windows.Forms.Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownDmWaterAnalysis
                        Exit Function
                    ElseIf K_Keycode = System.Windows.Forms.Keys.PageDown Then
                        K_PageUp_PageDownDmWaterAnalysis = (PmsRecordSet.Rows(0)(K_field).Value)
                        System.Windows.Forms.Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownDmWaterAnalysis
                        Exit Function

                    End If
                Else
                    K_PageUp_PageDownDmWaterAnalysis = 1
                    System.Windows.Forms.Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownDmWaterAnalysis
                    Exit Function
                End If

            End If

            If K_Keycode = System.Windows.Forms.Keys.PageUp And K_Str = 0 Then

                ' The descending sort puts the nearest smaller value first, e.g. 3 before 1 when
                ' stepping back from 5.
                K_Q = "select " & K_field & " from " & k_table & " where " & K_field & " < " & Val(K_sno) & " order by " & K_field & " desc"
                PmsRecordSet = K_PageUpDown_FirstTime(K_Q)
                If PmsRecordSet.Rows.Count > 0 Then
                    vvno = PmsRecordSet.Rows(0)(K_field).Value
                Else
                    vvno = K_sno
                End If

            ElseIf K_Keycode = System.Windows.Forms.Keys.PageDown And K_Str = 0 Then

                ' The ascending sort puts the nearest larger value first.
                K_Q = "select " & K_field & " from " & k_table & " where " & K_field & " > " & Val(K_sno) & " order by " & K_field
                PmsRecordSet = K_PageUpDown_FirstTime(K_Q)
                If PmsRecordSet.Rows.Count > 0 Then
                    vvno = PmsRecordSet.Rows(0)(K_field).Value
                Else
                    vvno = K_sno
                End If


            ElseIf K_Keycode = System.Windows.Forms.Keys.PageUp And K_Str = 1 Then

            ElseIf K_Keycode = System.Windows.Forms.Keys.PageDown And K_Str = 1 Then

            End If

            K_PageUp_PageDownDmWaterAnalysis = vvno
        Else

            K_PageUp_PageDownDmWaterAnalysis = K_sno

        End If
        ' This final write happens only when the focused control is a TextBox; the earlier exits
        ' write to whatever control is active.
        If TypeOf System.Windows.Forms.Form.ActiveForm.ActiveControl Is System.Windows.Forms.TextBox Then
            System.Windows.Forms.Form.ActiveForm.ActiveControl.Text = K_PageUp_PageDownDmWaterAnalysis
        End If

    End Function
    ''' <summary>
    ''' Appends protocol rows to dg for the form: each gets the protocol name in column 0 and its
    ''' key in column 1, with column 2 left for the value.
    ''' </summary>
    Public Sub K_Read_Protocol(ByVal kfrmwateranalysis As Object, Optional ByVal Kno As Integer = 0)
        On Error Resume Next
        Dim i As Integer
        Dim Ksrno As String
        Dim PmsRecordSet As New DataTable
        Dim Sqlstr As String, Sqlstr1 As String

        Dim PmsAdapter As New OleDbDataAdapter

        Dim PmsConn As New OleDbConnection
        PmsConn.ConnectionString = PmsConMfg
        PmsConn.Open()

        Dim rows As Integer
        rows = PmsRecordSet.Rows.Count
        If Val(rows) > 0 Then
            rows = PmsRecordSet.Rows.Count
            Sqlstr = "select DmWaterAnalysisdetail.*,ProdAnalysismaster.sname from DmWaterAnalysisdetail,ProdAnalysismaster where val(DmWaterAnalysisdetail.protocol)=ProdAnalysismaster.sno and DmWaterAnalysisdetail.sno=(select max(sno) from DmWaterAnalysis where sno<>" & kfrmwateranalysis.K_RejNo & ") order by DmWaterAnalysisdetail.porder"
            PmsAdapter = New OleDbDataAdapter(Sqlstr, PmsConn)
            PmsAdapter.Fill(PmsRecordSet)
            Ksrno = "protocol"
        Else
            ' forother=-1 is the Access true value, so this takes the master protocols flagged
            ' this way, and their sno becomes the key in column 1.
            Sqlstr = "select * from prodanalysismaster where forother=-1"
            PmsAdapter = New OleDbDataAdapter(Sqlstr, PmsConn)
            PmsAdapter.Fill(PmsRecordSet)
            Ksrno = "sno"
        End If

        rows = PmsRecordSet.Rows.Count
        With kfrmwateranalysis
            For Each drow As DataRow In PmsRecordSet.Rows
                .dg.rows.add()
                i = .dg.rowcount - 1
                .dg(0, i).Value = drow.Item("sname")
                .dg(1, i).Value = drow.Item(Ksrno)
            Next
            PmsConn.Close()
        End With

    End Sub
    ''' <summary>
    ''' Starts editing a flex grid cell: puts Text1 over the current cell, sizes it a pixel smaller
    ''' on each side, copies the cell text in with the caret at the end and brings the box to the
    ''' front with focus. Escape does nothing.
    ''' </summary>
    Public Sub K_Grid1_KeyPressWaterAnalysis(ByRef KeyAscii As Short, ByRef Grid1 As Object, ByRef Text1 As Object)
        On Error Resume Next
        Dim Col, Row As Integer
        If KeyAscii = System.Windows.Forms.Keys.Escape Then
            Exit Sub
        End If

        grid_text_moveWaterAnalysis(Grid1, Text1)
        Row = Grid1.Row
        Col = Grid1.Col

        ' CellWidth is in twips, so TwipsPerPixelX turns one pixel per side into twips; at 15
        ' twips per pixel a 1500-twip cell gives 1470.
        Text1.Width = Grid1.CellWidth - (2 * Compatibility.VB6.Support.TwipsPerPixelX)
        Text1.Height = Grid1.CellHeight - (2 * Compatibility.VB6.Support.TwipsPerPixelY)
        Text1.Text = Grid1.Text
        Text1.SelStart = Len(Text1.Text)
        Text1.Visible = True
        Text1.ZOrder(0)
        Text1.SetFocus()

    End Sub
    ''' <summary>
    ''' Enter (13) or Escape (27) ends editing: the text is written back unless it was Escape, focus
    ''' returns to the grid, and KeyAscii becomes 0 so the key goes no further.
    ''' </summary>
    Public Sub K_Text1_KeyPressWaterAnalysis(ByRef KeyAscii As Short, ByRef Grid1 As Object, ByRef Text1 As System.Windows.Forms.TextBox)
        On Error Resume Next
        If KeyAscii = 13 Or KeyAscii = 27 Then
            K_Text1_LostFocusWaterAnalysis(Grid1, Text1, KeyAscii)
            Grid1.SetFocus()
            KeyAscii = 0
        End If
    End Sub
    ''' <summary>
    ''' Ends cell editing: unless escp is Escape (27), the box's text is written to the grid's
    ''' current cell; either way the box is hidden with its selection reset.
    ''' </summary>
    Public Sub K_Text1_LostFocusWaterAnalysis(ByRef Grid1 As Object, ByRef Text1 As Object, Optional ByRef escp As Short = 0)
        On Error Resume Next
        Dim row As Short
        Dim col As Short
        row = Grid1.Row
        col = Grid1.Col
        If Not (escp = System.Windows.Forms.Keys.Escape) Then
            Grid1.text = Text1.Text
            Text1.SelStart = 0
            Text1.Visible = False
        ElseIf escp = System.Windows.Forms.Keys.Escape Then
            Text1.SelStart = 0
            Text1.Visible = False
        End If
    End Sub
    Public Sub grid_text_moveWaterAnalysis(ByRef grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByRef TextBox As System.Windows.Forms.TextBox)
        ' This routine will overlay a normal VB textbox over a
        ' cell in the flexgrid.
        On Error Resume Next

        Dim k_userid, k_str, K_s As String
        k_userid = 1
        k_str = "1"

        Dim i As Short
        Dim gridx As Single
        Dim gridy As Single
        Dim tmp As Object
        Dim tmp2 As Object
        Dim flag As Boolean

        Dim PmsConn As New OleDbConnection
        PmsConn.ConnectionString = PmsConMfg
        PmsConn.Open()

        ' Sums twips from the grid's top-left corner, adding one pixel inside a single border.
        gridx = grid.Left
        gridy = grid.Top
        tmp = grid.Col

        If grid.BorderStyle = MSHierarchicalFlexGridLib.BorderStyleSettings.flexBorderSingle Then
            gridx = gridx + Compatibility.VB6.Support.TwipsPerPixelX
            gridy = gridy + Compatibility.VB6.Support.TwipsPerPixelY
        End If

        ' CellWidth reports only the current column, so Col is moved over each fixed column and
        ' restored afterwards.
        For i = 0 To grid.FixedCols - 1
            grid.Col = i
            gridx = gridx + grid.CellWidth
            If grid.GridLines Then gridx = gridx + Compatibility.VB6.Support.TwipsPerPixelX
        Next

        grid.Col = tmp

        For i = 0 To grid.FixedRows - 1
            gridy = gridy + grid.CellHeight
            If grid.GridLines Then gridy = gridy + Compatibility.VB6.Support.TwipsPerPixelY
        Next

        ' Only columns scrolled into view count, from LeftCol up to but not including the current
        ' one: LeftCol 2 and Col 5 adds the widths of columns 2, 3 and 4, plus a pixel per grid
        ' line.
        For i = grid.LeftCol To grid.Col - 1
            grid.Col = i
            gridx = gridx + grid.CellWidth
            If grid.GridLines Then gridx = gridx + Compatibility.VB6.Support.TwipsPerPixelX
        Next

        grid.Col = tmp
        tmp2 = grid.Row

        ' Rows from TopRow up to the current one are summed the same way, with Row restored
        ' afterwards.
        For i = grid.TopRow To grid.Row - 1
            grid.Row = i
            gridy = gridy + grid.CellHeight
            If grid.GridLines Then gridy = gridy + Compatibility.VB6.Support.TwipsPerPixelY
        Next

        grid.Row = tmp2

        flag = False

        ' One more pixel moves the box inside the cell, and the twip total is turned into pixels
        ' for the TextBox position.
        TextBox.Left = Compatibility.VB6.Support.TwipsToPixelsX(gridx + Compatibility.VB6.Support.TwipsPerPixelX)
        TextBox.Top = Compatibility.VB6.Support.TwipsToPixelsY(gridy + Compatibility.VB6.Support.TwipsPerPixelY)


    End Sub

    ''' <summary>
    ''' Stamps the Dailymfgdmwater row numbered K_sno with the report number and date, which takes
    ''' it out of the list the combo offers. Null arguments become empty strings through &amp; "".
    ''' </summary>
    Public Sub K_Update_ReportNo(ByRef K_sno, ByRef K_repNo, ByRef K_repDate)
        On Error Resume Next
        Dim Str_Query
        Dim PmsSqlString As OleDbCommand
        Dim PmsRecordSet As New DataTable
        Dim PmsConn As New OleDbConnection
        PmsConn.ConnectionString = PmsConMfg
        PmsConn.Open()

        Str_Query = "update Dailymfgdmwater set testreportno=?,testreportdate=?" & " where sno=" & Val(K_sno)

        PmsSqlString = New OleDbCommand(Str_Query, PmsConn)
        ' The two ? markers are filled by position, number first and date second.
        PmsSqlString.Parameters.AddWithValue("@testreportno", K_repNo & "")
        PmsSqlString.Parameters.AddWithValue("@testreportdate", K_repDate & "")
        PmsSqlString.ExecuteNonQuery()
        PmsSqlString.Dispose()
        PmsConn.Close()
    End Sub


    ''' <summary>
    ''' Asks the Scripting.FileSystemObject COM object whether the path exists. If the object cannot
    ''' be made or the call fails, FileExists stays Nothing, which does not equal True, so the
    ''' result is False.
    ''' </summary>
    Public Function K_FileExists_RPT(ByRef K_F_E) As Boolean

        On Error Resume Next
        Dim fsoo1 = CreateObject("scripting.filesystemobject")
        Dim FileExists As Object

        FileExists = fsoo1.FileExists(K_F_E)

        If FileExists = True Then
            K_FileExists_RPT = True
        Else
            K_FileExists_RPT = False
        End If

    End Function
    ''' <summary>
    ''' Opens report1.rpt from the program folder through the Crystal runtime COM object, feeds it
    ''' the company heading, the header row and its detail lines, and shows it on frmDesigner's
    ''' second tab.
    ''' </summary>
    Public Sub K_WaterAnalysisPrint(ByRef K_sno, ByVal frmDesigner)
        On Error Resume Next
        Dim Strsql As String
        Dim rptdocument
        Dim str As String
        Dim mydataTable As Data.DataTable = New Data.DataTable
        Dim mydata1Table As Data.DataTable = New Data.DataTable
        Dim mydata2Table As Data.DataTable = New Data.DataTable
        str = My.Application.Info.DirectoryPath & "\report1.rpt"
        If Not K_FileExists_RPT(str) Then
            MsgBox("Missing Report File", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim MyCommand As OleDbCommand = New OleDbCommand()

        ' Address and Phone are built in the query by joining fields with spaces (Chr(32)), with
        ' two spaces between the phone numbers; the company row used is the one with sno 2.
        Strsql = "SELECT company.name, (address1 & Chr(32) & address2 & Chr(32) & city) AS Address, (state  & Chr(32) & phone1 & Chr(32) & Chr(32) & phone2) AS Phone From company WHERE sno=2"
        MyCommand = New OleDbCommand(Strsql, scon)
        Call New OleDbDataAdapter(MyCommand).Fill(mydataTable)
        MyCommand.Dispose()
        Strsql = "select * from DmWaterAnalysis where sno=" & Val(K_sno)
        MyCommand = New OleDbCommand(Strsql, scon)
        Call New OleDbDataAdapter(MyCommand).Fill(mydata2Table)
        MyCommand.Dispose()
        ' Stops before the report engine is started when no record has this number.
        If mydata2Table.Rows.Count <= 0 Then
            MsgBox("NO Record")
            Exit Sub
        End If

        ' Protocol names come from ProdAnalysismaster, and the lines are sorted by porder as
        ' saved.
        Strsql = "select DmWaterAnalysisdetail.*, ProdAnalysismaster.sname from DmWaterAnalysisdetail,ProdAnalysismaster where DmWaterAnalysisdetail.sno=? and ProdAnalysismaster.sno=DmWaterAnalysisdetail.protocol order by DmWaterAnalysisdetail.porder"
        MyCommand = New OleDbCommand(Strsql, scon)
        MyCommand.Parameters.AddWithValue("?", Val(K_sno))
        Call New OleDbDataAdapter(MyCommand).Fill(mydata1Table)

        ' The report engine opens the file and hands back the report.
        rptdocument = CreateObject("CrystalRuntime.Application")
        rptdocument = rptdocument.OpenReport(str, 1)
        ' Table 1 of the report gets the company data, table 2 the header row and table 3 the
        ' detail lines; each Location is set to an empty string.
        rptdocument.Database.Tables(1).SetDataSource(mydataTable)
        rptdocument.Database.Tables(1).Location = ""
        rptdocument.Database.Tables(2).SetDataSource(mydata2Table)
        rptdocument.Database.Tables(2).Location = ""
        rptdocument.Database.Tables(3).SetDataSource(mydata1Table)
        rptdocument.Database.Tables(3).Location = ""
        With frmDesigner
            .SSTab1.Tab = 1

            ' Only the report tab stays visible while the viewer shows the report at 90 percent.
            .SSTab1.TabVisible(0) = False
            .SSTab1.TabVisible(1) = True
            .CRViewer1.Tag = str
            rptdocument.VerifyOnEveryPrint = True
            .CRViewer1.ReportSource = rptdocument
            .KG_Report = rptdocument
            .CRViewer1.Zoom(90)
            .CRViewer1.ViewReport()
            .CRViewer1.RefreshEx(False)

            .Show()
        End With

    End Sub
    ''' <summary>
    ''' Fills the list form's List1 with the master protocols flagged forother=-1 and adds an empty
    ''' List2 entry for each, both carrying the protocol sno in ItemData, then shows the form.
    ''' </summary>
    Public Sub K_Read_ProtocolIN_List(ByRef target As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByRef kfrmprotocollist As Object)
        On Error Resume Next
        Dim PmsRecordSet As New DataTable
        Dim PmsAdapter As New OleDbDataAdapter
        Dim PmsSqlString As String
        Dim i, rows As Integer
        Dim sql As String
        Dim PmsConn As New OleDbConnection
        PmsConn.ConnectionString = PmsConMfg
        PmsConn.Open()

        With kfrmprotocollist
            .List1.Clear()
            .List2.Clear()
            If target.Rows > 0 Then
                For i = 0 To target.Rows - 1
                    .List1.Selected(.List1.NewIndex) = True
                Next
            End If

            If rows = "" Then

                .List1.Clear()
                .List2.Clear()
                sql = "select * from prodanalysismaster where forother=-1"
            Else

                rows = Left(rows, Len(rows) - 1)

                sql = "select * from prodanalysismaster where forother=-1 and sno not in(" & rows & ")"
            End If

            PmsAdapter = New OleDbDataAdapter(sql, PmsConn)
            PmsAdapter.Fill(PmsRecordSet)
            rows = PmsRecordSet.Rows.Count
            For Each drow As DataRow In PmsRecordSet.Rows

                .List1.AddItem(drow.Item("sname"))
                .List1.ItemData(.List1.NewIndex) = Val(drow.Item("sno"))
                .List2.AddItem("")
                .List2.ItemData(.List2.NewIndex) = Val(drow.Item("sno"))
            Next


            ' Show(1) opens the form modally, so this call returns only after the list form is
            ' closed.
            .Show(1)
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the grid passed as frm from the list form: reset to no rows and two columns, 4500
    ''' and 2500 twips wide, then each selected List1 item becomes a row with its name in column 0,
    ''' its sno as RowData and List2's text at the same index in column 1.
    ''' </summary>
    Public Sub K_Read_ProtocolFrom_List(ByVal frm, ByRef kfrmprotocollist)
        On Error Resume Next
        Dim i, K_Selected_Protocol As Integer
        Dim PmsConn As New OleDbConnection
        PmsConn.ConnectionString = PmsConMfg
        PmsConn.Open()
        Dim k_rowt As Integer
        With frm
            .Rows = 0
            .Cols = 2
            .FixedCols = 1
            .ColWidth(0) = 4500
            .ColWidth(1) = 2500
            ' List1 and List2 are read at the same index, so their items must be kept in the same
            ' order.
            For k_rowt = 0 To kfrmprotocollist.List1.ListCount - 1
                If kfrmprotocollist.List1.Selected(k_rowt) = True Then
                    .Rows = .Rows + 1
                    i = .Rows - 1
                    .TextMatrix(i, 0) = kfrmprotocollist.List1.List(k_rowt)
                    .RowData(i) = kfrmprotocollist.List1.ItemData(k_rowt)
                    .TextMatrix(i, 1) = kfrmprotocollist.List2.List(k_rowt)
                End If
            Next
        End With
    End Sub
End Module
