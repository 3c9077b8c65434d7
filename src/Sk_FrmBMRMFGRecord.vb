' BMR manufacturing record master over BatchMfgrecord (Sno, ProtocolName, Stepno) and BatchMfgrecorddetail (Sno, Slno, Procedure, Particulars, Qty), which SK_ModProdStartBMRdetail.Sk_GetProdBMRMFGdetail reads with BMRSteps and BMRProcedure by protocol name.
Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Edits one BMR record: Text1 holds Sno, Text2 the protocol name, Combo1 the step and dg its
''' lines. Each line pairs a BMRProcedure entry picked in Combo2 with particulars from Text4 and a
''' quantity from Text5. A change of Text1 reserves the number and loads header and lines through
''' GetBMRMFGRecordno; Save and Delete end by moving Text1 to the number SK_NewMultiIntSNo returns.
''' dg columns are used by index: 0 line number, 1 procedure name, 2 particulars, 3 quantity, 4
''' procedure Sno.
''' </summary>
Friend Class Sk_FrmBMRMFGRecord
    Inherits System.Windows.Forms.Form
    ' The BMR tables live in the manufacturing file; this connection serves the numbering.
    Private CnSK As New ADODB.Connection

    ''' <summary>
    ''' Saves the record: the header row is changed or inserted, and its lines are written again
    ''' from the grid, numbered 1, 2, ... in grid order.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        If Val(Text1.Text) <= 0 Then
            MsgBox("Please Enter Valid S No.", MsgBoxStyle.Information)
            Text1.Focus()
            Exit Sub
        End If
        If Text2.Text.Trim = "" Then
            MsgBox("Please Enter Protocol Name", MsgBoxStyle.Information)
            Text2.Focus()
            Exit Sub
        End If
        ' SelectedIndex is -1 when no step is picked, which is the state GetBMRMFGRecordno leaves
        ' for a new record.
        If Combo1.SelectedIndex < 0 Then
            MsgBox("Please Select Step", MsgBoxStyle.Information)
            Combo1.Focus()
            Exit Sub
        End If
        Dim cn As New OleDb.OleDbConnection(PmsConMfg)
        Dim k As Integer
        cn.Open()
        ' The header is updated first and inserted only when no row has this Sno; in both
        ' statements the ? markers bind by position, so Sno is last.
        Dim cmd As New OleDb.OleDbCommand("Update BatchMfgrecord Set ProtocolName = ?, Stepno = ? Where Sno = ?", cn)
        cmd.Parameters.AddWithValue("?", Text2.Text.Trim)
        ' SelectedValue gives the BMRSteps Sno bound as ValueMember in Load, not the shown name.
        cmd.Parameters.AddWithValue("?", Combo1.SelectedValue)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        If cmd.ExecuteNonQuery() = 0 Then
            cmd = New OleDb.OleDbCommand("Insert Into BatchMfgrecord (ProtocolName, Stepno, Sno) Values (?, ?, ?)", cn)
            cmd.Parameters.AddWithValue("?", Text2.Text.Trim)
            cmd.Parameters.AddWithValue("?", Combo1.SelectedValue)
            cmd.Parameters.AddWithValue("?", Val(Text1.Text))
            cmd.ExecuteNonQuery()
        End If
        ' Old lines are not matched to grid rows: every detail row of this Sno is deleted and each
        ' grid row inserted again. Slno therefore runs 1 to n in grid order after every save.
        cmd = New OleDb.OleDbCommand("Delete From BatchMfgrecorddetail Where Sno = ?", cn)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        cmd.ExecuteNonQuery()
        ' With no rows in dg the loop does nothing, and the header is saved without lines.
        For k = 0 To dg.Rows.Count - 1
            cmd = New OleDb.OleDbCommand("Insert Into BatchMfgrecorddetail (Sno, Slno, [Procedure], Particulars, Qty) Values (?, ?, ?, ?, ?)", cn)
            cmd.Parameters.AddWithValue("?", Val(Text1.Text))
            ' Slno is the row position plus one rather than column 0, though RemoveLine keeps the
            ' two equal.
            cmd.Parameters.AddWithValue("?", k + 1)
            ' Column 4 carries the procedure Sno, which Command5 sets to 0 when nothing was picked
            ' in Combo2.
            cmd.Parameters.AddWithValue("?", Val(dg(4, k).Value))
            cmd.Parameters.AddWithValue("?", dg(2, k).Value)
            ' Quantity goes through Val, so "2.5 kg" is saved as 2.5.
            cmd.Parameters.AddWithValue("?", Val(dg(3, k).Value))
            cmd.ExecuteNonQuery()
        Next
        cn.Close()
        Text1.Text = SK_NewMultiIntSNo("Sno", "BatchMfgrecord", CnSK, "", "")
        ' Called directly so the grid and boxes are refreshed even when the returned number equals
        ' the one already in Text1.
        GetBMRMFGRecordno()
        Text2.Focus()
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        If MsgBox("Delete  !!!" & Chr(13) & "Are you Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Dim cn As New OleDb.OleDbConnection(PmsConMfg)
        cn.Open()
        ' Lines are removed before the header, so a failure part-way leaves a header without lines
        ' rather than lines without a header.
        Dim cmd As New OleDb.OleDbCommand("Delete From BatchMfgrecorddetail Where Sno = ?", cn)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("Delete From BatchMfgrecord Where Sno = ?", cn)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        cmd.ExecuteNonQuery()
        cn.Close()
        Text1.Text = SK_NewMultiIntSNo("Sno", "BatchMfgrecord", CnSK, "", "")
        ' Deleting the last number gives the same number back, which TextChanged does not see.
        GetBMRMFGRecordno()
        Text1.Focus()
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds the procedure, particulars and quantity in the entry boxes as a line of the grid.
    ''' </summary>
    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        ' A line is refused only when the procedure list has no pick and the particulars box is
        ' empty; either one alone is enough.
        If Combo2.SelectedIndex < 0 And Text4.Text.Trim = "" Then
            Combo2.Focus()
            Exit Sub
        End If
        ' With two rows already in dg the new one is numbered 3. Column 1 shows Combo2.Text, which
        ' may be typed text not in the list, and column 4 takes the picked Sno or 0. IIf evaluates
        ' both branches, so SelectedValue is read even when unused.
        dg.Rows.Add(dg.Rows.Count + 1, Combo2.Text, Text4.Text.Trim, Val(Text5.Text), IIf(Combo2.SelectedIndex < 0, 0, Combo2.SelectedValue))
        Text4.Text = ""
        Text5.Text = ""
        Combo2.Focus()
    End Sub

    Private Sub Command_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter, Command2.Enter, Command3.Enter, Command5.Enter
        eventSender.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave, Command2.Leave, Command3.Leave, Command5.Leave
        eventSender.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    ''' <summary>
    ''' A double-click or Delete key removes the current line; the lines are numbered again.
    ''' </summary>
    Private Sub dg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.DoubleClick
        RemoveLine()
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Delete Then RemoveLine()
    End Sub

    Private Sub RemoveLine()
        Dim k As Integer
        ' CurrentRow is Nothing when no row is current, for example on an empty grid, and the key
        ' or click then does nothing.
        If dg.CurrentRow Is Nothing Then Exit Sub
        dg.Rows.Remove(dg.CurrentRow)
        For k = 0 To dg.Rows.Count - 1
            dg(0, k).Value = k + 1
        Next
    End Sub

    Private Sub Sk_FrmBMRMFGRecord_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        CnSK.Open(PmsConMfg)
        ' Both combos bind to DataTables from ReadTable and return Sno through SelectedValue;
        ' steps are ordered by Sno and procedures by name.
        Combo1.DataSource = ReadTable("Select Sno, Sname From BMRSteps Order By Sno")
        Combo1.DisplayMember = "Sname"
        Combo1.ValueMember = "Sno"
        Combo2.DataSource = ReadTable("Select Sno, Sname From BMRProcedure Order By Sname")
        Combo2.DisplayMember = "Sname"
        Combo2.ValueMember = "Sno"
        ' Text1 is set only after the combos are bound, so the load it triggers can select the
        ' saved step.
        Text1.Text = SK_NewMultiIntSNo("Sno", "BatchMfgrecord", CnSK, "", "")
        Command3.CausesValidation = False
    End Sub

    Private Sub Sk_FrmBMRMFGRecord_FormClosed(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        On Error Resume Next
        ' Frees this workstation's hold on the number still on screen.
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "ProtocolName", "BatchMfgrecord", CnSK)
        CnSK.Close()
        Dim cleaner As New jkMemoryCleaner
        cleaner.FlushMem()
    End Sub

    ''' <summary>
    ''' Runs sql on a short-lived OleDb connection and returns the rows. When no is given it becomes
    ''' the single ? parameter, so sql must then hold exactly one marker, and none otherwise.
    ''' </summary>
    Private Function ReadTable(ByVal sql As String, Optional ByVal no As Object = Nothing) As DataTable
        Dim cn As New OleDb.OleDbConnection(PmsConMfg)
        Dim dt As New DataTable
        cn.Open()
        Dim da As New OleDb.OleDbDataAdapter(sql, cn)
        If Not no Is Nothing Then da.SelectCommand.Parameters.AddWithValue("?", no)
        da.Fill(dt)
        cn.Close()
        Return dt
    End Function

    ''' <summary>
    ''' Reads the record whose number is in Text1 with its lines; an unknown number clears the form.
    ''' </summary>
    Private Sub GetBMRMFGRecordno()
        Dim dt As DataTable = ReadTable("Select * From BatchMfgrecord Where Sno = ?", Val(Text1.Text))
        Dim k As Integer
        ' dg is emptied before the lookup, so an unknown number also leaves no lines.
        dg.Rows.Clear()
        If dt.Rows.Count > 0 Then
            Text2.Text = dt.Rows(0).Item("ProtocolName").ToString
            ' Setting SelectedValue picks the step whose Sno equals the stored Stepno.
            Combo1.SelectedValue = dt.Rows(0).Item("Stepno")
            ' The left join keeps lines whose Procedure has no BMRProcedure row. Their Prcd is
            ' null and shows as an empty string, so a line added from typed text, saved with
            ' Procedure 0, reloads with a blank name column.
            dt = ReadTable("Select BatchMfgrecorddetail.*, BMRProcedure.Sname As Prcd From BatchMfgrecorddetail Left Join BMRProcedure On BatchMfgrecorddetail.[Procedure] = BMRProcedure.Sno Where BatchMfgrecorddetail.Sno = ? Order By Slno", Val(Text1.Text))
            For k = 0 To dt.Rows.Count - 1
                ' Line numbers come from the position in Slno order, so gaps in stored Slno values
                ' close up on screen.
                dg.Rows.Add(k + 1, dt.Rows(k).Item("Prcd").ToString, dt.Rows(k).Item("Particulars").ToString, dt.Rows(k).Item("Qty").ToString, dt.Rows(k).Item("Procedure").ToString)
            Next
            Command2.Text = "&Modify"
        Else
            Text2.Text = ""
            ' On the bound combo one -1 may land on the first item; a second one blanks it.
            Combo1.SelectedIndex = -1
            ' Both resets keep the same rule: a new record starts with no step.
            Combo1.SelectedIndex = -1
            Command2.Text = "&Accept"
        End If
    End Sub

    ''' <summary>
    ''' Every change of the number frees the previous reservation (Text7), reserves this one and
    ''' reads it, as the sibling masters do.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "ProtocolName", "BatchMfgrecord", CnSK)
        SK_SavemultiIntSno(Text1, "Sno", "BatchMfgrecord", CnSK)
        GetBMRMFGRecordno()
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim Olduser As String = ""
        If e.KeyCode = Keys.Escape Then
            ' The protocol name is the display field passed here, where the requisition type form
            ' passes Sname.
            If Not Sk_MultiIntNoCreatable(Text1, "Sno", "ProtocolName", "BatchMfgrecord", CnSK, Olduser) Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & Olduser & " ???", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Focus goes to Save only when a protocol name is present; otherwise it goes to Close.
            If Text2.Text.Trim <> "" Then Command2.Focus() Else Command3.Focus()
        End If
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        KeyF(e)
        KeyValidate(e)
    End Sub

    ''' <summary>
    ''' PageUp/PageDown step through the records; F2 lists them and puts the picked number in Text1.
    ''' </summary>
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        ' The date arguments are DateTime.MinValue and an empty field name, so the step through
        ' records goes by number alone.
        JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "ProtocolName", "BatchMfgrecord", CnSK, DateTime.MinValue, "", 0)
        If e.KeyCode = Keys.F2 Then
            ' The left join keeps records whose Stepno has no BMRSteps row, so they still appear
            ' in the list.
            Dim SK_FSql As String = "Select BatchMfgrecord.Sno, BatchMfgrecord.ProtocolName, BMRSteps.Sname From BatchMfgrecord Left Join BMRSteps On BatchMfgrecord.Stepno = BMRSteps.Sno Order By BatchMfgrecord.Sno"
            Sk_MultiColSelectionWindow(Text1, SK_FSql, CnSK, Text1, "NO,PROTOCOL NAME,STEP", "1000,3000,2500", "1,1,1", 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, SK_FSql, 0, Nothing, "", "", 0, "", 0)
        End If
    End Sub

    ''' <summary>
    ''' F2 in the protocol box lists the protocol names of the BMR master.
    ''' </summary>
    Private Sub Text2_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyUp
        On Error Resume Next
        If e.KeyCode = Keys.F2 Then
            ' Names come from the BMR table, not BatchMfgrecord, so the list offers the protocols
            ' of that master.
            Dim SK_FSql As String = "Select ProtocolName From BMR Order By ProtocolName"
            Sk_MultiColSelectionWindow(Text2, SK_FSql, CnSK, Text2, "PROTOCOL NAME", "4000", "1", 0, 0, Nothing, "LIST OF PROTOCOLS", 0, 1, SK_FSql, 0, Nothing, "", "", 0, "", 0)
        End If
    End Sub

    Private Sub Text_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown, Text4.KeyDown, Text5.KeyDown
        Keyb(e)
    End Sub

    Private Sub Text_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress, Text4.KeyPress, Combo1.KeyPress, Combo2.KeyPress
        KeyF(e)
    End Sub

    ''' <summary>
    ''' The quantity box also gets KeyValidate, as the number box does, while the other text boxes
    ''' get KeyF only.
    ''' </summary>
    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        KeyF(e)
        KeyValidate(e)
    End Sub

    Private Sub Text_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter, Text2.Enter, Text4.Enter, Text5.Enter
        eventSender.SelectAll()
        eventSender.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave, Text2.Leave, Text4.Leave, Text5.Leave
        eventSender.BackColor = System.Drawing.Color.White
    End Sub
End Class
