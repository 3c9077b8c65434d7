' Drives the production-start (Prodstart) entry form: it prepares a new entry, loads a saved one,
' fills the form's grids and labels from the chosen protocol, checks and then saves or deletes the
' Prodstart row, and builds report queries over the same tables. The form arrives untyped, and its
' controls are reached late-bound (FRM.Text2.Text, FRM.dglist1 and so on), which Option Strict Off
' permits; Option Compare Text makes caption tests such as "&Modify" case-insensitive. Most
' routines put a new OleDbConnection on PmsConMfg into the shared scon, open it, query and close
' it, so a routine that calls another cannot count on scon still being its own open connection
' afterwards. Tables held in the main database are joined through the bracketed prefix from
' Sk_ProdStartMainDbRef. A usual pass is SK_PrepareProdstartForm for a new number,
' SK_GetPrevProdStartSno to load an existing one, Sk_GetProdStartProtocol for the protocol grids,
' then SK_AcceptProdstartSno or SK_DeleteProdStartSno.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Module Sk_ModProdstart
    ''' <summary>
    ''' Prepares user text for a quoted SQL literal by trimming it and doubling each single quote,
    ''' so a protocol typed as Batch 'A' is sent as Batch ''A'' inside '...'. Nothing gives "", and
    ''' DBNull also ends as "" through ToString, so callers can test for blank with one comparison.
    ''' </summary>
    Private Function Sk_ProdStartSqlText(P_Value As Object) As String
        If IsNothing(P_Value) Then
            Return ""
        End If
        Return P_Value.ToString().Trim().Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns the trimmed value of the first Key=Value pair whose key matches P_Key
    ''' case-insensitively, or "" when the string is Nothing or the key is absent. For
    ''' "Provider=X;Data Source=main.accdb" and "data source" the result is "main.accdb". The string
    ''' is split on every ";", with no handling of quoted values.
    ''' </summary>
    Private Function Sk_ProdStartConnectionPart(P_ConnectionString As String,
                                                P_Key As String) As String
        If IsNothing(P_ConnectionString) Then
            Return ""
        End If

        Dim M_Parts As String() = P_ConnectionString.Split(";"c)
        For Each M_Part In M_Parts
            ' Only the first "=" divides key from value, so a password such as a=b keeps its inner
            ' "=" in the returned value.
            Dim M_Separator As Integer = M_Part.IndexOf("="c)
            ' A separator at position 0 or -1 means an empty segment (as after a trailing ";") or
            ' a segment with no key, and that segment is skipped.
            If M_Separator > 0 Then
                Dim M_Key As String = M_Part.Substring(0, M_Separator).Trim()
                If String.Compare(M_Key, P_Key, True) = 0 Then
                    Return M_Part.Substring(M_Separator + 1).Trim()
                End If
            End If
        Next

        Return ""
    End Function

    ''' <summary>
    ''' Builds the Access external-database prefix "[; PWD=...;DATABASE=...]" that callers put
    ''' before a table name, as in prefix &amp; ".[product]". This lets one query on the
    ''' manufacturing connection join tables kept in the main database file. Path and password come
    ''' from the main connection string when it has them, and each missing part is filled separately
    ''' from its own fallback.
    ''' </summary>
    Private Function Sk_ProdStartMainDbRef(P_MfgCon As OleDbConnection) As String
        ' The main connection string is taken from JK_RModFunctions.ADOStrcnn first, and from
        ' G_Con only when that is blank.
        Dim M_ConnectionString As String = JK_RModFunctions.ADOStrcnn.Trim()
        If M_ConnectionString = "" Then
            ' Any error reading G_Con, such as G_Con being Nothing, is ignored and leaves the
            ' string empty, which sends both parts to their fallbacks below.
            On Error Resume Next
            M_ConnectionString = G_Con.ConnectionString
            On Error GoTo 0
        End If

        Dim M_MainDbPath As String = Sk_ProdStartConnectionPart(M_ConnectionString, "Data Source")
        Dim M_MainDbPwd As String = Sk_ProdStartConnectionPart(M_ConnectionString, "Jet OLEDB:Database Password")
        If M_MainDbPath = "" Then
            ' With no Data Source in the main string, the main file is taken to sit in the same
            ' folder as P_MfgCon's data source, named by the "File" entry from makeMainFile plus
            ' ".accdb". P_MfgCon is only read here.
            M_MainDbPath = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(P_MfgCon.DataSource), makeMainFile(P_MfgCon)("File") & ".accdb")
        End If
        If M_MainDbPwd = "" Then
            ' D_Pwd is the password used when the main connection string carries none.
            M_MainDbPwd = D_Pwd
        End If

        ' Example: password p and path main.accdb give "[; PWD=p;DATABASE=main.accdb]".
        Return "[; PWD=" & M_MainDbPwd & ";DATABASE=" & M_MainDbPath & "]"
    End Function

    ''' <summary>
    ''' Turns what the user typed in Text2 into a known protocol. It first looks in batchtable for a
    ''' row whose trimmed batchtablename equals the trimmed text. Only when none matches and the
    ''' text is numeric does it look for a row whose Sno has that value, so typing 12 finds protocol
    ''' number 12 unless a protocol is literally named 12. On a hit, Text7 gets the Sno, Text2 gets
    ''' the stored name, and True is returned.
    ''' </summary>
    Public Function Sk_ResolveProdStartProtocol(FRM) As Boolean
        ' False covers both blank input and no match. An exception is not caught here and reaches
        ' the caller after Finally runs.
        Sk_ResolveProdStartProtocol = False

        Dim M_BatchTable As String = Sk_ProdStartSqlText(FRM.Text2.Text)
        ' This return happens before scon is touched, so the shared connection is left as the
        ' caller had it.
        If M_BatchTable = "" Then Exit Function

        Dim DT As New System.Data.DataTable
        ' ltrim(rtrim()) on the column lets stored names with stray spaces still match the
        ' already-trimmed input.
        Dim SQLText As String = "Select Sno,batchtablename From batchtable Where ltrim(rtrim(batchtablename)) = '" & M_BatchTable & "'"

        scon = New OleDb.OleDbConnection(PmsConMfg)
        Try
            scon.Open()
            Dim SDA As New OleDbDataAdapter(SQLText, scon)
            SDA.Fill(DT)

            If DT.Rows.Count = 0 AndAlso IsNumeric(M_BatchTable) Then
                ' Clear removes no rows here, since none were found, but keeps the columns, so the
                ' second Fill reuses the same schema.
                DT.Clear()
                ' Val on both sides lets a Sno stored as text or as a number match; input "12"
                ' becomes the number 12 in the SQL.
                SQLText = "Select Sno,batchtablename From batchtable Where Val(Sno) = " & Val(M_BatchTable)
                SDA = New OleDbDataAdapter(SQLText, scon)
                SDA.Fill(DT)
            End If

            ' When several rows match, only the first is used.
            If DT.Rows.Count > 0 Then
                FRM.Text7.Text = DT.Rows(0)("Sno").ToString()
                FRM.Text2.Text = DT.Rows(0)("batchtablename").ToString()
                Sk_ResolveProdStartProtocol = True
            End If
        Finally
            DT.Dispose()
            ' Finally closes scon on success and on failure, and DT is disposed even when an
            ' exception escapes.
            If scon.State = ConnectionState.Open Then scon.Close()
        End Try
    End Function

    ''' <summary>
    ''' Turns a day-first masked date into an Access date literal, or into the word Null, for use in
    ''' INSERT and UPDATE text. Full dates are read as dd/MM/yyyy. Month-only values (P_MonthOnly)
    ''' are read as MM/yyyy and become the first day of that month. The literal is written
    ''' month-first inside #, the form Access reads, so day 05 with month 03 comes out as
    ''' #03/05/...#.
    ''' </summary>
    Private Function Sk_ProdStartDateLiteral(P_Value As Object,
                                             Optional P_MonthOnly As Boolean = False) As String
        Dim M_Text As String = ""
        If Not IsNothing(P_Value) Then
            M_Text = P_Value.ToString().Trim()
        End If
        ' An unfilled mask such as "  /  /    " reduces to blank once slashes are removed and the
        ' rest is trimmed, so empty boxes become Null rather than an error.
        If M_Text = "" Or M_Text.Replace("/", "").Trim() = "" Then
            Return "Null"
        End If

        Try
            Dim M_Parts As String() = M_Text.Split("/"c)
            Dim M_Date As DateTime
            If P_MonthOnly Then
                ' A wrong number of parts, for example a full date given where a month-year is
                ' expected, also yields Null.
                If M_Parts.Length <> 2 Then Return "Null"
                ' Val tolerates padding spaces in each part. A blank part gives 0, which the
                ' DateTime constructor rejects.
                M_Date = New DateTime(CInt(Val(M_Parts(1))), CInt(Val(M_Parts(0))), 1)
            Else
                If M_Parts.Length <> 3 Then Return "Null"
                M_Date = New DateTime(CInt(Val(M_Parts(2))), CInt(Val(M_Parts(1))), CInt(Val(M_Parts(0))))
            End If
            Return "#" & Format(M_Date, "MM/dd/yyyy") & "#"
        Catch
            Return "Null"
        End Try
    End Function

    ''' <summary>
    ''' Sets the form up for a new entry. MaskEdBox1 gets today's date, and Text1 gets the result of
    ''' SK_NewMultiIntSNo for Prodstart's Sno keyed on that date. Text9 gets the PrintForms Sno
    ''' registered for this form's Name. Under On Error Resume Next a failing step is skipped and
    ''' the following ones still run.
    ''' </summary>
    Public Sub SK_PrepareProdstartForm(FRM)
        On Error Resume Next
        Dim FRMname
        Dim Sql As String
        Dim M_con As New ADODB.Connection
        ' SK_NewMultiIntSNo takes an ADODB connection, so one is opened beside the OleDb scon used
        ' for the PrintForms lookup.
        M_con.Open(PmsConMfg)
        Dim DT As New DataTable
        Dim DA As OleDbDataAdapter
        Dim SqlText As String = String.Empty

        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        ' The date has to be set first because the next line passes MaskEdBox1.Text to the
        ' numbering call.
        FRM.MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
        FRM.Text1.Text = SK_NewMultiIntSNo("Sno", "Prodstart", M_con, FRM.MaskEdBox1.Text, "Sdate")
        FRMname = FRM.Name
        ' Forms are matched by their Name against the trimmed Formname column, and only the first
        ' row is used.
        SqlText = "Select * From PrintForms Where ltrim(rtrim(Formname)) = '" & FRMname & "'"
        DT = New DataTable
        DA = New OleDbDataAdapter(SqlText, scon)
        DA.Fill(DT)
        ' A blank Sno leaves Text9 unchanged rather than clearing it.
        If DT.Rows(0)("Sno").ToString() <> "" Then
            FRM.Text9.Text = DT.Rows(0)("Sno").ToString()
        End If
        DT.Dispose()
        scon.Close()
        M_con.Close()
    End Sub

    ''' <summary>
    ''' Fills the protocol part of the form. It first normalises Text2 through
    ''' Sk_ResolveProdStartProtocol, then lists each product of that protocol from batchtabledetail2
    ''' in dglist1 (Pno and name). Composition and product details are then loaded for the product
    ''' on the first detail row only. With no detail rows, P_Pno stays "" and both detail calls run
    ''' with that value.
    ''' </summary>
    Public Sub Sk_GetProdStartProtocol(FRM)
        Dim DT As New DataTable
        Dim P_Sno As Integer
        Dim SqlText As String = String.Empty
        Dim DA As New OleDbDataAdapter
        Dim P_Pno As String

        ' The Boolean result is not checked. An unresolved name stays as typed, and the detail
        ' query below simply finds no rows for it.
        Sk_ResolveProdStartProtocol(FRM)

        scon = New OleDbConnection(PmsConMfg)
        scon.Open()

        ' The grid is cleared first so repeated calls replace the list instead of appending to it.
        FRM.dglist1.Rows.Clear()
        P_Pno = ""

        Dim P_BatchTable As String = Sk_ProdStartSqlText(FRM.Text2.Text)
        Dim M_ProdMainDb As String = Sk_ProdStartMainDbRef(scon)
        ' The left join keeps detail rows whose product is missing from the main database; their
        ' name cell then receives DBNull.
        SqlText = "Select batchtabledetail2.*, a.pname From batchtabledetail2 left join " & M_ProdMainDb & ".[product]  a on batchtabledetail2.pno=a.pno1 Where ltrim(Rtrim(batchtabledetail2.batchtablename)) = '" & P_BatchTable & "'"

        DA = New OleDbDataAdapter(SqlText, scon)
        DT = New DataTable
        DA.Fill(DT)

        If DT.Rows.Count > 0 Then
            P_Pno = DT.Rows(0)("Pno")
            P_Sno = 0
            For Each DR As DataRow In DT.Rows
                FRM.dglist1.Rows.Add()
                ' RowCount - 1 is the index of the row just added, provided the grid shows no
                ' trailing new-row line.
                P_Sno = FRM.dglist1.RowCount - 1
                FRM.dglist1(0, P_Sno).Value = DR("Pno")
                FRM.dglist1(1, P_Sno).Value = DR("Pname")
            Next
        End If
        DT.Dispose()
        scon.Close()

        ' scon is closed by now; each of the two calls puts its own new connection in scon, then
        ' opens and closes it.
        Sk_GetProdstartComposition(FRM, P_Pno)
        Sk_GetProdstartProductdetail(FRM, P_Pno)
        scon.Close()
    End Sub

    ''' <summary>
    ''' Lists the composition names of product P_Pno in dglist2, sorted by name, by joining
    ''' Prodcompdetail to the Comp table of the main database. The grid is cleared first, so an
    ''' unknown or blank product leaves it empty. On Error Resume Next passes over errors, and later
    ''' steps still run.
    ''' </summary>
    Public Function Sk_GetProdstartComposition(FRM, P_Pno)
        On Error Resume Next
        Dim DT As New DataTable
        Dim DA As New OleDbDataAdapter
        Dim P_Sno As Integer
        Dim SqlText As String = String.Empty

        scon = New OleDbConnection(PmsConMfg)
        scon.Open()

        FRM.dglist2.Rows.Clear()
        Dim M_ProdMainDb As String = Sk_ProdStartMainDbRef(scon)
        ' Val(Prodcompdetail.Pno) compares the stored product number as a number, so "007" and 7
        ' count as the same product.
        SqlText = "Select [Comp].Compname As Composition From Prodcompdetail INNER JOIN " & M_ProdMainDb & ".[Comp] On ProdCompdetail.Compno = [Comp].Compno Where Val(Prodcompdetail.Pno) = '" & P_Pno & "' Order By [Comp].Compname"

        DA = New OleDbDataAdapter(SqlText, scon)
        DT = New DataTable
        DA.Fill(DT)

        Dim RCount As Integer = DT.Rows.Count
        If RCount > 0 Then
            For Each DR As DataRow In DT.Rows
                FRM.dglist2.Rows.Add()
                P_Sno = FRM.dglist2.RowCount - 1
                FRM.dglist2(0, P_Sno).Value = DR("Composition")
            Next
        End If
        DT.Dispose()
        scon.Close()
    End Function

    ''' <summary>
    ''' Shows six facts about product P_Pno from the main database's ProductDetail in Label7 to
    ''' Label17: generic name, manufacturing licence number, validity, shelf life, storage condition
    ''' and warning. All six labels are blanked first, so a product with no ProductDetail row, or
    ''' with a blank field, never keeps the previous product's text. Any exception is shown in a
    ''' message box rather than passed on.
    ''' </summary>
    Public Function Sk_GetProdstartProductdetail(ByVal frm As Object, ByVal P_Pno As Object)
        Try
            Dim M_SqlText As String = String.Empty
            Dim M_DT As New DataTable
            Dim M_DA As New OleDbDataAdapter
            scon = New OleDbConnection(PmsConMfg)
            scon.Open()

            frm.Label7.Text = ""
            frm.Label9.Text = ""
            frm.Label11.Text = ""
            frm.Label13.Text = ""
            frm.Label15.Text = ""
            frm.Label17.Text = ""

            Dim M_ProdMainDb As String = Sk_ProdStartMainDbRef(scon)
            M_SqlText = "Select * From " & M_ProdMainDb & ".[ProductDetail] Where Val(Pno1) = '" & P_Pno & "'"
            M_DT = New DataTable
            M_DA = New OleDbDataAdapter(M_SqlText, scon)
            M_DA.Fill(M_DT)

            If M_DT.Rows.Count > 0 Then

                ' The ToString test treats DBNull as blank, since DBNull.ToString() is "", so a
                ' null field is never assigned to a label.
                If M_DT.Rows(0)("GenericName").ToString() <> "" Then
                    frm.Label7.Text = M_DT.Rows(0)("GenericName")
                End If

                If M_DT.Rows(0)("MfgLicNo").ToString() <> "" Then
                    frm.Label9.Text = M_DT.Rows(0)("MfgLicNo")
                End If

                If M_DT.Rows(0)("Validupto").ToString() <> "" Then
                    frm.Label11.Text = M_DT.Rows(0)("Validupto")
                End If

                If M_DT.Rows(0)("ShelfLife").ToString() <> "" Then
                    frm.Label13.Text = M_DT.Rows(0)("ShelfLife")
                End If

                If M_DT.Rows(0)("StoreCond").ToString() <> "" Then
                    frm.Label15.Text = M_DT.Rows(0)("StoreCond")
                End If

                If M_DT.Rows(0)("DWarning").ToString() <> "" Then
                    frm.Label17.Text = M_DT.Rows(0)("DWarning")
                End If
            End If

            M_DT.Dispose()
            scon.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Appends to dgReg one line per requisition whose Prodno equals the start number in Text1,
    ''' showing the requisition type name and its Sno. The grid is not cleared here;
    ''' SK_GetPrevProdStartSno clears dgReg before calling.
    ''' </summary>
    Public Sub Sk_GetProdstartReqdetail(ByVal frm As Object)
        Dim P_Sno As Integer
        Dim SqlText As String = String.Empty
        Dim DT As New DataTable
        Dim DA As New OleDbDataAdapter

        scon = New OleDbConnection(PmsConMfg)
        scon.Open()

        ' The inner join drops requisitions whose SType has no matching Rqtabletype row.
        SqlText = "Select RqtableType.Sname As Type,Rqtable.Sno As Invno From Rqtable INNER JOIN Rqtabletype On Rqtable.SType = RqtableType.Sno  Where Val(Rqtable.Prodno) = '" & Replace(frm.Text1.Text, "'", "''") & "'"
        DA = New OleDbDataAdapter(SqlText, scon)
        DT = New DataTable
        DA.Fill(DT)

        Dim RCount As Integer = DT.Rows.Count
        If RCount > 0 Then
            For Each DR As DataRow In DT.Rows
                frm.dgReg.Rows.Add()
                P_Sno = frm.dgReg.RowCount - 1
                frm.dgReg(0, P_Sno).value = DR("Type")
                frm.dgReg(1, P_Sno).value = DR("Invno")
            Next
        End If
        DT.Dispose()
        scon.Close()
    End Sub

    ''' <summary>
    ''' Builds the report checklist in dgReport for the protocol in Text2, one row per
    ''' BatchReportDetail entry with its ReportName. When the entry names a TableName, that table is
    ''' searched for records of the start number in Text1. A hit marks the row Completed with the
    ''' first record's "Sno [dd/MM/yy]"; otherwise the row is Not Completed. Entries without a table
    ''' name are always Not Completed, and dgReport is not cleared here.
    ''' </summary>
    Public Sub Sk_GetProdstartReportdetail(ByVal FRM As Object)
        Dim P_Sno As Integer
        Dim SqlText As String = String.Empty
        Dim DT As New DataTable
        Dim DA As New OleDbDataAdapter
        Dim P_TblName As String = ""
        Dim MPDate As String
        Dim str As String = ""

        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        Dim P_Status As Integer
        Dim rs As New ADODB.Recordset

        Dim P_Prodno As Integer
        Dim P_Tbl As String = FRM.Text2.Text.Trim.Replace("'", "''")
        SqlText = "Select * From BatchReportDetail Where BatchTableName = '" & P_Tbl & "'"
        DA = New OleDbDataAdapter(SqlText, scon)
        DT = New DataTable
        DA.Fill(DT)

        Dim RCount As Integer = DT.Rows.Count
        If RCount > 0 Then
            For Each DR As DataRow In DT.Rows
                FRM.dgReport.Rows.Add()
                P_Sno = FRM.dgReport.RowCount - 1
                FRM.dgReport(0, P_Sno).Value = DR("ReportName")

                If IsDBNull(DR("TableName")) = False AndAlso DR("TableName").ToString.Trim <> "" Then
                    P_TblName = DR("TableName").ToString.Trim
                Else
                    P_TblName = ""
                End If

                ' Reset for each report so that a Completed result cannot carry into the next row.
                P_Status = 0
                If P_TblName <> "" Then
                    Dim M_Con As New ADODB.Connection
                    ' A new ADODB connection is opened and closed for each report table, while the
                    ' single recordset rs is reused and closed each time.
                    M_Con.Open(PmsConMfg)
                    str = "Select * From " & P_TblName & " Where Val(Prodno) = '" & Replace(FRM.Text1.Text, "'", "''") & "'"
                    ' A static cursor is what makes RecordCount return the real number of rows; a
                    ' forward-only cursor would report -1.
                    rs.Open(str, M_Con, ADODB.CursorTypeEnum.adOpenStatic)
                    Dim Sno As Integer
                    Dim Date1 As String
                    RCount = rs.RecordCount
                    If RCount > 0 Then
                        Sno = rs.Fields("Sno").Value
                        Date1 = Format(rs.Fields("Sdate").Value, "dd/MM/yy")
                        str = Sno & " [" & Date1 & "]"
                        P_Status = 5
                    End If
                    rs.Close()
                    M_Con.Close()
                End If
                If P_Status > 0 Then
                    FRM.dgReport(1, P_Sno).Value = "Completed"
                    FRM.dgReport(2, P_Sno).Value = str
                Else
                    FRM.dgReport(1, P_Sno).Value = "Not Completed"
                End If
            Next
        End If
        DT.Dispose()
        scon.Close()
    End Sub

    ''' <summary>
    ''' Saves the Prodstart entry. Required fields are checked in order: serial number, non-zero
    ''' serial, start date, protocol, BMR number, batch number, batch size. The first failure shows
    ''' a message, focuses that control and leaves. After a Yes/No confirmation the dates are turned
    ''' into literals, and the row is updated when Command2 reads "&amp;Modify" or inserted
    ''' otherwise.
    ''' </summary>
    Public Sub SK_AcceptProdstartSno(ByVal FRM As Object)
        Dim Sqltext As String = String.Empty
        Dim rs As New ADODB.Recordset
        Dim Con As New ADODB.Connection
        Dim Sqlstring As String
        Dim StartDateLit As String
        Dim CommDateLit As String
        Dim CompleteDateLit As String
        Dim MfgDateLit As String
        Dim ExpDateLit As String
        ' Both connections open before the Try, so any exit inside it, including the validation
        ' Exit Sub lines, passes through Finally and closes them.
        Con.Open(PmsConMfg)
        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        Try
        If FRM.Text1.Text = "" Then
            MsgBox("Please Enter Serial No. !!!", MsgBoxStyle.Information)
            FRM.Text1.Focus()
            Exit Sub
        ElseIf FRM.Text1.Text = "0" Then
            MsgBox("Equipment No. Cannot Be Zero ???", MsgBoxStyle.Information)
            FRM.Text1.Focus()
            Exit Sub
        ElseIf FRM.MaskEdBox1.Text = "  /  /    " Then
            MsgBox("Please Enter S.Date ???", MsgBoxStyle.Information)
            FRM.MaskEdBox1.Focus()
            Exit Sub
        ElseIf FRM.Text2.Text = "" Then
            MsgBox("Please Enter Protocol ???", MsgBoxStyle.Information)
            FRM.Text2.Focus()
            Exit Sub
        ElseIf FRM.Text3.Text = "" Then
            MsgBox("Please Enter BMR No. ???", MsgBoxStyle.Information)
            FRM.Text3.Focus()
            Exit Sub
        ElseIf FRM.Text4.Text = "" Then
            MsgBox("Please Enter Batch No ???", MsgBoxStyle.Information)
            FRM.Text4.Focus()
            Exit Sub
        ElseIf FRM.Text5.Text = "" Then
            MsgBox("Please Enter Batch Size ???", MsgBoxStyle.Information)
            FRM.Text5.Focus()
            Exit Sub
        End If

        Dim msg As String
        Dim style As MsgBoxStyle
        Dim response As MsgBoxResult
        Dim Common As String
        Dim P_Caption As String = FRM.Command2.Text.Trim
        ' Mid from position 2 drops the leading "&" of the caption, and a length beyond the end is
        ' clipped. "&Modify" gives "    Modify !!! " followed by a new line and "Are You Sure ?".
        Common = Space(4) + Mid(P_Caption, 2, P_Caption.Length) + " !!! " & vbCr & "Are You Sure ?"
        ' 4 + 64 is YesNo plus the Information icon.
        style = 4 + 64
        response = MsgBox(Common, style, " Production Start")
        If response = MsgBoxResult.Yes Then

            StartDateLit = Sk_ProdStartDateLiteral(FRM.MaskEdBox1.Text)
            CommDateLit = Sk_ProdStartDateLiteral(FRM.MaskEdBox2.Text)
            CompleteDateLit = Sk_ProdStartDateLiteral(FRM.MaskEdBox3.Text)
            ' Manufacturing and expiry dates are month-year values and are stored as the first day
            ' of that month.
            MfgDateLit = Sk_ProdStartDateLiteral(FRM.MaskEdBox4.Text, True)
            ExpDateLit = Sk_ProdStartDateLiteral(FRM.MaskEdBox5.Text, True)

            ' Only the start date must be valid; the other four dates silently become Null when
            ' blank or invalid.
            If StartDateLit = "Null" Then
                MsgBox("Please Enter Valid S.Date ???", MsgBoxStyle.Information)
                FRM.MaskEdBox1.Focus()
                Exit Sub
            End If
            ' SK_GetPrevProdStartSno sets this caption to "&Modify" when the row exists and to
            ' "&Accept" when it does not, so the caption decides between UPDATE and INSERT.
            If FRM.Command2.Text = "&Modify" Then
                ' BatchSize and Sno go in through Val, so non-numeric text becomes 0 and "12abc"
                ' becomes 12.
                Sqlstring = "update Prodstart set Sdate = " & StartDateLit _
                & ",CommDate =" & CommDateLit _
                & ",CompleteDate =" & CompleteDateLit _
                & ",MfgDate =" & MfgDateLit _
                & ",ExpDate =" & ExpDateLit _
                & ",ProtocolName = '" & Sk_ProdStartSqlText(FRM.Text2.Text) & "'" _
                & ",BMRNo = '" & Sk_ProdStartSqlText(FRM.Text3.Text) & "'" _
                & ",BatchNo = '" & Sk_ProdStartSqlText(FRM.Text4.Text) & "'" _
                & ",BatchSize = " & Val(FRM.Text5.Text.Trim) _
                & " where Sno = " & Val(FRM.Text1.Text)

                Using Sqlcommand As New OleDbCommand
                    Sqlcommand.Connection = scon
                    Sqlcommand.CommandText = Sqlstring
                    Sqlcommand.CommandType = CommandType.Text
                    Sqlcommand.ExecuteNonQuery()
                End Using

            Else
                ' The new row takes its Sno directly from Text1, and a duplicate number is left to
                ' the database to accept or reject.
                Sqlstring = "INSERT INTO Prodstart (Sno, Sdate, CommDate, CompleteDate, MfgDate, ExpDate, ProtocolName, BMRNo, BatchNo, BatchSize) Values(" & Val(FRM.Text1.Text) & "," _
                            & StartDateLit & "," & CommDateLit & "," & CompleteDateLit & "," _
                            & MfgDateLit & "," & ExpDateLit & ",'" & Sk_ProdStartSqlText(FRM.Text2.Text) & "','" & Sk_ProdStartSqlText(FRM.Text3.Text) & "','" _
                            & Sk_ProdStartSqlText(FRM.Text4.Text) & "'," & Val(FRM.Text5.Text.Trim) & ")"

                Using Sqlcommand As New OleDbCommand
                    Sqlcommand.Connection = scon
                    Sqlcommand.CommandText = Sqlstring
                    Sqlcommand.CommandType = CommandType.Text
                    Sqlcommand.ExecuteNonQuery()
                End Using

            End If

            ' After an insert, a fresh number is fetched for the next entry using the same start
            ' date. After a modify, the number in Text1 stays for further edits.
            If FRM.Command2.Text = "&Accept" Then
                FRM.Text1.Text = SK_NewMultiIntSNo("Sno", "Prodstart", Con, FRM.MaskEdBox1.Text, "Sdate")
                FRM.Text2.Focus()
            Else
                FRM.Text1.Focus()
            End If
        End If
        Finally
            If scon.State = ConnectionState.Open Then scon.Close()
            If Con.State = ADODB.ObjectStateEnum.adStateOpen Then Con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the Prodstart row numbered in Text1 after two gates: Sk_ProdStartSnoDelPermission
    ''' must find no manufacturing records for it, and the user must answer Yes. The form is then
    ''' reloaded through SK_GetPrevProdStartSno, which finds no row and puts the form back into
    ''' new-entry mode with Command2 reading "&amp;Accept".
    ''' </summary>
    Public Sub SK_DeleteProdStartSno(ByVal FRM As Object)
        Dim M_Delete As String
        Dim M_Command As OleDbCommand
        Dim Sqlstring As String = String.Empty
        Dim response As String
        Dim Con As New ADODB.Connection
        Dim P_SNo As String
        Con.Open(PmsConMfg)
        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        Dim M_Ok As Boolean
        M_Ok = Sk_ProdStartSnoDelPermission(FRM.Text1.Text)
        If M_Ok = True Then
            response = MsgBox("Delete ???" & vbCr & "Are You Sure ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If response = MsgBoxResult.Yes Then
                ' val(Sno) compared with the quoted number removes each row whose Sno has that
                ' numeric value.
                Sqlstring = "Delete * From Prodstart where val(Sno) = '" & Replace(FRM.Text1.Text, "'", "''") & "'"
                M_Command = New OleDbCommand(Sqlstring, scon)
                M_Command.ExecuteNonQuery()
                M_Command.Dispose()

                ' Text1 is put back after the SK_NewMultiIntSNo call, so the box ends showing the
                ' number that was just deleted, read again so the form is in its new-entry state.
                P_SNo = FRM.Text1.Text
                FRM.Text1.Text = ""
                FRM.Text1.Text = SK_NewMultiIntSNo("Sno", "Prodstart", Con, FRM.MaskEdBox1.Text, "Sdate")
                FRM.Text1.Text = P_SNo
                SK_GetPrevProdStartSno(FRM)
                FRM.Text1.Focus()

            End If
        Else
            MsgBox("Please Delete All MFG Processing Details For This Prod No. ???", MsgBoxStyle.Information)
        End If
        scon.Close()
        Con.Close()
    End Sub

    ''' <summary>
    ''' Loads the Prodstart row numbered in Text1. Text fields, the check box, the four optional
    ''' date boxes and the requisition grid are cleared first and requisitions reloaded, so nothing
    ''' from the previous entry survives. A found row fills the form, enables Command5, Command4 and
    ''' Command1, and sets Command2 to "&amp;Modify". A missing row disables those buttons and sets
    ''' "&amp;Accept". The form's RefreshProtocolDetails is called at the end in both cases.
    ''' </summary>
    Public Sub SK_GetPrevProdStartSno(ByVal frm As Object)

        Dim DT As New DataTable
        Dim DA As New OleDbDataAdapter
        Dim RC As Integer
        Dim SqlText As String = String.Empty

        scon = New OleDbConnection(PmsConMfg)
        scon.Open()

        frm.Text2.Text = ""
        frm.Text3.Text = ""
        frm.Text4.Text = ""
        frm.Text5.Text = ""
        frm.Check1.Checked = 0

        ' Removing the mask lets Text be emptied as plain text. The mask is then restored: full
        ' dates (##/##/####) in boxes 2 and 3 and month-year (##/####) in boxes 4 and 5, matching
        ' what Sk_ProdStartDateLiteral reads.
        frm.MaskEdBox2.Mask = ""
        frm.MaskEdBox2.Text = ""
        frm.MaskEdBox2.Mask = "##/##/####"

        frm.MaskEdBox3.Mask = ""
        frm.MaskEdBox3.Text = ""
        frm.MaskEdBox3.Mask = "##/##/####"

        frm.MaskEdBox4.Mask = ""
        frm.MaskEdBox4.Text = ""
        frm.MaskEdBox4.Mask = "##/####"

        frm.MaskEdBox5.Mask = ""
        frm.MaskEdBox5.Text = ""
        frm.MaskEdBox5.Mask = "##/####"

        ' Sk_GetProdstartReqdetail only appends, so the grid must be emptied here.
        frm.dgReg.rows.clear

        ' Sk_GetProdstartReqdetail puts its own connection in scon and closes it. The adapter
        ' below then uses that closed connection, and Fill opens and closes a closed connection by
        ' itself.
        scon.Close()
        Sk_GetProdstartReqdetail(frm)

        SqlText = "Select * from Prodstart where val(Sno) = '" & Replace(frm.Text1.Text, "'", "''") & "'"
        DT = New DataTable
        DA = New OleDbDataAdapter(SqlText, scon)
        DA.Fill(DT)
        RC = DT.Rows.Count

        If RC > 0 Then
            frm.Command5.Enabled = True
            frm.Command4.Enabled = True
            frm.Command1.Enabled = True
            frm.Command2.Text = "&Modify"

            ' A blank Sdate leaves MaskEdBox1 as it was.
            If DT.Rows(0)("Sdate").ToString <> "" Then
                frm.MaskEdBox1.Text = Format(DT.Rows(0)("Sdate"), "dd/MM/yyyy")
            End If

            ' A null date gives an empty box, which Sk_ProdStartDateLiteral later turns back into
            ' Null on save.
            If IsDBNull(DT.Rows(0)("CommDate")) = False Then
                frm.MaskEdBox2.Text = Format(DT.Rows(0)("CommDate"), "dd/MM/yyyy")
            Else
                frm.MaskEdBox2.Text = ""
            End If

            If IsDBNull(DT.Rows(0)("CompleteDate")) = False Then
                frm.MaskEdBox3.Text = Format(DT.Rows(0)("CompleteDate"), "dd/MM/yyyy")
            Else
                frm.MaskEdBox3.Text = ""
            End If

            If IsDBNull(DT.Rows(0)("MfgDate")) = False Then
                ' The month-year format matches the ##/#### mask set above.
                frm.MaskEdBox4.Text = Format(DT.Rows(0)("MfgDate"), "MM/yyyy")
            Else
                frm.MaskEdBox4.Text = ""
            End If

            If IsDBNull(DT.Rows(0)("ExpDate")) = False Then
                frm.MaskEdBox5.Text = Format(DT.Rows(0)("ExpDate"), "MM/yyyy")
            Else
                frm.MaskEdBox5.Text = ""
            End If

            ' Text2 to Text5 were cleared above, so a blank stored value leaves them empty.
            If DT.Rows(0)("ProtocolName") <> "" Then
                frm.Text2.Text = DT.Rows(0)("ProtocolName")
            End If

            If DT.Rows(0)("BMRNo") <> "" Then
                frm.Text3.Text = DT.Rows(0)("BMRNo")
            End If

            If DT.Rows(0)("BatchNo") <> "" Then
                frm.Text4.Text = DT.Rows(0)("BatchNo")
            End If

            If DT.Rows(0)("BatchSize").ToString <> "" Then
                frm.Text5.Text = DT.Rows(0)("BatchSize").ToString
            End If
        Else
            frm.Command5.Enabled = False
            frm.Command4.Enabled = False
            frm.Command1.Enabled = False
            frm.Command2.Text = "&Accept"

        End If
        DT.Dispose()
        scon.Close()
        ' RefreshProtocolDetails is called late-bound, so the form passed in must define it.
        frm.RefreshProtocolDetails()
    End Sub

    ''' <summary>
    ''' Shows start P_Sno in the report window: the start with its protocol's product names, then its
    ''' requisitions. Any P_Rtype but 0 (Preview All) adds its batch records with their lines.
    ''' </summary>
    Public Function SK_ProdStartPrintPreview(ByRef P_Frm As Object, ByRef P_Sno As Object, Optional ByRef P_Prodno As Short = 0, Optional ByRef P_Filename As String = "", Optional ByRef P_Rtype As Integer = 0, Optional ByRef P_PageType As Integer = 0)
        ' Errors are passed over, so a failing step does not stop the preview call.
        On Error Resume Next
        Dim M_Sql As New List(Of String)
        ' Each query has one ? placeholder, and P_Sno is the only key passed to Sk_ReportPreview.
        ' The left joins keep the start even when its protocol has no product rows, and a protocol
        ' listing several products gives one row per product.
        M_Sql.Add("Select ProdStart.*, a.Pname As Product From (ProdStart Left Join batchtabledetail2 On ProdStart.ProtocolName = batchtabledetail2.batchtablename) Left Join " _
                  & Sk_ProdStartMainDbRef(New OleDbConnection(PmsConMfg)) & ".[product] a On batchtabledetail2.Pno = a.Pno1 Where ProdStart.Sno = ?")
        M_Sql.Add("Select Rqtabletype.Sname As Type, Rqtable.* From Rqtable Left Join Rqtabletype On Rqtable.Stype = Rqtabletype.Sno Where Rqtable.Prodno = ?")
        ' The batch-record queries from Sk_ProdBMRPreviewSql follow the two base queries and match
        ' on the Prodno column.
        If P_Rtype <> 0 Then M_Sql.AddRange(Sk_ProdBMRPreviewSql("Prodno"))
        Sk_ReportPreview(PmsConMfg, If(P_Rtype = 0, "ProdStart", "ProdStartAll"), P_Sno, M_Sql.ToArray())
    End Function

    Public Function Sk_ProdStartSelectionwindow(ByRef P_Nbox As TextBox, ByRef P_SQL As Object, ByRef P_Sbox As Control, ByRef P_Con As ADODB.Connection, Optional ByRef P_FocusCol As Integer = 0)

    End Function

    ''' <summary>
    ''' Checks or completes a pairing of start number and product across three text boxes. With no
    ''' start number, a non-blank name box is read as a start number; when that start is found, all
    ''' three boxes are filled from it and its protocol's product, and a blank name box passes. With
    ''' a start number, the product must pass SK_Strvalidate against Product and must equal the Pno
    ''' on the first detail row of that start's protocol.
    ''' </summary>
    Public Function SK_Prodstartvalidate(ByRef P_Startnobox As TextBox, ByRef P_Pnobox As TextBox, ByRef P_Pnamebox As TextBox) As Boolean
        Dim Sqltext As String = String.Empty
        Dim DA As OleDbDataAdapter
        Dim DT As New DataTable
        Dim RCnt As Integer
        scon = New OleDbConnection(PmsConMfg)
        scon.Open()
        ' Val of blank text is 0, so an empty box counts as no start number.
        If Val(P_Startnobox.Text) = 0 Then
            If P_Pnamebox.Text.Trim <> "" Then
                ' Example: with the start box empty and 15 typed in the name box, start 15 is
                ' looked up and, on success, the name box text is replaced by the product name.
                Sqltext = "Select batchtabledetail2.Pno As Pno1 ,ProdStart.Sno As Sno,a.pname  " _
                    & "From (Prodstart INNER JOIN batchtabledetail2 ON ProdStart.ProtocolName = " _
                    & "batchtabledetail2.batchtablename) " _
                    & " left join " & Sk_ProdStartMainDbRef(scon) & ".[product]  a On batchtabledetail2.pno = A.PNO1 " _
                    & " Where val(Prodstart.Sno) = '" & Val(P_Pnamebox.Text) & "'"
                DA = New OleDbDataAdapter
                DA = New OleDbDataAdapter(Sqltext, scon)
                DT = New DataTable
                DA.Fill(DT)
                RCnt = DT.Rows.Count
                If RCnt > 0 Then
                    ' When the protocol lists several products, only the first returned row is
                    ' used.
                    P_Pnobox.Text = DT.Rows(0)("Pno1")
                    P_Pnamebox.Text = DT.Rows(0)("Pname")
                    P_Startnobox.Text = DT.Rows(0)("Sno")
                    SK_Prodstartvalidate = True
                Else
                    SK_Prodstartvalidate = False
                End If
                DT.Dispose()
            Else
                SK_Prodstartvalidate = True
            End If
        Else
            If SK_Strvalidate(P_Pnamebox, P_Pnobox, "Pno1", "Pname", "Product", G_Con, "") = True Then
                Sqltext = "Select batchtabledetail2.Pno As Pno1 ,ProdStart.Sno As Sno From Prodstart INNER JOIN " _
                        & "batchtabledetail2 On Prodstart.Protocolname = " _
                        & "batchtabledetail2.batchtablename Where val(Prodstart.Sno) = '" & Val(P_Startnobox.Text) & "'"
                DA = New OleDbDataAdapter(Sqltext, scon)
                DT = New DataTable
                DA.Fill(DT)
                RCnt = DT.Rows.Count
                If RCnt > 0 Then
                    ' The comparison is text against the stored Pno1 and, under Option Compare
                    ' Text, ignores case.
                    If P_Pnobox.Text = DT.Rows(0)("Pno1") Then
                        SK_Prodstartvalidate = True
                    Else
                        SK_Prodstartvalidate = False
                    End If
                Else
                    SK_Prodstartvalidate = False
                End If
                DT.Dispose()
            Else
                SK_Prodstartvalidate = False
            End If
        End If
        scon.Close()
    End Function

    ''' <summary>
    ''' Returns the text of a UNION query that lists batch records of table P_Tbl with their
    ''' production-start details. There is one SELECT per product found in P_Tbl, each carrying that
    ''' product's name as a literal Product column and its dates formatted as text. The returned SQL
    ''' ends with " Order By Sdate,Sno". On Error Resume Next passes over errors.
    ''' </summary>
    Public Function Sk_BatchRecordRSource(ByRef P_Tbl As String)
        On Error Resume Next
        Dim M_sql As String
        Dim Pno As String
        Dim Pname As String
        Dim Pno1 As Integer
        Dim SQLText As String = String.Empty
        Dim Prdlist As String = String.Empty
        Dim M_Con As New ADODB.Connection
        M_Con.Open(PmsConMfg)

        Dim M_RS As New ADODB.Recordset
        ' Gathers the distinct Pno1 values of P_Tbl into a quoted list such as '3','7' for the IN
        ' clause below.
        M_RS.Open("Select Distinct " & P_Tbl & ".Pno1 As Pno1 From " & P_Tbl & "" & "", M_Con, ADODB.CursorTypeEnum.adOpenDynamic)
        Do While Not M_RS.EOF
            If Prdlist = "" Then
                Prdlist = "'" & M_RS.Fields("Pno1").Value & "'"
            Else
                Prdlist = Prdlist & ",'" & M_RS.Fields("Pno1").Value & "'"
            End If
            M_RS.MoveNext()
        Loop
        M_RS.Close()

        ' The seed query matches Pno1 0 and gives the UNION its first branch, so SQLText is
        ' already non-empty before the loop and stays a usable query when no product matches.
        SQLText = "Select " & P_Tbl & ".Sno As Sno," _
                    & P_Tbl & ".Sdate As Sdate,'' As Product," _
                    & "ProdStart.Batchno As Batchno,ProdStart.BatchSize As BatchSize," _
                    & "ProdStart.Mfgdate As Mfgdate,ProdStart.Expdate As Expdate," _
                    & "ProdStart.BMRNo As BMRNo,ProdStart.Sno As Prodno," _
                    & "Prodstart.Sdate As Proddate,Prodstart.CommDate As CommDate," _
                    & "Prodstart.CompleteDate As CompleteDate,Prodstart.ProtocolName As ProtocolName From " _
                    & P_Tbl & " INNER JOIN ProdStart On Prodstart.Sno = " & P_Tbl _
                    & ".Prodno Where Val(" & P_Tbl & ".Pno1) = '0'"
        ' Product is read through G_Con, not through M_Con.
        M_RS.Open("Select * From Product Where Val(Pno1) In (" & Prdlist & ")", G_Con, ADODB.CursorTypeEnum.adOpenDynamic)
        ' If the open above failed, for instance on an empty product list, the recordset stays
        ' closed and the State test ends the loop at once.
        Do While M_RS.State = ADODB.ObjectStateEnum.adStateOpen AndAlso Not M_RS.EOF
            Pname = M_RS.Fields("Pname").Value
            Pno1 = M_RS.Fields("Pno1").Value
            Pno = M_RS.Fields("Groupname").Value
            ' Quotes in the product name are doubled because the name is embedded as a string
            ' literal column.
            M_sql = "Select " & P_Tbl & ".Sno As Sno," _
                    & "Format(" & P_Tbl & ".Sdate,'dd/mm/yyyy') As Sdate,'" & Replace(Pname, "'", "''") & "' As Product," _
                    & "ProdStart.Batchno As Batchno,ProdStart.BatchSize As BatchSize," _
                    & "Format(ProdStart.Mfgdate,'mm/yyyy') As Mfgdate,Format(ProdStart.Expdate,'mm/yyyy') As Expdate," _
                    & "ProdStart.BMRNo As BMRNo,ProdStart.Sno As Prodno , " _
                    & "Format(Prodstart.Sdate,'dd/mm/yyyy') As Proddate,Format(Prodstart.CommDate,'dd/mm/yyyy') As CommDate," _
                    & "Format(Prodstart.CompleteDate,'dd/mm/yyyy') As CompleteDate,Prodstart.ProtocolName As ProtocolName From " _
                    & P_Tbl & " INNER JOIN ProdStart On Prodstart.Sno = " & P_Tbl _
                    & ".Prodno Where Val(" & P_Tbl & ".Pno1) = '" & Pno1 & "'"
            If SQLText = "" Then
                SQLText = M_sql
            Else
                SQLText = SQLText & " UNION " & M_sql & ""
            End If
            M_RS.MoveNext()
        Loop
        M_RS.Close()

        M_Con.Close()
        SQLText = SQLText & " Order By Sdate,Sno"
        Sk_BatchRecordRSource = SQLText
    End Function

    ''' <summary>
    ''' Returns False when any manufacturing record refers to production number P_Prodno, and True
    ''' otherwise. Tables are checked in groups, one UNION query per group, in this order: capsules;
    ''' liquids with processing, requisitions and BMR; tablets; powders; ointments; and finally oil
    ''' and granule records. The first group with a row stops the search. SK_DeleteProdStartSno uses
    ''' the result to allow or block deletion.
    ''' </summary>
    Public Function Sk_ProdStartSnoDelPermission(ByRef P_Prodno) As Boolean
        Dim M_Count As Integer
        Dim M_Records As String
        Dim Sqltext As String

        Dim Sqltext1 As String = String.Empty
        Dim Sqltext2 As String = String.Empty
        Dim Sqltext3 As String = String.Empty
        Dim Sqltext4 As String = String.Empty
        Dim Sqltext5 As String = String.Empty
        Dim Sqltext6 As String = String.Empty
        Dim Sqltext7 As String = String.Empty
        Dim Sqltext8 As String = String.Empty
        Dim Sqltext9 As String = String.Empty
        Dim Sqltext10 As String = String.Empty
        Dim Sqltext11 As String = String.Empty
        Dim Sqltext12 As String = String.Empty
        Dim Sqltext13 As String = String.Empty

        Dim Con As New ADODB.Connection
        Dim rs As New ADODB.Recordset

        Con.Open(PmsConMfg)

        ' True is the default, and only a non-zero count in some group changes it.
        Sk_ProdStartSnoDelPermission = True

        Dim M_Prodno As String = Replace(P_Prodno, "'", "''")

        Sqltext1 = "Select SNo As Sno From CapBatchComp Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext2 = "Select SNo As Sno From CapBatchReconcilation Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext3 = "Select SNo As Sno From CapEqCleaning Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext4 = "Select SNo As Sno From CapFillingRecord Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext5 = "Select SNo As Sno From CapFingoodTransfer Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext6 = "Select SNo As Sno From CapInProcessChecklist Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext7 = "Select SNo As Sno From CapJobCard Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext8 = "Select SNo As Sno From CapLClear Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext9 = "Select SNo As Sno From CapLeakTest Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext10 = "Select SNo As Sno From CapPackingRecord Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext11 = "Select SNo As Sno From CapProcessingRecord Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext12 = "Select SNo As Sno From CapVisualInspection Where Val(Prodno) = '" & M_Prodno & "'"
        ' Sqltext holds the last query of the group and is read on the right-hand side of the next
        ' assignment before it is replaced by the whole UNION.
        Sqltext = "Select SNo As Sno From CapWtVariation Where Val(Prodno) = '" & M_Prodno & "'"
        Sqltext = Sqltext1 & " UNION " & Sqltext2 & " UNION " & Sqltext3 & " UNION " & Sqltext4 & " UNION " _
                    & Sqltext5 & " UNION " & Sqltext6 & " UNION " & Sqltext7 & " UNION " & Sqltext8 & " UNION " _
                    & Sqltext9 & " UNION " & Sqltext10 & " UNION " & Sqltext11 & " UNION " & Sqltext12 & " UNION " _
                    & Sqltext & ""

        ' A static cursor is needed for RecordCount to give the real count. UNION removes
        ' duplicate Sno values, but only whether the count is above zero matters.
        rs.Open(Sqltext, Con, ADODB.CursorTypeEnum.adOpenStatic)
        M_Count = rs.RecordCount
        rs.Close()

        If M_Count > 0 Then
            Sk_ProdStartSnoDelPermission = False
        Else
            ''End OF Capsules
            Sqltext1 = "Select SNo As Sno From LqBatchComp Where Val(Prodno) = '" & M_Prodno & "'"
            Sqltext2 = "Select SNo As Sno From LqBotWashing Where Val(Prodno) = '" & M_Prodno & "'"
            Sqltext3 = "Select SNo As Sno From LqFillingPacking Where Val(Prodno) = '" & M_Prodno & "'"
            Sqltext4 = "Select SNo As Sno From LqFillPack Where Val(Prodno) = '" & M_Prodno & "'"
            Sqltext5 = "Select SNo As Sno From LqFillVolSeal Where Val(Prodno) = '" & M_Prodno & "'"
            Sqltext6 = "Select SNo As Sno From LqPackingReconcilation Where Val(Prodno) = '" & M_Prodno & "'"
            ' These three tables are tested by their Prodno column itself, so any row for the
            ' production number counts.
            Sqltext7 = "Select Prodno As Sno From processing Where Val(Prodno) = '" & M_Prodno & "'"
            Sqltext8 = "Select Prodno As Sno From RqTable Where Val(Prodno) = '" & M_Prodno & "'"
            Sqltext9 = "Select Prodno As Sno From ProdBMR Where Val(Prodno) = '" & M_Prodno & "'"
            Sqltext = Sqltext1 & " UNION " & Sqltext2 & " UNION " & Sqltext3 & " UNION " & Sqltext4 & " UNION " _
                        & Sqltext5 & " UNION " & Sqltext6 & " UNION " & Sqltext7 & " UNION " & Sqltext8 & " UNION " & Sqltext9 & ""

            rs.Open(Sqltext, Con, ADODB.CursorTypeEnum.adOpenStatic)
            M_Count = rs.RecordCount
            rs.Close()

            If M_Count > 0 Then
                Sk_ProdStartSnoDelPermission = False
            Else
                ''End OF Liquids
                Sqltext1 = "Select SNo As Sno From TabBatchComp Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext2 = "Select SNo As Sno From TabBatchReconcilation Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext3 = "Select SNo As Sno From TabCoatingPolishing Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext4 = "Select SNo As Sno From TabCompression Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext5 = "Select SNo As Sno From TabEqCleaning Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext6 = "Select SNo As Sno From TabFingoodTransfer Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext7 = "Select SNo As Sno From TabFriability Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext8 = "Select SNo As Sno From TabJobCard Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext9 = "Select SNo As Sno From TabLclear Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext10 = "Select SNo As Sno From TabLeakTest Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext11 = "Select SNo As Sno From TabLineClearance Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext12 = "Select SNo As Sno From TabPackingRecord Where Val(Prodno) = '" & M_Prodno & "'"
                ' As in the first group, Sqltext carries this query into the UNION, and Sqltext13
                ' is added after it.
                Sqltext = "Select SNo As Sno From TabVisualInspection Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext13 = "Select SNo As Sno From TabWtVariation Where Val(Prodno) = '" & M_Prodno & "'"
                Sqltext = Sqltext1 & " UNION " & Sqltext2 & " UNION " & Sqltext3 & " UNION " & Sqltext4 & " UNION " _
                            & Sqltext5 & " UNION " & Sqltext6 & " UNION " & Sqltext7 & " UNION " & Sqltext8 & " UNION " _
                            & Sqltext9 & " UNION " & Sqltext10 & " UNION " & Sqltext11 & " UNION " & Sqltext12 & " UNION " _
                            & Sqltext & " UNION " & Sqltext13 & ""

                rs.Open(Sqltext, Con, ADODB.CursorTypeEnum.adOpenStatic)
                M_Count = rs.RecordCount
                rs.Close()

                If M_Count > 0 Then
                    Sk_ProdStartSnoDelPermission = False
                Else
                    ''End OF Tablets
                    Sqltext1 = "Select SNo As Sno From PwdBatchCoding Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext2 = "Select SNo As Sno From PwdBatchReconcilation Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext3 = "Select SNo As Sno From PwdEqCleaning Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext4 = "Select SNo As Sno From PwdFingoodTransfer Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext5 = "Select SNo As Sno From PwdInProcessChecklist Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext6 = "Select SNo As Sno From PwdJobCard Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext7 = "Select SNo As Sno From PwdLineClearance Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext8 = "Select SNo As Sno From PwdMachineUtilisation Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext9 = "Select SNo As Sno From PwdPackProcess Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext10 = "Select SNo As Sno From PwdProcessingRecord Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext11 = "Select SNo As Sno From PwdRejReconcilation Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext = "Select SNo As Sno From PwdWtVariation Where Val(Prodno) = '" & M_Prodno & "'"
                    Sqltext = Sqltext1 & " UNION " & Sqltext2 & " UNION " & Sqltext3 & " UNION " & Sqltext4 & " UNION " _
                                & Sqltext5 & " UNION " & Sqltext6 & " UNION " & Sqltext7 & " UNION " & Sqltext8 & " UNION " _
                                & Sqltext9 & " UNION " & Sqltext10 & " UNION " & Sqltext11 & " UNION " _
                                & Sqltext & ""


                    rs.Open(Sqltext, Con, ADODB.CursorTypeEnum.adOpenStatic)
                    M_Count = rs.RecordCount
                    rs.Close()

                    If M_Count > 0 Then
                        Sk_ProdStartSnoDelPermission = False
                    Else
                        ''End OF Pwder
                        Sqltext1 = "Select SNo As Sno From OintBatchCoding Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext2 = "Select SNo As Sno From OintBatchReconcilation Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext3 = "Select SNo As Sno From OintEqCleaning Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext4 = "Select SNo As Sno From OintFingoodTransfer Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext5 = "Select SNo As Sno From OintInProcessChecklist Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext6 = "Select SNo As Sno From OintJobCard Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext7 = "Select SNo As Sno From OintLineClearance Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext8 = "Select SNo As Sno From OintMachineUtilisation Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext9 = "Select SNo As Sno From OintPackProcess Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext10 = "Select SNo As Sno From OintProcessingRecord Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext11 = "Select SNo As Sno From OintRejReconcilation Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext = "Select SNo As Sno From OintWtVariation Where Val(Prodno) = '" & M_Prodno & "'"
                        Sqltext = Sqltext1 & " UNION " & Sqltext2 & " UNION " & Sqltext3 & " UNION " & Sqltext4 & " UNION " _
                                    & Sqltext5 & " UNION " & Sqltext6 & " UNION " & Sqltext7 & " UNION " & Sqltext8 & " UNION " _
                                    & Sqltext9 & " UNION " & Sqltext10 & " UNION " & Sqltext11 & " UNION " _
                                    & Sqltext & ""


                        rs.Open(Sqltext, Con, ADODB.CursorTypeEnum.adOpenStatic)
                        M_Count = rs.RecordCount
                        rs.Close()

                        If M_Count > 0 Then
                            Sk_ProdStartSnoDelPermission = False
                        Else
                            ''End OF Ointment
                            Sqltext1 = "Select SNo As Sno From OilBatchComp Where Val(Prodno) = '" & M_Prodno & "'"
                            Sqltext2 = "Select SNo As Sno From OilFingoodTransfer Where Val(Prodno) = '" & M_Prodno & "'"
                            Sqltext3 = "Select SNo As Sno From OilJobCard Where Val(Prodno) = '" & M_Prodno & "'"
                            Sqltext4 = "Select SNo As Sno From GranBatchComp Where Val(Prodno) = '" & M_Prodno & "'"
                            Sqltext5 = "Select SNo As Sno From GranFingoodTransfer Where Val(Prodno) = '" & M_Prodno & "'"
                            Sqltext6 = "Select SNo As Sno From GranJobCard Where Val(Prodno) = '" & M_Prodno & "'"
                            Sqltext = Sqltext1 & " UNION " & Sqltext2 & " UNION " & Sqltext3 & " UNION " & Sqltext4 & " UNION " _
                                        & Sqltext5 & " UNION " & Sqltext6 & ""

                            rs.Open(Sqltext, Con, ADODB.CursorTypeEnum.adOpenStatic)
                            M_Count = rs.RecordCount
                            rs.Close()
                            ' The connection is closed here on the deepest path, and the final
                            ' test closes it only when still open, so no path closes it twice.
                            Con.Close()

                            If M_Count > 0 Then
                                Sk_ProdStartSnoDelPermission = False
                            Else
                                ''End Oil

                            End If
                        End If
                    End If
                End If
            End If
        End If
        If Con.State = ADODB.ObjectStateEnum.adStateOpen Then Con.Close()
    End Function
    ''' <summary>
    ''' Deletes the Prodstart row whose Sno is P_Prodno, but only when its CompleteDate is set; a
    ''' row without a completion date is left alone. The result is True on every path, since it is
    ''' set at the start and never changed, and On Error Resume Next passes over errors.
    ''' </summary>
    Public Function Sk_ProdNoMfgProcessDelPermission(ByRef P_Prodno) As Boolean
        On Error Resume Next
        Dim Sqltext As String = String.Empty
        Sk_ProdNoMfgProcessDelPermission = True
        scon = New OleDbConnection(PmsConMfg)
        scon.Open()

        Sqltext = "Delete * From Prodstart Where Sno = '" & Replace(P_Prodno, "'", "''") & "' And CompleteDate is Not Null"
        Using Cmdobj As New OleDb.OleDbCommand
            Cmdobj.Connection = scon
            Cmdobj.CommandText = Sqltext
            Cmdobj.ExecuteNonQuery()
        End Using
        scon.Close()

    End Function

End Module
