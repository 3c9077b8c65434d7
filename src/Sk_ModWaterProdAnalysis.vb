' Runs the water product analysis form: it loads the next serial and print-form number, looks up a
' slip's product, batch and purchase details, and builds the SQL that lists untested slips. It
' also loads, saves and deletes one analysis record together with its result rows and composition
' rows. Sk_GetWaterProdARno fills the form for the serial in Text1 and sets Command2 to "&Accept"
' or "&Modify". Sk_AcceptWaterProdARno reads that state back, replaces every detail row and
' updates or inserts the header. Saving marks the slip tested through Sk_ISlipTestedMark, and
' deleting takes the mark off. Every method opens its own connection on PmsConMfg and reaches
' controls by name on the form it is given; Option Compare Text makes all string comparisons here
' ignore case.
Option Compare Text
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.Compatibility
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Module SK_ModWaterProdAnalysis
    ''' <summary>
    ''' Puts today's date in both date boxes, then asks SK_NewMultiIntSNo for the next
    ''' WaterProdAnalysis serial, keyed on Sdate, and shows it in Text1. Last, it reads the
    ''' PrintForms row for this form's Name into Text15. The ADODB connection exists only for
    ''' SK_NewMultiIntSNo; the OleDb one serves the PrintForms query.
    ''' </summary>
    Public Sub Sk_PrepareWaterProdAnalysisForm(ByVal frm As Sk_FrmWaterProdAnalysis)
        Dim Connection As New ADODB.Connection
        Dim ChkStr As String
        Dim SqlStr As String
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim Con As New System.Data.OleDb.OleDbConnection
        Dim DT11 As New System.Data.DataTable
        Connection.Open(PmsConMfg)
        Con.ConnectionString = PmsConMfg
        Con.Open()
        frm.MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
        frm.MaskEdBox2.Text = Format(Today, "dd/MM/yyyy")
        ' MaskEdBox1 has to be filled before this call, because SK_NewMultiIntSNo gets that box's
        ' text as the date its serial is keyed on.
        frm.Text1.Text = SK_NewMultiIntSNo("Sno", "WaterProdAnalysis", Connection, frm.MaskEdBox1.Text, "Sdate")
        ChkStr = frm.Name
        ' Formname is trimmed on both sides before the compare, so a stored name padded with
        ' spaces still matches frm.Name.
        SqlStr = "Select * From PrintForms Where ltrim(rtrim(Formname)) = ?"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        da.SelectCommand.Parameters.AddWithValue("@Formname", ChkStr)
        da.Fill(DT11)
        ' The first row is read without checking the count, so PrintForms must hold a row for this
        ' form name. A null or empty Sno becomes "" through ToString, and Text15 then keeps its
        ' old text.
        If Not DT11.Rows(0)("Sno").ToString = "" Then
            frm.Text15.Text = DT11.Rows(0)("Sno").ToString
        End If
        DT11.Dispose()
        Connection.Close()
        Con.Close()
    End Sub
    ''' <summary>
    ''' Empties dg, then puts the Sname of every ProdAnalysismaster row with ForRaw true in column
    ''' 0, ordered by Sno. Because the grid was cleared first, grid row i matches table row i. frm
    ''' is late-bound, so it must have a grid named dg.
    ''' </summary>
    Public Sub SK_ResizeARnoGridWater(ByVal frm As Object)
        Dim i, DCnt As Integer
        Dim SqlStr As String
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim Con As New System.Data.OleDb.OleDbConnection
        Dim DT As New System.Data.DataTable
        Con.ConnectionString = PmsConMfg
        Con.Open()
        frm.dg.DataSource = Nothing
        frm.dg.Rows.Clear()
        SqlStr = "Select * From ProdAnalysismaster Where ForRaw = true Order By Sno"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        da.Fill(DT)
        DCnt = DT.Rows.Count
        If DCnt > 0 Then
            For i = 0 To DT.Rows.Count - 1
                frm.dg.Rows.Add()
                ' ToString turns a DBNull Sname into "", so a row with no name gets an empty first
                ' cell.
                If Not IsDBNull(DT.Rows(i)("Sname").ToString) Then
                    frm.dg(0, i).Value = DT.Rows(i)("Sname").ToString
                End If
            Next i
        End If
        DT.Dispose()
        Con.Close()
    End Sub
    Public Sub Sk_ISlipWaterProdRefno()

    End Sub
    Public Sub Sk_ResizeISlipWaterProdRefnoGrid()

    End Sub
    ''' <summary>
    ''' Clears the slip labels, then reads the ISlip row whose trimmed Sno equals trimmed Text3.
    ''' From it come the slip date, product number, batch, product name and sample quantity. That
    ''' product and batch, with the slip's Psno, select a Purchasedetail row for the billed
    ''' quantity, the dates and the manufacturer; if none is found, Product.MFG is used.
    ''' </summary>
    Public Sub SK_GetWaterProdRefnodetail(ByVal frm As Object)
        Dim i, dcnt, RNo As Integer
        Dim Pno As String = ""
        Dim Fsno As Integer
        Dim Ssno As Integer
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim Con As New System.Data.OleDb.OleDbConnection
        Dim DT As New System.Data.DataTable
        Dim DT1 As New System.Data.DataTable
        Dim DT2 As New System.Data.DataTable
        Dim DT3 As New System.Data.DataTable
        Dim Connection As New ADODB.Connection
        Dim SqlStr As String
        Connection.Open(PmsConMfg)
        Con.ConnectionString = PmsConMfg
        Con.Open()

        frm.Text12.Text = 0
        frm.Label6.Text = ""
        frm.Label8.Text = ""
        frm.Label11.Text = ""
        frm.Label12.Text = ""
        frm.Label15.Text = ""
        frm.Label17.Text = ""
        frm.Label18.Text = ""
        frm.Label23.Text = ""
        frm.Label24.Text = ""
        frm.Text12.Text = ""

        ' Both the stored Sno and Text3 are trimmed, so spaces around the slip number don't stop a
        ' match. Only the first matching slip is used.
        SqlStr = "Select * from [Islip] where ltrim(rtrim(Sno)) = ?"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        da.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text3.Text.ToString.Trim)
        da.Fill(DT)

        Fsno = DT.Rows.Count

        If Fsno > 0 Then
            If Not IsDBNull(DT.Rows(0)("Sdate")) Then
                frm.Label24.Text = Format(DT.Rows(0)("Sdate"), "dd/MM/yyyy").ToString
            Else
                frm.Label24.Text = ""
            End If
            ' Ssno stays 0 when Pno1 is empty. Text12 then shows 0, and the later queries look for
            ' product 0.
            If DT.Rows(0)("Pno1").ToString <> "" Then
                Ssno = DT.Rows(0)("Pno1")
            End If
            frm.Text12.Text = Val(Ssno)
            frm.Text12.Tag = Ssno
            If DT.Rows(0)("batchno").ToString <> "" Then
                frm.Label8.Text = DT.Rows(0)("batchno").ToString
            End If
            ' The same SK_CodeStr lookup of Pname in Product, by the slip's Pno1, fills both
            ' Label6 and Text16.
            frm.Label6.text = SK_CodeStr("Pname", "Pno1", DT.Rows(0)("Pno1"), "Product", Connection)
            frm.Text16.text = SK_CodeStr("Pname", "Pno1", DT.Rows(0)("Pno1"), "Product", Connection)
            If DT.Rows(0)("Psno").ToString <> "" Then
                Pno = DT.Rows(0)("Psno").ToString
            End If
            If DT.Rows(0)("SampleQty").ToString <> "" Then
                frm.Label23.Text = DT.Rows(0)("SampleQty").ToString
            End If
            ' A purchase line must agree on three keys: Sno with the slip's Psno, the numeric
            ' product number with Ssno, and Batchno with Label8. Label8 is "" when the slip has no
            ' batch, because it was cleared at the top. Only the first such line is read.
            SqlStr = "Select * From Purchasedetail Where Sno = ? And Val(Pno1) = ? And Batchno = ?"
            da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
            da.SelectCommand.Parameters.AddWithValue("@Sno", Pno)
            da.SelectCommand.Parameters.AddWithValue("@Pno1", Ssno)
            da.SelectCommand.Parameters.AddWithValue("@Batchno", frm.Label8.Text)
            da.Fill(DT2)
            dcnt = DT2.Rows.Count
            If dcnt > 0 Then
                If DT2.Rows(0)("qtybilled").ToString <> "" Then
                    frm.Label11.Text = DT2.Rows(0)("qtybilled").ToString
                End If
                If Not IsDBNull(DT2.Rows(0)("Mfgdate")) Then
                    ' Manufacture and expiry dates are shown as month and four-digit year only;
                    ' the day is dropped.
                    frm.Label12.Text = Format(DT2.Rows(0)("Mfgdate"), "MM/yyyy").ToString
                Else
                    frm.Label12.Text = ""
                End If
                If Not IsDBNull(DT2.Rows(0)("Expdate")) Then
                    frm.Label15.Text = Format(DT2.Rows(0)("Expdate"), "MM/yyyy").ToString
                Else
                    frm.Label15.Text = ""
                End If
                If DT2.Rows(0)("Mfgby").ToString <> "" Then
                    frm.Label17.Text = DT2.Rows(0)("Mfgby").ToString
                End If
                DT2.Dispose()
                SqlStr = "Select * From Purchase Where Sno = ?"
                da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
                da.SelectCommand.Parameters.AddWithValue("@Sno", Pno)
                da.Fill(DT1)
                i = DT1.Rows.Count
                If i > 0 Then
                End If
            End If
            DT1.Dispose()
            ' Label17 is still empty when no purchase line matched or its Mfgby was blank. In that
            ' case the MFG field of the Product row with the same numeric Pno1 fills it.
            If frm.Label17.Text.Trim = "" Then
                SqlStr = "Select * From Product Where Val(Pno1) = ?"
                da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
                da.SelectCommand.Parameters.AddWithValue("@Pno1", Ssno)
                da.Fill(DT3)
                RNo = DT3.Rows.Count
                If RNo > 0 Then
                    If DT3.Rows(0)("MFG").ToString <> "" Then
                        frm.Label17.Text = DT3.Rows(0)("MFG").ToString
                    End If
                End If
                DT3.Dispose()
            End If
        End If
        DT.Dispose()
        Connection.Close()
        Con.Close()
    End Sub
    ''' <summary>
    ''' Returns, as a String in an Object, every distinct Pno1 from ProdAnalysisItemDetail of type
    ''' P_Type. Each value is quoted and quote-escaped, and the values are joined by commas. For
    ''' example, rows 5 and 7 give '5','7', a form that fits inside SQL IN (...). With no rows the
    ''' result is "".
    ''' </summary>
    Public Function SK_AnalysisItemPno(ByVal P_Type As Object)
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim Con As New System.Data.OleDb.OleDbConnection
        Dim DT As New System.Data.DataTable
        Dim SqlStr As String
        Dim str1 As String = ""
        Con.ConnectionString = PmsConMfg
        Con.Open()
        SqlStr = "SELECT Distinct Pno1 FROM ProdAnalysisItemDetail Where Type = ?"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        ' Joining P_Type with "" turns Nothing into "", so the parameter always gets a string.
        da.SelectCommand.Parameters.AddWithValue("@Type", P_Type & "")
        da.Fill(DT)
        Dim i As Integer

        For i = 0 To DT.Rows.Count - 1
            ' Only the first value goes in without a leading comma.
            If str1 = "" Then
                str1 = "'" & SK_SqlText(DT.Rows(i)("Pno1")) & "'"
            Else
                str1 = str1 & ",'" & SK_SqlText(DT.Rows(i)("Pno1")) & "'"
            End If

        Next
        DT.Dispose()
        SK_AnalysisItemPno = str1
        Con.Close()
    End Function
    ''' <summary>
    ''' Builds, but does not run, the SQL for the untested slips of slip type P_Type. A first SELECT
    ''' covers slips with Pno1 0 and a blank P column. Each product that appears in ISlip then adds
    ''' a SELECT that carries its Pname as P, joined by UNION. Because of On Error Resume Next, a
    ''' failing step is passed over and the text built so far is still returned.
    ''' </summary>
    Public Function SK_ISlipRSource(ByVal P_Type As Object)

        On Error Resume Next
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim Con As New System.Data.OleDb.OleDbConnection
        Dim DT As New System.Data.DataTable
        Dim DT1 As New System.Data.DataTable
        Dim SqlStr As String
        Dim ChkStr1 As String
        Dim ChkStr2 As String
        Dim ChkStr3 As String
        Dim Rno As Integer
        Dim Pno As Integer
        ' Str starts as Nothing, and VB treats Nothing = "" as true, so the first product number
        ' goes in without a comma.
        Dim Str As String = Nothing
        Con.ConnectionString = PmsConMfg
        Con.Open()
        SqlStr = "Select Distinct Islip.Pno1 As Pno1 From ISlip"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        da.Fill(DT)
        If DT.Rows.Count > 0 Then
            For Rno = 0 To DT.Rows.Count - 1
                If Str = "" Then
                    Str = "'" & SK_SqlText(DT.Rows(Rno)("Pno1")) & "'"
                Else
                    Str = Str & ",'" & SK_SqlText(DT.Rows(Rno)("Pno1")) & "'"
                End If
            Next
        End If
        DT.Dispose()
        ' With no ISlip rows the IN list is empty and this Fill raises an error, which On Error
        ' Resume Next skips. DT1 then stays empty, and only the Pno1 = 0 query comes back.
        SqlStr = "Select * From Product Where Val(Pno1) In (" & Str & ")"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        da.Fill(DT1)
        ' ChkStr3 starts with this query for product 0, so each per-product SELECT below goes on
        ' after a UNION. UNION also drops rows that come out the same in two blocks.
        ChkStr3 = "SELECT ISlip.Sno As Refno, Format(ISlip.Sdate,'dd/mm/yyyy') As Refdate, '' As P, ISlip.Batchno," & _
                    "ISlip.SampleQty, ISlip.Testrequired,Isliptype.Sname FROM ISlip LEFT JOIN ISliptype ON ISlip.Type = " & _
                    "ISliptype.Sno Where Islip.Pno1 = (0) And ISliptype.Type = '" & SK_SqlText(P_Type) & "' And Islip.Tested = False"
        If DT1.Rows.Count > 0 Then
            For Rno = 0 To DT1.Rows.Count - 1
                ChkStr1 = DT1.Rows(Rno)("Pname")
                Pno = DT1.Rows(Rno)("Pno1")
                ' Pname and P_Type pass through SK_SqlText, so a quote inside them is doubled
                ' (Cap's becomes Cap''s) and the literal stays closed.
                ChkStr2 = "SELECT ISlip.Sno As Refno, Format(ISlip.Sdate,'dd/mm/yyyy') As Refdate, '" & SK_SqlText(ChkStr1) & "' As P, ISlip.Batchno," & _
                    "ISlip.SampleQty, ISlip.Testrequired,Isliptype.Sname FROM ISlip LEFT JOIN ISliptype ON ISlip.Type = " & _
                    "ISliptype.Sno Where Val(Islip.Pno1) = '" & Pno & "' And ISliptype.Type = '" & SK_SqlText(P_Type) & "' And Islip.Tested = False"
                If ChkStr3 = "" Then
                    ChkStr3 = ChkStr2
                Else
                    ChkStr3 = ChkStr3 & " UNION " & ChkStr2 & ""
                End If
            Next
        End If
        DT1.Dispose()
        ' The Order By added after the last UNION sorts the whole combined result, not only the
        ' last block.
        SK_ISlipRSource = ChkStr3 & " Order By Refdate,Refno"
        Con.Close()
    End Function
    ''' <summary>
    ''' Checks the required fields, then replaces the composition and result rows for serial Text1
    ''' with the contents of dg1 and dg. After that it updates the header if one exists and inserts
    ''' it if not, and marks the slip tested. A new record then gets the next serial in Text1. It
    ''' depends on Sk_GetWaterProdARno having set Command2 and each dg row's Tag.
    ''' </summary>
    Public Sub Sk_AcceptWaterProdARno(ByVal frm As Object)
        ' On Error Resume Next lets a failing statement be skipped and the next one run, so one
        ' failed insert doesn't stop the remaining writes.
        On Error Resume Next
        Dim i As Integer
        Dim Snop, cnt As Integer
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim Con As New System.Data.OleDb.OleDbConnection
        Dim DT As New System.Data.DataTable
        Dim DT1 As New System.Data.DataTable
        Dim DT4 As New System.Data.DataTable
        Dim SqlStr As String
        Dim S_ISlipRefno As String = ""
        Dim S_Shift As String = ""
        Dim S_ProductName As String = ""
        Dim ItemPosition As Integer = 0
        Dim Result1 As String = ""
        Dim Sdate, Testname, Refno, Arno, Ardate As String
        Dim Result2 As String = ""

        Con.ConnectionString = PmsConMfg
        Con.Open()
        If frm.Text1.Text = "" Then
            MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        If frm.Text1.Text = "0" Then
            MsgBox("Serial No Cannot Be Zero ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        ' "  /  /    " is the text of the date mask with no digits typed in, so it stands for a
        ' blank date.
        If frm.MaskEdBox1.Text = "  /  /    " Then
            MsgBox("Please Enter Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox1.Focus()
            Exit Sub
        End If
        If frm.Text3.Text = "" Then
            MsgBox("Please Enter Refno ???", MsgBoxStyle.Information)
            frm.Text3.Focus()
            Exit Sub
        End If
        If frm.Text4.Text = "" Then
            MsgBox("Please Enter AR No ???", MsgBoxStyle.Information)
            frm.Text4.Focus()
            Exit Sub
        End If

        If frm.MaskedBox2.Text = "  /  /    " Then
            MsgBox("Please Enter Analysis Date ???", MsgBoxStyle.Information)
            frm.MaskedBox2.Focus()
            Exit Sub
        End If
        If frm.Check3.Checked = True Then

        End If

        ' Each delete removes every row with that numeric serial, so one run already clears them;
        ' the loop just repeats it once per row found, and nothing runs when there are none.
        ' Val(Sno) compares the stored serial as a number, so a stored 012 matches a Text1 of 12.
        SqlStr = "Select * from [WaterProdCompositiondetail] where Val(Sno) = ?"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        da.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text1.Text)
        da.Fill(DT)
        cnt = DT.Rows.Count
        If cnt > 0 Then
            For i = 0 To DT.Rows.Count - 1
                SqlStr = "delete * from [WaterProdCompositiondetail] where Val(Sno) = ?"
                cmd = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
                cmd.Parameters.AddWithValue("@Sno", frm.Text1.Text)
                cmd.ExecuteNonQuery()
            Next i
        End If
        DT.Dispose()

        ' S_ISlipRefno, S_Shift and S_ProductName are not cleared between rows, so an empty or
        ' DBNull cell saves the value taken from the row before it. Column 0 (the drug's name) is
        ' not written; columns 1, 2 and 3 go to claim, found and ref, the hidden column 4 to Compno.
        For i = 0 To frm.dg1.Rows.Count - 1
            If Not IsDBNull(frm.dg1(1, i).Value) Then
                If frm.dg1(1, i).Value <> "" Then
                    S_ISlipRefno = frm.dg1(1, i).Value
                End If
            End If
            If Not IsDBNull(frm.dg1(2, i).Value) Then
                If frm.dg1(2, i).Value <> "" Then
                    S_Shift = frm.dg1(2, i).Value
                End If
            End If
            If Not IsDBNull(frm.dg1(3, i).Value) Then
                If frm.dg1(3, i).Value <> "" Then
                    S_ProductName = frm.dg1(3, i).Value
                End If
            End If
            SqlStr = "insert into [WaterProdCompositiondetail] (sno,[claim],[found],[ref],Compno) values(?,?,?,?,?)"
            cmd = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
            cmd.Parameters.AddWithValue("@Sno", frm.Text1.Text)
            cmd.Parameters.AddWithValue("@Claim", S_ISlipRefno)
            cmd.Parameters.AddWithValue("@Found", S_Shift)
            cmd.Parameters.AddWithValue("@Ref", S_ProductName)
            ' Joining with "" and then Val turns an empty or null Compno cell into 0.
            cmd.Parameters.AddWithValue("@Compno", Val(frm.dg1(4, i).Value & ""))
            cmd.ExecuteNonQuery()
        Next i

        ' The result rows are cleared the same way before the grid is written back in full.
        SqlStr = "Select * from [WaterProdAnalysisdetail] where Val(Sno) = ?"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        da.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text1.Text)
        da.Fill(DT1)
        cnt = DT1.Rows.Count
        If cnt > 0 Then
            For i = 0 To DT1.Rows.Count - 1
                SqlStr = "delete * from [WaterProdAnalysisdetail] where Val(Sno) = ?"
                cmd = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
                cmd.Parameters.AddWithValue("@Sno", frm.Text1.Text)
                cmd.ExecuteNonQuery()
            Next i
        End If
        DT1.Dispose()

        ' Each grid row is stored with ItemPos = row index + 1, and Analysis gets the master Sno
        ' of the row's test (kept in the row's Tag by Sk_GetWaterProdARno) only when the row has a
        ' result, otherwise 0. Sk_GetWaterProdARno joins Analysis to ProdAnalysismaster.Sno, so
        ' Analysis 0 rows join only if the master has an Sno of 0.
        Dim RNo As Integer = frm.dg.Rows.Count - 1
        For i = 0 To RNo
            ItemPosition = i + 1
            ' Result2 is reset to "" at the end of each pass, so here an empty cell stores "" and
            ' does not carry over the previous row's result.
            If Not IsDBNull(frm.dg(1, i).Value) Then
                If frm.dg(1, i).Value <> "" Then
                    Result2 = frm.dg(1, i).Value
                End If
            End If
            If Result2.Trim <> "" Then
                ' A row with no Tag gives Val("") = 0.
                Snop = Val(frm.dg.Rows(i).Tag & "")
            Else
                Snop = 0
            End If

            SqlStr = "insert into WaterProdAnalysisdetail (Sno,Analysis,Result,ItemPos) values (?,?,?,?)"
            cmd = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
            cmd.Parameters.AddWithValue("@Sno", frm.Text1.Text)
            cmd.Parameters.AddWithValue("@Analysis", Snop)
            cmd.Parameters.AddWithValue("@Result", Result2)
            cmd.Parameters.AddWithValue("@ItemPos", ItemPosition)
            cmd.ExecuteNonQuery()
            Result2 = ""
        Next i

        ' Whether a header row exists decides, further down, between the update and the insert.
        SqlStr = "Select * from [WaterProdAnalysis] where Val(Sno) = ?"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        da.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text1.Text)
        da.Fill(DT4)
        cnt = DT4.Rows.Count
        ' A blank date mask is saved as "". Otherwise the dd/MM/yyyy text goes to the database as
        ' it is typed.
        If frm.MaskEdBox1.Text <> "  /  /    " Then
            Sdate = frm.MaskEdBox1.Text
        Else
            Sdate = ""
        End If
        If frm.Text2.Text.Trim <> "" Then
            Testname = frm.Text2.Text.Trim
        Else
            Testname = ""
        End If
        If frm.Text3.Text.Trim <> "" Then
            Refno = frm.Text3.Text.Trim
        Else
            Refno = ""
        End If
        If frm.Text4.Text.Trim <> "" Then
            Arno = frm.Text4.Text.Trim
        Else
            Arno = ""
        End If
        If frm.MaskedBox2.Text <> "  /  /    " Then
            Ardate = frm.MaskedBox2.Text
        Else
            Ardate = ""
        End If
        If frm.Text5.Text.Trim <> "" Then
            Result1 = frm.Text5.Text.Trim
        Else
            Result1 = ""
        End If
        ' The update finds the header by numeric serial, the same as the deletes, so padding or
        ' leading zeros in the stored Sno don't matter.
        If cnt > 0 Then
            SqlStr = "update  WaterProdAnalysis set Sdate = ? ,Testname =?,  " & _
              "Refno = ? , Arno = ?, Ardate = ?, Result = ?  " & _
              "where Val(Sno) = ?"
            cmd = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
            cmd.Parameters.AddWithValue("@Sdate", Sdate)
            cmd.Parameters.AddWithValue("@Testname", Testname)
            cmd.Parameters.AddWithValue("@Refno", Refno)
            cmd.Parameters.AddWithValue("@Arno", Arno)
            cmd.Parameters.AddWithValue("@Ardate", Ardate)
            cmd.Parameters.AddWithValue("@Result", Result1)
            cmd.Parameters.AddWithValue("@Sno", frm.Text1.Text)
            cmd.ExecuteNonQuery()

        Else
            SqlStr = "insert into WaterProdAnalysis (Sno,Sdate,Testname,Refno,Arno,Ardate,Result) values (?,?,?,?,?,?,?)"
            cmd = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
            cmd.Parameters.AddWithValue("@Sno", frm.Text1.Text)
            cmd.Parameters.AddWithValue("@Sdate", Sdate)
            cmd.Parameters.AddWithValue("@Testname", Testname)
            cmd.Parameters.AddWithValue("@Refno", Refno)
            cmd.Parameters.AddWithValue("@Arno", Arno)
            cmd.Parameters.AddWithValue("@Ardate", Ardate)
            cmd.Parameters.AddWithValue("@Result", Result1)
            cmd.ExecuteNonQuery()
        End If

        DT4.Dispose()
        ' Refno is the trimmed Text3. The slip is marked tested whether the record was accepted or
        ' modified.
        Sk_ISlipTestedMark(Refno, True)
        ' "&Accept" means no header existed when the record was loaded. Only then is the next
        ' serial fetched into Text1, using the date still in MaskEdBox1, so the form is ready for
        ' a new entry.
        If frm.Command2.Text = "&Accept" Then
            Dim Connection As New ADODB.Connection
            Connection.Open(PmsConMfg)
            frm.Text1.Text = SK_NewMultiIntSNo("Sno", "WaterProdAnalysis", Connection, frm.MaskEdBox1.Text, "Sdate")
            frm.Text2.Focus()
            Connection.Close()
        Else
            frm.Text1.Focus()
        End If

        Dim ST1, Str1 As String
        Dim Msg As MsgBoxResult

        ST1 = frm.Command2.Text.Trim
        ' Mid from position 2 drops the leading "&" of the button text. For example, "&Modify"
        ' gives four spaces, "Modify !!!", then the question on a new line.
        Str1 = Space(4) & Mid(ST1, 2, ST1.Length) & " !!! " & vbCrLf & _
                "Are You Sure ?"
        Msg = MsgBox(Str1, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, " Product Analysis Report(D.M Water)")
        If Msg = MsgBoxResult.No Then
            Exit Sub
        End If
        Con.Close()
    End Sub
    ''' <summary>
    ''' Deletes the record for serial Text1 only when Sk_ProAnalysisDelPermission finds no Rorder
    ''' row for slip Text3. After a Yes, it removes the composition rows, the result rows and the
    ''' header, then takes the slip's tested mark off.
    ''' </summary>
    Public Sub Sk_DeleteWaterProdARno(ByVal frm As Object)
        Dim i, cnt As Integer
        Dim Msg As String
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim Con As New System.Data.OleDb.OleDbConnection
        Dim DT As New System.Data.DataTable
        Dim DT1 As New System.Data.DataTable
        Dim DT4 As New System.Data.DataTable
        Dim SqlStr As String
        Dim Serialno As Integer
        Dim Connection As New ADODB.Connection
        Connection.Open(PmsConMfg)
        Con.ConnectionString = PmsConMfg
        Con.Open()
        If Sk_ProAnalysisDelPermission(frm.Text3.Text) = True Then
            Msg = MsgBox("Delete ???" & vbCr & _
            "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            ' Msg is a String; the Yes answer (MsgBoxResult.Yes, value 6) converts to "6", which
            ' compares equal to 6.
            If Msg = 6 Then
                SqlStr = "Select * from [WaterProdCompositiondetail] where Val(Sno) = ?"
                da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
                da.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text1.Text)
                da.Fill(DT)
                cnt = DT.Rows.Count
                If cnt > 0 Then
                    For i = 0 To DT.Rows.Count - 1
                        SqlStr = "delete * from [WaterProdCompositiondetail] where Val(Sno) = ?"
                        cmd = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
                        cmd.Parameters.AddWithValue("@Sno", frm.Text1.Text)
                        cmd.ExecuteNonQuery()
                    Next i
                End If
                DT.Dispose()

                SqlStr = "Select * from [WaterProdAnalysisdetail] where Val(Sno) = ?"
                da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
                da.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text1.Text)
                da.Fill(DT1)
                cnt = DT1.Rows.Count
                If cnt > 0 Then
                    For i = 0 To DT1.Rows.Count - 1
                        SqlStr = "delete * from [WaterProdAnalysisdetail] where Val(Sno) = ?"
                        cmd = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
                        cmd.Parameters.AddWithValue("@Sno", frm.Text1.Text)
                        cmd.ExecuteNonQuery()
                    Next i
                End If
                DT1.Dispose()

                SqlStr = "Select * from [WaterProdAnalysis] where Val(Sno) = ?"
                da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
                da.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text1.Text)
                da.Fill(DT4)
                cnt = DT4.Rows.Count
                If cnt > 0 Then
                    SqlStr = "delete * from [WaterProdAnalysis] where Val(Sno) = ?"
                    cmd = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
                    cmd.Parameters.AddWithValue("@Sno", frm.Text1.Text)
                    cmd.ExecuteNonQuery()
                End If
                DT4.Dispose()
                Sk_ISlipTestedMark(frm.Text3.Text, False)

                ' Text1 ends up showing the deleted serial again, taken from the Integer Serialno,
                ' so a 012 comes back as 12. The new serial written on the line before is
                ' replaced.
                Serialno = frm.Text1.Text
                frm.Text1.Text = ""
                frm.Text1.Text = SK_NewMultiIntSNo("Sno", "WaterProdAnalysis", Connection, frm.MaskEdBox1.Text, "Sdate")
                frm.Text1.Text = Serialno
                frm.Text1.Focus()
            End If
        Else
            MsgBox("Please First Delete Rorder For This I-Slip No ???", MsgBoxStyle.Information)
        End If
        Connection.Close()
        Con.Close()
    End Sub
    ''' <summary>
    ''' Returns True unless some Rorder row has a trimmed Islip equal to P_Refno. P_Refno itself is
    ''' not trimmed, so a value padded with spaces matches no Rorder row and gives True.
    ''' </summary>
    Public Function Sk_ProAnalysisDelPermission(ByVal P_Refno As Object) As Boolean
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim Con As New System.Data.OleDb.OleDbConnection
        Dim DT As New System.Data.DataTable
        Dim S_RNo As Integer
        Dim Str As String
        Con.ConnectionString = PmsConMfg
        Con.Open()
        Sk_ProAnalysisDelPermission = True
        Str = "Select * From Rorder Where Ltrim(Rtrim(Islip)) = ?"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(Str, Con)
        da.SelectCommand.Parameters.AddWithValue("@Islip", P_Refno & "")
        da.Fill(DT)
        S_RNo = DT.Rows.Count
        If S_RNo > 0 Then Sk_ProAnalysisDelPermission = False
        DT.Dispose()
        Con.Close()
    End Function
    ''' <summary>
    ''' Marks the slip P_Refno tested when an analysis of it is accepted, and takes the mark off when
    ''' that analysis is deleted. The release order lists only tested slips.
    ''' </summary>
    Public Sub Sk_ISlipTestedMark(ByVal P_Refno As Object, ByVal P_Tested As Boolean)
        Dim Con As New System.Data.OleDb.OleDbConnection(PmsConMfg)
        Con.Open()
        Dim cmd As New System.Data.OleDb.OleDbCommand("Update ISlip Set Tested = ? Where Ltrim(Rtrim(Sno)) = ?", Con)
        cmd.Parameters.AddWithValue("@Tested", P_Tested)
        ' Trimming the ref on this side matches the Ltrim(Rtrim(Sno)) on the column side.
        cmd.Parameters.AddWithValue("@Sno", Trim(P_Refno & ""))
        cmd.ExecuteNonQuery()
        Con.Close()
    End Sub
    ''' <summary>
    ''' Clears both grids and the entry fields, then loads serial Text1. dg1 gets the composition
    ''' rows and the text boxes get the header, and Command2 is set to "&amp;Modify" if a header
    ''' exists or "&amp;Accept" if not. dg gets the saved results in ItemPos order; when there are
    ''' none it lists the active DM-water analyses in WaterPos order. Each dg row's Tag holds the
    ''' master Sno that Sk_AcceptWaterProdARno stores as Analysis.
    ''' </summary>
    Public Sub Sk_GetWaterProdARno(ByVal frm As Sk_FrmWaterProdAnalysis)
        On Error Resume Next
        Dim i, cnt As Integer
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim Con As New System.Data.OleDb.OleDbConnection
        Dim DT As New System.Data.DataTable
        Dim DT1 As New System.Data.DataTable
        Dim DT2 As New System.Data.DataTable
        Dim DT3 As New System.Data.DataTable
        Dim SqlStr As String
        Con.ConnectionString = PmsConMfg
        Con.Open()

        frm.dg.DataSource = Nothing
        frm.dg1.DataSource = Nothing
        frm.dg.Rows.Clear()
        frm.dg1.Rows.Clear()

        frm.Text16.Text = ""
        frm.Check3.Checked = False
        frm.Text2.Text = ""
        frm.Text3.Text = ""
        frm.Text4.Text = ""
        frm.Text5.Text = ""
        frm.Check1.Checked = False
        frm.MaskEdBox1.Text = ""
        frm.MaskEdBox2.Text = ""

        Sk_ResizeWaterProdCompGrid()
        SqlStr = "Select * from [WaterProdCompositiondetail] where Val(Sno) = ?"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        da.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text1.Text)
        da.Fill(DT)
        cnt = DT.Rows.Count
        If cnt > 0 Then
            Dim Connection As New ADODB.Connection
            Connection.Open(PmsConMfg)
            For Each DataRow1 As DataRow In DT.Rows
                frm.dg1.Rows.Add()
                i = frm.dg1.RowCount - 1
                ' The grid was emptied first, so the new row's index i is also DataRow1's index in
                ' DT, and DT.Rows(i) is the same row.
                frm.dg1(0, i).Value = SK_CodeStr("Compname", "Compno", DT.Rows(i)("Compno"), "[Comp]", Connection)
                frm.dg1(1, i).Value = DataRow1("Claim")
                frm.dg1(2, i).Value = DataRow1("Found")
                frm.dg1(3, i).Value = DataRow1("Ref")
                frm.dg1(4, i).Value = DataRow1("Compno")
            Next
            Connection.Close()
        End If
        DT.Dispose()

        SqlStr = "Select * from [WaterProdAnalysis] where Val(Sno) = ?"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        da.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text1.Text)
        da.Fill(DT1)
        cnt = DT1.Rows.Count
        If cnt > 0 Then
            If Not IsDBNull(DT1.Rows(0)("Sdate")) Then
                frm.MaskEdBox1.Text = Format(DT1.Rows(0)("Sdate"), "dd/MM/yyyy").ToString
            Else
                frm.MaskEdBox1.Text = ""
            End If
            If DT1.Rows(0)("Testname").ToString <> "" Then
                frm.Text2.Text = DT1.Rows(0)("Testname").ToString
            End If
            If DT1.Rows(0)("Refno").ToString <> "" Then
                frm.Text3.Text = DT1.Rows(0)("Refno").ToString
            End If
            If DT1.Rows(0)("Arno").ToString <> "" Then
                frm.Text4.Text = DT1.Rows(0)("Arno").ToString
            End If
            If Not IsDBNull(DT1.Rows(0)("Ardate")) Then
                frm.MaskEdBox2.Text = Format(DT1.Rows(0)("Ardate"), "dd/MM/yyyy").ToString
            Else
                frm.MaskEdBox2.Text = ""
            End If
            If DT1.Rows(0)("Result").ToString <> "" Then
                frm.Text5.Text = DT1.Rows(0)("Result").ToString
            End If
            ' Sk_AcceptWaterProdARno reads this caption back to decide whether to fetch a new
            ' serial after saving.
            frm.Command2.Text = "&Modify"
        Else
            frm.Command2.Text = "&Accept"
        End If
        DT1.Dispose()

        ' The INNER JOIN leaves out saved rows whose Analysis matches no master Sno. If every
        ' saved row is left out, cnt is 0 and the default list below is shown instead.
        SqlStr = "Select ProdAnalysismaster.Sname, WaterProdAnalysisdetail.Result , WaterProdAnalysisdetail.Analysis from WaterProdAnalysisdetail " & _
                 "INNER JOIN ProdAnalysismaster  On  WaterProdAnalysisdetail.Analysis = ProdAnalysismaster.Sno " & _
                 "where Val(WaterProdAnalysisdetail.Sno) = ? Order By WaterProdAnalysisdetail.ItemPos"
        da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
        da.SelectCommand.Parameters.AddWithValue("@Sno", frm.Text1.Text)
        da.Fill(DT2)
        cnt = DT2.Rows.Count
        Dim ND As Integer
        If cnt > 0 Then
            For Each DataRow1 As DataRow In DT2.Rows
                frm.dg.Rows.Add()
                i = frm.dg.RowCount - 1
                frm.dg(0, i).Value = DataRow1("Sname")
                frm.dg(1, i).Value = DataRow1("Result")
                frm.dg.Rows(i).Tag = DataRow1("Analysis")
            Next
        Else
            ' Only the Sname and Sno columns are used; each row starts with a blank result, and
            ' its Sno is kept in the row's Tag.
            SqlStr = "Select Sname,'' As Result, Sno From ProdAnalysismaster Where ForDMWater = True And ActiveWater = true " & _
                            "Order By WaterPos"
            da.SelectCommand = New System.Data.OleDb.OleDbCommand(SqlStr, Con)
            da.Fill(DT3)
            ND = DT3.Rows.Count
            If ND > 0 Then
                For Each DataRow1 As DataRow In DT3.Rows
                    frm.dg.Rows.Add()
                    i = frm.dg.RowCount - 1
                    frm.dg(0, i).Value = DataRow1("Sname")
                    frm.dg.Rows(i).Tag = DataRow1("Sno")
                Next
            End If
            DT3.Dispose()
        End If
        DT2.Dispose()
        Con.Close()
    End Sub
    Public Sub Sk_WaterProdARnoGrid()

    End Sub
    Public Sub Sk_ResizeWaterProdCompGrid()

    End Sub
    ''' <summary>
    ''' Adds one composition row from the entry boxes. Text9, Text8 and Text10 go to columns 1 to 3,
    ''' which the save stores as claim, found and ref, so that column order has to stay the same; the
    ''' drug's Compno (Text13) goes to the hidden column 4.
    ''' </summary>
    Public Sub Sk_FillWaterProdCompdetail(ByVal frm As Sk_FrmWaterProdAnalysis)
        Dim i As Integer
        If frm.Text1.Text = "" Then
            MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        If frm.Text1.Text = "0" Then
            MsgBox("Serial No Cannot Be Zero ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            Exit Sub
        End If
        If frm.MaskEdBox1.Text = "  /  /    " Then
            MsgBox("Please Enter Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox1.Focus()
            Exit Sub
        End If
        If frm.Text3.Text = "" Then
            MsgBox("Please Enter Refno ???", MsgBoxStyle.Information)
            frm.Text3.Focus()
            Exit Sub
        End If
        If frm.Text4.Text = "" Then
            MsgBox("Please Enter AR No ???", MsgBoxStyle.Information)
            frm.Text4.Focus()
            Exit Sub
        End If
        If frm.MaskEdBox2.Text = "  /  /    " Then
            MsgBox("Please Enter Analysis Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox2.Focus()
            Exit Sub
        End If
        ' Only the drug name is required here; an empty claim, found, ref or Compno box just adds
        ' an empty cell.
        If frm.Text11.Text = "" Then
            MsgBox("Please Enter Name Of Drug ???", MsgBoxStyle.Information)
            frm.Text11.Focus()
            Exit Sub
        End If

        frm.dg1.Rows.Add()
        i = frm.dg1.RowCount - 1
        frm.dg1(0, i).Value = frm.Text11.Text
        frm.dg1(1, i).Value = frm.Text9.Text
        frm.dg1(2, i).Value = frm.Text8.Text
        frm.dg1(3, i).Value = frm.Text10.Text
        frm.dg1(4, i).Value = frm.Text13.Text
        frm.Text11.Text = ""
        frm.Text9.Text = ""
        frm.Text8.Text = ""
        frm.Text10.Text = ""
        frm.Text13.Text = ""
        frm.Text11.Focus()
    End Sub
    ''' <summary>
    ''' Copies the current dg1 row back into the entry boxes and then removes it. A row is therefore
    ''' edited by taking it out and adding it again with Sk_FillWaterProdCompdetail.
    ''' </summary>
    Public Sub Sk_RemoveWaterProdCompGridItem(ByVal frm As Object)
        Dim i As Integer
        i = frm.dg1.CurrentRow.Index
        If i = -1 Then Exit Sub
        If Not IsDBNull(frm.dg1(0, i).Value) Then
            frm.Text11.Text = frm.dg1(0, i).Value
        End If
        If Not IsDBNull(frm.dg1(1, i).Value) Then
            frm.Text9.Text = frm.dg1(1, i).Value
        End If
        If Not IsDBNull(frm.dg1(2, i).Value) Then
            frm.Text8.Text = frm.dg1(2, i).Value
        End If
        If Not IsDBNull(frm.dg1(3, i).Value) Then
            frm.Text10.Text = frm.dg1(3, i).Value
        End If
        If Not IsDBNull(frm.dg1(4, i).Value) Then
            frm.Text13.Text = frm.dg1(4, i).Value
        End If
        ' The values are copied to the boxes before the row is removed, because after RemoveAt
        ' index i refers to the next row.
        frm.dg1.Rows.RemoveAt(i)
        frm.Text9.Focus()
    End Sub
    ''' <summary>
    ''' Shows analysis P_Sno in the report window: the analysis with its slip's product and batch, its
    ''' results with the analysis names, and its compositions with their names.
    ''' </summary>
    Public Function SK_WaterProdAnalysisPreview(ByRef P_Frm As Object, ByRef P_Sno As Object, Optional ByRef P_Prodno As Short = 0, Optional ByRef P_Filename As String = "", Optional ByRef P_Rtype As Integer = 0, Optional ByRef P_PageType As Integer = 0)
        ' Each of the three queries takes the serial as its single parameter. The LEFT JOINs keep
        ' an analysis whose slip or product is missing, with Pname and Batchno left blank. The
        ' parentheses around the first join are required by Access SQL when a query has more than
        ' one join.
        Sk_ReportPreview(PmsConMfg, "WaterProdAnalysis", P_Sno, _
                         "Select WaterProdAnalysis.*, a.Pname, ISlip.Batchno From (WaterProdAnalysis Left Join ISlip On WaterProdAnalysis.Refno = ISlip.Sno) Left Join [product] a On ISlip.Pno1 = a.Pno1 Where WaterProdAnalysis.Sno = ?", _
                         "Select WaterProdAnalysisdetail.*, ProdAnalysismaster.Sname From WaterProdAnalysisdetail Left Join ProdAnalysismaster On WaterProdAnalysisdetail.Analysis = ProdAnalysismaster.Sno Where WaterProdAnalysisdetail.Sno = ? Order By WaterProdAnalysisdetail.ItemPos", _
                         "Select WaterProdCompositiondetail.*, Comp.Compname From WaterProdCompositiondetail Left Join [Comp] On WaterProdCompositiondetail.Compno = Comp.Compno Where WaterProdCompositiondetail.Sno = ?")
    End Function
    Public Function SK_WaterProdAnalysisPreview1(ByRef P_Frm As System.Windows.Forms.Form, ByRef P_Sno As Object)

    End Function
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside '...' in SQL text; for example, A'B
    ''' becomes A''B. Joining with "" first turns Nothing or DBNull into "".
    ''' </summary>
    Private Function SK_SqlText(ByVal P_Value As Object) As String
        Return Replace(P_Value & "", "'", "''")
    End Function
End Module
