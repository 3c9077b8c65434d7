' Raw material analysis result entry over RawProdAnalysis (Sno, Sdate, Refno, ARno, Ardate, Result) and RawProdAnalysisdetail (Sno, ItemPos, Analysis, Result), for the raw-material analyses of ProdAnalysismaster (ForRaw).
Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Header and detail rows are read and written here over OleDb with positional ? parameters.
''' Numbering, the F2 list and the slip list use the ADODB connection CnSK, opened in Load and
''' closed in FormClosed. Setting Text1 drives everything: Text1_TextChanged reserves the number,
''' and GetRawProdARno fills the form from it.
''' </summary>
Friend Class Sk_FrmRawProdAnalysis
    Inherits System.Windows.Forms.Form
    ' The analysis tables live in the manufacturing file; this connection serves the numbering.
    Private CnSK As New ADODB.Connection

    ''' <summary>
    ''' Saves the result: the header row is changed or inserted, and one detail row per analysis
    ''' of the grid is written again (ItemPos = its line).
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Val rejects anything not starting with a positive number: "12" passes, while "", "0" and
        ' "abc" all give 0 or less.
        If Val(Text1.Text) <= 0 Then
            MsgBox("Please Enter Valid S No.", MsgBoxStyle.Information)
            Text1.Focus()
            Exit Sub
        End If
        If Text3.Text.Trim = "" Then
            MsgBox("Please Enter Ref. No.", MsgBoxStyle.Information)
            Text3.Focus()
            Exit Sub
        End If
        ' EndEdit commits a cell still being typed, so the loop below reads its new value rather
        ' than the one before the edit.
        dg.EndEdit()
        Dim cn As New OleDb.OleDbConnection(PmsConMfg)
        Dim k As Integer
        cn.Open()
        Dim cmd As New OleDb.OleDbCommand("Update RawProdAnalysis Set Sdate = ?, Refno = ?, ARno = ?, Ardate = ?, Result = ? Where Sno = ?", cn)
        AddHeaderValues(cmd)
        ' ExecuteNonQuery returns the number of rows changed. 0 means no header with this Sno
        ' exists yet, so the same values are inserted instead. The button caption plays no part in
        ' this choice.
        If cmd.ExecuteNonQuery() = 0 Then
            cmd = New OleDb.OleDbCommand("Insert Into RawProdAnalysis (Sdate, Refno, ARno, Ardate, Result, Sno) Values (?, ?, ?, ?, ?, ?)", cn)
            AddHeaderValues(cmd)
            cmd.ExecuteNonQuery()
        End If
        ' The details are replaced as a whole: all rows of this Sno are deleted, then each grid
        ' line is written with ItemPos k + 1, so the third line gets 3. Column 2 holds the
        ' analysis Sno and column 1 the result, the layout GetRawProdARno fills. & "" turns an
        ' empty cell into an empty string.
        cmd = New OleDb.OleDbCommand("Delete From RawProdAnalysisdetail Where Sno = ?", cn)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        cmd.ExecuteNonQuery()
        For k = 0 To dg.Rows.Count - 1
            cmd = New OleDb.OleDbCommand("Insert Into RawProdAnalysisdetail (Sno, ItemPos, Analysis, Result) Values (?, ?, ?, ?)", cn)
            cmd.Parameters.AddWithValue("?", Val(Text1.Text))
            cmd.Parameters.AddWithValue("?", k + 1)
            cmd.Parameters.AddWithValue("?", Val(dg(2, k).Value))
            cmd.Parameters.AddWithValue("?", dg(1, k).Value & "")
            cmd.ExecuteNonQuery()
        Next
        cn.Close()
        ' After the slip is marked tested, a new number goes into Text1. For a number with no
        ' header, its TextChanged clears the fields through GetRawProdARno and shows &Accept.
        Sk_ISlipTestedMark(Text3.Text, True)
        Text1.Text = SK_NewMultiIntSNo("Sno", "RawProdAnalysis", CnSK, "", "")
        Text3.Focus()
    End Sub

    ''' <summary>
    ''' OleDb binds ? by position, not by name, so this order must match both statements: Sdate,
    ''' Refno, ARno, Ardate, Result, then Sno. The Update needs Sno last for its Where clause, and
    ''' the Insert lists it last to match.
    ''' </summary>
    Private Sub AddHeaderValues(ByVal cmd As OleDb.OleDbCommand)
        cmd.Parameters.AddWithValue("?", DTPicker1.Value.Date)
        cmd.Parameters.AddWithValue("?", Text3.Text.Trim)
        cmd.Parameters.AddWithValue("?", Text4.Text.Trim)
        cmd.Parameters.AddWithValue("?", DTPicker2.Value.Date)
        cmd.Parameters.AddWithValue("?", Text2.Text.Trim)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Deletion is refused while Sk_ProAnalysisDelPermission returns False for the slip. After
        ' confirmation the details are removed before the header.
        If Not Sk_ProAnalysisDelPermission(Text3.Text) Then
            MsgBox("Please First Delete Rorder For This I-Slip No ???", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Delete  !!!" & Chr(13) & "Are you Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Dim cn As New OleDb.OleDbConnection(PmsConMfg)
        cn.Open()
        Dim cmd As New OleDb.OleDbCommand("Delete From RawProdAnalysisdetail Where Sno = ?", cn)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("Delete From RawProdAnalysis Where Sno = ?", cn)
        cmd.Parameters.AddWithValue("?", Val(Text1.Text))
        cmd.ExecuteNonQuery()
        cn.Close()
        Sk_ISlipTestedMark(Text3.Text, False)
        Text1.Text = SK_NewMultiIntSNo("Sno", "RawProdAnalysis", CnSK, "", "")
        ' GetRawProdARno is called directly because, when the new number equals the text already
        ' in Text1, TextChanged does not fire and the form would keep showing the deleted entry.
        GetRawProdARno()
        Text1.Focus()
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Me.Close()
    End Sub

    Private Sub Command_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter, Command2.Enter, Command3.Enter
        ' eventSender is an Object, so BackColor is set by late binding under Option Strict Off.
        eventSender.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave, Command2.Leave, Command3.Leave
        eventSender.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub Sk_FrmRawProdAnalysis_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        CnSK.Open(PmsConMfg)
        ' Setting Text1 here fires Text1_TextChanged, so the first number is reserved and the form
        ' filled through CnSK, which must already be open.
        Text1.Text = SK_NewMultiIntSNo("Sno", "RawProdAnalysis", CnSK, "", "")
        Command3.CausesValidation = False
    End Sub

    Private Sub Sk_FrmRawProdAnalysis_FormClosed(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        On Error Resume Next
        ' Frees this workstation's hold on the number still on screen.
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "Refno", "RawProdAnalysis", CnSK)
        CnSK.Close()
        Dim cleaner As New jkMemoryCleaner
        cleaner.FlushMem()
    End Sub

    ''' <summary>
    ''' Each call opens and closes its own OleDb connection and binds at most one positional
    ''' parameter. Leaving no as Nothing runs the SQL with no parameter. For example,
    ''' ReadTable("Select Sno From ISlip Where Sno = ?", "R12") returns the rows of slip R12.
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
    ''' Reads the result whose number is in Text1. The grid lists the raw-material analyses of the
    ''' analysis master with the stored result of each; an unknown number clears the form.
    ''' </summary>
    Private Sub GetRawProdARno()
        Dim dt As DataTable = ReadTable("Select * From RawProdAnalysis Where Sno = ?", Val(Text1.Text))
        ' The left join keeps every analysis with ForRaw <> 0, even one with no stored result. The
        ' Sno test sits in the On clause rather than in Where so those rows survive; their Result
        ' is DBNull and shows as "". Ordering by master Sno fixes the ItemPos order used on save.
        Dim items As DataTable = ReadTable("Select ProdAnalysismaster.Sno, ProdAnalysismaster.Sname, RawProdAnalysisdetail.Result From ProdAnalysismaster Left Join RawProdAnalysisdetail On RawProdAnalysisdetail.Analysis = ProdAnalysismaster.Sno And RawProdAnalysisdetail.Sno = ? Where ProdAnalysismaster.ForRaw <> 0 Order By ProdAnalysismaster.Sno", Val(Text1.Text))
        Dim k As Integer
        dg.Rows.Clear()
        For k = 0 To items.Rows.Count - 1
            ' The grid columns are name, result and analysis Sno, the positions Command2_Click
            ' reads back.
            dg.Rows.Add(items.Rows(k).Item("Sname").ToString, items.Rows(k).Item("Result").ToString, items.Rows(k).Item("Sno").ToString)
        Next
        If dt.Rows.Count > 0 Then
            ' IsDate guards against null dates: a header without Sdate leaves DTPicker1 showing
            ' whatever it showed before.
            If IsDate(dt.Rows(0).Item("Sdate")) Then DTPicker1.Value = CDate(dt.Rows(0).Item("Sdate"))
            Text3.Text = dt.Rows(0).Item("Refno").ToString
            Text4.Text = dt.Rows(0).Item("ARno").ToString
            If IsDate(dt.Rows(0).Item("Ardate")) Then DTPicker2.Value = CDate(dt.Rows(0).Item("Ardate"))
            Text2.Text = dt.Rows(0).Item("Result").ToString
            ' The caption only tells the user whether the entry exists. Saving decides again by
            ' the Update's row count.
            Command2.Text = "&Modify"
        Else
            DTPicker1.Value = Today
            DTPicker2.Value = Today
            Text3.Text = ""
            Text4.Text = ""
            Text2.Text = ""
            Command2.Text = "&Accept"
        End If
    End Sub

    ''' <summary>
    ''' Every change of the number frees the previous reservation (Text7), reserves this one and
    ''' reads it, as the sibling masters do.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        On Error Resume Next
        SK_CheckMultiIntSno(Text1, Text7, "Sno", "Refno", "RawProdAnalysis", CnSK)
        SK_SavemultiIntSno(Text1, "Sno", "RawProdAnalysis", CnSK)
        GetRawProdARno()
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        On Error Resume Next
        Dim Olduser As String = ""
        If e.KeyCode = Keys.Escape Then
            ' Escape checks whether this number may be used. Olduser starts empty and is shown in
            ' the message as Sk_MultiIntNoCreatable leaves it. A usable number moves focus to
            ' Command2 when a slip is entered, otherwise to Command3.
            If Not Sk_MultiIntNoCreatable(Text1, "Sno", "Refno", "RawProdAnalysis", CnSK, Olduser) Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & Olduser & " ???", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Text3.Text.Trim <> "" Then Command2.Focus() Else Command3.Focus()
        End If
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        KeyF(e)
        KeyValidate(e)
    End Sub

    ''' <summary>
    ''' PageUp/PageDown step through the results; F2 lists them and puts the picked number in Text1.
    ''' </summary>
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        ' No date limit is passed here (DateTime.MinValue and an empty date column), where the
        ' pack form passes MaskEdBox1's date and Sdate. The F2 list shows the newest number first.
        JK_PrevMultiIntSno(e.KeyCode, Text1, "Sno", "Refno", "RawProdAnalysis", CnSK, DateTime.MinValue, "", 0)
        If e.KeyCode = Keys.F2 Then
            Dim SK_FSql As String = "Select Sno, Sdate, Refno, ARno, Result From [RawProdAnalysis] Order By Sno Desc"
            Sk_MultiColSelectionWindow(Text1, SK_FSql, CnSK, Text1, "NO,DATE,REF NO,AR NO,RESULT", "900,1300,1800,1500,1800", "1,1,1,1,1", 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, SK_FSql, 0, Nothing, "", "", 0, "", 0)
        End If
    End Sub

    Private Sub Text_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown, Text4.KeyDown
        Keyb(e)
    End Sub

    Private Sub Text_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress, Text4.KeyPress, DTPicker1.KeyPress, DTPicker2.KeyPress
        ' The two date pickers go through the same KeyF as the text boxes.
        KeyF(e)
    End Sub

    Private Sub Text3_DoubleClick(ByVal eventSender As System.Object, ByVal e As System.EventArgs) Handles Text3.DoubleClick
        Sk_ISlipList()
    End Sub

    Private Sub Text3_KeyDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text3.KeyDown
        Keyb(e)
        If e.KeyCode = Keys.F2 Then Sk_ISlipList()
    End Sub

    Private Sub Text3_KeyPress(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        If Asc(e.KeyChar) = 13 Then
            ' Enter on a number no slip has opens the list; a known slip moves on.
            If Text3.Text.Trim = "" OrElse ReadTable("Select Sno From ISlip Where Sno = ?", Text3.Text.Trim).Rows.Count = 0 Then
                e.Handled = True
                Sk_ISlipList()
            Else
                KeyF(e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the raw material slips not yet tested; the picked slip's number comes back into Text3.
    ''' </summary>
    Private Sub Sk_ISlipList()
        On Error Resume Next
        ' The pack form opens a connection for its slip list, but this one reuses CnSK.
        Dim SqlStr As String = SK_ISlipRSource("RAW MATERIAL")
        Sk_MultiColSelectionWindow(Text3, SqlStr, CnSK, Text4, "REF NO,REF DATE,PRODUCT NAME,BATCH NO,SAMPLE QTY,TEST REQUIRED,TYPE", "1500,1200,3000,2000,1500,3000,2000", "1,1,1,1,1,1,1", 2, 0, Nothing, "LIST OF RAW MATERIAL SLIPS")
    End Sub

    Private Sub Text_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter, Text2.Enter, Text3.Enter, Text4.Enter
        ' SelectAll and BackColor are late-bound on eventSender. Each box turns lime while focused
        ' and white when left.
        eventSender.SelectAll()
        eventSender.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave, Text2.Leave, Text3.Leave, Text4.Leave
        eventSender.BackColor = System.Drawing.Color.White
    End Sub
End Class
