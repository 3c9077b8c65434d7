' Backs a requisition slip form: it fills the form's controls from production start, batch
' protocol, product and stock tables, creates and steps through prefixed serial numbers, and
' writes slip headers (RqTable) and slip lines (RqTabledetail). Most routines open their own OleDb
' connection from PmsConMfg, run a query built as a string, copy the first row into numbered
' controls on the form passed in, and close the connection. Product and stock tables live in a
' separate main Access database, which is reached by putting Sk_RqMainDbRef's bracketed database
' reference in front of the table name. The form's controls hold the shared state: Text14 is the
' prefix, Text13 the start number, Text1 the current serial, Label5 and Text19 the batch size and
' unit, and dg the line grid. Type details must therefore be loaded before numbering, and
' production start details before standard quantities. Option Compare Text makes every VB string
' comparison in this module case-insensitive.
Option Compare Text

Module Sk_ModRqTable

    '==========================================================================================================
    Private Function Sk_RqSqlText(ByVal P_Value As Object) As String
    '==========================================================================================================
        If IsNothing(P_Value) Then Return ""
        ' Nothing becomes an empty string. Any other value is trimmed and each single quote is
        ' doubled so it can sit inside a quoted SQL literal: "  ab'c " becomes "ab''c".
        Return P_Value.ToString().Trim().Replace("'", "''")
    End Function

    '==========================================================================================================
    Private Function Sk_RqSnoNumber(ByVal P_Sno As Object, ByVal P_Prefix As Object) As Double
    '==========================================================================================================
        ' The numeric part after the prefix: prefix RQ and "RQ12" give 12.
        Return Val(Mid(P_Sno.ToString().Trim(), Len(Trim(P_Prefix.ToString())) + 1))
    End Function

    '==========================================================================================================
    Private Function Sk_RqConnectionPart(ByVal P_ConnectionString As String, ByVal P_Key As String) As String
    '==========================================================================================================
        If IsNothing(P_ConnectionString) Then Return ""
        ' The connection string is read as "key=value" pairs separated by semicolons. A pair with
        ' no '=' or with '=' as its first character is skipped by the test below.
        Dim P_Parts() As String = P_ConnectionString.Split(New Char() {";"c})
        For Each m_Part As String In P_Parts
            Dim m_EqualPos As Integer = m_Part.IndexOf("="c)
            If m_EqualPos > 0 Then
                Dim m_Key As String = m_Part.Substring(0, m_EqualPos).Trim()
                ' Keys are trimmed and matched without regard to case, and the first match wins.
                ' With the key "data source", the pair " Data Source = C:\a.accdb" returns
                ' "C:\a.accdb" with the spaces around it removed.
                If String.Compare(m_Key, P_Key, True) = 0 Then
                    Return m_Part.Substring(m_EqualPos + 1).Trim()
                End If
            End If
        Next
        ' A missing key returns an empty string. Sk_RqMainDbRef treats that as "not set" and uses
        ' its fallbacks.
        Return ""
    End Function

    '==========================================================================================================
    Private Function Sk_RqMainDbRef(ByVal P_MfgCon As System.Data.OleDb.OleDbConnection) As String
    '==========================================================================================================
        Dim m_ConStr As String = ADOStrcnn.Trim()
        ' ADOStrcnn is preferred. When it is blank, G_Con's string is used instead, and Resume
        ' Next keeps a failed read of G_Con from raising, which leaves m_ConStr empty.
        If m_ConStr = "" Then
            On Error Resume Next
            m_ConStr = G_Con.ConnectionString
            ' Turns off error handling again for the rest of this function, so later errors reach
            ' the caller, whose own On Error Resume Next absorbs them.
            On Error GoTo 0
        End If
        ' Both the location and the Jet database password of the main database come from the same
        ' connection string, so each one falls back on its own below.
        Dim m_DataSource As String = Sk_RqConnectionPart(m_ConStr, "Data Source")
        Dim m_Password As String = Sk_RqConnectionPart(m_ConStr, "Jet OLEDB:Database Password")
        If m_DataSource = "" Then
            ' With no Data Source, the main database is taken to sit in the same folder as the
            ' manufacturing database (P_MfgCon.DataSource). Its file name is the "File" entry from
            ' makeMainFile with ".accdb" appended.
            m_DataSource = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(P_MfgCon.DataSource), makeMainFile(P_MfgCon)("File") & ".accdb")
        End If
        ' A blank password falls back to D_Pwd.
        If m_Password = "" Then m_Password = D_Pwd
        ' Returns Jet's external-database prefix. For data source D and password W the result is
        ' "[; PWD=W;DATABASE=D]". Callers append ".[Product]" or ".[Stock]" to it, so a query on
        ' the manufacturing connection can join or read tables in the main database.
        Return "[; PWD=" & m_Password & ";DATABASE=" & m_DataSource & "]"
    End Function

    '==============================================================================================================================
    Public Sub Sk_PrepareRqTableForm(ByVal frm As SK_FrmRqTable)
    '==============================================================================================================================
        'Preparing 12-11-2025
        On Error Resume Next
        Dim m_LabelName As Object

        ' The connection is local to this call and is closed at the end. On Error Resume Next
        ' means a failed Open lets the queries fail silently and leaves the controls unchanged.
        Dim m_PmsCon As New System.Data.OleDb.OleDbConnection
        Dim m_dt As New System.Data.DataTable
        Dim m_cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_Bu As New System.Data.OleDb.OleDbCommandBuilder
        Dim m_SqlStr As String
        Dim Row As Integer

        m_PmsCon.ConnectionString = PmsConMfg
        m_PmsCon.Open()

        ' Starts the slip date at today in dd/MM/yyyy. Other routines treat the mask's blank
        ' pattern "  /  /    " as "no date".
        frm.MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")

        ' The form's Name is the key into PrintForms, so renaming the form changes which rows are
        ' found here.
        m_LabelName = frm.Name
        ' Trimming the stored Formname on both sides lets names saved with padding still match.
        m_SqlStr = "Select * From PrintForms Where ltrim(rtrim(Formname)) = '" & Replace(CStr(m_LabelName), "'", "''") & "'"

        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_PmsCon)
        m_Da.Fill(m_dt)


        For Row = 0 To m_dt.Rows.Count - 1
            ' The match is case-insensitive because of Option Compare Text. The RAW row's Sno goes
            ' to Text25 and the PACK row's Sno to Text26. Other Sname values are ignored, and if
            ' two rows share an Sname the later row's value is the one left in the box.
            If m_dt.Rows(Row)("Sname") = "REQUISITION (RAW)" Then
                frm.Text25.Text = m_dt.Rows(Row)("Sno")
            End If
            If m_dt.Rows(Row)("Sname") = "REQUISITION (PACK)" Then
                frm.Text26.Text = m_dt.Rows(Row)("Sno")
            End If
        Next Row

        m_dt.Dispose()

        m_PmsCon.Close()
    End Sub

    '================================================================================================================
    Public Sub Sk_GetProdStartno(ByVal frm As Object)
    '================================================================================================================
        'Prepared 12-11-2025
        On Error Resume Next
        Dim m_PmsCon As New System.Data.OleDb.OleDbConnection
        Dim m_dt As New System.Data.DataTable
        Dim m_dt1 As New System.Data.DataTable
        Dim m_dt2 As New System.Data.DataTable
        Dim m_cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_Da1 As New System.Data.OleDb.OleDbDataAdapter
        Dim m_Da2 As New System.Data.OleDb.OleDbDataAdapter
        Dim m_SqlStr As String

        m_PmsCon.ConnectionString = PmsConMfg
        m_PmsCon.Open()

        ' The labels for product, protocol, batch, size and dates are cleared first, so a
        ' production number that is not found leaves them blank instead of showing the previous
        ' lookup. Text19 is not cleared here.
        frm.Label22.Text = ""
        frm.Label17.Text = ""
        frm.Label8.Text = ""
        frm.Label5.Text = ""
        frm.Label12.Text = ""
        frm.Label15.Text = ""

        ' Looks up the production start whose numeric Sno equals the number typed in Text6. Only
        ' the first matching row is used below.
        m_SqlStr = "Select * From Prodstart Where Val(Sno) = '" & Replace(CStr(frm.Text6.Text), "'", "''") & "'"


        m_dt = New System.Data.DataTable()

        m_Da = New System.Data.OleDb.OleDbDataAdapter(m_SqlStr, m_PmsCon)

        m_Da.Fill(m_dt)

        If m_dt.Rows.Count > 0 Then
            If Not IsDBNull(m_dt.Rows(0)("ProtocolName").ToString()) Then
                frm.Label17.Text = m_dt.Rows(0)("ProtocolName").ToString()
            End If
            If Not IsDBNull(m_dt.Rows(0)("BatchNo").ToString()) Then
                frm.Label8.Text = m_dt.Rows(0)("BatchNo").ToString()
            End If
            If Not IsDBNull(m_dt.Rows(0)("BatchSize").ToString()) Then
                frm.Label5.Text = m_dt.Rows(0)("BatchSize").ToString()
            End If
            ' Manufacturing and expiry dates are shown as MM/yyyy. A null date in either column
            ' blanks its label.
            If Not IsDBNull(m_dt.Rows(0)("MfgDate")) Then
                frm.Label12.Text = Format(CDate(m_dt.Rows(0)("MfgDate").ToString()), "MM/yyyy").ToString()
            Else
                frm.Label12.Text = ""
            End If
            If Not IsDBNull(m_dt.Rows(0)("ExpDate")) Then
                frm.Label15.Text = Format(CDate(m_dt.Rows(0)("ExpDate")), "MM/yyyy")
            Else
                frm.Label15.Text = ""
            End If

            m_dt.Dispose()

            ' The protocol name has just been written to Label17, so this second query must run
            ' after the Prodstart read. It left-joins the protocol's batchtabledetail2 rows to the
            ' main Product table on pno = pno1 to get the product name.
            m_SqlStr = "Select batchtabledetail2.*, a.pname From batchtabledetail2 left join " & Sk_RqMainDbRef(m_PmsCon) & ".[Product] a on batchtabledetail2.pno=a.pno1 Where ltrim(Rtrim(batchtabledetail2.batchtablename)) = '" & Sk_RqSqlText(frm.Label17.Text) & "'"


            m_Da = New System.Data.OleDb.OleDbDataAdapter(m_SqlStr, m_PmsCon)

            m_dt = New System.Data.DataTable()

            m_Da.Fill(m_dt)

            If m_dt.Rows.Count > 0 Then
                ' An empty pno in the first row leaves Label22 blank. Otherwise that row's product
                ' name is shown.
                If m_dt.Rows(0)("pno").ToString() = "" Then
                Else
                    frm.Label22.Text = m_dt.Rows(0)("Pname")
                End If
            End If
            m_dt.Dispose()

            ' The batchtable header for the same protocol supplies BatchSizeUnit.
            ' Sk_RqProductStdQty divides Label5 by Text19 to get the number of units.
            m_SqlStr = "Select * From batchtable Where Ltrim(rtrim(batchtablename)) = '" & Sk_RqSqlText(frm.Label17.Text) & "'"

            m_Da2.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_PmsCon)

            m_Da2.Fill(m_dt2)

            ' An empty unit, or no header row, leaves whatever was already in Text19.
            If m_dt2.Rows.Count > 0 Then
                If m_dt2.Rows(0)("BatchSizeUnit").ToString() = "" Then
                Else
                    frm.Text19.Text = m_dt2.Rows(0)("BatchSizeUnit").ToString()
                End If
            End If

        End If

        m_PmsCon.Close()
    End Sub

    '==========================================================================================================================
    Public Function Sk_RqProtocolPnos(ByRef P_Prot As Object)
    '==========================================================================================================================
        'Preparing 12-11-2025
        On Error Resume Next
        Dim m_PmsCon As New System.Data.OleDb.OleDbConnection
        Dim m_dt As New System.Data.DataTable
        Dim m_cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_SqlStr As String
        Dim j As Integer
        Dim m_Recordcount As Integer
        Dim m_Pnolist As String
        m_PmsCon.ConnectionString = PmsConMfg
        m_PmsCon.Open()
        ' Reads every batchtabledetail1 line of the given protocol to collect its product numbers.
        m_SqlStr = "Select * From batchtabledetail1 Where Ltrim(rtrim(batchtablename)) = '" & Sk_RqSqlText(P_Prot) & "'"

        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_PmsCon)
        m_Da.Fill(m_dt)
        m_Recordcount = m_dt.Rows.Count
        m_Pnolist = ""
        If m_Recordcount > 0 Then
            For j = 0 To m_dt.Rows.Count - 1
                ' Builds a quoted, comma-separated list. Rows with Pno 5 and 7 give "'5','7'",
                ' which fits inside an SQL IN (...). No rows gives an empty string.
                If m_Pnolist = "" Then
                    m_Pnolist = "'" & m_dt.Rows(j)("Pno") & "'"
                Else
                    m_Pnolist = m_Pnolist & ",'" & m_dt.Rows(j)("Pno") & "'"
                End If
            Next j
        End If
        m_dt.Dispose()
        ' The function has no declared type, so the list is returned as an Object.
        Sk_RqProtocolPnos = m_Pnolist
        m_PmsCon.Close()
    End Function

    '===============================================================================================
    Public Sub Sk_RqGetGrossWT(ByVal frm As Object)
    '===============================================================================================
        'Preparing 13-11-2025
        On Error Resume Next
        Dim m_tare As Double
        ' Adds the percentage in Text9 to the quantity in Text5. With Text5 = 200, Text9 = 5 and
        ' Text15 = 3: the added amount is 10, Text10 becomes "210.00" and Text16 becomes "213.00".
        m_tare = Val(frm.Text5.text) * Val(frm.Text9.text) / 100
        frm.Text10.text = Val(frm.Text5.text) + Val(m_tare)
        ' "########0.00##" always shows at least two decimals and at most four, so 12.5 shows as
        ' "12.50" and 1.23456 as "1.2346".
        frm.Text10.text = Format(Val(frm.Text10.text), "########0.00##")
        frm.Text16.text = Val(frm.Text10.text) + Val(frm.Text15.text)
        frm.Text16.text = Format(Val(frm.Text16.text), "########0.00##")
    End Sub

    '==========================================================================================================================
    Public Function Sk_RqValidBatchno(ByRef P_Pno As Object, ByRef P_Batch As Object) As Boolean
    '==========================================================================================================================
        'Preparing 12-11-2025
        On Error Resume Next
        Dim m_SqlStr As String
        Dim m_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_dt As New System.Data.DataTable
        Dim Recordcount As Integer
        'Checking Batchno Validiting 

        Dim m_PmsCon As New System.Data.OleDb.OleDbConnection
        m_PmsCon.ConnectionString = PmsConMfg
        m_PmsCon.Open()

        ' A blank batch counts as valid without a query. A non-blank batch is valid only when the
        ' main Stock table holds a row for that product number and batch.
        If P_Batch.ToString().Trim() <> "" Then
            Sk_RqValidBatchno = False
            ' The result is set to False before the query, so a failed query or a missing stock
            ' row both return False.
            m_SqlStr = "Select * From " & Sk_RqMainDbRef(m_PmsCon) & ".[Stock] Where Val(Pno1) = '" & Val(P_Pno) & "' And Batchno = '" & Sk_RqSqlText(P_Batch) & "'"

            m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_PmsCon)
            m_Da.Fill(m_dt)
            Recordcount = m_dt.Rows.Count
            If Recordcount > 0 Then Sk_RqValidBatchno = True
            m_dt.Dispose()
        Else
            Sk_RqValidBatchno = True
        End If
        m_PmsCon.Close()
    End Function

    '==========================================================================================================================
    Sub Sk_GetRqProdBatchdetail(ByVal frm As Object)
    '==========================================================================================================================
        'Preparing 2019-12-04
        On Error Resume Next
        Dim m_Packing As String
        Dim m_Size As String
        Dim m_Pack1 As String

        Dim m_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_PmsCon As New System.Data.OleDb.OleDbConnection
        Dim m_InvCon As New System.Data.OleDb.OleDbConnection
        Dim m_SqlStr As String
        Dim m_dt As New System.Data.DataTable
        Dim Recordcount As Integer

        m_PmsCon.ConnectionString = PmsConMfg
        m_PmsCon.Open()

        ' Clears the AR number and packing boxes, so a product and batch with no ISlip or Product
        ' row show blanks.
        frm.Text8.text = ""
        frm.Text7.text = ""

        ' The ISlip row for the product in Text11 and the batch in Text20 supplies the AR number
        ' shown in Text8.
        m_SqlStr = "Select * From ISlip Where Val(Pno1) = '" & Replace(CStr(frm.Text11.text), "'", "''") & "' And Batchno = '" & Replace(CStr(frm.Text20.text), "'", "''") & "'"

        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_PmsCon)
        m_Da.Fill(m_dt)

        Recordcount = m_dt.Rows.Count

        If Recordcount > 0 Then
            If m_dt.Rows(0)("Arno") <> "" Then
                frm.Text8.text = m_dt.Rows(0)("Arno")
            End If
        End If
        m_dt.Dispose()
        ' A fresh table is needed because DataAdapter.Fill adds rows to any table it is given.
        ' Reusing the old table would mix ISlip rows with Product rows.
        m_dt = New System.Data.DataTable

        ' The product is looked up in the main database by its numeric Pno1.
        m_SqlStr = "Select * From " & Sk_RqMainDbRef(m_PmsCon) & ".[Product] Where Val(Pno1) = '" & Val(frm.Text11.text) & "'"

        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_PmsCon)
        m_Da.Fill(m_dt)
        Recordcount = m_dt.Rows.Count


        If Recordcount > 0 Then
            ' Packing is shown as Pack1, " * ", Pack2. For example, Pack1 "10" and Pack2 "5ml"
            ' give "10 * 5ml".
            m_Pack1 = m_dt.Rows(0)("Pack1")
            m_Size = m_dt.Rows(0)("Pack2")
            m_Packing = m_Pack1 & " * " & m_Size
            frm.Text7.text = m_Packing
        End If
        m_dt.Dispose()
        m_PmsCon.Close()
    End Sub

    '=============================================================================================
    Function Sk_RqProductStdQty(ByVal frm As Object, ByRef P_Pno As Object, ByRef P_Prot As Object) As Object
    '=============================================================================================
        'Preparing 12-11-2025
        On Error Resume Next
        Dim m_PmsCon As New System.Data.OleDb.OleDbConnection
        Dim m_dt As New System.Data.DataTable
        Dim m_cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_SqlStr As String
        Dim m_TotalQty As Double
        Dim m_Qty As Double
        Dim m_Recordcount As Integer
        Dim m_Batchsize As Integer

        m_PmsCon.ConnectionString = PmsConMfg
        m_PmsCon.Open()
        ' Finds the protocol's batchtabledetail1 line for this product. Its Quantity is the amount
        ' per batch-size unit.
        m_SqlStr = "Select * From batchtabledetail1 Where Ltrim(rtrim(batchtablename)) = '" & Sk_RqSqlText(P_Prot) & "' And Val(Pno) = '" & Replace(CStr(P_Pno), "'", "''") & "'"
        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_PmsCon)
        m_Da.Fill(m_dt)
        m_Recordcount = m_dt.Rows.Count

        If m_Recordcount > 0 Then
            ' An empty Quantity leaves m_Qty at 0, so the total is 0.
            If m_dt.Rows(0)("Quantity") <> "" Then
                m_Qty = m_dt.Rows(0)("Quantity")
            End If
            ' Divides the batch size in Label5 by the unit in Text19 and stores the result in an
            ' Integer, which rounds halves to even. 750 / 300 = 2.5 gives 2, and a quantity of 4
            ' then gives a total of 8. An empty or zero unit makes the conversion overflow; Resume
            ' Next then leaves m_Batchsize at 0 and the total at 0.
            m_Batchsize = Val(frm.Label5.Text) / Val(frm.Text19.Text)
            m_TotalQty = Val(m_Qty) * Val(m_Batchsize)
        End If

        m_dt.Dispose()
        ' Display total
        Sk_RqProductStdQty = Format(Val(m_TotalQty), "########0.00##")
        m_PmsCon.Close()
    End Function

    '==========================================================================================================
    Function Sk_RqProdGroupRaw() As Object
    '==========================================================================================================
        'Preparing 2019-10-01
        'Returns simple comma-separated list of Group Code
        'Last updated on 2019-11-13
        On Error Resume Next

        Dim m_Recordcount As Integer
        Dim m_Groupcode As String

        Dim m_PmsCon As New System.Data.OleDb.OleDbConnection
        Dim m_cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_dt As New System.Data.DataTable
        Dim m_SqlStr As String
        Dim j As Integer

        m_PmsCon.ConnectionString = PmsConMfg
        m_PmsCon.Open()

        ' Collects the group names whose Type is 'R'. Sk_RqProdGroupPack does the same for 'P'.
        m_SqlStr = "Select * From ProdGroupType Where Ltrim(rtrim(Type)) = 'R'"

        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_PmsCon)

        m_Da.Fill(m_dt)

        m_Recordcount = m_dt.Rows.Count

        m_Groupcode = ""

        If m_Recordcount > 0 Then
            For j = 0 To m_dt.Rows.Count - 1
                If m_Groupcode = "" Then
                    ' Builds the same quoted, comma-separated form as Sk_RqProtocolPnos, for
                    ' example "'A','B'", or an empty string when no group has this type.
                    m_Groupcode = "'" & m_dt.Rows(j)("Groupname").ToString() & "'"
                Else
                    m_Groupcode = m_Groupcode & ",'" & m_dt.Rows(j)("Groupname").ToString() & "'"
                End If
            Next j
        End If
        m_dt.Dispose()
        Sk_RqProdGroupRaw = m_Groupcode
        m_PmsCon.Close()
    End Function

    '==========================================================================================================
    Function Sk_RqProdGroupPack() As Object
    '==========================================================================================================
        'Prepared on 2019-10-01
        'Returns simple comma-separated list of Group Code
        'Updated 2019-11-13
        On Error Resume Next
        Dim m_Recordcount As Integer
        Dim m_Groupcode As String

        Dim m_SqlStr As String
        Dim j As Integer

        Dim m_PmsCon As New System.Data.OleDb.OleDbConnection
        Dim m_cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_dt As New System.Data.DataTable

        m_PmsCon.ConnectionString = PmsConMfg
        m_PmsCon.Open()

        ' Same list as Sk_RqProdGroupRaw, but for groups whose Type is 'P'.
        m_SqlStr = "Select * From ProdGroupType Where Ltrim(rtrim(Type)) = 'P'"

        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_PmsCon)

        m_Da.Fill(m_dt)

        m_Recordcount = m_dt.Rows.Count

        m_Groupcode = ""

        If m_Recordcount > 0 Then
            For j = 0 To m_dt.Rows.Count - 1
                If m_Groupcode = "" Then
                    m_Groupcode = "'" & m_dt.Rows(j)("Groupname") & "'"
                Else
                    m_Groupcode = m_Groupcode & ",'" & m_dt.Rows(j)("Groupname") & "'"
                End If
            Next j
        End If
        m_dt.Dispose()
        Sk_RqProdGroupPack = m_Groupcode
        m_PmsCon.Close()
    End Function

    '=======================================================================================================================
    Sub Sk_GetRqTableTypedetail(ByVal frm As Object)
    '=======================================================================================================================
        'Preparing 12-11-2025
        On Error Resume Next
        Dim m_recordcount As Integer

        Dim m_PmsCon As New System.Data.OleDb.OleDbConnection
        Dim m_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_dt As New System.Data.DataTable
        Dim m_SqlStr As String

        m_PmsCon.ConnectionString = PmsConMfg
        m_PmsCon.Open()

        ' The slip type is chosen by the numeric Sno in Text12.
        m_SqlStr = "Select * From RqTabletype Where Val(Sno) = '" & Replace(CStr(frm.Text12.text), "'", "''") & "'"

        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_PmsCon)
        m_Da.Fill(m_dt)

        m_recordcount = m_dt.Rows.Count

        ' Copies the type, prefix, report file name and start number into Text2, Text14, Text18
        ' and Text13. An empty field leaves the box as it was. Text14 and Text13 then drive
        ' numbering, validation and PageUp/PageDown navigation.
        If m_recordcount > 0 Then
            If m_dt.Rows(0)("Type").ToString() <> "" Then
                frm.Text2.text = m_dt.Rows(0)("Type").ToString()
            End If
            If m_dt.Rows(0)("Prefix").ToString() <> "" Then
                frm.Text14.text = m_dt.Rows(0)("Prefix").ToString()
            End If
            If m_dt.Rows(0)("Reportfilename").ToString() <> "" Then
                frm.Text18.text = m_dt.Rows(0)("Reportfilename")
            End If
            If m_dt.Rows(0)("Startno").ToString() <> "" Then
                frm.Text13.text = m_dt.Rows(0)("Startno").ToString()
            End If
        End If

        m_dt.Dispose()
        m_PmsCon.Close()
    End Sub

    '=============================================================================================================================
    Public Function Sk_NewRqTableRefno(ByRef P_No As Object, ByRef P_NoFld As Object, ByRef P_Tbable As Object, Optional ByRef P_Size As Integer = 0) As Object
    '=============================================================================================================================
        'Prepared 13-11-2025
        On Error Resume Next
        Dim m_RefNo As Integer
        Dim m_Rec As Object
        Dim m_pre As Object
        Dim m_SearchFld As Object
        Dim m_Cnt As Integer

        Dim m_ado_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_ado_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_ado_Con As New System.Data.OleDb.OleDbConnection
        Dim m_SqlStr As String
        Dim m_dt As New System.Data.DataTable

        m_ado_Con.ConnectionString = PmsConMfg
        m_ado_Con.Open()

        ' P_Tbable and P_NoFld are placed into the SQL as a table name and a column name. This
        ' first query only checks whether the proposed number P_No already exists. If it does not,
        ' P_No is returned unchanged.
        m_SqlStr = "Select * From " & P_Tbable & " Where " & P_NoFld & " = '" & Replace(CStr(P_No), "'", "''") & "'"
        m_ado_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_ado_Con)
        m_ado_Da.Fill(m_dt)
        m_Cnt = m_dt.Rows.Count
        If m_Cnt > 0 Then
            ' The prefix is the first P_Size characters of P_No. Adding "%", which is the OleDb
            ' Jet wildcard for any trailing characters, selects every number in that series.
            m_pre = Left(P_No, P_Size)
            m_SearchFld = m_pre & "%"
            m_Rec = P_Size + 1
            m_dt.Dispose()
            m_dt = New System.Data.DataTable
            ' Takes the largest numeric tail after the prefix. Comparing numbers rather than text
            ' lets RQ10 beat RQ9. For example, with P_No "RQ1", P_Size 2 and existing RQ1 through
            ' RQ10, the maximum is 10 and the result is "RQ11".
            m_SqlStr = "Select Max(Val(Mid(" & P_NoFld & "," & m_Rec & "))) From " & P_Tbable & " Where " & P_NoFld & " Like '" & Replace(CStr(m_SearchFld), "'", "''") & "'"
            m_ado_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_ado_Con)
            m_ado_Da.Fill(m_dt)
            ' A null maximum leaves m_RefNo at 0, and the rule below turns 0 into 1.
            If m_dt.Rows(0)(0).ToString() <> "" Then
                m_RefNo = m_dt.Rows(0)(0)
            End If
            If Val(m_RefNo) = 0 Then
                m_RefNo = 1
            Else
                m_RefNo = m_RefNo + 1
            End If
            Sk_NewRqTableRefno = m_pre & m_RefNo
        Else
            Sk_NewRqTableRefno = P_No
        End If
        m_dt.Dispose()
        m_ado_Con.Close()
    End Function

    '====================================================================================================================
    Public Function SK_RqTableRefnoValidate(ByVal frm As Object, ByRef P_Refno As Object) As Boolean
    '====================================================================================================================
        'Prepared 13-11-2025
        On Error Resume Next
        Dim m_Char As Object
        Dim m_Str As Object
        Dim m_I As Object
        Dim m_len As Object
        Dim m_Numeric As Object
        Dim m_Refno As Object
        Dim m_Pre As Integer
        Dim I As Object

        ' Starts as valid. Each check below sets False and leaves as soon as it fails.
        SK_RqTableRefnoValidate = True

        m_Pre = Len(frm.Text14.text.ToString().Trim())
        m_Refno = Left(P_Refno, m_Pre)
        ' The start of the number must equal the prefix in Text14, ignoring case. With prefix
        ' "RQ", "rq105" passes this check and "XY105" fails.
        If UCase(m_Refno) <> UCase(frm.Text14.text) Then SK_RqTableRefnoValidate = False : Exit Function

        m_len = P_Refno.ToString().Trim().Length
        m_I = m_len - m_Pre
        ' The part after the prefix must be present and all digits. With prefix "RQ": "RQ" fails
        ' because nothing is left, "RQ1A" fails on "A", and "RQ105" passes.
        m_Numeric = Right(P_Refno, m_I)
        m_len = m_Numeric.ToString().Trim().Length
        If m_len = 0 Then SK_RqTableRefnoValidate = False : Exit Function
        m_Char = "0123456789"
        For I = 1 To m_len
            m_Str = Mid(m_Numeric, I, 1)
            If InStr(m_Char, m_Str, CompareMethod.Text) = 0 Then
                SK_RqTableRefnoValidate = False
                Exit For
            End If
        Next I
    End Function

    '=================================================================================================================
    Public Function SK_PrevRqTableRefNo(ByVal frm As Object, ByRef KeyCode As Object)
    '=================================================================================================================
        'Preparing 13-11-2025
        On Error Resume Next
        Dim m_Sno As String
        Dim m_dx As Integer
        Dim m_Rec As Integer
        Dim m_dd As Integer
        Dim m_Filter As String
        Dim m_Ado_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_ado_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_ado_Con As New System.Data.OleDb.OleDbConnection
        Dim m_dt As New System.Data.DataTable
        Dim m_SqlStr As String

        m_ado_Con.ConnectionString = PmsConMfg
        m_ado_Con.Open()


        ' The prefix from Text14 plus "%" selects every serial in the current type's series.
        ' Quotes are doubled because the prefix sits inside a literal.
        m_Filter = Replace(CStr(frm.Text14.text), "'", "''") & "%"
        ' The key chooses the action. PageUp moves to the previous serial, PageDown to the next,
        ' and Insert proposes a new one. Any other key only opens and closes the connection.
        Select Case KeyCode

            Case (Keys.PageUp)
                Cursor.Current = Cursors.WaitCursor
                ' First checks whether the serial now in Text1 exists. That decides between
                ' stepping from it and jumping into the series.
                m_SqlStr = "Select * From RqTable Where Ltrim(rtrim(Sno)) = '" & frm.Text1.text.ToString().Trim().Replace("'", "''") & "'"

                m_ado_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_ado_Con)

                m_ado_Da.Fill(m_dt)
                m_Rec = m_dt.Rows.Count
                m_dt.Dispose()
                ' Loads the whole series without an Order By. The nearest serial is then found in
                ' code, using the numeric part after the prefix.
                m_SqlStr = "Select * From RqTable Where Sno Like '" & m_Filter & "'"

                m_ado_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_ado_Con)

                m_ado_Da.Fill(m_dt)
                m_dx = m_dt.Rows.Count
                If m_dx > 0 Then
                    ' For an existing serial, picks the largest number below the current one. With
                    ' RQ3, RQ7 and RQ12 on file and RQ12 shown, PageUp gives RQ7. At the low end
                    ' nothing qualifies and Text1 is left unchanged.
                    If m_Rec > 0 Then
                        For m_dd = 0 To m_dt.Rows.Count - 1
                            ' m_Sno starts as Nothing, which VB's string comparison treats as
                            ' equal to "". The first qualifying row is therefore accepted, and
                            ' later rows replace it only when they are closer to the current
                            ' number.
                            If m_dt.Rows(m_dd)("Sno").ToString() <> "" AndAlso Sk_RqSnoNumber(m_dt.Rows(m_dd)("Sno"), frm.Text14.text) < Sk_RqSnoNumber(frm.Text1.text, frm.Text14.text) AndAlso (m_Sno = "" OrElse Sk_RqSnoNumber(m_dt.Rows(m_dd)("Sno"), frm.Text14.text) > Sk_RqSnoNumber(m_Sno, frm.Text14.text)) Then
                                m_Sno = m_dt.Rows(m_dd)("Sno").ToString()
                            End If
                        Next m_dd
                        If m_Sno <> "" Then frm.Text1.text = m_Sno
                    Else
                        ' If the current serial is not on file, the first row the query returns is
                        ' shown. No order is requested, so which row that is depends on the
                        ' database.
                        If m_dt.Rows(0)("Sno") <> "" Then
                            frm.Text1.text = m_dt.Rows(0)("Sno")
                        End If
                    End If
                End If
                m_dt.Dispose()
                Cursor.Current = Cursors.Default
            Case (Keys.PageDown)
                Cursor.Current = Cursors.WaitCursor
                m_SqlStr = "Select * From RqTable Where Ltrim(rtrim(Sno)) = '" & LTrim(RTrim(frm.Text1.text)).Replace("'", "''") & "'"

                m_ado_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_ado_Con)

                m_ado_Da.Fill(m_dt)
                m_Rec = m_dt.Rows.Count
                m_dt.Dispose()
                m_SqlStr = "Select * From RqTable Where Sno Like '" & m_Filter & "'"

                m_ado_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_ado_Con)

                m_ado_Da.Fill(m_dt)
                m_dx = m_dt.Rows.Count
                If m_dx > 0 Then
                    If m_Rec > 0 Then
                        For m_dd = 0 To m_dt.Rows.Count - 1
                            ' The mirror of PageUp: picks the smallest number above the current
                            ' one. From RQ7 in the example above, PageDown gives RQ12.
                            If m_dt.Rows(m_dd)("Sno").ToString() <> "" AndAlso Sk_RqSnoNumber(m_dt.Rows(m_dd)("Sno"), frm.Text14.text) > Sk_RqSnoNumber(frm.Text1.text, frm.Text14.text) AndAlso (m_Sno = "" OrElse Sk_RqSnoNumber(m_dt.Rows(m_dd)("Sno"), frm.Text14.text) < Sk_RqSnoNumber(m_Sno, frm.Text14.text)) Then
                                m_Sno = m_dt.Rows(m_dd)("Sno").ToString()
                            End If
                        Next m_dd
                        If m_Sno <> "" Then frm.Text1.text = m_Sno
                    Else
                        If m_dt.Rows(0)("Sno").ToString() <> "" Then
                            frm.Text1.text = m_dt.Rows(0)("Sno").ToString()
                        End If
                    End If
                End If
                m_dt.Dispose()
                Cursor.Current = Cursors.Default
            Case (Keys.Insert)
                Cursor.Current = Cursors.WaitCursor
                ' Insert proposes a number from the start number in Text13, using the prefix
                ' length from Text14. An unused start number is kept as it is; otherwise the next
                ' number after the series maximum is used.
                frm.Text1.text = Sk_NewRqTableRefno(frm.Text13.text, "Sno", "RqTable", Len(Trim(frm.Text14.text)))
                Cursor.Current = Cursors.Default
            Case Else
        End Select

        m_ado_Con.Close()
    End Function

    '========================================================================================================================
    Public Function SK_SaveRqTableRefno(ByRef P_Nbox As TextBox) As Object
    '========================================================================================================================
        'Preparing 13-11-2025
        On Error Resume Next
        Dim m_Rco As Integer
        Dim m_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_Con As New System.Data.OleDb.OleDbConnection
        Dim m_SqlStr As String
        Dim m_dt As New System.Data.DataTable

        m_Con.ConnectionString = PmsConMfg
        m_Con.Open()

        ' Reserves the serial by inserting a header row that holds only Sno, unless that Sno is
        ' already present. A blank box writes nothing. The function returns no value.
        If P_Nbox.Text.Trim() <> "" Then
            m_SqlStr = "Select * From RqTable Where Sno = '" & P_Nbox.Text.Replace("'", "''") & "'"
            m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_Con)

            m_Da.Fill(m_dt)

            m_Rco = m_dt.Rows.Count

            If m_Rco = 0 Then
                ' The inserted header has no Nitems value. SK_CheckRqTableno and
                ' SK_CheckRqTableRefno treat that as zero items and may delete it later.
                m_SqlStr = "insert into RqTable (Sno ) values ('" & P_Nbox.Text.Replace("'", "''") & "')"
                m_Cmd = New System.Data.OleDb.OleDbCommand(m_SqlStr, m_Con)
                m_Cmd.ExecuteNonQuery()
            End If
            m_dt.Dispose()
        End If
        m_Con.Close()
    End Function

    '=========================================================================================================
    Public Function SK_CheckRqTableno(ByRef P_Rno As Object) As Object
    '=========================================================================================================
        'Preparing 13-11-2025
        On Error Resume Next
        Dim m_Ito As Integer
        Dim m_Rco As Integer
        Dim m_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_Con As New System.Data.OleDb.OleDbConnection
        Dim m_SqlStr As String
        Dim m_dt As New System.Data.DataTable

        m_Con.ConnectionString = PmsConMfg
        m_Con.Open()

        m_SqlStr = "Select * From RqTable Where Sno = '" & Replace(CStr(P_Rno), "'", "''") & "'"
        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_Con)
        m_Da.Fill(m_dt)
        m_Rco = m_dt.Rows.Count

        If m_Rco > 0 Then
            ' An empty Nitems counts as zero items.
            If m_dt.Rows(0)("Nitems") <> "" Then
                m_Ito = m_dt.Rows(0)("Nitems")
            Else
                m_Ito = 0
            End If
            ' A header with zero items is deleted, so reserved serials that never received a line
            ' are removed. Headers with lines are kept.
            If Val(m_Ito) = 0 Then
                m_SqlStr = "delete * from RqTable Where Sno = '" & Replace(CStr(P_Rno), "'", "''") & "'"
                m_Cmd = New System.Data.OleDb.OleDbCommand(m_SqlStr, m_Con)
                m_Cmd.ExecuteNonQuery()
            End If
        End If
        m_dt.Dispose()
        m_Con.Close()
    End Function

    '==========================================================================================================================
    Public Function SK_CheckRqTableRefno(ByRef P_Nbox As TextBox) As Object
    '==========================================================================================================================
        On Error Resume Next
        Dim m_Ito As Integer
        Dim m_Rco As Integer
        Dim m_Rno As String
        ' A Static variable keeps its value between calls. Each call checks the number recorded by
        ' the previous call, then records the current box text for the next call.
        Static m_PrevRno As String
        Dim m_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_Con As New System.Data.OleDb.OleDbConnection
        Dim m_SqlStr As String
        Dim m_dt As New System.Data.DataTable
        m_Con.ConnectionString = PmsConMfg
        m_Con.Open()

        ' Checks the previous number, not the one now in the box. The zero-items delete rule is
        ' the same as in SK_CheckRqTableno.
        m_Rno = m_PrevRno
        m_SqlStr = "Select * From RqTable Where Sno = '" & Replace(m_Rno, "'", "''") & "'"

        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_Con)

        m_Da.Fill(m_dt)
        m_Rco = m_dt.Rows.Count
        If m_Rco > 0 Then
            If m_dt.Rows(0)("Nitems") <> "" Then
                m_Ito = m_dt.Rows(0)("Nitems")
            Else
                m_Ito = 0
            End If
            If Val(m_Ito) = 0 Then
                m_SqlStr = "delete * from RqTable Where Sno = '" & Replace(m_Rno, "'", "''") & "'"
                m_Cmd = New System.Data.OleDb.OleDbCommand(m_SqlStr, m_Con)
                m_Cmd.ExecuteNonQuery()
            End If
        End If
        m_dt.Dispose()
        ' Saved after the check, so the number now shown is examined when this function is next
        ' called.
        m_PrevRno = P_Nbox.Text
        m_Con.Close()
    End Function

    '==========================================================================================================================
    Sub Sk_DeleteRqTableSno(ByVal frm As Object)
    '==========================================================================================================================
        'Preparing 2019-11-20
        On Error Resume Next
        Dim m_SqlStr As String = String.Empty
        Dim m_Refno As String = String.Empty
        Dim m_Result As MsgBoxResult

        ' Make a connection object and open it.
        Dim mycon1 As New ADODB.Connection
        ' The ADODB connection is needed only by SK_NewMultiSeriesNo below. The OleDb connection
        ' scon is given a new connection on each call.
        mycon1.Open(PmsConMfg)

        'Open Datbase Connection
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()


        ' Deletion is allowed only when Sk_ProdNoMfgProcessDelPermission approves the production
        ' number in Text6. Otherwise the message asks for that production's complete date to be
        ' cleared.
        If Sk_ProdNoMfgProcessDelPermission(Val(frm.Text6.Text)) = True Then

            ' Reopens scon if it is closed, so the two deletes have an open connection.
            If scon.State = ConnectionState.Closed Then
                scon.Open()
            End If

            m_Result = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If m_Result = MsgBoxResult.Yes Then

                'Deleting Batch nos first from RqTabledetail for the Sno
                m_SqlStr = "Delete From RqTabledetail Where Sno = '" & Replace(CStr(frm.Text1.Text), "'", "''") & "'"
                ' Lines are removed before the header so no RqTabledetail rows are left pointing
                ' at a deleted Sno. Both deletes use the same Sno from Text1.
                Using cmd As New System.Data.OleDb.OleDbCommand()
                    With cmd
                        .Connection = scon
                        .CommandText = m_SqlStr
                        .ExecuteNonQuery()
                    End With
                End Using

                'Deleting Sno
                m_SqlStr = "Delete From RqTable Where Sno = '" & Replace(CStr(frm.Text1.Text), "'", "''") & "'"
                Using cmd As New System.Data.OleDb.OleDbCommand()
                    With cmd
                        .Connection = scon
                        .CommandText = m_SqlStr
                        .ExecuteNonQuery()
                    End With
                End Using

                ' Keeps the deleted serial so it can be put back if no new number can be made.
                m_Refno = frm.Text1.Text
                frm.Text1.Text = ""
                ' The box moves to a new number from SK_NewMultiSeriesNo, using the prefix, the
                ' slip date and the start number. An empty result restores the deleted serial.
                frm.Text1.Text = SK_NewMultiSeriesNo(frm.Text14.Text, "Sno", "Rqtable", mycon1, frm.MaskEdBox1.Text, "Sdate", frm.Text13.Text)
                If frm.Text1.Text = "" Then frm.Text1.Text = m_Refno
                frm.Text1.Focus()
            End If
        Else
            MsgBox("Please First Clear Complete-Date of Prod No ???", MsgBoxStyle.Information)
        End If
        scon.Close()
        mycon1.Close()
    End Sub

    '================================================================================================================
    Public Sub Sk_SaveRqTableSno(ByVal frm As Object)
    '================================================================================================================
        'Preparing 2019-11-21
        On Error Resume Next
        Dim m_Rm As Integer
        Dim m_SqlStr As String
        Dim mycon1 As New ADODB.Connection
        mycon1.Open(PmsConMfg)
        Dim m_RecordSet As New ADODB.Recordset

        m_SqlStr = "Select * From RqTable Where Sno = '" & Replace(CStr(frm.Text1.Text), "'", "''") & "'"

        ' ADO's static cursor gives a real RecordCount, which is used below to choose between
        ' adding a new record and editing the existing one.
        m_RecordSet.Open(m_SqlStr, mycon1, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)

        m_Rm = m_RecordSet.RecordCount
        'HERE WE ARE ADDING NEW
        If m_Rm = 0 Then
            ' With no header for Text1, a new record is added, and only then is Sno assigned. An
            ' existing record keeps its Sno.
            m_RecordSet.AddNew()
        End If

        If m_Rm = 0 Then
            m_RecordSet.Fields("Sno").Value = frm.Text1.Text
        End If

        ' The blank mask pattern means no date was entered, so Sdate is left as it is.
        If frm.MaskEdBox1.Text <> "  /  /    " Then
            m_RecordSet.Fields("Sdate").Value = frm.MaskEdBox1.Text
        End If

        m_RecordSet.Fields("Stype").Value = Val(frm.Text12.Text)
        m_RecordSet.Fields("Prodno").Value = Val(frm.Text6.Text)
        ' nitems is the grid's row count. The zero-items delete routines read this value, so a
        ' header written here with lines on the grid survives them.
        m_RecordSet.Fields("nitems").Value = frm.dg.RowCount
        If frm.Text17.Text.Trim <> "" Then
            m_RecordSet.Fields("remarks").Value = frm.Text17.Text.Trim
        End If


        '------ADDNEW ENDS HERE

        If m_Rm = 0 Then
            ' A new record is written with Update. An existing one is written with UpdateBatch
            ' limited to the current record.
            m_RecordSet.Update()
        Else
            m_RecordSet.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If

        If m_Rm = 0 Then
            m_RecordSet.Update()
        Else
            m_RecordSet.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If

        m_RecordSet.Close()
        mycon1.Close()
    End Sub

    '[][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][] REQUISITION TABLEDETAIL [][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][]
    Public Sub Sk_FillRqTabledetailGrid(ByVal frm As Object)
    '================================================================================================================
        'Preparing 2019-11-20
        On Error Resume Next
        Dim m_RqIndex As Integer
        Dim mycon1 As New ADODB.Connection
        '******Open Datbase Connection
        mycon1.Open(PmsConMfg)

        ' Fields are checked in order. The first missing one shows its message, takes the focus
        ' and stops the save. The batch (Text20) and godown (Text28) are required only while their
        ' boxes are visible.
        If frm.Text1.Text.ToString().Trim() = "" Then
            MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
        ElseIf frm.Text21.Text.ToString().Trim() = "" Then
            MsgBox("Please Enter S Type ???", MsgBoxStyle.Information)
            frm.Text21.Focus()
        ElseIf frm.Text6.Text.ToString().Trim() = "" Then
            MsgBox("Please Enter Prod Start No. ???", MsgBoxStyle.Information)
            frm.Text6.Focus()
        ElseIf frm.Text4.Text.ToString().Trim() = "" Then
            MsgBox("Please Enter Particulars ???", MsgBoxStyle.Information)
            frm.Text4.Focus()
        ElseIf frm.Text20.Text.ToString().Trim() = "" And (frm.Text20.Visible = True) Then
            MsgBox("Please Select Batch No. ???", MsgBoxStyle.Information)
            frm.Text20.Focus()
        ElseIf frm.Text5.Text.ToString().Trim() = "" Then
            MsgBox("Please Enter Std. Qty ???", MsgBoxStyle.Information)
            frm.Text5.Focus()
        ElseIf frm.Text7.Text = "" Then
            MsgBox("Please Enter Packing ???", MsgBoxStyle.Information)
            frm.Text7.Focus()
        ElseIf frm.Text28.Text.ToString().Trim() = "" And (frm.Text28.Visible = True) Then
            MsgBox("Please Select Godown ???", MsgBoxStyle.Information)
            frm.Text28.Focus()
        Else

            ' Inserts the line first, then lowers stock for the product, batch and net weight in
            ' Text10 through Sk_ReqRemoveFromstock using the ADODB connection.
            Sk_SaveRqtabledetail(frm)
            Sk_ModRqReturn.Sk_ReqRemoveFromstock(frm.Text11.text, frm.Text20.text, frm.Text10.text, mycon1)

            ' Grid columns 0 to 9 are particulars, batch, quantity, packing, AR number, overage,
            ' net, tare, gross and product number. Sk_RemoveRqTabledetailGridItem and
            ' Sk_GetPrevRqTableSno use the same order.
            frm.dg.Rows.Add()
            m_RqIndex = frm.dg.rowcount - 1
            frm.dg((0), m_RqIndex).Value = frm.Text4.Text
            frm.dg((1), m_RqIndex).Value = frm.Text20.Text
            frm.dg((2), m_RqIndex).Value = frm.Text5.Text
            frm.dg((3), m_RqIndex).Value = frm.Text7.Text
            frm.dg((4), m_RqIndex).Value = frm.Text8.Text
            frm.dg((5), m_RqIndex).Value = frm.Text9.Text
            frm.dg((6), m_RqIndex).Value = frm.Text10.Text
            frm.dg((7), m_RqIndex).Value = frm.Text15.Text
            frm.dg((8), m_RqIndex).Value = frm.Text16.Text
            frm.dg((9), m_RqIndex).Value = frm.Text11.Text

            ' The header is saved after the grid row is added, so nitems includes the new line.
            Call Sk_SaveRqTableSno(frm)
            ' Clears the entry boxes for the next line. The product number in Text11 is not
            ' cleared.
            frm.Text20.Text = ""
            frm.Text4.Text = ""
            frm.Text5.Text = ""

            frm.Text7.Text = ""
            frm.Text8.Text = ""
            frm.Text9.Text = ""
            frm.Text10.Text = ""
            frm.Text16.text = ""
            frm.Text15.Text = ""
            frm.Text28.Text = ""
            frm.Text4.Focus()
        End If
        mycon1.Close()
    End Sub

    '=====================================================================
    Sub Sk_RemoveRqTabledetailGridItem(ByVal frm As Object)
    '=====================================================================
        'Prepared on 2019-11-20
        On Error Resume Next
        Dim m_Qx As Integer
        ' Copies the selected grid row back into the entry boxes using the same column order as
        ' when it was added, so it can be edited and added again.
        m_Qx = frm.dg.CurrentRow.Index
        If m_Qx >= 0 Then
            frm.Text4.Text = frm.dg((0), m_Qx).Value
            frm.Text20.Text = frm.dg((1), m_Qx).Value
            frm.Text7.Text = frm.dg((3), m_Qx).Value
            frm.Text8.Text = frm.dg((4), m_Qx).Value
            frm.Text9.Text = frm.dg((5), m_Qx).Value
            frm.Text10.Text = frm.dg((6), m_Qx).Value
            frm.Text15.Text = frm.dg((7), m_Qx).Value
            frm.Text16.Text = frm.dg((8), m_Qx).Value
            frm.Text5.Text = frm.dg((2), m_Qx).Value
            frm.Text11.Text = frm.dg((9), m_Qx).Value
            ' After removing the grid row, deletes its RqTabledetail row by serial, product and
            ' batch. The header's nitems is rewritten only by a later save.
            frm.dg.Rows.RemoveAt(m_Qx)
            Sk_DeleteRqTabledetail(frm.Text1.Text, frm.Text11.Text, frm.Text20.Text)
            frm.Text9.Focus()
        End If
    End Sub

    '==========================================================================================================
    Public Function Sk_DeleteRqTabledetail(ByRef P_Sno As Object, ByRef P_Pno As Object, ByRef P_Batch As Object)
    '=========================================================================================================
        'Prepared on 2019-11-21
        Dim m_SqlStr As String = String.Empty
        ' There is no error handler here, so errors go to the caller. scon must be closed on
        ' entry, because an open OleDbConnection does not accept a new ConnectionString.
        scon.ConnectionString = PmsConMfg
        scon.Open()
        ' Every line matching the serial, numeric product and batch is deleted, including
        ' duplicates.
        m_SqlStr = "Delete * From RqTabledetail Where Sno = '" & Replace(CStr(P_Sno), "'", "''") & "' And Val(Pno1) = '" & Replace(CStr(P_Pno), "'", "''") & "' And Batchno = '" & Replace(CStr(P_Batch), "'", "''") & "'"
        Using cmd As New System.Data.OleDb.OleDbCommand()
            With cmd
                .Connection = scon
                .CommandText = m_SqlStr
                .ExecuteNonQuery()
            End With
        End Using
        scon.Close()
    End Function

    '=================================================================================================================
    Public Sub Sk_SaveRqtabledetail(ByVal frm As Object)
    '=================================================================================================================
        'Preparing 2019-11-21
        On Error Resume Next
        Dim m_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_cn As New System.Data.OleDb.OleDbConnection
        Dim m_Dt As New System.Data.DataTable
        Dim m_Str As String = String.Empty
        Dim m_Ovc As String = ""
        Dim m_StdQty As String = ""

        m_cn.ConnectionString = PmsConMfg
        m_cn.Open()

        ' Text7 is stored in Packing and Text8 in ARno. Empty boxes store empty strings.
        If frm.Text7.text <> "" Then
            m_StdQty = frm.Text7.text
        End If

        If frm.Text8.text <> "" Then
            m_Ovc = frm.Text8.text
        End If
        ' Numeric columns go through Val, so "12kg" is stored as 12 and text with no leading
        ' digits is stored as 0.
        m_Str = "insert into RqTabledetail (Sno,Pno1,Batchno,Packing,ARno,Quantity,Overage,NetWght,TareWght,GrossWght) values ('" & Replace(CStr(frm.Text1.text), "'", "''") & "'," & Val(frm.Text11.text) & ",'" & Replace(CStr(frm.Text20.text), "'", "''") & "','" & Replace(m_StdQty, "'", "''") & "','" & Replace(m_Ovc, "'", "''") & "'," & Val(frm.Text5.text) & "," & Val(frm.Text9.text) & "," & Val(frm.Text10.text) & "," & Val(frm.Text15.text) & "," & Val(frm.Text16.text) & ") "

        Using cmd As New System.Data.OleDb.OleDbCommand()
            With cmd
                .Connection = m_cn
                .CommandText = m_Str
                .ExecuteNonQuery()
                .Dispose()
            End With
        End Using
        m_cn.Close()
    End Sub

    '==========================================================================================================================
    Public Sub Sk_AcceptRqTableSno(ByVal frm As SK_FrmRqTable)
    '=========================================================================================================================
        'Prepared on 2019-11-20
        On Error Resume Next
        Dim mycon1 As New ADODB.Connection
        mycon1.Open(PmsConMfg)
        Dim m_Rm As Integer
        Dim m_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_Con As New System.Data.OleDb.OleDbConnection
        Dim m_SqlStr As String
        Dim m_dt As New System.Data.DataTable
        Dim m_Sdate As String = ""
        Dim m_remarks As String = ""
        Dim m_Noi As Integer = 0
        Dim aMsg As String
        Dim m_Response As MsgBoxResult

        m_Con.ConnectionString = PmsConMfg
        m_Con.Open()

        ' Requires the serial, type name, slip date and production number before anything is
        ' written.
        If frm.Text1.Text = "" Then
            MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
        ElseIf frm.Text21.Text = "" Then
            MsgBox("Please Enter S Type ???", MsgBoxStyle.Information)
            frm.Text21.Focus()
        ElseIf frm.MaskEdBox1.Text.ToString().Trim() = "/  /" Then
            MsgBox("Please Enter The Requisition Slip Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox1.Focus()
        ElseIf frm.Text6.Text = "" Then
            MsgBox("Please Enter Prod Start No. ???", MsgBoxStyle.Information)
            frm.Text6.Focus()
        Else

            ' Whether the serial exists decides between the update and the insert below.
            m_SqlStr = "Select * From RqTable Where Sno = '" & frm.Text1.Text.Replace("'", "''") & "'"
            m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_Con)
            m_Da.Fill(m_dt)

            m_Rm = m_dt.Rows.Count

            If frm.MaskEdBox1.Text <> "  /  /    " Then
                m_Sdate = frm.MaskEdBox1.Text
            End If

            ' nitems is taken from the grid's row count, which is the value the zero-items delete
            ' routines check.
            m_Noi = frm.dg.Rows.Count

            If frm.Text17.Text.Trim() <> "" Then
                m_remarks = frm.Text17.Text.ToString().Trim()
            Else
                m_remarks = ""
            End If

            aMsg = frm.Command2.Text.Trim()
            ' Builds the question from the button caption without its first character. "&Accept"
            ' becomes "    Accept !!!" followed by "Are You Sure ?" on a new line.
            aMsg = Space(4) & Mid(aMsg, 2, aMsg.Length) & " !!! " & Chr(13) & "Are You Sure ?"
            m_Response = MsgBox(aMsg, MsgBoxStyle.Information + MsgBoxStyle.YesNo, " Requesition Slip")
            ' Answering No closes both connections and writes nothing.
            If m_Response = MsgBoxResult.Yes Then
            Else
                mycon1.Close()
                m_Con.Close()
                Exit Sub
            End If
            ' An existing header has its date, type, production number, item count and remarks
            ' updated. Otherwise a full header row is inserted.
            If m_Rm > 0 Then
                m_SqlStr = "update  [RqTable] set Sdate = '" & m_Sdate.Replace("'", "''") & "' ,Stype = " & Val(frm.Text12.Text) & " ,Prodno = " & Val(frm.Text6.Text) & " ,nitems = " & m_Noi & ", remarks = '" & m_remarks.Replace("'", "''") & "'  Where Sno = '" & frm.Text1.Text.Replace("'", "''") & "'"
                m_Cmd = New System.Data.OleDb.OleDbCommand(m_SqlStr, m_Con)
                m_Cmd.ExecuteNonQuery()
            Else
                m_SqlStr = "insert into RqTable (Sno,Sdate,Stype,Prodno,nitems,remarks) values ('" & frm.Text1.Text.Replace("'", "''") & "','" & m_Sdate.Replace("'", "''") & "'," & Val(frm.Text12.Text) & "," & Val(frm.Text6.Text) & "," & m_Noi & ",'" & m_remarks.Replace("'", "''") & "')"
                m_Cmd = New System.Data.OleDb.OleDbCommand(m_SqlStr, m_Con)
                m_Cmd.ExecuteNonQuery()
            End If
            m_dt.Dispose()
            ' In Accept mode the form moves on to a new serial and puts the focus on the
            ' production number. In Modify mode it stays on the serial box.
            If frm.Command2.Text = "&Accept" Then
                frm.Text1.Text = SK_NewMultiSeriesNo(frm.Text14.Text, "Sno", "Rqtable", mycon1, frm.MaskEdBox1.Text, "Sdate", frm.Text13.Text)
                frm.Text6.Focus()
            Else
                frm.Text1.Focus()
            End If
        End If
        mycon1.Close()
        m_Con.Close()
    End Sub

    '========================================================================================================================
    Public Sub Sk_GetPrevRqTableSno(ByVal frm As Object)
    '========================================================================================================================
        'Preparing 2019-11-20
        'Last modified 2019-11-21
        On Error Resume Next
        Dim mycon1 As New ADODB.Connection
        mycon1.Open(PmsConMfg)

        Dim m_Qn As Integer
        Dim m_Rm As Integer

        Dim m_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Con As New System.Data.OleDb.OleDbConnection
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_Dt As New System.Data.DataTable
        Dim m_dta As New System.Data.DataTable
        Dim m_SqlStr As String

        m_Con.ConnectionString = PmsConMfg
        m_Con.Open()

        ' Resets the form to Accept mode with an empty grid. It switches to Modify only if lines
        ' or a header are found for the serial.
        frm.Text6.Text = ""
        frm.Text17.Text = ""
        frm.Text23.Text = ""
        frm.dg.rows.clear()
        frm.Text24.Text = ""
        frm.Check1.Checked = 0
        frm.Command2.Text = "&Accept"

        ' A left join to the main Product table keeps lines whose product is missing; they show an
        ' empty name.
        m_SqlStr = "Select RqTabledetail.*,a.pname from RqTabledetail left JOIN " & Sk_RqMainDbRef(m_Con) & ".[product] a on RqTabledetail.Pno1=a.PNO1 Where RqTabledetail.Sno = '" & Sk_RqSqlText(frm.Text1.text) & "'"
        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_Con)
        m_Da.Fill(m_Dt)

        ' Any saved line means the slip already exists, so the button becomes Modify.
        If m_Dt.Rows.Count > 0 Then
            frm.Command2.Text = "&Modify"
        End If

        ' Fills columns 0 to 9 in the same order Sk_FillRqTabledetailGrid uses, so removing a line
        ' reads them back correctly.
        For Each dr As DataRow In m_Dt.Rows
            frm.dg.Rows.Add()
            m_Qn = frm.dg.RowCount - 1
            frm.dg((0), m_Qn).Value = dr("Pname")
            frm.dg((1), m_Qn).Value = dr("Batchno").ToString()
            frm.dg((2), m_Qn).Value = dr("Quantity").ToString()
            frm.dg((3), m_Qn).Value = dr("Packing").ToString()

            ' An empty AR number leaves column 4 unset.
            If dr("ARno").ToString() <> "" Then
                frm.dg((4), m_Qn).Value = dr("ARno").ToString()
            End If
            frm.dg((5), m_Qn).Value = dr("Overage").ToString()
            frm.dg((6), m_Qn).Value = dr("NetWght").ToString()
            frm.dg((7), m_Qn).Value = dr("TareWght").ToString()
            frm.dg((8), m_Qn).Value = dr("GrossWght").ToString()
            frm.dg((9), m_Qn).Value = dr("Pno1").ToString()
        Next
        m_Dt.Dispose()

        m_SqlStr = "Select * From RqTable Where Sno = '" & Replace(CStr(frm.Text1.Text), "'", "''") & "'"
        m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_Con)
        m_Da.Fill(m_dta)
        m_Rm = m_dta.Rows.Count

        If m_Rm > 0 Then
            ' A null slip date clears the date box. Otherwise it is shown as dd/MM/yyyy.
            If Not IsDBNull(m_dta.Rows(0)("Sdate")) Then
                frm.MaskEdBox1.Text = Format(CDate(m_dta.Rows(0)("Sdate")), "dd/MM/yyyy").ToString()
            Else
                frm.MaskEdBox1.Text = ""
            End If
            ' When the stored type differs from Text12, the type name is looked up and the type
            ' details are reloaded. This keeps the prefix and start number in step with the slip
            ' just loaded.
            If m_dta.Rows(0)("Stype").ToString() <> frm.Text12.Text Then
                frm.Text12.Text = m_dta.Rows(0)("Stype").ToString()
                If Val(frm.Text12.Text) > 0 Then frm.Text21.Text = SK_CodeStr("Sname", "Sno", frm.Text12.Text, "RqtableType", mycon1)
                Sk_GetRqTableTypedetail(frm)
            End If
            ' Only a positive production number is copied into Text6. Otherwise Text6 stays blank
            ' from the reset above.
            If CDbl(m_dta.Rows(0)("Prodno").ToString()) > 0 Then
                frm.Text6.Text = m_dta.Rows(0)("Prodno").ToString()
            End If
            If m_dta.Rows(0)("remarks").ToString() <> "" Then
                frm.Text17.Text = m_dta.Rows(0)("remarks").ToString()
            End If
            frm.Command2.Text = "&Modify"
        End If
        m_dta.Dispose()
        mycon1.Close()
        m_Con.Close()

    End Sub

    '****************ISLIP PRINTPREVIEW*************************
    Public Function SK_RqTablePrintPreview(ByRef P_Frm As Object, ByRef P_Sno As Object, Optional ByRef P_Prodno As Short = 0, Optional ByRef P_Filename As String = "", Optional ByRef P_Rtype As Integer = 0, Optional ByRef P_PageType As Integer = 0, Optional ByRef P_Ktype As String = "")
        ' The slip with its type name, and its lines with their product names.
        Sk_ReportPreview(PmsConMfg, "RqTable", P_Sno, "Select Rqtable.*, Rqtabletype.Sname As Typename From Rqtable Left Join Rqtabletype On Rqtable.Stype = Rqtabletype.Sno Where Rqtable.Sno = ?", _
            "Select Rqtabledetail.*, a.Pname As Pname From Rqtabledetail Left Join " & Sk_RqMainDbRef(New System.Data.OleDb.OleDbConnection(PmsConMfg)) & ".[Product] a On Rqtabledetail.Pno1 = a.Pno1 Where Rqtabledetail.Sno = ?")
    End Function

    '================================================================================
    Public Function Sk_ReqRecordRSource(Optional ByRef P_Type As Integer = 0)
    '================================================================================
        'Preparing on 2019-11-19
        On Error Resume Next
        Dim m_Prodgroup As String
        Dim m_Pname As String
        Dim m_Pno As Integer
        Dim m_Flt As String = ""
        Dim m_Selqry As String
        Dim m_Sltype As String
        Dim j As Integer

        Dim m_ado_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_ado_Con As New System.Data.OleDb.OleDbConnection
        Dim m_InvCon As New System.Data.OleDb.OleDbConnection
        Dim m_ado_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_dt As New System.Data.DataTable
        Dim m_dx As New System.Data.DataTable
        Dim m_SqlStr As String

        m_ado_Con.ConnectionString = PmsConMfg
        m_ado_Con.Open()


        ' Collects every product number used in any protocol as a quoted list for the IN clause
        ' below.
        m_SqlStr = "Select Distinct batchtabledetail2.Pno As Pno1 From batchtabledetail2"

        m_ado_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_ado_Con)
        m_ado_Da.Fill(m_dt)

        For j = 0 To m_dt.Rows.Count - 1
            If m_Flt = "" Then
                m_Flt = "'" & m_dt.Rows(j)("Pno1") & "'"
            Else
                m_Flt = m_Flt & ",'" & m_dt.Rows(j)("Pno1") & "'"
            End If
        Next j

        m_dt.Dispose()

        ' The seed SELECT defines the column layout and only matches product number 0. Each
        ' product then adds a UNION branch with the same columns.
        m_Sltype = "Select Rqtable.Sno As Sno,Rqtable.Sdate As Sdate,'' As Product,ProdStart.Batchno As Batchno,ProdStart.BatchSize As BatchSize,ProdStart.Mfgdate As Mfgdate,ProdStart.Expdate As Expdate,ProdStart.BMRNo As BMRNo,ProdStart.Sno As Prodno,Prodstart.Sdate As Proddate,Prodstart.CommDate As CommDate,Prodstart.CompleteDate As CompleteDate,Prodstart.ProtocolName As ProtocolName From Rqtable INNER JOIN (Prodstart INNER JOIN batchtabledetail2 On Prodstart.Protocolname = batchtabledetail2.batchtablename) On Rqtable.Prodno = Prodstart.Sno Where Val(batchtabledetail2.Pno) = '0'"
        ' Reads the main Product rows whose numeric Pno1 is in the list. An empty list gives "IN
        ' ()", that Fill fails under Resume Next, and only the seed query is returned.
        m_SqlStr = "Select * From " & Sk_RqMainDbRef(m_ado_Con) & ".[product] Where Val(Pno1) In (" & m_Flt & ")"

        m_ado_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_ado_Con)
        m_ado_Da.Fill(m_dx)


        For j = 0 To m_dx.Rows.Count - 1
            m_Pname = m_dx.Rows(j)("Pname").ToString()
            m_Pno = m_dx.Rows(j)("Pno1").ToString()
            m_Prodgroup = m_dx.Rows(j)("Groupname").ToString()

            ' A positive P_Type adds a filter on the slip type. Zero, the default, lists every
            ' type.
            If P_Type > 0 Then
                m_Selqry = "Select Rqtable.Sno As Sno,Rqtable.Sdate As Sdate,'" & m_Pname.Replace("'", "''") & "' As Product,ProdStart.Batchno As Batchno,ProdStart.BatchSize As BatchSize,ProdStart.Mfgdate As Mfgdate,ProdStart.Expdate As Expdate,ProdStart.BMRNo As BMRNo,ProdStart.Sno As Prodno,Prodstart.Sdate As Proddate,Prodstart.CommDate As CommDate,Prodstart.CompleteDate As CompleteDate,Prodstart.ProtocolName As ProtocolName From Rqtable INNER JOIN (Prodstart INNER JOIN batchtabledetail2 On Prodstart.Protocolname = batchtabledetail2.batchtablename) On Rqtable.Prodno = Prodstart.Sno Where Val(batchtabledetail2.Pno) = '" & CStr(m_Pno) & "' And Val(Rqtable.Stype) = '" & P_Type & "'"
            Else
                m_Selqry = "Select Rqtable.Sno As Sno,Rqtable.Sdate As Sdate,'" & m_Pname.Replace("'", "''") & "' As Product,ProdStart.Batchno As Batchno,ProdStart.BatchSize As BatchSize,ProdStart.Mfgdate As Mfgdate,ProdStart.Expdate As Expdate,ProdStart.BMRNo As BMRNo,ProdStart.Sno As Prodno,Prodstart.Sdate As Proddate,Prodstart.CommDate As CommDate,Prodstart.CompleteDate As CompleteDate,Prodstart.ProtocolName As ProtocolName From Rqtable INNER JOIN (Prodstart INNER JOIN batchtabledetail2 On Prodstart.Protocolname = batchtabledetail2.batchtablename) On Rqtable.Prodno = Prodstart.Sno Where Val(batchtabledetail2.Pno) = '" & CStr(m_Pno) & "'"
            End If

            If m_Sltype = "" Then
                m_Sltype = m_Selqry
            Else
                ' Two products give "seed UNION A UNION B". UNION also removes rows that are
                ' exactly alike.
                m_Sltype = m_Sltype & " UNION " & m_Selqry & ""
            End If
        Next j

        m_dx.Dispose()

        ' The Order By applies to the whole union, sorting by slip date and then serial.
        Sk_ReqRecordRSource = m_Sltype & " Order By Sdate,Sno"

        m_ado_Con.Close()

    End Function


    '==============================================================================================================================
    Public Function SK_ProdStartRSource(Optional ByVal P_Type As Integer = 0) As Object
    '==============================================================================================================================
        'Prepared on 2019-11-20
        'Last modified 2019-11-25
        On Error Resume Next
        Dim m_Prodgroup As String
        Dim m_Pname As String
        Dim m_Pno As Integer
        ' m_Flt starts as Nothing, which the comparison below treats as equal to "", so the first
        ' product number is added without a leading comma.
        Dim m_Flt As String = Nothing
        Dim m_Selqry As String
        Dim m_Sltype As String
        Dim j As Integer

        Dim m_ado_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_ado_Con As New System.Data.OleDb.OleDbConnection
        Dim m_ado_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_dt As New System.Data.DataTable
        Dim m_dx As New System.Data.DataTable
        Dim m_SqlStr As String

        m_ado_Con.ConnectionString = PmsConMfg
        m_ado_Con.Open()

        'Related Products 
        m_SqlStr = "Select Distinct batchtabledetail2.Pno As Pno1 From Prodstart INNER JOIN batchtabledetail2 On Prodstart.Protocolname = batchtabledetail2.batchtablename"

        ' Collects only the product numbers whose protocol is used by at least one production
        ' start.
        m_ado_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_ado_Con)
        m_ado_Da.Fill(m_dt)

        For j = 0 To m_dt.Rows.Count - 1
            If m_Flt = "" Then
                m_Flt = "'" & m_dt.Rows(j)("Pno1").ToString() & "'"
            Else
                m_Flt = m_Flt & ",'" & m_dt.Rows(j)("Pno1").ToString() & "'"
            End If
        Next j

        m_dt.Dispose()

        ' The seed branch matches product 0 with production number 0 and sets the thirteen-column
        ' layout that every product branch repeats.
        m_Sltype = "Select ProdStart.Sno As Sno,ProdStart.Sdate As Sdate,'' As Product,'' As Groupname, ProdStart.Batchno As Batchno,ProdStart.BatchSize As BatchSize,ProdStart.Mfgdate As Mfgdate,ProdStart.Expdate As Expdate,ProdStart.BMRNo As BMRNo,Prodstart.CommDate As CommDate,Prodstart.CompleteDate As CompleteDate,Prodstart.ProtocolName As ProtocolName,batchtabledetail2.Pno As Pno1,ProdStart.Sdate As Prddate From Prodstart INNER JOIN batchtabledetail2 On Prodstart.Protocolname = batchtabledetail2.batchtablename Where batchtabledetail2.Pno = (0) And Prodstart.Sno = (0)"
        m_SqlStr = "Select * From " & Sk_RqMainDbRef(m_ado_Con) & ".[Product] Where Val(Pno1) In (" & m_Flt & ")"
        m_ado_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_ado_Con)
        m_ado_Da.Fill(m_dx)

        For j = 0 To m_dx.Rows.Count - 1
            m_Pname = CStr(m_dx.Rows(j)("Pname"))
            m_Pno = CInt(m_dx.Rows(j)("Pno1"))
            m_Prodgroup = m_dx.Rows(j)("Groupname").ToString()

            ' P_Type 1 keeps only production starts with no complete date. Any other value keeps
            ' them all.
            If P_Type = 1 Then
                m_Selqry = "Select ProdStart.Sno As Sno,Format(ProdStart.Sdate,'dd/mm/yyyy') As Sdate, '" & Replace(m_Pname, "'", "''") & "' As Product,'" & m_Prodgroup.Replace("'", "''") & "' As Groupname, ProdStart.Batchno As Batchno, ProdStart.BatchSize As BatchSize, Format(ProdStart.Mfgdate,'mm/yyyy') As Mfgdate , Format(ProdStart.Expdate,'mm/yyyy') As Expdate,ProdStart.BMRNo As BMRNo,Format(ProdStart.CommDate,'dd/mm/yyyy') As CommDate,Format(ProdStart.CompleteDate,'dd/mm/yyyy') As CompleteDate,ProdStart.ProtocolName As ProtocolName,batchtabledetail2.Pno As Pno1,ProdStart.Sdate As Prddate From Prodstart INNER JOIN batchtabledetail2 On Prodstart.Protocolname = batchtabledetail2.batchtablename Where batchtabledetail2.Pno = (" & CStr(m_Pno) & ") And ProdStart.Completedate is Null"
            Else
                m_Selqry = "Select ProdStart.Sno As Sno,Format(ProdStart.Sdate,'dd/mm/yyyy') As Sdate, '" & Replace(m_Pname, "'", "''") & "' As Product,'" & m_Prodgroup.Replace("'", "''") & "' As Groupname, ProdStart.Batchno As Batchno, ProdStart.BatchSize As BatchSize, Format(ProdStart.Mfgdate,'mm/yyyy') As Mfgdate , Format(ProdStart.Expdate,'mm/yyyy') As Expdate,ProdStart.BMRNo As BMRNo,Format(ProdStart.CommDate,'dd/mm/yyyy') As CommDate,Format(ProdStart.CompleteDate,'dd/mm/yyyy') As CompleteDate,ProdStart.ProtocolName As ProtocolName,batchtabledetail2.Pno As Pno1,ProdStart.Sdate As Prddate From Prodstart INNER JOIN batchtabledetail2 On Prodstart.Protocolname = batchtabledetail2.batchtablename Where batchtabledetail2.Pno = (" & CStr(m_Pno) & ")"
            End If

            If m_Sltype = "" Then
                m_Sltype = m_Selqry
            Else
                m_Sltype = m_Sltype & " UNION " & m_Selqry & ""
            End If

        Next j

        ' Dates are returned as formatted text, but Prddate keeps the raw start date, so this
        ' Order By sorts by date rather than by text.
        SK_ProdStartRSource = m_Sltype & " Order By Prddate,Sno"

        m_ado_Con.Close()

    End Function

    '=================================================================================================================================================================================
    Function SK_RqProdstartvalidate(ByRef P_Prodno As Object, ByRef P_Cnn As ADODB.Connection) As Boolean
    '=================================================================================================================================================================================
        'Preparing 2019-11-20
        'Last modified 2019-11-25
        On Error Resume Next
        Dim m_Reccnt As Integer
        Dim m_Cmd As New System.Data.OleDb.OleDbCommand
        Dim m_Con As New System.Data.OleDb.OleDbConnection
        Dim m_Da As New System.Data.OleDb.OleDbDataAdapter
        Dim m_dt As New System.Data.DataTable
        Dim m_SqlStr As String

        m_Con.ConnectionString = PmsConMfg
        m_Con.Open()
        ' A blank, zero or negative production number counts as valid. A positive one is valid
        ' only if a Prodstart row has that numeric Sno, and a failed query leaves the result
        ' False.
        If Val(P_Prodno.ToString().Trim()) > 0 Then
            m_SqlStr = "Select * From Prodstart Where Val(Sno) = '" & Replace(CStr(P_Prodno), "'", "''") & "'"

            m_Da.SelectCommand = New OleDb.OleDbCommand(m_SqlStr, m_Con)
            m_Da.Fill(m_dt)
            m_Reccnt = m_dt.Rows.Count
            If m_Reccnt > 0 Then
                SK_RqProdstartvalidate = True
            Else
                SK_RqProdstartvalidate = False
            End If
            m_dt.Dispose()
        Else
            SK_RqProdstartvalidate = True
        End If

        m_Con.Close()

    End Function

    '******************Prefix and Series Validation(Not only Accounts Module but some other modules)**************************
    Public Function Sk_PrfSeriesNoValidate(ByRef P_SeriesNo As Object, ByRef P_Prf As Object) As Boolean
    '=========================================================================================================================================================================
        On Error Resume Next
        Dim P_SeriesNo1 As String
        Dim P_Prf1 As String
        Dim m_TypeLen As Integer
        Dim m_LenSer As Integer

        ' Starts as valid, and a blank series number stays valid.
        Sk_PrfSeriesNoValidate = True
        If P_SeriesNo.ToString().Trim() = "" Then Exit Function

        ' The parameters are ByRef, so the caller's variables receive the trimmed values.
        P_SeriesNo = P_SeriesNo.ToString().Trim()
        P_Prf = P_Prf.ToString().Trim()
        m_TypeLen = P_Prf.ToString().Trim().Length
        m_LenSer = P_SeriesNo.ToString().Trim().Length
        ' The number must be longer than the prefix, so with prefix "RQ" both "RQ" and "R" fail.
        If m_LenSer <= m_TypeLen Then Sk_PrfSeriesNoValidate = False : Exit Function

        P_Prf1 = Left(P_SeriesNo, m_TypeLen)
        P_SeriesNo1 = Right(P_SeriesNo, m_LenSer - m_TypeLen)
        ' The leading characters must equal the prefix, ignoring case. With prefix "RQ", "rq12"
        ' passes and "XY12" fails.
        If P_Prf.ToString().Trim.ToUpper() <> P_Prf1.ToString().Trim.ToUpper() Then
            Sk_PrfSeriesNoValidate = False
        End If

        ' The remainder only has to pass IsNumeric, so "RQ1.5" passes here while
        ' SK_RqTableRefnoValidate accepts digits only.
        If Not IsNumeric(P_SeriesNo1) Then
            Sk_PrfSeriesNoValidate = False
        End If
    End Function

End Module
