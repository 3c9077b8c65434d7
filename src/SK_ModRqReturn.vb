Option Compare Text

Module Sk_ModRqReturn
    ''' <summary>
    ''' Returns the value trimmed, with each single quote doubled so it can sit inside a '...' SQL
    ''' literal; for example O'Neil becomes O''Neil. Nothing gives an empty string, and DBNull does
    ''' too because its ToString is empty. Several callers compare the result against columns
    ''' wrapped in Ltrim(Rtrim(...)), which matches this trimming.
    ''' </summary>
    Function Sk_RqReturnSqlText(ByVal P_Value As Object) As String
        If IsNothing(P_Value) Then
            Return ""
        End If
        Return P_Value.ToString.Trim.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Doubles single quotes like Sk_RqReturnSqlText but does not trim, so leading and trailing
    ''' spaces stay part of the literal; Nothing and DBNull both give an empty string. Callers that
    ''' match a stored Sno exactly use this form.
    ''' </summary>
    Private Function Sk_RqReturnSqlQuote(ByVal P_Value As Object) As String
        If IsNothing(P_Value) OrElse IsDBNull(P_Value) Then
            Return ""
        End If
        Return P_Value.ToString.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Looks up one key in a semicolon-separated key=value connection string and returns the
    ''' trimmed text after the first equals sign of the first entry whose trimmed key matches. For
    ''' example, "Provider=X; Data Source = C:\d.accdb" with key Data Source returns C:\d.accdb. A
    ''' missing key or a Nothing string gives an empty string.
    ''' </summary>
    Private Function Sk_RqReturnConnectionPart(ByVal P_ConnectionString As String, ByVal P_Key As String) As String
        If IsNothing(P_ConnectionString) Then
            Return ""
        End If
        Dim m() As String = P_ConnectionString.Split(";"c)
        For Each parts As String In m
            Dim Ix As Integer = parts.IndexOf("="c)
            ' Ix > 0 skips both entries with no equals sign (IndexOf gives -1) and entries that
            ' start with one (0), which would have an empty key.
            If Ix > 0 Then
                Dim Pk As String = parts.Substring(0, Ix).Trim
                ' With ignoreCase True, keys such as DATA SOURCE and data source match alike.
                If String.Compare(Pk, P_Key, True) = 0 Then
                    Return parts.Substring(Ix + 1).Trim
                End If
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Builds the bracketed external-database reference that Jet/ACE SQL accepts in place of a
    ''' database name, e.g. [; PWD=pw;DATABASE=C:\Data\Main.accdb], so callers can append .[Product]
    ''' and join to the product table in another file. The path and password are read from the
    ''' connection string in JK_RModFunctions.ADOStrcnn, or from G_Con's connection string when that
    ''' is blank. Each part that is still missing then falls back separately.
    ''' </summary>
    Public Function Sk_RqReturnMainDbRef(ByVal P_MfgCon As OleDb.OleDbConnection) As String
        Dim RqReturnDbConnectionString As String = JK_RModFunctions.ADOStrcnn.Trim
        If RqReturnDbConnectionString = "" Then
            ' The resume-next scope covers only the read of G_Con.ConnectionString, so a failed
            ' read leaves the string empty. On Error GoTo 0 restores normal error raising for the
            ' rest of the function.
            On Error Resume Next
            RqReturnDbConnectionString = G_Con.ConnectionString
            On Error GoTo 0
        End If
        Dim RqReturnDbPath As String = Sk_RqReturnConnectionPart(RqReturnDbConnectionString, "Data Source")
        Dim RqReturnDbpwd As String = Sk_RqReturnConnectionPart(RqReturnDbConnectionString, "Jet OLEDB:Database Password")
        ' With no Data Source entry, the path becomes the folder of P_MfgCon's data source plus
        ' the File item from makeMainFile and the .accdb extension; folder C:\Data and File Main
        ' give C:\Data\Main.accdb.
        If RqReturnDbPath = "" Then
            RqReturnDbPath = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(P_MfgCon.DataSource), makeMainFile(P_MfgCon).Item("File") & ".accdb")
        End If
        If RqReturnDbpwd = "" Then
            RqReturnDbpwd = D_Pwd
        End If
        Return "[; PWD=" & RqReturnDbpwd & ";DATABASE=" & RqReturnDbPath & "]"
    End Function
    ''' <summary>
    ''' Returns the SELECT that lists product names as column B, in one of three shapes. With a
    ''' positive production start number in Text6, it lists only products that appear on
    ''' requisitions for that production start, joining RqTable and RqTableDetail to the external
    ''' Product table. Otherwise it lists all products, limited to the raw or pack group list when
    ''' Text2 names one of those types. The group list text from Sk_ModRqTable is placed inside
    ''' In(...) as it stands, so it must already be valid SQL list syntax.
    ''' </summary>
    Function Sk_RqReturnProductListSql(ByVal frm As Object, ByVal P_MfgCon As OleDb.OleDbConnection) As String
        Dim S1 As String = ""
        ' Text2 holds the return type name; only RAW MATERIAL and PACK MATERIAL choose a group
        ' filter, and any other value leaves S1 empty.
        If frm.Text2.Text.ToString.ToUpper = "RAW MATERIAL" Then
            S1 = Sk_ModRqTable.Sk_RqProdGroupRaw.ToString.Trim
        End If
        If frm.Text2.Text.ToString.ToUpper = "PACK MATERIAL" Then
            S1 = Sk_ModRqTable.Sk_RqProdGroupPack.ToString.Trim
        End If

        Dim RqProdTable As String = Sk_RqReturnMainDbRef(P_MfgCon) & ".[Product]"
        Dim S2 As String = ""
        ' Val reads the leading number of Text6, so 12abc gives 12, while blank or non-numeric
        ' text gives 0 and skips the production filter. The number is written into the SQL without
        ' quotes.
        If Val(frm.Text6.Text) > 0 Then
            S2 = "RqTable.Prodno = " & Val(frm.Text6.Text)
        End If
        If S1 <> "" Then
            If S2 <> "" Then
                S2 &= " And "
            End If
            S2 &= "a.Groupname In(" & S1 & ")"
        End If
        ' S2 always receives the Prodno clause when Text6 is positive, so this branch runs exactly
        ' in that case. Combined with a.Pname Is Not Null, the Left Join drops detail lines whose
        ' Pno1 has no matching product.
        If S2 <> "" And Val(frm.Text6.Text) > 0 Then
            Return "Select Distinct a.Pname As B From (RqTable Inner Join RqTableDetail On RqTable.Sno = RqTableDetail.Sno) Left Join " & RqProdTable & " a On RqTableDetail.Pno1 = a.Pno1 Where a.Pname Is Not Null And " & S2 & " Order By a.Pname"
        Else
            ' With no production number, a group list gives a filtered product list and no group
            ' list gives every product; both are ordered by name.
            If S1 <> "" Then
                Return "Select Pname As B From " & RqProdTable & " Where Groupname In(" & S1 & ") Order By Pname"
            Else
                Return "Select Pname As B From " & RqProdTable & " Order By Pname"
            End If
        End If
    End Function
    ''' <summary>
    ''' Sets the date box to today and loads this form's print-form serial numbers from PrintForms:
    ''' the row named RETURN SLIP(RAW) goes to Text25 and RETURN SLIP(PACK) to Text26. Rows are
    ''' matched on the form's Name, so renaming the form changes which rows are found.
    ''' </summary>
    Sub Sk_PrepareRqReturnForm(ByVal frm As Object)
        On Error Resume Next
        Dim S1 As String = ""
        Dim rs As ADODB.Recordset
        Dim ConMfg As New ADODB.Connection
        ConMfg.Open(PmsConMfg)
        ' The date is written in dd/MM/yyyy order. Sk_SaveRqReturnSno and Sk_AcceptRqReturnSno
        ' compare this box against the empty mask before storing Sdate.
        frm.MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
        Dim FRM_Name As Object = frm.Name
        rs = New ADODB.Recordset
        ' The form name goes into the quoted literal as it stands; Formname is trimmed on the
        ' database side before the comparison.
        S1 = "Select * From PrintForms Where ltrim(rtrim(Formname)) = '" & FRM_Name & "'"
        rs.Open(S1, ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Do Until rs.EOF = True
            ' Sname is compared case-insensitively under Option Compare Text. If several rows
            ' carry the same name, the last one read wins.
            If CStr(rs.Fields("Sname").Value) = "RETURN SLIP(RAW)" Then
                frm.Text25.Text = rs.Fields("Sno").Value
            End If
            If CStr(rs.Fields("Sname").Value) = "RETURN SLIP(PACK)" Then
                frm.Text26.Text = rs.Fields("Sno").Value
            End If
            rs.MoveNext()
        Loop
        rs.Close()
        ConMfg.Close()
    End Sub
    ''' <summary>
    ''' Fills the production-start display fields for the number in Text6 with three lookups over
    ''' one OleDb connection held in scon. The Prodstart row gives the protocol name, batch number,
    ''' batch size and month/year dates. The protocol's batchtabledetail2 row, joined to the
    ''' external Product table, gives the product name in Label22, and the batchtable row gives the
    ''' batch size unit in Text19. The labels are cleared first, so a number that matches nothing
    ''' leaves them blank, while Text19 keeps its previous value when no unit is found.
    ''' </summary>
    Sub Sk_GetReqReturnProdStartno(ByVal frm As Object)
        On Error Resume Next
        Dim S1 As String = String.Empty
        Dim DT1 As New DataTable
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()
        frm.Label22.Text = ""
        frm.Label17.Text = ""
        frm.Label8.Text = ""
        frm.Label5.Text = ""
        frm.Label12.Text = ""
        frm.Label15.Text = ""
        ' Text6 is quoted but not trimmed, and it is matched against Val(Sno), the numeric reading
        ' of the stored serial.
        S1 = "Select * From Prodstart Where Val(Sno) = '" & Sk_RqReturnSqlQuote(frm.Text6.Text) & "'"
        DT1 = New DataTable
        Dim DA1 As New OleDb.OleDbDataAdapter(S1, scon)
        DA1.Fill(DT1)
        If DT1.Rows.Count > 0 Then
            ' Only the first matching row is read. ProtocolName, held in Label17, then keys both
            ' later queries.
            frm.Label17.Text = DT1.Rows(0).Item("ProtocolName")
            frm.Label8.Text = DT1.Rows(0).Item("BatchNo")
            frm.Label5.Text = DT1.Rows(0).Item("BatchSize")
            If IsDBNull(DT1.Rows(0).Item("MfgDate")) = False Then
                ' Both dates are shown as MM/yyyy, so only month and year appear. A null date
                ' clears its label.
                frm.Label12.Text = Format(CDate(DT1.Rows(0).Item("MfgDate").ToString), "MM/yyyy").ToString
            Else
                frm.Label12.Text = ""
            End If
            If IsDBNull(DT1.Rows(0).Item("ExpDate")) = False Then
                frm.Label15.Text = Format(CDate(DT1.Rows(0).Item("ExpDate")), "MM/yyyy")
            Else
                frm.Label15.Text = ""
            End If
            DT1.Dispose()

            ' Only the first batchtabledetail2 row for the protocol is used, and its product name
            ' fills Label22 only when that row's pno is not blank.
            S1 = "Select batchtabledetail2.*, a.pname From batchtabledetail2 left join " & Sk_RqReturnMainDbRef(scon) & ".[Product] a on batchtabledetail2.pno=a.pno1 Where ltrim(Rtrim(batchtabledetail2.batchtablename)) = '" & Sk_RqReturnSqlText(frm.Label17.Text) & "'"
            DA1 = New OleDb.OleDbDataAdapter(S1, scon)
            DT1 = New DataTable
            DA1.Fill(DT1)
            If DT1.Rows.Count > 0 Then
                If DT1.Rows(0).Item("pno").ToString <> "" Then
                    frm.Label22.Text = DT1.Rows(0).Item("Pname")
                End If
            End If
            DT1.Dispose()

            DT1 = New DataTable
            S1 = "Select * From batchtable Where Ltrim(rtrim(batchtablename)) = '" & Sk_RqReturnSqlText(frm.Label17.Text) & "'"
            ' The existing adapter gets a new SelectCommand instead of being replaced; either way
            ' S1 runs on scon.
            DA1.SelectCommand = New OleDb.OleDbCommand(S1, scon)
            DA1.Fill(DT1)
            If DT1.Rows.Count > 0 Then
                If DT1.Rows(0).Item("BatchSizeUnit").ToString <> "" Then
                    frm.Text19.Text = DT1.Rows(0).Item("BatchSizeUnit").ToString
                End If
            End If
        End If
        ' scon is not declared here. Several routines in this module reassign it, each opening and
        ' closing it itself.
        DT1.Dispose()
        scon.Close()
    End Sub
    ''' <summary>
    ''' Returns True when the batch number is blank, or when a requisition line for product P_Pno
    ''' under production start P_Prodno carries that batch number after trimming; otherwise it
    ''' returns False. Pno and Prodno pass through Val and are written as numbers, so non-numeric
    ''' text becomes 0. The ByRef parameters are not modified.
    ''' </summary>
    Function Sk_RqReturnValidBatchno(ByRef P_Pno As Object, ByRef P_Batch As Object, ByRef P_Prodno As Object) As Boolean
        On Error Resume Next
        Dim S1 As String = String.Empty
        Dim dt1 As New DataTable
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()
        If P_Batch.ToString.Trim <> "" Then
            ' The result is preset to False, so both a query with no rows and a failed query under
            ' On Error Resume Next report the batch as not found.
            Sk_RqReturnValidBatchno = False
            S1 = "SELECT Rqtabledetail.Batchno FROM RqTable INNER JOIN Rqtabledetail ON RqTable.Sno = Rqtabledetail.Sno Where Rqtabledetail.Pno1 = (" & Val(P_Pno) & ") And RqTable.Prodno = (" & Val(P_Prodno) & ") And Ltrim(Rtrim(Rqtabledetail.Batchno)) = '" & Sk_RqReturnSqlText(P_Batch) & "'"
            dt1 = New DataTable
            Dim adp As New OleDb.OleDbDataAdapter(S1, scon)
            adp.Fill(dt1)
            If dt1.Rows.Count > 0 Then
                Sk_RqReturnValidBatchno = True
            End If
            dt1.Dispose()
        Else
            Sk_RqReturnValidBatchno = True
        End If
        scon.Close()
    End Function
    ''' <summary>
    ''' Loads the return type chosen by Text12 from RqReturntype into the form. Type goes to Text2,
    ''' which Sk_RqReturnProductListSql reads to pick a product group; Prefix goes to Text14 and
    ''' Startno to Text13. Reportfilename goes to Text18 only when it is not blank, so an earlier
    ''' file name stays otherwise. When no row matches, no field changes.
    ''' </summary>
    Sub Sk_GetRqReturnTypedetail(ByVal frm As Object)
        On Error Resume Next
        Dim dt1 As New DataTable
        Dim Adp As OleDb.OleDbDataAdapter
        Dim S1 As String = String.Empty
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()
        S1 = "Select * From RqReturntype Where Val(Sno) = '" & Sk_RqReturnSqlQuote(frm.Text12.Text) & "'"
        dt1 = New DataTable
        Adp = New OleDb.OleDbDataAdapter(S1, scon)
        Adp.Fill(dt1)
        If dt1.Rows.Count > 0 Then
            frm.Text2.Text = dt1.Rows(0).Item("Type")
            frm.Text14.Text = dt1.Rows(0).Item("Prefix")
            If dt1.Rows(0).Item("Reportfilename").ToString <> "" Then
                frm.Text18.Text = dt1.Rows(0).Item("Reportfilename").ToString
            End If
            frm.Text13.Text = dt1.Rows(0).Item("Startno")
        End If
        dt1.Dispose()
        scon.Close()
    End Sub
    ''' <summary>
    ''' Returns a reference number not yet used in table P_Tbable. If P_No is absent from column
    ''' P_NoFld, it is returned unchanged. Otherwise the first P_Size characters become the prefix,
    ''' and the result is that prefix followed by the highest numeric suffix among values starting
    ''' with it, plus one. If that number reads as 0, the result is the prefix followed by 1.
    ''' </summary>
    Function Sk_NewRqReturnRefno(ByRef P_No As Object, ByRef P_NoFld As Object, ByRef P_Tbable As Object, Optional ByRef P_Size As Integer = 0) As Object
        On Error Resume Next
        Dim No As Object
        Dim ConMfg As New ADODB.Connection
        Dim Rs As New ADODB.Recordset
        No = ""
        ConMfg.Open(PmsConMfg)
        ' P_Tbable and P_NoFld are table and column names placed directly into the SQL, and only
        ' the value is quoted. The static cursor makes RecordCount return the actual row count.
        Rs.Open("Select * From " & P_Tbable & " Where " & P_NoFld & " = '" & Sk_RqReturnSqlQuote(P_No) & "'", ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        Dim Cnt As Object
        Cnt = Rs.RecordCount
        If Cnt > 0 Then
            Rs.Close()
            Dim prinv As Object
            Dim prinv1 As Object
            Dim invkey As Object
            prinv = Left(P_No, P_Size)
            invkey = prinv & "%"
            prinv1 = P_Size + 1
            ' With P_No RR5 and P_Size 2, the prefix is RR, the Like pattern is RR% (% being the
            ' wildcard under ADO/OLE DB) and Mid starts at 3. Val then reads the digits after the
            ' prefix, so RR9 and RR10 give 9 and 10, and Max picks 10 where a text comparison
            ' would pick RR9. Values with no digits after the prefix count as 0.
            Rs.Open("Select Max(Val(Mid(" & P_NoFld & "," & prinv1 & "))) from " & P_Tbable & " Where " & P_NoFld & "  Like '" & Sk_RqReturnSqlQuote(invkey) & "'", ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            If Rs.Fields(0).Value <> "" Then
                No = Rs.Fields(0).Value
            End If
            ' No starts as an empty string, whose Val is 0, so when no maximum is taken from the
            ' query, numbering starts at 1 after the prefix.
            If Val(No) = 0 Then
                No = 1
            Else
                No = No + 1
            End If
            Sk_NewRqReturnRefno = prinv & No
        Else
            Sk_NewRqReturnRefno = P_No
        End If
        ConMfg.Close()
        Rs.Close()
    End Function
    ''' <summary>
    ''' Returns True only when P_Refno begins with the prefix in Text14 (case-insensitive) and the
    ''' rest is a non-empty run of the digits 0-9. With prefix RR, RR0012 passes, while RR, RRx1 and
    ''' AB12 fail.
    ''' </summary>
    Function SK_RqReturnRefnoValidate(ByVal frm As Object, ByRef P_Refno As Object) As Boolean
        On Error Resume Next
        Dim Ix As Object
        Dim y1 As Object
        Dim y2 As Object
        Dim y3 As Object
        Dim Nx As Object
        Dim x1 As Object
        Dim Grn As Object
        Dim X2 As Object
        SK_RqReturnRefnoValidate = True
        Dim PrfLen As Object = Len(Trim(frm.Text14.text))
        y3 = Left(P_Refno, PrfLen)
        If UCase(y3) <> UCase(frm.Text14.text) Then
            SK_RqReturnRefnoValidate = False
            Exit Function
        End If
        Nx = Len(Trim(P_Refno))
        y1 = Nx - PrfLen
        y2 = Right(P_Refno, y1)
        X2 = Len(Trim(y2))
        ' A number that is exactly the prefix leaves an empty suffix and fails here.
        If X2 = 0 Then
            SK_RqReturnRefnoValidate = False
            Exit Function
        End If
        ' Each suffix character must appear in Grn. InStr returns 0 for anything else, including
        ' spaces, signs and decimal points, so the first such character ends the check with False.
        Grn = "0123456789"
        For Ix = 1 To X2
            x1 = Mid(y2, Ix, 1)
            If InStr(Grn, x1, CompareMethod.Text) = 0 Then
                SK_RqReturnRefnoValidate = False
                Exit For

            End If
        Next
    End Function
    ''' <summary>
    ''' Handles navigation keys for the return-number box Text1 among RqReturn rows whose Sno starts
    ''' with the Text14 prefix. PageUp steps to the previous stored number, PageDown to the next,
    ''' and Insert proposes a new number through Sk_NewRqReturnRefno. When the current value is not
    ''' stored, PageUp jumps to the last number of the prefix set and PageDown to the first. The
    ''' set's order is the recordset's own, since the query has no Order By.
    ''' </summary>
    Function SK_PrevRqReturnRefNo(ByVal FRM As Object, ByRef KeyCode As Object) As Object
        On Error Resume Next
        Dim i As Integer
        Dim S1 As String = String.Empty
        Dim j As Object
        Dim r As Object
        Dim y1 As String = String.Empty
        Dim ConMfg As New ADODB.Connection
        ConMfg.Open(PmsConMfg)
        Dim rs As New ADODB.Recordset
        ' The pattern is the prefix followed by %, so prefix RR matches RR1, RR12 and RRA alike.
        r = FRM.Text14.text & "%"
        Select Case KeyCode
            Case Keys.PageUp
                Cursor.Current = Cursors.WaitCursor
                S1 = "Select * From RqReturn Where Ltrim(rtrim(Sno)) = '" & Sk_RqReturnSqlQuote(LTrim(RTrim(FRM.Text1.Text))) & "'"
                rs.Open(S1, ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                ' j tells whether the trimmed Text1 value already exists. It decides between
                ' stepping from that row and jumping to an end of the set.
                j = rs.RecordCount
                rs.Close()
                ' This query loads every number with the prefix, so the loop can find the current
                ' one and step from it.
                S1 = "Select * From RqReturn Where Sno Like '" & Sk_RqReturnSqlQuote(r) & "'"
                rs.Open(S1, ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                i = rs.RecordCount
                If i > 0 Then
                    If j > 0 Then
                        Do Until rs.EOF = True
                            y1 = (rs.Fields("Sno").Value).ToString
                            If y1.Trim = FRM.Text1.Text.Trim Then
                                If rs.BOF = True Then
                                    FRM.Text1.Text = (rs.Fields("Sno").Value).ToString
                                    Exit Do
                                Else
                                    rs.MovePrevious()
                                    FRM.Text1.Text = (rs.Fields("Sno").Value).ToString
                                    Exit Do
                                End If
                            End If
                            rs.MoveNext()
                        Loop
                    Else
                        ' A number that is not yet stored makes PageUp show the last number of the
                        ' prefix set.
                        rs.MoveLast()
                        FRM.Text1.text = (rs.Fields("Sno").Value).ToString
                    End If
                End If
                rs.Close()
                Cursor.Current = Cursors.Default
            Case Keys.PageDown
                Cursor.Current = Cursors.WaitCursor
                rs.Open("Select * From RqReturn Where Ltrim(rtrim(Sno)) = '" & Sk_RqReturnSqlQuote(LTrim(RTrim(FRM.Text1.Text))) & "'", ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                j = rs.RecordCount
                rs.Close()
                rs.Open("Select * From RqReturn Where Sno Like '" & Sk_RqReturnSqlQuote(r) & "'", ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
                i = rs.RecordCount
                If i > 0 Then
                    If j > 0 Then
                        Do Until rs.EOF = True
                            y1 = (rs.Fields("Sno").Value).ToString
                            If LTrim(RTrim(y1)) = LTrim(RTrim(FRM.Text1.text)) Then
                                If rs.EOF = True Then
                                    FRM.Text1.Text = (rs.Fields("Sno").Value).ToString
                                    Exit Do
                                Else
                                    rs.MoveNext()
                                    FRM.Text1.Text = (rs.Fields("Sno").Value).ToString
                                    Exit Do
                                End If
                            End If
                            rs.MoveNext()
                        Loop
                    Else
                        ' For PageDown, a number that is not yet stored shows the first number of
                        ' the prefix set.
                        rs.MoveFirst()
                        FRM.Text1.Text = (rs.Fields("Sno").Value).ToString
                    End If
                End If
                rs.Close()
                Cursor.Current = Cursors.Default
            Case Keys.Insert
                Cursor.Current = Cursors.WaitCursor
                ' Text13 holds the return type's start number, and the trimmed prefix length is
                ' passed as P_Size. The start number is therefore used as it stands when free;
                ' otherwise the next number after the highest existing suffix is used.
                FRM.Text1.text = Sk_NewRqReturnRefno(FRM.Text13.text, "Sno", "RqReturn", Len(Trim(FRM.Text14.text)))
                Cursor.Current = Cursors.Default
        End Select
        ConMfg.Close()
    End Function
    ''' <summary>
    ''' Reserves the number in P_Nbox by inserting an RqReturn row holding only Sno when no row with
    ''' exactly that Sno exists. An existing row or a blank box leaves the table unchanged. No
    ''' return value is set.
    ''' </summary>
    Function SK_SaveRqReturnRefno(ByRef P_Nbox As TextBox) As Object
        On Error Resume Next
        Dim Nx As Integer
        Dim S1 As String = String.Empty
        Dim Rs As ADODB.Recordset
        Dim ConMfg As New ADODB.Connection
        ConMfg.Open(PmsConMfg)
        If P_Nbox.Text.Trim <> "" Then
            Rs = New ADODB.Recordset
            S1 = "Select * From RqReturn Where Sno = '" & Sk_RqReturnSqlQuote(P_Nbox.Text) & "'"
            Rs.Open(S1, ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Nx = Rs.RecordCount
            If Nx = 0 Then
                Rs.AddNew()
                Rs.Fields("Sno").Value = P_Nbox.Text
                Rs.Update()
            End If
            Rs.Close()
        End If
        ConMfg.Close()
    End Function
    ''' <summary>
    ''' Deletes the RqReturn header for P_Rno when its Nitems value reads as zero, so a header that
    ''' has only Sno set, such as one inserted by SK_SaveRqReturnRefno, is removed until lines are
    ''' added. A header with a positive count is kept, and only the first matching row is inspected.
    ''' </summary>
    Function SK_CheckRqReturnno(ByRef P_Rno As Object) As Object
        On Error Resume Next
        Dim Nitems As Integer
        Dim S1 As String = String.Empty
        Dim RS As ADODB.Recordset
        Dim Conmfg As New ADODB.Connection
        Conmfg.Open(PmsConMfg)
        RS = New ADODB.Recordset
        RS.Open("Select * From RqReturn Where Sno = '" & Sk_RqReturnSqlQuote(P_Rno) & "'", Conmfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim Cnt As Integer
        Cnt = RS.RecordCount
        If Cnt > 0 Then
            If CStr(RS.Fields("Nitems").Value) <> "" Then
                Nitems = RS.Fields("Nitems").Value
            Else
                Nitems = 0
            End If
            If Val(Nitems) = 0 Then
                ' On an adLockOptimistic recordset, Delete removes the current row from the table
                ' immediately.
                RS.Delete()
            End If
        End If
        RS.Close()
        Conmfg.Close()
    End Function
    ''' <summary>
    ''' Performs the same zero-item header cleanup as SK_CheckRqReturnno, taking the number from the
    ''' text box.
    ''' </summary>
    Function SK_CheckRqReturnRefno(ByRef P_Nbox As TextBox) As Object
        On Error Resume Next
        Dim Nitems As Integer
        Dim Cnt As Integer
        Dim Sno As String
        Dim Rno As Object = Nothing
        Dim S1 As String
        Dim Conmfg As New ADODB.Connection
        Conmfg.Open(PmsConMfg)
        Rno = P_Nbox.Text
        Sno = Rno
        Dim RS As New ADODB.Recordset
        S1 = "Select * From RqReturn Where Sno = '" & Sno & "'"
        RS.Open(S1, Conmfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Cnt = RS.RecordCount
        If Cnt > 0 Then
            If CStr(RS.Fields("Nitems").Value) <> "" Then
                Nitems = RS.Fields("Nitems").Value
            Else
                Nitems = 0
            End If
            If Val(Nitems) = 0 Then
                RS.Delete()
            End If
        End If
        RS.Close()
        Conmfg.Close()
        Rno = P_Nbox.Text
    End Function
    ''' <summary>
    ''' Checks the entry fields in a fixed order and stops at the first empty one with a message and
    ''' focus on it. When all are present, it saves the detail line, adds Text5 to stock, appends a
    ''' grid row, rewrites the header and clears the line fields for the next entry. The header save
    ''' must follow the grid append, because Sk_SaveRqReturnSno stores dg.Rows.Count as nitems.
    ''' </summary>
    Sub Sk_FillRqReturndetailGrid(ByVal frm As Object)
        On Error Resume Next
        Dim R As Integer
        Dim ConMfg As New ADODB.Connection
        ConMfg.Open(PmsConMfg)
        If frm.Text1.Text = "" Then
            MsgBox("Please Enter Serial No. ???", vbInformation)
            frm.Text1.Focus()
        ElseIf frm.Text21.Text = "" Then
            MsgBox("Please Enter S Type ???", vbInformation)
            frm.Text21.Focus()
        ElseIf frm.Text6.Text = "" Then
            MsgBox("Please Enter Prod Start No. ???", vbInformation)
            frm.Text6.Focus()
        ElseIf frm.Text4.Text = "" Then
            MsgBox("Please Enter Particulars ???", vbInformation)
            frm.Text4.focus()
        ElseIf LTrim(RTrim(frm.Text20.Text)) = "" And frm.Text20.Visible = True Then
            MsgBox("Please Enter Batch No ???", vbInformation)
            frm.Text20.Focus()
        ElseIf frm.Text7.Text = "" Then
            MsgBox("Please Enter Return Qty ???", vbInformation)
            frm.Text7.Focus()
        Else
            Sk_SaveRqReturndetail(frm)
            ' Stock rises by Text5, the same value Sk_SaveRqReturndetail stores in Quantity;
            ' Sk_DeleteRqReturnSno later subtracts that Quantity when the whole return is deleted.
            Sk_ReqAddTostock(frm.Text11.Text, frm.Text20.Text, frm.Text5.Text, ConMfg)
            frm.dg.Rows.Add()
            ' Columns 0-7 hold product number, particulars, batch, Text7, Text5, Text8, Text9 and
            ' Text10. Sk_RemoveRqReturndetailGridItem reads them back and Sk_GetPrevRqReturnSno
            ' fills them in this same order, so all three must stay in step.
            R = frm.dg.rowcount - 1
            frm.dg(0, R).Value = frm.Text11.Text
            frm.dg(1, R).Value = frm.Text4.Text
            frm.dg(2, R).Value = frm.Text20.Text
            frm.dg(3, R).Value = frm.Text7.Text
            frm.dg(4, R).Value = frm.Text5.Text
            frm.dg(5, R).Value = frm.Text8.Text
            frm.dg(6, R).Value = frm.Text9.Text
            frm.dg(7, R).Value = frm.Text10.Text
            Sk_SaveRqReturnSno(frm)
            ' Text11, the product number, is not cleared, so the next line starts with the same
            ' product.
            frm.Text20.text = ""
            frm.Text4.Text = ""
            frm.Text5.Text = ""
            frm.Text7.Text = ""
            frm.Text8.Text = ""
            frm.Text9.Text = ""
            frm.Text10.Text = ""
            frm.Text4.Focus()
        End If
        ConMfg.Close()
    End Sub
    ''' <summary>
    ''' Adds P_Qty to the Quantity of the Stock row matching product and batch, using the caller's
    ''' open connection; stock 10 plus P_Qty 2.5 becomes 12.5. With no matching row nothing is added
    ''' and no row is created. The product is matched as Val(Pno1) against quoted text.
    ''' </summary>
    Function Sk_ReqAddTostock(ByRef P_Pno As Object, ByRef P_Pbatch As Object, ByRef P_Qty As Object, ByRef P_Cnn As ADODB.Connection) As Object
        On Error Resume Next
        Dim Q As Double
        Dim S1 As String
        Dim Idno As Integer
        Dim RsS As New ADODB.Recordset
        S1 = "Select * From Stock Where Val(Pno1) = '" & Sk_RqReturnSqlQuote(P_Pno) & "' and Batchno = '" & Sk_RqReturnSqlQuote(P_Pbatch) & "'"
        RsS.Open(S1, P_Cnn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Idno = RsS.RecordCount
        If Idno > 0 Then
            Dim YY As Double
            YY = RsS.Fields("Quantity").Value
            Q = Val(YY) + Val(P_Qty)
            RsS.Fields("Quantity").Value = Q
            RsS.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            RsS.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        RsS.Close()
    End Function
    ''' <summary>
    ''' Undoes one grid line. It copies the current row back into the entry fields, subtracts its
    ''' Quantity column (Text5) from stock, deletes the matching RqReturndetail row by return
    ''' number, product and batch, and removes the row from the grid.
    ''' </summary>
    Sub Sk_RemoveRqReturndetailGridItem(ByVal frm As Object)
        On Error Resume Next
        Dim Idx As Integer
        Idx = frm.dg.CurrentRow.Index
        If Idx >= 0 Then
            ' Filling the text boxes first lets the following calls use those values, and leaves
            ' the line in the fields for editing and re-adding.
            frm.Text11.Text = frm.dg(0, Idx).Value
            frm.Text4.Text = frm.dg(1, Idx).Value
            frm.Text20.Text = frm.dg(2, Idx).Value
            frm.Text7.Text = frm.dg(3, Idx).Value
            frm.Text5.Text = frm.dg(4, Idx).Value
            frm.Text8.Text = frm.dg(5, Idx).Value
            frm.Text9.Text = frm.dg(6, Idx).Value
            frm.Text10.Text = frm.dg(7, Idx).Value
            Sk_ReqRemoveFromstock(frm.Text11.Text, frm.Text20.Text, frm.Text5.Text, Nothing)
            Sk_DeleteRqReturndetail(frm.Text1.Text, frm.Text11.Text, frm.Text20.Text)
            frm.dg.Rows.RemoveAt(Idx)
            frm.Text9.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Deletes every detail row matching the return number, the numeric product and the batch in
    ''' one statement; Delete * is the Access/Jet form of DELETE.
    ''' </summary>
    Function Sk_DeleteRqReturndetail(ByRef P_Sno As Object, ByRef P_Pno As Object, ByRef P_Batch As Object) As Object
        On Error Resume Next
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()
        Dim S1 As String = "Delete * From RqReturndetail Where Sno = '" & Sk_RqReturnSqlQuote(P_Sno) & "' And Pno1 = (" & Val(P_Pno) & ") And Batchno = '" & Sk_RqReturnSqlQuote(P_Batch) & "'"
        Using cmd As New OleDb.OleDbCommand
            cmd.Connection = scon
            cmd.CommandText = S1
            cmd.ExecuteNonQuery()
        End Using
        scon.Close()
    End Function
    ''' <summary>
    ''' Inserts or updates the one RqReturndetail row keyed by return number, product and batch.
    ''' When no row matches, a new one is added with Sno set; otherwise the first matching row's
    ''' values are overwritten. Numeric boxes pass through Val, so blank text stores 0, and remarks
    ''' are trimmed.
    ''' </summary>
    Sub Sk_SaveRqReturndetail(ByVal frm As Object)
        On Error Resume Next
        Dim Cnt As Integer
        Dim Rs As ADODB.Recordset
        Dim S1 As String = String.Empty
        Dim Conmfg As New ADODB.Connection
        Conmfg.Open(PmsConMfg)
        Rs = New ADODB.Recordset
        S1 = "Select * From RqReturndetail Where Sno = '" & Sk_RqReturnSqlQuote(frm.Text1.Text) & "' And Pno1 = (" & Val(frm.Text11.Text) & ") And Batchno = '" & Sk_RqReturnSqlQuote(frm.Text20.Text) & "'"
        Rs.Open(S1, Conmfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Cnt = Rs.RecordCount
        If Cnt = 0 Then
            Rs.AddNew()
        End If
        If Cnt = 0 Then
            Rs.Fields("Sno").Value = frm.Text1.Text
        End If
        Rs.Fields("Pno1").Value = Val(frm.Text11.Text)
        Rs.Fields("Batchno").Value = frm.Text20.Text
        Rs.Fields("Quantity").Value = Val(frm.Text5.Text)
        Rs.Fields("Qtyreceived").Value = Val(frm.Text7.Text)
        Rs.Fields("Qtyused").Value = Val(frm.Text9.Text)
        Rs.Fields("QtyRej").Value = Val(frm.Text8.Text)
        Rs.Fields("Remarks").Value = frm.Text10.Text.Trim
        ' A newly added row is completed with Update, while an existing row is saved with
        ' UpdateBatch on the current record.
        If Cnt = 0 Then
            Rs.Update()
        Else
            Rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If Cnt = 0 Then
            Rs.Update()
        Else
            Rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        Rs.Close()
        Conmfg.Close()
    End Sub
    ''' <summary>
    ''' Writes the RqReturn header for Text1, adding it when missing. It stores the date when the
    ''' mask is not empty, the type from Text12, the production number from Text6 and nitems as the
    ''' grid's row count. Remarks are written only when Text17 is not blank, so clearing Text17
    ''' keeps the old remark. Sk_AcceptRqReturnSno writes the same fields, but only after
    ''' confirmation, and it stores a blank remark as null.
    ''' </summary>
    Sub Sk_SaveRqReturnSno(ByVal frm As Object)
        On Error Resume Next
        Dim Cnt As Integer
        Dim Rs As ADODB.Recordset
        Dim S1 As String
        Dim Conmfg As New ADODB.Connection
        Conmfg.Open(PmsConMfg)
        Rs = New ADODB.Recordset
        S1 = "Select * From RqReturn Where Sno = '" & Sk_RqReturnSqlQuote(frm.Text1.Text) & "'"
        Rs.Open(S1, Conmfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Cnt = Rs.RecordCount
        If Cnt = 0 Then
            Rs.AddNew()
        End If
        If Cnt = 0 Then
            Rs.Fields("Sno").Value = frm.Text1.Text
        End If
        ' The empty mask is two spaces, a slash, two spaces, a slash and four spaces; any other
        ' text, including a partly typed date, is stored in Sdate.
        If frm.MaskEdBox1.Text <> "  /  /    " Then
            Rs.Fields("Sdate").Value = frm.MaskEdBox1.Text
        End If
        Rs.Fields("Stype").Value = Val(frm.Text12.Text)
        Rs.Fields("Prodno").Value = Val(frm.Text6.Text)
        ' Sk_CheckRqReturnno later reads this count to decide whether an empty header is deleted.
        Rs.Fields("nitems").Value = frm.dg.Rows.Count
        If frm.Text17.Text.Trim.ToString <> "" Then
            Rs.Fields("remarks").Value = frm.Text17.Text.Trim
        End If
        If Cnt = 0 Then
            Rs.Update()
        Else
            Rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If Cnt = 0 Then
            Rs.Update()
        Else
            Rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        Rs.Close()
        Conmfg.Close()
    End Sub
    ''' <summary>
    ''' Confirms and then saves the header for the return in Text1, after checking that the number,
    ''' type and production number are filled. After saving, an Accept caption on Command2 marks a
    ''' new entry, so a fresh number comes from SK_NewMultiSeriesNo with the prefix, date and start
    ''' number, and focus moves to Text6. With any other caption, focus returns to Text1. There is
    ''' no error trap, so a failing database call raises to the caller.
    ''' </summary>
    Sub Sk_AcceptRqReturnSno(ByVal frm As Object)
        Dim Ans As MsgBoxResult
        Dim Cnt As Integer
        Dim S1 As String = String.Empty
        Dim Rs As ADODB.Recordset
        Dim ConMfg As New ADODB.Connection
        ConMfg.Open(PmsConMfg)
        If frm.Text1.Text = "" Then
            MsgBox("Please Enter Serial No. ???", vbInformation)
            frm.Text1.Focus()
        ElseIf frm.Text21.Text = "" Then
            MsgBox("Please Enter S Type ???", vbInformation)
            frm.Text21.Focus()
        ElseIf frm.Text6.Text = "" Then
            MsgBox("Please Enter Prod Start No. ???", vbInformation)
            frm.Text6.Focus()
        Else
            Dim y As String = frm.Command2.Text.Trim
            ' Mid from position 2 drops the caption's first character, the & access-key marker in
            ' &Accept or &Modify. Asking for more characters than remain is allowed by Mid. Four
            ' spaces of indent are added before the text.
            Dim Ans2 As String = Space(4) & Mid(y, 2, y.Length) & " !!! " & vbCr & "Are You Sure ?"
            Ans = MsgBox(Ans2, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, " Requesition Slip Return Type")
            ' Only Yes continues; any other answer closes the connection and leaves without
            ' saving.
            If Ans = MsgBoxResult.Yes Then
            Else
                ConMfg.Close()
                Exit Sub
            End If
            Rs = New ADODB.Recordset
            S1 = "Select * From RqReturn Where Sno = '" & Sk_RqReturnSqlQuote(frm.Text1.Text) & "'"
            Rs.Open(S1, ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            Cnt = Rs.RecordCount
            If Cnt = 0 Then
                Rs.AddNew()
            End If
            If Cnt = 0 Then
                Rs.Fields("Sno").Value = frm.Text1.Text
            End If
            If frm.MaskEdBox1.Text <> "  /  /    " Then
                Rs.Fields("Sdate").Value = frm.MaskEdBox1.Text
            End If
            Rs.Fields("Stype").Value = Val(frm.Text12.Text)
            Rs.Fields("Prodno").Value = Val(frm.Text6.Text)
            Rs.Fields("nitems").Value = frm.dg.Rows.Count
            If LTrim(RTrim(frm.Text17.Text)) <> "" Then
                Rs.Fields("remarks").Value = LTrim(RTrim(frm.Text17.Text))
            Else
                Rs.Fields("remarks").Value = DBNull.Value
            End If
            If Cnt = 0 Then
                Rs.Update()
            Else
                Rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            If Cnt = 0 Then
                Rs.Update()
            Else
                Rs.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
            End If
            Rs.Close()
            ' Sk_GetPrevRqReturnSno sets this caption to &Accept when Text1 has no stored header
            ' and to &Modify when it has one.
            If frm.Command2.Text = "&Accept" Then
                frm.Text1.text = SK_NewMultiSeriesNo(frm.Text14.Text, "Sno", "RqReturn", ConMfg, frm.MaskEdBox1.Text, "Sdate", frm.Text13.Text)
                frm.Text6.Focus()
            Else
                frm.Text1.Focus()
            End If
        End If
        ConMfg.Close()
    End Sub
    ''' <summary>
    ''' Returns False when the Prodstart row with this serial has a CompleteDate, so a completed
    ''' production start blocks deleting its returns. It returns True otherwise, including when no
    ''' row exists. P_Prodno is written into the SQL as a number, and there is no error trap, so a
    ''' failed query raises to the caller.
    ''' </summary>
    Function Sk_ProdNoRqReturnDelPermission(ByRef P_Prodno As Integer) As Boolean
        Dim S1 As String = String.Empty
        Dim Adp As OleDb.OleDbDataAdapter
        Dim Dt1 As New DataTable
        Adp = New OleDb.OleDbDataAdapter
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()
        Sk_ProdNoRqReturnDelPermission = True
        S1 = "Select * From Prodstart Where Sno = " & P_Prodno & " And CompleteDate is Not Null"
        Dt1 = New DataTable
        Adp = New OleDb.OleDbDataAdapter(S1, scon)
        Adp.Fill(Dt1)
        Dt1.Dispose()
        If Dt1.Rows.Count > 0 Then
            Sk_ProdNoRqReturnDelPermission = False
        End If
        scon.Close()
    End Function
    ''' <summary>
    ''' After the permission check and a confirmation, removes a whole return. Each detail line's
    ''' Quantity is subtracted from stock and the line deleted, and then the RqReturn header is
    ''' deleted. Afterwards Text1 is cleared, SK_NewMultiIntSNo is called and the original number
    ''' put back, so the box ends showing the deleted number with focus on it.
    ''' </summary>
    Sub Sk_DeleteRqReturnSno(ByVal FRM As Object)
        On Error Resume Next
        Dim Siz As Double
        Dim Y1 As String = String.Empty
        Dim Batno As String
        Dim ddno As Integer
        Dim doc As Integer
        Dim Ans As String
        Dim ConMfg As New ADODB.Connection
        ConMfg.Open(PmsConMfg)
        Dim Rs As ADODB.Recordset
        Dim Prod As Integer = Val(FRM.Text6.text)
        If Sk_ProdNoRqReturnDelPermission(Prod) = True Then
            Ans = MsgBox("Delete ???" & vbCr & "Are You Sure ?", vbQuestion + vbYesNo)
            If Ans = vbYes Then
                Rs = New ADODB.Recordset
                Rs.Open("Select * From RqReturndetail Where Sno = '" & Sk_RqReturnSqlQuote(FRM.Text1.Text) & "'", ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                doc = Rs.RecordCount
                If doc > 0 Then
                    ' Each row is read, removed from stock and deleted before the cursor advances.
                    ' Quantity, not Qtyreceived, is subtracted, matching what
                    ' Sk_FillRqReturndetailGrid added.
                    Do Until Rs.EOF = True
                        ddno = Rs.Fields("Pno1").Value
                        Batno = Rs.Fields("Batchno").Value
                        Siz = Rs.Fields("Quantity").Value
                        Sk_ReqRemoveFromstock(ddno, Batno, Siz, ConMfg)
                        Rs.Delete()
                        Rs.MoveNext()
                    Loop
                End If
                Rs.Close()
                ' The header is deleted only after its detail lines.
                Rs.Open("Select * From RqReturn Where Sno = '" & Sk_RqReturnSqlQuote(FRM.Text1.Text) & "'", ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
                doc = Rs.RecordCount
                If doc > 0 Then
                    Rs.Delete()
                End If
                Rs.Close()
                Y1 = FRM.Text1.text.ToString
                FRM.Text1.text = ""
                FRM.Text1.Text = SK_NewMultiIntSNo("Sno", "RqReturn", ConMfg, "", "")
                FRM.Text1.text = Y1
                FRM.Text1.Focus()
            End If
        Else
            ' This message shows when Sk_ProdNoRqReturnDelPermission finds a CompleteDate on the
            ' production start.
            MsgBox("Please First Clear Complete-Date of Prod No ???", vbInformation)
        End If
        ConMfg.Close()
    End Sub
    ''' <summary>
    ''' Subtracts P_Qty from the Quantity of the Stock row matching product and batch, opening its
    ''' own connection from PmsConMfg. With no matching row nothing changes. A negative result is
    ''' stored as it is, so stock 10 less 12 becomes -2.
    ''' </summary>
    Function Sk_ReqRemoveFromstock(ByRef P_Pno As Object, ByRef P_Pbatch As Object, ByRef P_Qty As Object, ByRef P_Cnn As ADODB.Connection) As Object
        On Error Resume Next
        Dim Q As Double
        Dim S1 As String = String.Empty
        Dim Y1 As Double
        Dim Idno As Integer
        Dim RsS As New ADODB.Recordset
        Dim ConMfg As New ADODB.Connection
        ConMfg.Open(PmsConMfg)
        S1 = "Select * From Stock Where Val(Pno1) = '" & Sk_RqReturnSqlQuote(P_Pno) & "' and Batchno = '" & Sk_RqReturnSqlQuote(P_Pbatch) & "'"
        RsS.Open(S1, ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Idno = RsS.RecordCount
        If Idno > 0 Then
            Y1 = RsS.Fields("Quantity").Value
            Q = Val(Y1) - Val(P_Qty)
            RsS.Fields("Quantity").Value = Q
            RsS.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        RsS.Close()
        ConMfg.Close()
    End Function
    ''' <summary>
    ''' Loads the saved return in Text1 into the form. It clears the grid and header fields, fills
    ''' grid rows from RqReturndetail joined to the external Product table for names, and then reads
    ''' the header for date, type, production number and remarks. Command2 becomes &amp;Modify when
    ''' a header exists and &amp;Accept when not; Sk_AcceptRqReturnSno uses that caption to decide
    ''' whether to issue a new number after saving.
    ''' </summary>
    Sub Sk_GetPrevRqReturnSno(ByVal FRM As Object)
        On Error Resume Next
        Dim a As Object
        Dim S1 As String = String.Empty
        Dim Adp As OleDb.OleDbDataAdapter
        Dim dt1 As New DataTable

        Adp = New OleDb.OleDbDataAdapter
        Dim ConMfg As New ADODB.Connection
        ConMfg.Open(PmsConMfg)
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()
        FRM.dg.rows.clear()
        FRM.Text6.Text = ""
        FRM.Text17.Text = ""
        FRM.Text23.Text = ""
        FRM.Text24.Text = ""
        FRM.Check1.Checked = 0
        ' Because of the left join, lines whose product is missing from the external table still
        ' load, with a null name.
        S1 = "Select RqReturndetail.*,a.pname from RqReturndetail left JOIN " & Sk_RqReturnMainDbRef(scon) & ".[product] a on RqReturndetail.Pno1=a.PNO1 Where RqReturndetail.Sno = '" & Sk_RqReturnSqlText(FRM.Text1.text) & "'"
        Adp = New OleDb.OleDbDataAdapter(S1, scon)
        dt1 = New DataTable
        Adp.Fill(dt1)
        If dt1.Rows.Count > 0 Then
            For Each r As DataRow In dt1.Rows
                FRM.dg.Rows.Add()
                a = FRM.dg.RowCount - 1
                FRM.dg(0, a).Value = r("Pno1")
                FRM.dg(1, a).Value = r("Pname")
                FRM.dg(2, a).Value = r("Batchno")
                ' Quantities show at least one and at most four decimals, so 5 shows as 5.0 and
                ' 3.125 stays 3.125.
                FRM.dg(3, a).Value = Format(r("Qtyreceived"), "########0.0###")
                FRM.dg(4, a).Value = Format(r("Quantity"), "########0.0###")
                FRM.dg(5, a).Value = Format(r("QtyRej"), "########0.0###")
                FRM.dg(6, a).Value = Format(r("Qtyused"), "########0.0###")
                FRM.dg(7, a).Value = r("Remarks").ToString

            Next
        End If
        S1 = "Select * From RqReturn Where Sno = '" & Sk_RqReturnSqlQuote(FRM.Text1.Text) & "'"
        dt1 = New DataTable
        Adp = New OleDb.OleDbDataAdapter(S1, scon)
        Adp.Fill(dt1)
        If dt1.Rows.Count > 0 Then
            If dt1.Rows(0).Item("Sdate").ToString <> "" Then
                FRM.MaskEdBox1.Text = Format(dt1.Rows(0).Item("Sdate"), "dd/MM/yyyy")
            Else
                FRM.MaskEdBox1.Text = ""
            End If
            ' Type details are reloaded only when the stored type differs from Text12: SK_CodeStr
            ' supplies the type name, and Sk_GetRqReturnTypedetail supplies the prefix, start
            ' number and report file.
            If dt1.Rows(0).Item("Stype") <> FRM.Text12.Text Then
                FRM.Text12.Text = dt1.Rows(0).Item("Stype").ToString
                If Val(FRM.Text12.Text) > 0 Then
                    FRM.Text21.Text = SK_CodeStr("Sname", "Sno", FRM.Text12.Text, "RqReturnType", ConMfg)
                End If
                Sk_GetRqReturnTypedetail(FRM)
            End If
            ' Prodno is copied only when positive, so a zero production number leaves Text6 blank
            ' as cleared above.
            If dt1.Rows(0).Item("Prodno") > 0 Then
                FRM.Text6.Text = dt1.Rows(0).Item("Prodno")
            End If
            If dt1.Rows(0).Item("remarks").ToString <> "" Then
                FRM.Text17.Text = dt1.Rows(0).Item("remarks").ToString
            End If
            FRM.Command2.Text = "&Modify"
        Else
            FRM.Command2.Text = "&Accept"
        End If
        scon.Close()
        ConMfg.Close()
    End Sub
    Function SK_RqReturnPrintPreview(ByRef P_Frm As Object, ByRef P_Sno As Object, Optional ByRef P_Prodno As Short = 0, Optional ByRef P_Filename As String = "", Optional ByRef P_Rtype As Integer = 0, Optional ByRef P_PageType As Integer = 0, Optional ByRef P_Ktype As String = "") As Object
    End Function
    ''' <summary>
    ''' Builds, without running it, the SQL source for a return report. It makes one SELECT per
    ''' product found in both batchtabledetail2 and the external Product table. Each part joins
    ''' RqReturn to Prodstart and batchtabledetail2 and labels its rows with that product's name,
    ''' and the parts are combined with UNION and ordered by Sdate and Sno. A positive P_Type also
    ''' limits each part to that return type. S2 starts with a part for product 0 with an empty
    ''' Product name and no type filter.
    ''' </summary>
    Function Sk_ReqReturnRecordRSource(Optional ByRef P_Type As Integer = 0) As Object
        On Error Resume Next
        Dim Pname1 As Object
        Dim group As Object
        Dim Product As Object
        Dim Pnoq As Object
        Dim Psno As Object
        Dim S1 As String = String.Empty
        Dim DT1 As New DataTable
        Dim Adp As OleDb.OleDbDataAdapter
        Dim Idx As Integer
        Adp = New OleDb.OleDbDataAdapter
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()
        S1 = "Select Distinct batchtabledetail2.Pno As Pno1 From batchtabledetail2"
        DT1 = New DataTable
        Adp = New OleDb.OleDbDataAdapter(S1, scon)
        Adp.Fill(DT1)
        For Idx = 0 To DT1.Rows.Count - 1
            ' Pnoq starts as Nothing, which compares equal to an empty string, so the first number
            ' opens the list without a comma; numbers 3 and 7 give '3','7'.
            If Pnoq = "" Then
                Pnoq = "'" & Sk_RqReturnSqlQuote(DT1.Rows(Idx).Item("Pno1")) & "'"
            Else
                Pnoq = Pnoq & ",'" & Sk_RqReturnSqlQuote(DT1.Rows(Idx).Item("Pno1")) & "'"
            End If
        Next
        DT1.Dispose()

        Dim S2 As String = "Select RqReturn.Sno As Sno,RqReturn.Sdate As Sdate,'' As Product,ProdStart.Batchno As Batchno,ProdStart.BatchSize As BatchSize,ProdStart.Mfgdate As Mfgdate,ProdStart.Expdate As Expdate,ProdStart.BMRNo As BMRNo,ProdStart.Sno As Prodno,Prodstart.Sdate As Proddate,Prodstart.CommDate As CommDate,Prodstart.CompleteDate As CompleteDate,Prodstart.ProtocolName As ProtocolName From RqReturn INNER JOIN (Prodstart INNER JOIN batchtabledetail2 On Prodstart.Protocolname = batchtabledetail2.batchtablename) On RqReturn.Prodno = Prodstart.Sno Where Val(batchtabledetail2.Pno) = '0'"

        ' Only products whose number appears in batchtabledetail2 are read, by comparing Val(Pno1)
        ' with the quoted list.
        S1 = "Select * From " & Sk_RqReturnMainDbRef(scon) & ".[Product] Where Val(Pno1) In (" & Pnoq & ")"
        DT1 = New DataTable
        Adp = New OleDb.OleDbDataAdapter(S1, scon)
        Adp.Fill(DT1)
        For I As Integer = 0 To DT1.Rows.Count - 1
            Product = DT1.Rows(I).Item("Pname")
            Pname1 = DT1.Rows(I).Item("Pno1")
            group = DT1.Rows(I).Item("Groupname")
            If P_Type > 0 Then
                Psno = "Select RqReturn.Sno As Sno,RqReturn.Sdate As Sdate,'" & Sk_RqReturnSqlQuote(Product) & "' As Product,ProdStart.Batchno As Batchno,ProdStart.BatchSize As BatchSize,ProdStart.Mfgdate As Mfgdate,ProdStart.Expdate As Expdate,ProdStart.BMRNo As BMRNo,ProdStart.Sno As Prodno,Prodstart.Sdate As Proddate,Prodstart.CommDate As CommDate,Prodstart.CompleteDate As CompleteDate,Prodstart.ProtocolName As ProtocolName From RqReturn INNER JOIN (Prodstart INNER JOIN batchtabledetail2 On Prodstart.Protocolname = batchtabledetail2.batchtablename) On RqReturn.Prodno = Prodstart.Sno Where Val(batchtabledetail2.Pno) = '" & Sk_RqReturnSqlQuote(Pname1) & "' And Val(RqReturn.Stype) = '" & P_Type & "'"
            Else
                Psno = "Select RqReturn.Sno As Sno,RqReturn.Sdate As Sdate,'" & Sk_RqReturnSqlQuote(Product) & "' As Product,ProdStart.Batchno As Batchno,ProdStart.BatchSize As BatchSize,ProdStart.Mfgdate As Mfgdate,ProdStart.Expdate As Expdate,ProdStart.BMRNo As BMRNo,ProdStart.Sno As Prodno,Prodstart.Sdate As Proddate,Prodstart.CommDate As CommDate,Prodstart.CompleteDate As CompleteDate,Prodstart.ProtocolName As ProtocolName From RqReturn INNER JOIN (Prodstart INNER JOIN batchtabledetail2 On Prodstart.Protocolname = batchtabledetail2.batchtablename) On RqReturn.Prodno = Prodstart.Sno Where Val(batchtabledetail2.Pno) = '" & Sk_RqReturnSqlQuote(Pname1) & "'"
            End If
            If S2 = "" Then
                S2 = Psno
            Else
                ' UNION, unlike UNION ALL, drops rows that are identical across parts.
                S2 = S2 & " UNION " & Psno & ""
            End If
        Next
        DT1.Dispose()
        Sk_ReqReturnRecordRSource = S2 & " Order By Sdate,Sno"
        scon.Close()
    End Function
    ''' <summary>
    ''' Returns True when P_Prodno reads as 0 through Val (blank, zero or non-numeric), or when a
    ''' Prodstart row's Sno evaluates to that number. A positive number with no matching row gives
    ''' False. The lookup uses its own connection from PmsConMfg.
    ''' </summary>
    Function SK_RqReturnProdstartvalidate(ByRef P_Prodno As Object, ByRef P_Cnn As ADODB.Connection) As Boolean
        On Error Resume Next
        Dim Nx As Integer
        Dim ConMfg As New ADODB.Connection
        ConMfg.Open(PmsConMfg)
        Dim rs As New ADODB.Recordset
        If Val(P_Prodno) > 0 Then
            rs.Open("Select * From Prodstart Where Val(Sno) = '" & Sk_RqReturnSqlQuote(P_Prodno) & "'", ConMfg, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            Nx = rs.RecordCount
            If Nx > 0 Then
                SK_RqReturnProdstartvalidate = True
            Else
                SK_RqReturnProdstartvalidate = False
            End If
            rs.Close()
        Else
            SK_RqReturnProdstartvalidate = True
        End If
        ConMfg.Close()
    End Function
    ''' <summary>
    ''' Checks that a series number is the prefix P_Prf (trimmed, case-insensitive) followed by text
    ''' that IsNumeric accepts; a blank series number passes. Both ByRef arguments are trimmed in
    ''' place, so the caller's variables change. With prefix RR, RR15 passes while RR and R1 fail.
    ''' Because IsNumeric allows decimals, a suffix such as 1.5 also passes, unlike in
    ''' SK_RqReturnRefnoValidate.
    ''' </summary>
    Function Sk_ReqReturnPrfSeriesNoValidate(ByRef P_SeriesNo As Object, ByRef P_Prf As Object) As Boolean
        On Error Resume Next
        Dim Nx As String
        Dim xy1 As Object
        Dim SS1 As Object
        Dim XY2 As Integer
        Sk_ReqReturnPrfSeriesNoValidate = True
        If P_SeriesNo.ToString.Trim <> "" Then
            P_SeriesNo = P_SeriesNo.ToString.Trim
            P_Prf = P_Prf.ToString.Trim
            xy1 = P_Prf.ToString.Trim.Length
            XY2 = P_SeriesNo.ToString.Trim.Length
            ' A number no longer than the prefix has no room for a suffix and fails.
            If XY2 > xy1 Then
                SS1 = Left(P_SeriesNo, xy1)
                Nx = Right(P_SeriesNo, XY2 - xy1)
                If LTrim(RTrim(UCase(P_Prf))) <> LTrim(RTrim(UCase(SS1))) Then
                    Sk_ReqReturnPrfSeriesNoValidate = False
                End If
                If IsNumeric(Nx) <> True Then
                    Sk_ReqReturnPrfSeriesNoValidate = False
                End If
            Else
                Sk_ReqReturnPrfSeriesNoValidate = False
            End If
        End If
    End Function

End Module
