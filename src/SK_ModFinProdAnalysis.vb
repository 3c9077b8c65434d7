' Runs a finished-product analysis form over the PmsConMfg database. It sets up a new record,
' lists the finished-product tests in grid dg, builds the SQL that lists untested inspection slips
' of a type, and shows a slip's product and batch data. It also saves, loads or deletes one
' analysis kept in FinProdAnalysis (header), FinProdAnalysisdetail (test results) and
' FinProdCompositiondetail (compositions), all keyed by the serial in Text1. Sk_GetFinProdARno
' stores each dg row's master Sno in its Tag and sets Command2's caption to Accept or Modify, and
' Sk_AcceptFinProdARno reads both, so a record is loaded before it is saved. Saving and deleting
' mark or unmark the slip named in Text3 through Sk_ISlipTestedMark. Most routines run under On
' Error Resume Next, so a statement that raises is skipped and the next one runs.
Option Compare Text

''' <summary>
''' Option Compare Text makes every = and &lt;&gt; on strings in this module case-insensitive,
''' including the caption checks against "&amp;Accept". Most routines take the form as Object, so
''' its controls are found by name only at run time. A name the form lacks raises then, and under On
''' Error Resume Next that statement is simply skipped.
''' </summary>
Module SK_ModFinProdAnalysis
    ''' <summary>
    ''' Gets the form ready for a new entry: both date boxes show today, Text1 gets a new serial for
    ''' that date, and Text15 gets the Sno of the PrintForms row whose trimmed Formname is the
    ''' form's Name. It opens an ADODB connection for the serial helper and an OleDb connection for
    ''' the query, both to PmsConMfg, and closes both at the end.
    ''' </summary>
    Sub Sk_PrepareFinProdAnalysisForm(ByVal frm As Sk_FrmFinProdAnalysis)
        On Error Resume Next

        Dim SK_Pacon As New ADODB.Connection
        SK_Pacon.Open(PmsConMfg)
        Dim SK_PNewSerial As String
        Dim SK_Prow As DataRow

        Dim SK_PCmd As New OleDb.OleDbCommand
        Dim SK_PAdapt As New OleDb.OleDbDataAdapter
        Dim SK_PCon As New OleDb.OleDbConnection
        Dim SK_CmdTxt1 As String
        Dim SK_PDt As New DataTable
        SK_PCon.ConnectionString = PmsConMfg
        SK_PCon.Open()
        ' MaskEdBox1 is filled before the serial request because that request passes its text as
        ' the date to number by.
        frm.MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
        frm.MaskEdBox2.Text = Format(Today, "dd/MM/yyyy")
        ' The serial is what SK_NewMultiIntSNo returns for column Sno of table FinProdAnalysis,
        ' given the ADODB connection, the date text and the date column Sdate.
        frm.Text1.Text = SK_NewMultiIntSNo("Sno", "FinProdAnalysis", SK_Pacon, frm.MaskEdBox1.Text, "Sdate")

        ' SK_PNewSerial holds the form's Name, which is the key looked up in PrintForms.
        SK_PNewSerial = frm.Name

        SK_CmdTxt1 = "Select * From PrintForms Where ltrim(rtrim(Formname)) = ?"
        SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
        ' Only the stored Formname is trimmed; the form name is passed exactly as it is.
        SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", SK_PNewSerial)
            SK_PAdapt.Fill(SK_PDt)
            ' With no matching row, Rows(0) raises both in this test and in the line inside it.
            ' Both are skipped, and Text15 keeps what it had; an empty Sno also leaves Text15
            ' unchanged.
            If SK_PDt.Rows(0)("Sno").ToString <> "" Then
                frm.Text15.Text = SK_PDt.Rows(0)("Sno").ToString
            End If
            SK_PDt.Dispose()
        SK_Pacon.Close()
        SK_PCon.Close()
    End Sub
    ''' <summary>
    ''' Fills dg afresh with one row per ProdAnalysismaster record flagged ForFineshed, in Sno
    ''' order. It puts Sname in column 0 and leaves the other columns and every row Tag empty.
    ''' </summary>
    Public Sub SK_ResizeARnoGridFin(ByVal frm As Object)
        On Error Resume Next
        Dim SK_Count As New Integer
        Dim SK_Count1 As New Integer
        Dim SK_PCmd As New OleDb.OleDbCommand
        Dim SK_PAdapt As New OleDb.OleDbDataAdapter
        Dim SK_PCon As New OleDb.OleDbConnection
        Dim SK_CmdTxt1 As String
        Dim SK_PDt As New DataTable
        SK_PCon.ConnectionString = PmsConMfg
        SK_PCon.Open()
        ' The binding is dropped before Rows.Clear because a DataGridView refuses to clear its
        ' rows by code while it has a DataSource.
        frm.dg.DataSource = Nothing
        frm.dg.Rows.Clear()
        SK_CmdTxt1 = "Select * From ProdAnalysismaster Where ForFineshed = true Order By Sno"
        SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
            SK_PAdapt.Fill(SK_PDt)
            SK_Count = SK_PDt.Rows.Count
            If SK_Count > 0 Then

                ' dg was emptied above and gains one row per data row, so data row i lands in grid
                ' row i and one index serves both.
                For SK_Count1 = 0 To SK_PDt.Rows.Count - 1
                    frm.dg.Rows.Add()
                    ' The null test runs on the ToString result, which is a String, so it always
                    ' passes; a null Sname becomes an empty cell.
                    If Not IsDBNull(SK_PDt.Rows(SK_Count1)("Sname").ToString) Then
                        frm.dg(0, SK_Count1).Value = SK_PDt.Rows(SK_Count1)("Sname").ToString
                    End If
                Next
            End If
            SK_PDt.Dispose()

        SK_PCon.Close()
    End Sub

    ''' <summary>
    ''' Returns SQL text, not data: a query listing untested ISlip rows whose slip type has Type
    ''' equal to P_Type, with slip number, date, product name, batch, sample quantity, tests
    ''' required and type name. It first gathers each distinct Pno1 in ISlip and loads the Product
    ''' rows for those numbers. It then joins one branch for slips with Pno1 0 and one branch per
    ''' product with UNION.
    ''' </summary>
    Public Function SK_ISlipFSource(ByVal P_Type)
        On Error Resume Next
        SK_ISlipFSource = Nothing
        Dim SK_PCmd As New OleDb.OleDbCommand
        Dim SK_PAdapt As New OleDb.OleDbDataAdapter
        Dim SK_PCon As New OleDb.OleDbConnection
        Dim SK_CmdTxt1 As String
        Dim SK_PCmdtxt As String
        Dim SK_Count1 As Integer
        Dim SK_PDt As New DataTable
        Dim SK_PDt1 As New DataTable
        Dim SK_Rw As DataRow

        Dim SK_Rw1 As DataRow
        SK_PCon.ConnectionString = PmsConMfg
        SK_PCon.Open()

        Dim SK_PName As String
        Dim SK_Ref As String
        Dim SK_RName As String
        Dim SK_PCode As Integer
        Dim SK_PCode1 As String
        Dim SK_CmdTxt As String
        ' SK_CmdTxt starts as Nothing, which VB treats as equal to "", so the first number opens
        ' the list without a leading comma.
        SK_CmdTxt = Nothing

        ' Distinct keeps each product number once, so the In list below has no repeats.
        SK_CmdTxt1 = "Select Distinct " &
                 "Islip.Pno1 As Pno1 From ISlip"

        SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
            SK_PAdapt.Fill(SK_PDt)
                If SK_PDt.Rows.Count > 0 Then
                    For SK_Count1 = 0 To SK_PDt.Rows.Count - 1
                        If SK_CmdTxt = "" Then
                            ' Each number is quoted: ISlip numbers 3, 7 and 9 give the list
                            ' '3','7','9'.
                            SK_CmdTxt = "'" & SK_PDt.Rows(SK_Count1)("Pno1") & "'"

                        Else
                            SK_CmdTxt = SK_CmdTxt & ",'" & SK_PDt.Rows(SK_Count1)("Pno1") & "'"

                        End If
                    Next
                End If
        SK_PDt.Dispose()

        ' If ISlip had no rows the list is empty, SK_PDt1 ends with no rows, and the result is the
        ' Pno1 = 0 branch alone.
        SK_CmdTxt1 = "Select * From Product Where Val(Pno1) In (" & SK_CmdTxt & ")"
        SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
            SK_PAdapt.Fill(SK_PDt1)


        ' The first branch takes slips with Pno1 = 0, which have no product row, and gives them a
        ' blank product name in column P. It also fixes the column names that the later branches
        ' and the Order By follow.
        SK_PCmdtxt = "SELECT ISlip.Sno As Refno, Format(ISlip.Sdate,'dd/mm/yyyy') As Refdate, " & "'' As P, ISlip.Batchno,ISlip.SampleQty, ISlip.Testrequired,Isliptype.Sname FROM ISlip " &
                           "LEFT JOIN ISliptype ON ISlip.Type = ISliptype.Sno Where Islip.Pno1 = (0) And ISliptype.Type = '" & P_Type & "' And Islip.Tested = False"

        If SK_PDt1.Rows.Count > 0 Then
            For SK_Count1 = 0 To SK_PDt1.Rows.Count - 1
                SK_RName = SK_PDt1.Rows(SK_Count1)("Pname")
                SK_PCode = SK_PDt1.Rows(SK_Count1)("Pno1")
                SK_PCode1 = SK_PDt1.Rows(SK_Count1)("Pno1")

                ' Each product adds the same query with its own name as column P. Doubling single
                ' quotes keeps the name a literal, so Kid's Syrup is written 'Kid''s Syrup'.
                SK_PName = "SELECT ISlip.Sno As Refno, Format(ISlip.Sdate,'dd/mm/yyyy') As Refdate, " & "'" & Replace(SK_RName, "'", "''") & "' As P, ISlip.Batchno,ISlip.SampleQty, ISlip.Testrequired,Isliptype.Sname FROM ISlip " &
                           "LEFT JOIN ISliptype ON ISlip.Type = ISliptype.Sno Where Val(Islip.Pno1) = '" & SK_PCode1 & "' And ISliptype.Type = '" & P_Type & "' And Islip.Tested = False"

                ' SK_PCmdtxt already holds the first branch, so every product branch is appended
                ' after UNION, which also drops rows that repeat across branches.
                If SK_PCmdtxt = "" Then
                    SK_PCmdtxt = SK_PName
                Else
                    SK_PCmdtxt = SK_PCmdtxt & " UNION " & SK_PName & ""
                End If
            Next
        End If
        SK_PDt1.Dispose()
        ' The Order By applies to the whole UNION and uses the first branch's aliases. Refdate is
        ' text from Format, so rows sort by that text, day first. For products 3 and 7 the result
        ' is: first branch UNION branch 3 UNION branch 7 Order By Refdate,Refno.
        SK_ISlipFSource = SK_PCmdtxt & " Order By Refdate,Refno"
        SK_PCon.Close()
    End Function
    ''' <summary>
    ''' Shows the inspection slip whose number is in Text3. It clears the detail labels, reads the
    ''' slip with its product's name, maker and company, then looks up the processing run that made
    ''' the slip's batch for batch size and month dates. Last, it settles the maker and company
    ''' labels. If no slip matches, the cleared labels stay blank.
    ''' </summary>
    Public Sub SK_GetFinProdRefnodetail(ByVal frm As Object)
        On Error Resume Next
        Dim SK_Value As String
        Dim SK_Count As New Integer
        Dim SK_PCmd As New OleDb.OleDbCommand
        Dim SK_PAdapt As New OleDb.OleDbDataAdapter
        Dim SK_PCon As New OleDb.OleDbConnection
        Dim SK_CmdTxt1 As String
        Dim SK_PDt As New DataTable
        Dim SK_PDt1 As New DataTable
        Dim SK_Unit As Object
        Dim SK_PDecimal As String
        Dim SK_Pno As Integer
        Dim SK_CmdTxt As String
        Dim SK_PDt2 As New DataTable
        Dim SK_FPcon As New ADODB.Connection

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

        SK_PCon.ConnectionString = PmsConMfg
        SK_PCon.Open()

        ' The left join keeps a slip whose product row is missing, with Pname, MFG and Company
        ' null; both sides of the Sno match are trimmed.
        SK_CmdTxt1 = "Select Islip.*, a.pname,a.MFG,a.company From Islip left join [product] a on Islip.Pno1=a.pno1 where ltrim(rtrim(Sno)) = ?"
        SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
        SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", frm.Text3.Text.ToString.Trim)
            SK_PAdapt.Fill(SK_PDt)
            SK_Count = SK_PDt.Rows.Count
            If SK_Count > 0 Then

                If Not IsDBNull(SK_PDt.Rows(0)("Sdate")) Then
                    frm.Label24.Text = Format(CDate(SK_PDt.Rows(0)("Sdate")), "dd/MM/yyyy").ToString
                Else
                    frm.Label24.Text = ""
                End If


                ' SK_Pno stays 0 when the slip has no product number, so Text12 and its Tag then
                ' hold 0.
                If SK_PDt.Rows(0)("Pno1").ToString <> "" Then
                    SK_Pno = SK_PDt.Rows(0)("Pno1")
                End If

                frm.Text12.Text = SK_Pno
                frm.Text12.Tag = SK_Pno


                If SK_PDt.Rows(0)("batchno").ToString <> "" Then
                    frm.Label8.Text = SK_PDt.Rows(0)("batchno").ToString
                End If

                frm.Label6.Text = SK_PDt.Rows(0)("Pname").ToString
                frm.Text16.Text = SK_PDt.Rows(0)("Pname").ToString
                ' SK_Value stays Nothing when the slip has no processing name.
                If SK_PDt.Rows(0)("Processingname").ToString <> "" Then
                    SK_Value = SK_PDt.Rows(0)("Processingname").ToString
                End If

                If SK_PDt.Rows(0)("SampleQty").ToString <> "" Then
                    frm.Label23.Text = SK_PDt.Rows(0)("SampleQty").ToString
                End If

                'Finding Batchsize where Processing Name and Pno = Pno on TOP 

                SK_CmdTxt1 = "Select processing.processingname As Sno,processing.dateofprocessing As Sdate,processing.mfgdate As Mfgdate,processing.expdate As Expdate," &
                        "processing.BatchSizeLt As Batchsize,processing.WorkMan As Pcode,processingoutdetail.outpno1 As Pno1,processingoutdetail.Batchno As Batchno " &
                        "From processing INNER JOIN processingoutdetail On processing.processingname = processingoutdetail.processingname  " &
                        "Where processing.processingname = ? And Val(processingoutdetail.OutPno1) = ? And processingoutdetail.Batchno = ?"
                ' Parameters bind by position: processing name, product number as text, then the
                ' batch in Label8, which is still blank if the slip had none.
                SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
                ' Appending "" turns a Nothing SK_Value into an empty string, so the parameter
                ' always carries a value.
                SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", SK_Value & "")
                SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", CStr(SK_Pno))
                SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", frm.Label8.Text)

                    SK_PAdapt.Fill(SK_PDt1)


                    SK_Unit = SK_PDt1.Rows.Count
                    ' Only the first matching run is used. Mfgdate and Expdate show month and year
                    ' only, while the slip date above also shows the day.
                    If SK_Unit > 0 Then
                        If SK_PDt1.Rows(0)("batchsize").ToString <> "" Then
                            frm.Label11.Text = SK_PDt1.Rows(0)("batchsize").ToString
                        End If

                        If Not IsDBNull(SK_PDt1.Rows(0)("Mfgdate")) Then
                            frm.Label12.Text = Format(CDate(SK_PDt1.Rows(0)("Mfgdate")), "MM/yyyy").ToString
                        Else
                            frm.Label12.Text = ""
                        End If

                        If Not IsDBNull(SK_PDt1.Rows(0)("Expdate")) Then
                            frm.Label15.Text = Format(CDate(SK_PDt1.Rows(0)("Expdate")), "MM/yyyy").ToString
                        Else
                            frm.Label15.Text = ""
                        End If
                    End If
                SK_PDt1.Dispose()

                Dim SK_Str As String
                SK_Str = CStr(SK_Pno)
                Dim SK_CmpName As String
                Dim MfgName As String
                Dim CmpName As String
                SK_CmpName = ""
                CmpName = ""
                MfgName = ""
                MfgName = SK_PDt.Rows(0)("MFG").ToString
                ' Company is assigned without ToString, so a null value raises, the line is
                ' skipped, and CmpName stays empty.
                CmpName = SK_PDt.Rows(0)("Company")

                Dim SK_PCon1 As New ADODB.Connection
                SK_PCon1.Open(PmsConMfg)
                ' The party name is looked up only for a company code above zero, on an ADODB
                ' connection opened just for this lookup.
                If Val(CmpName) > 0 Then SK_CmpName = SK_CodeStr("Pname", "Pcode", CmpName, "Party", SK_PCon1)
                SK_PCon1.Close()

                ' Each label falls back on the other. With no MFG text both labels show the party
                ' name, with no party name both show MFG, and with both present each keeps its
                ' own.
                If MfgName.Trim = "" Then
                    MfgName = SK_CmpName
                Else
                    If SK_CmpName.Trim = "" Then
                        SK_CmpName = MfgName
                    End If
                End If

                frm.Label17.Text = MfgName
                frm.Label18.Text = SK_CmpName
            End If
        SK_PDt.Dispose()

        SK_PCon.Close()
    End Sub
    ''' <summary>
    ''' Saves the analysis for the serial in Text1. After the form checks and, for a new record, a
    ''' confirmation, it deletes and rewrites the composition rows from dg1 and the result rows from
    ''' dg. It then updates the header if one exists or inserts it, all on transaction SK_Tr. On
    ''' success it commits, marks the slip in Text3 tested and, for a new record, moves Text1 to the
    ''' next serial.
    ''' </summary>
    Public Sub Sk_AcceptFinProdARno(ByVal frm As Object)
        On Error Resume Next
        Dim SK_Ans As String
        Dim SK_Count As New Integer
        Dim SK_Count1 As New Integer
        Dim SK_Count2 As New Integer
        Dim SK_Pname As String
        Dim SK_Yld As String = ""

        Dim SK_PCmd As New OleDb.OleDbCommand
        Dim SK_PAdapt As New OleDb.OleDbDataAdapter
        Dim SK_PAdapt1 As New OleDb.OleDbDataAdapter
        Dim SK_PCon As New OleDb.OleDbConnection
        Dim SK_PDt As New DataTable
        Dim SK_PDt1 As New DataTable
        Dim SK_PDt2 As New DataTable

        Dim SK_PCmdtext As String
        Dim SK_Aval As String = String.Empty
        Dim SK_Dev As String = String.Empty
        Dim SK_Ref As String = String.Empty
        Dim SK_RefNo As String = String.Empty
        Dim SK_ARNo As String = String.Empty
        Dim SK_Compnence As New Integer
        Dim SK_GridCount As Integer = 0
        Dim SK_GridCount1 As Integer = 0
        Dim SK_GridCount2 As Integer = 0
        Dim SK_Remark As String = ""
        Dim SK_ARDate As String = ""
        Dim SK_RefDate As String = ""
        Dim SK_Testname As String = ""
        Dim SK_TestDate As String = ""
        Dim SK_AResult As String = ""

        SK_PCon.ConnectionString = PmsConMfg
        SK_PCon.Open()

        Dim SK_Pacon As New ADODB.Connection
        SK_Pacon.Open(PmsConMfg)

        'Advance Check
        If frm.Text1.Text = "" Then
            MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            SK_Pacon.Close()
            SK_PCon.Close()
            Exit Sub
        End If
        ' Only the exact text "0" is refused here; any other text passes to the queries, which
        ' match on Val(Sno).
        If frm.Text1.text = "0" Then
            MsgBox("Serial No Cannot Be Zero ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
            SK_Pacon.Close()
            SK_PCon.Close()
            Exit Sub
        End If

        ' An empty date box is detected by its text being the bare mask, with blanks in every
        ' digit position.
        If frm.MaskEdBox1.text = "  /  /    " Then
            MsgBox("Please Enter Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox1.Focus()
            SK_Pacon.Close()
            SK_PCon.Close()
            Exit Sub
        End If
        If frm.Text3.text = "" Then
            MsgBox("Please Enter Refno ???", MsgBoxStyle.Information)
            frm.Text3.Focus()
            SK_Pacon.Close()
            SK_PCon.Close()
            Exit Sub
        End If
        If frm.Text4.text = "" Then
            MsgBox("Please Enter AR No ???", MsgBoxStyle.Information)
            frm.Text4.Focus()
            SK_Pacon.Close()
            SK_PCon.Close()
            Exit Sub
        End If
        If frm.MaskEdBox2.text = "  /  /    " Then
            MsgBox("Please Enter Analysis Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox2.Focus()
            SK_Pacon.Close()
            SK_PCon.Close()
            Exit Sub
        End If


        If frm.Check3.Checked = True Then
            SK_Dev = ""
            SK_Aval = ""
            SK_Ref = ""
            SK_Compnence = 0
        End If

        SK_Ans = Nothing
        ' A new record is asked for before anything is written: No leaves the record and the
        ' screen as they were.
        If frm.Command2.Text = "&Accept" Then
            SK_Ans = MsgBox("Accept ???" & Chr(13) & "Are You Sure ?", vbQuestion + vbYesNo)
            If SK_Ans <> vbYes Then
                SK_Pacon.Close()
                SK_PCon.Close()
                Exit Sub
            End If
        End If

        SK_PCmdtext = "Select * from [FinProdCompositiondetail] where Val(Sno) = ?"
        SK_PAdapt = New OleDb.OleDbDataAdapter(SK_PCmdtext, SK_PCon)
        SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
        ' This read runs before the transaction starts, so it needs no Transaction set; the reads
        ' after BeginTransaction do.
        SK_PAdapt.Fill(SK_PDt)
        ' The detail rows are deleted and written again and the header written in one
        ' transaction, kept only when every step has gone through.
        Err.Clear()
        Dim SK_Tr As OleDb.OleDbTransaction = SK_PCon.BeginTransaction()
        SK_GridCount = SK_PDt.Rows.Count
        If SK_GridCount > 0 Then

            ' Each pass runs the same delete of every row for the serial, so the first pass
            ' removes them all and the rest change nothing. With no saved rows, no delete runs.
            For SK_Count2 = 0 To SK_PDt.Rows.Count - 1
                SK_PCmdtext = "delete * from [FinProdCompositiondetail] where Val(Sno) = ?"
                SK_PCmd = New OleDb.OleDbCommand(SK_PCmdtext, SK_PCon)
                SK_PCmd.Transaction = SK_Tr
                SK_PCmd.Parameters.AddWithValue("?", frm.Text1.Text)
                SK_PCmd.ExecuteNonQuery()
            Next
        End If
        SK_PDt.Dispose()

        For SK_GridCount = 0 To frm.dg1.Rows.Count - 1
            ' A failed step stops the rewrite; the cell reads below may raise and are cleared
            ' before the insert.
            If Err.Number <> 0 Then Exit For

            ' Column 0 holds the composition code and column 1 its name, and both feed
            ' SK_Compnence. Because it is an Integer, a non-numeric name raises, the assignment is
            ' skipped, and column 0's code stays.
            If Not IsDBNull(frm.dg1(0, SK_GridCount).Value) Then
                If frm.dg1(0, SK_GridCount).Value <> "" Then
                    SK_Compnence = frm.dg1(0, SK_GridCount).Value
                End If
            End If

            If Not IsDBNull(frm.dg1(1, SK_GridCount).Value) Then
                If frm.dg1(1, SK_GridCount).Value <> "" Then
                    SK_Compnence = frm.dg1(1, SK_GridCount).Value
                End If
            End If

            If Not IsDBNull(frm.dg1(2, SK_GridCount).Value) Then
                If frm.dg1(2, SK_GridCount).Value <> "" Then
                    SK_Aval = frm.dg1(2, SK_GridCount).Value
                End If
            End If


            If Not IsDBNull(frm.dg1(3, SK_GridCount).Value) Then
                If frm.dg1(3, SK_GridCount).Value <> "" Then
                    SK_Dev = frm.dg1(3, SK_GridCount).Value
                End If
            End If

            If Not IsDBNull(frm.dg1(4, SK_GridCount).Value) Then
                If frm.dg1(4, SK_GridCount).Value <> "" Then
                    SK_Ref = frm.dg1(4, SK_GridCount).Value
                End If
            End If

            Err.Clear()
            ' Columns go where Sk_GetFinProdARno reads them from: 2 to claim, 3 to found, 4 to
            ' ref, and the code to Compno as text, which is "0" when no code was read.
            SK_PCmdtext = "insert into [FinProdCompositiondetail] (sno,[claim],[found],[ref],Compno) values(?,?,?,?,?)"
            SK_PCmd = New OleDb.OleDbCommand(SK_PCmdtext, SK_PCon)
            SK_PCmd.Transaction = SK_Tr
            SK_PCmd.Parameters.AddWithValue("?", frm.Text1.Text)
            SK_PCmd.Parameters.AddWithValue("?", SK_Aval)
            SK_PCmd.Parameters.AddWithValue("?", SK_Dev)
            SK_PCmd.Parameters.AddWithValue("?", SK_Ref)
            SK_PCmd.Parameters.AddWithValue("?", CStr(SK_Compnence))
            SK_PCmd.ExecuteNonQuery()
            ' Cleared per row so a blank cell never repeats the previous row's value.
            SK_Compnence = 0
            SK_Aval = ""
            SK_Dev = ""
            SK_Ref = ""
        Next

        SK_PCmdtext = "Select * from [FinProdAnalysisdetail] where Val(Sno) = ?"
        SK_PAdapt = New OleDb.OleDbDataAdapter(SK_PCmdtext, SK_PCon)
        ' Once a transaction is pending on SK_PCon, OleDb rejects any command on it that does not
        ' carry that transaction, so this read is bound to SK_Tr.
        SK_PAdapt.SelectCommand.Transaction = SK_Tr
        SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
        SK_PAdapt.Fill(SK_PDt1)
        SK_GridCount = SK_PDt1.Rows.Count
        If SK_GridCount > 0 Then

            ' As with compositions, the first pass deletes every result row for the serial.
            For SK_Count2 = 0 To SK_PDt1.Rows.Count - 1
                SK_PCmdtext = "delete * from [FinProdAnalysisdetail] where Val(Sno) = ?"
                SK_PCmd = New OleDb.OleDbCommand(SK_PCmdtext, SK_PCon)
                SK_PCmd.Transaction = SK_Tr
                SK_PCmd.Parameters.AddWithValue("?", frm.Text1.Text)
                SK_PCmd.ExecuteNonQuery()
            Next

        End If
        SK_PDt1.Dispose()

        For SK_GridCount = 0 To frm.dg.Rows.Count - 1
            ' Analysis stores the master Sno of the row's test (the row's Tag, set by
            ' Sk_GetFinProdARno) when the row has a result and 0 when it is blank, while ItemPos
            ' always stores the 1-based row position.
            SK_GridCount1 = SK_GridCount + 1
            If Not IsDBNull(frm.dg(1, SK_GridCount).Value) Then
                If frm.dg(1, SK_GridCount).Value <> "" Then
                    SK_Yld = frm.dg(1, SK_GridCount).Value
                End If
            End If
            If SK_Yld.Trim <> "" Then
                ' A Tag of 12 gives Val("12") = 12; a row with no Tag, as SK_ResizeARnoGridFin
                ' leaves them, gives Val("") = 0.
                SK_GridCount2 = Val(frm.dg.Rows(SK_GridCount).Tag & "")
            Else
                SK_GridCount2 = 0
            End If

            ' Example: a third row with result Complies and Tag 5 is stored as Analysis 5, Result
            ' Complies, ItemPos 3. A blank fourth row is stored as Analysis 0, ItemPos 4, and the
            ' reload's INNER JOIN leaves it out unless a master Sno is 0.
            SK_PCmdtext = "insert into FinProdAnalysisdetail (Sno,Analysis,Result,ItemPos) values (?,?,?,?)"
            SK_PCmd = New OleDb.OleDbCommand(SK_PCmdtext, SK_PCon)
            SK_PCmd.Transaction = SK_Tr
            SK_PCmd.Parameters.AddWithValue("?", frm.Text1.Text)
            SK_PCmd.Parameters.AddWithValue("?", SK_GridCount2)
            SK_PCmd.Parameters.AddWithValue("?", SK_Yld)
            SK_PCmd.Parameters.AddWithValue("?", SK_GridCount1)
            SK_PCmd.ExecuteNonQuery()
            ' Reset per row so a blank result never repeats the previous row's text or its Tag
            ' lookup.
            SK_Yld = ""
        Next

        SK_PCmdtext = "Select * from [FinProdAnalysis] where Val(Sno) = ?"
        SK_PAdapt1 = New OleDb.OleDbDataAdapter(SK_PCmdtext, SK_PCon)
        ' The header read joins SK_Tr for the same reason as the detail read above.
        SK_PAdapt1.SelectCommand.Transaction = SK_Tr
        SK_PAdapt1.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
        SK_PAdapt1.Fill(SK_PDt2)

        SK_Count = SK_PDt2.Rows.Count
        ' MaskEdBox1 is stored as Sdate and MaskEdBox2 as Ardate, the same columns
        ' Sk_GetFinProdARno loads them from; the other fields are trimmed text boxes.
        If frm.MaskEdBox1.Text <> "  /  /    " Then
            SK_ARDate = frm.MaskEdBox1.Text
        Else
            SK_ARDate = ""
        End If
        If frm.Text2.Text.Trim <> "" Then
            SK_Testname = frm.Text2.Text.Trim
        Else
            SK_Testname = ""
        End If
        If frm.Text3.Text.Trim <> "" Then
            SK_RefNo = frm.Text3.Text.Trim
        Else
            SK_RefNo = ""
        End If

        If frm.Text4.Text.Trim <> "" Then
            SK_ARNo = frm.Text4.Text.Trim
        Else
            SK_ARNo = ""
        End If

        If frm.Text5.Text.Trim <> "" Then
            SK_AResult = frm.Text5.Text.Trim
        Else
            SK_AResult = ""
        End If

        If frm.MaskEdBox2.Text <> "  /  /    " Then
            SK_RefDate = frm.MaskEdBox2.Text
        Else
            SK_RefDate = ""
        End If

        If SK_Count > 0 Then

            ' OleDb binds ? by position, so values are added in the order the placeholders appear,
            ' with the serial last for the Where clause.
            SK_PCmdtext = "update  FinProdAnalysis set Sdate = ? ,Testname =?,  Refno = ? , Arno = ?, Ardate = ?, Result = ?  where Val(Sno) = ?"
            SK_PCmd = New OleDb.OleDbCommand(SK_PCmdtext, SK_PCon)
            SK_PCmd.Transaction = SK_Tr
            SK_PCmd.Parameters.AddWithValue("?", SK_ARDate)
            SK_PCmd.Parameters.AddWithValue("?", SK_Testname)
            SK_PCmd.Parameters.AddWithValue("?", SK_RefNo)
            SK_PCmd.Parameters.AddWithValue("?", SK_ARNo)
            SK_PCmd.Parameters.AddWithValue("?", SK_RefDate)
            SK_PCmd.Parameters.AddWithValue("?", SK_AResult)
            SK_PCmd.Parameters.AddWithValue("?", frm.Text1.Text)
            SK_PCmd.ExecuteNonQuery()
        Else
            ' The insert puts the serial first, matching its column list.
            SK_PCmdtext = "insert into FinProdAnalysis (Sno,Sdate,Testname,Refno,Arno,Ardate,Result) values (?,?,?,?,?,?,?)"
            SK_PCmd = New OleDb.OleDbCommand(SK_PCmdtext, SK_PCon)
            SK_PCmd.Transaction = SK_Tr
            SK_PCmd.Parameters.AddWithValue("?", frm.Text1.Text)
            SK_PCmd.Parameters.AddWithValue("?", SK_ARDate)
            SK_PCmd.Parameters.AddWithValue("?", SK_Testname)
            SK_PCmd.Parameters.AddWithValue("?", SK_RefNo)
            SK_PCmd.Parameters.AddWithValue("?", SK_ARNo)
            SK_PCmd.Parameters.AddWithValue("?", SK_RefDate)
            SK_PCmd.Parameters.AddWithValue("?", SK_AResult)
            SK_PCmd.ExecuteNonQuery()
        End If
        ' A step that failed undoes the whole save and says so; the record and the screen stay
        ' as they were.
        If Err.Number <> 0 Then
            SK_Tr.Rollback()
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            SK_Pacon.Close()
            SK_PCon.Close()
            Exit Sub
        End If
        ' Reached only when no step raised since Err.Clear, so the header and details become
        ' visible together.
        SK_Tr.Commit()
        ' Marking the slip tested runs after the commit and outside the transaction, with the
        ' trimmed reference number.
        Sk_ISlipTestedMark(SK_RefNo, True)

        ' The caption comparison ignores case. A saved new record gets the next serial for the
        ' date and focus moves to the reference box, while a modified record keeps its serial.
        If frm.Command2.Text = "&Accept" Then
            frm.Text1.Text = SK_NewMultiIntSNo("Sno", "FinProdAnalysis", SK_Pacon, frm.MaskEdBox1.text, "Sdate")
            frm.Text3.Focus()
        Else
            frm.Text1.Focus()
        End If
        SK_Pacon.Close()
        SK_PCon.Close()
    End Sub

    ''' <summary>
    ''' Deletes the analysis in Text1 after Sk_ProAnalysisDelPermission accepts the slip number in
    ''' Text3 and the user confirms. It removes composition rows, result rows, then the header, and
    ''' finally marks the slip untested. Each delete takes effect as it runs; no transaction groups
    ''' them.
    ''' </summary>
    Public Sub Sk_DeleteFinProdARno(ByVal frm As Object)
        On Error Resume Next
        Dim SK_Count As New Integer

        Dim SK_PCmd As New OleDb.OleDbCommand
        Dim SK_PAdapt As New OleDb.OleDbDataAdapter
        Dim SK_PCon As New OleDb.OleDbConnection
        Dim SK_CmdTxt1 As String
        Dim SK_PDt As New DataTable
        Dim SK_PDt1 As New DataTable
        Dim SK_PDt2 As New DataTable
        SK_PCon.ConnectionString = PmsConMfg
        SK_PCon.Open()

        Dim SK_Ans As String

        Dim SK_Pacon As New ADODB.Connection
        SK_Pacon.Open(PmsConMfg)

        ' When the permission check does not return True, nothing is deleted and only a message is
        ' shown.
        If Sk_ProAnalysisDelPermission(frm.Text3.text) = True Then
            SK_Ans = MsgBox("Delete ???" & Chr(13) & "Are You Sure ?", vbQuestion + vbYesNo)
            If SK_Ans = vbYes Then
                SK_CmdTxt1 = "Select * from [FinProdCompositiondetail] where Val(Sno) = ?"

                SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
                SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
                    SK_PAdapt.Fill(SK_PDt)
                    SK_Count = SK_PDt.Rows.Count
                    If SK_Count > 0 Then
                        ' As in the save, each pass deletes every row for the serial, so only the
                        ' first pass removes anything.
                        For SK_Count1 As Integer = 0 To SK_PDt.Rows.Count - 1
                            SK_CmdTxt1 = "delete * from [FinProdCompositiondetail] where Val(Sno) = ?"
                            SK_PCmd = New OleDb.OleDbCommand(SK_CmdTxt1, SK_PCon)
                            SK_PCmd.Parameters.AddWithValue("?", frm.Text1.Text)
                            SK_PCmd.ExecuteNonQuery()
                        Next
                    End If
                SK_PDt.Dispose()

                SK_CmdTxt1 = "Select * from [FinProdAnalysisdetail] where Val(Sno) = ?"
                SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
                SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
                    SK_PAdapt.Fill(SK_PDt1)
                    SK_Count = SK_PDt1.Rows.Count
                    If SK_Count > 0 Then
                        For SK_Count1 As Integer = 0 To SK_PDt1.Rows.Count - 1
                            SK_CmdTxt1 = "delete * from [FinProdAnalysisdetail] where Val(Sno) = ?"
                            SK_PCmd = New OleDb.OleDbCommand(SK_CmdTxt1, SK_PCon)
                            SK_PCmd.Parameters.AddWithValue("?", frm.Text1.Text)
                            SK_PCmd.ExecuteNonQuery()
                        Next
                    End If
                SK_PDt1.Dispose()

                SK_CmdTxt1 = "Select * from [FinProdAnalysis] where Val(Sno) = ?"
                SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
                SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
                SK_PAdapt.Fill(SK_PDt2)

                SK_Count = SK_PDt2.Rows.Count
                If SK_Count > 0 Then
                    SK_CmdTxt1 = "delete * from [FinProdAnalysis] where Val(Sno) = ?"
                    SK_PCmd = New OleDb.OleDbCommand(SK_CmdTxt1, SK_PCon)
                    SK_PCmd.Parameters.AddWithValue("?", frm.Text1.Text)
                    SK_PCmd.ExecuteNonQuery()
                End If
                SK_PDt2.Dispose()
                ' The slip is unmarked with Text3's text as it stands, not trimmed.
                Sk_ISlipTestedMark(frm.Text3.Text, False)

                ' Text1 ends holding the deleted serial again. The serial is kept in an Integer,
                ' the new serial fetched in between is overwritten, and the round trip turns text
                ' such as 0012 into 12.
                SK_Count = frm.Text1.text
                frm.Text1.text = ""
                frm.Text1.Text = SK_NewMultiIntSNo("Sno", "FinProdAnalysis", SK_Pacon, frm.MaskEdBox1.text, "Sdate")
                frm.Text1.text = SK_Count

                frm.Text1.Focus()
            End If
        Else
            MsgBox("Please First Delete R-Order Using This I-Slip No ???", MsgBoxStyle.Information)
        End If

        SK_Pacon.Close()
        SK_PCon.Close()
    End Sub

    ''' <summary>
    ''' Loads the analysis whose serial is in Text1. It clears both grids and the entry fields,
    ''' fills dg1 with the saved compositions and their names, and fills the header fields, setting
    ''' Command2 to Modify when a header exists or Accept when not. It then fills dg with the saved
    ''' results or, if there are none, with the default test list. Each dg row's Tag gets the master
    ''' Sno that the save writes back as Analysis.
    ''' </summary>
    Public Sub Sk_GetFinProdARno(ByVal frm As Object)
        On Error Resume Next
        Dim SK_Count As New Integer
        Dim SK_Count1 As New Integer
        Dim SK_Count2 As New Integer

        Dim SK_PCmd As New OleDb.OleDbCommand
        Dim SK_PAdapt As New OleDb.OleDbDataAdapter
        Dim SK_PCon As New OleDb.OleDbConnection
        Dim SK_CmdTxt1 As String
        Dim SK_PDt As New DataTable
        Dim SK_PDt1 As New DataTable
        Dim SK_PDt2 As New DataTable
        Dim SK_PDt3 As New DataTable

        SK_PCon.ConnectionString = PmsConMfg
        SK_PCon.Open()
        Dim SK_Pacon As New ADODB.Connection
        SK_Pacon.Open(PmsConMfg)

        ' Bindings are cleared before Rows.Clear, which a bound DataGridView would refuse.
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

        SK_CmdTxt1 = "Select * from [FinProdCompositiondetail] where Val(Sno) = ?"
        SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
        SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", frm.Text1.text)
        SK_PAdapt.Fill(SK_PDt)
        SK_Count = SK_PDt.Rows.Count
        If SK_Count > 0 Then
            For Each Sk_Row As DataRow In SK_PDt.Rows
                frm.dg1.Rows.Add()
                ' The new row's index is also used to read SK_PDt below; the two agree because dg1
                ' was emptied first and gains one row per data row.
                SK_Count1 = frm.dg1.RowCount - 1
                frm.dg1(0, SK_Count1).Value = Sk_Row("Compno")
                ' Column 1 shows the name SK_CodeStr returns for this Compno from table Comp.
                frm.dg1(1, SK_Count1).Value = SK_CodeStr("Compname", "Compno", SK_PDt.Rows(SK_Count1)("Compno"), "[Comp]", SK_Pacon)
                frm.dg1(2, SK_Count1).Value = Sk_Row("Claim")
                frm.dg1(3, SK_Count1).Value = Sk_Row("Found")
                frm.dg1(4, SK_Count1).Value = Sk_Row("Ref")

            Next
        End If
        SK_PDt.Dispose()

        SK_CmdTxt1 = "Select * from [FinProdAnalysis] where Val(Sno) = ?"
        SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
        SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
        SK_PAdapt.Fill(SK_PDt1)

        SK_Count = SK_PDt1.Rows.Count
        If SK_Count > 0 Then
            If Not IsDBNull(SK_PDt1.Rows(0)("Sdate")) Then
                frm.MaskEdBox1.Text = Format(CDate(SK_PDt1.Rows(0)("Sdate")), "dd/MM/yyyy").ToString
            Else
                frm.MaskEdBox1.Text = ""
            End If
            ' Text fields are set only for non-empty values; they were cleared above, so an empty
            ' column leaves them blank.
            If SK_PDt1.Rows(0)("Testname").ToString <> "" Then
                frm.Text2.Text = SK_PDt1.Rows(0)("Testname").ToString
            End If
            If SK_PDt1.Rows(0)("Refno").ToString <> "" Then
                frm.Text3.Text = SK_PDt1.Rows(0)("Refno").ToString
            End If
            If SK_PDt1.Rows(0)("Arno").ToString <> "" Then
                frm.Text4.Text = SK_PDt1.Rows(0)("Arno").ToString
            End If
            If Not IsDBNull(SK_PDt1.Rows(0)("Ardate")) Then
                frm.MaskEdBox2.Text = Format(CDate(SK_PDt1.Rows(0)("Ardate")), "dd/MM/yyyy").ToString
            Else
                frm.MaskEdBox2.Text = ""
            End If
            If SK_PDt1.Rows(0)("Result").ToString <> "" Then
                frm.Text5.Text = SK_PDt1.Rows(0)("Result").ToString
            End If

            ' The & marks the access key; the save compares against these captions to tell a new
            ' record from an existing one.
            frm.Command2.Text = "&Modify"
        Else

            frm.Command2.Text = "&Accept"
        End If
        SK_PDt1.Dispose()

        ' Analysis is joined back to ProdAnalysismaster.Sno. The INNER JOIN drops any saved row
        ' whose Analysis has no matching master Sno, and the remaining rows come back in ItemPos
        ' order.
        SK_CmdTxt1 = "Select ProdAnalysismaster.Sname, FinProdAnalysisdetail.Result , FinProdAnalysisdetail.Analysis from FinProdAnalysisdetail INNER JOIN ProdAnalysismaster  On  " &
                        "FinProdAnalysisdetail.Analysis = ProdAnalysismaster.Sno where Val(FinProdAnalysisdetail.Sno) = ? Order By FinProdAnalysisdetail.ItemPos"
        SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
        SK_PAdapt.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
        SK_PAdapt.Fill(SK_PDt2)
        SK_Count = SK_PDt2.Rows.Count
        If SK_Count > 0 Then
            For Each Sk_Row As DataRow In SK_PDt2.Rows
                frm.dg.Rows.Add()
                SK_Count1 = frm.dg.RowCount - 1
                frm.dg(0, SK_Count1).Value = Sk_Row("Sname")
                frm.dg(1, SK_Count1).Value = Sk_Row("Result")
                ' The Tag keeps the saved Analysis number, so a second save writes the same value.
                frm.dg.Rows(SK_Count1).Tag = Sk_Row("Analysis")
            Next

        Else

            ' When there are no saved results, the default list is the finished analyses in Sno
            ' order, with blank results.
            SK_CmdTxt1 = "Select Sname,'' As Result, Sno From ProdAnalysismaster Where ForFineshed = True Order By Sno"

            SK_PAdapt = New OleDb.OleDbDataAdapter(SK_CmdTxt1, SK_PCon)
            SK_PAdapt.Fill(SK_PDt3)
            SK_Count2 = SK_PDt3.Rows.Count

            If SK_Count2 > 0 Then
                For Each Sk_Row As DataRow In SK_PDt3.Rows

                    frm.dg.Rows.Add()
                    SK_Count1 = frm.dg.RowCount - 1
                    frm.dg(0, SK_Count1).Value = Sk_Row("Sname")
                    ' Here the Tag is the master Sno and column 1 stays empty, since the query's
                    ' blank Result is not copied.
                    frm.dg.Rows(SK_Count1).Tag = Sk_Row("Sno")
                Next
            End If
            SK_PDt3.Dispose()
        End If
        SK_PDt2.Dispose()
        SK_PCon.Close()
        SK_Pacon.Close()

    End Sub

    Public Sub Sk_ResizeFinProdCompGrid()

    End Sub
    ''' <summary>
    ''' Adds one composition row to dg1 from the entry boxes: Text13 code, Text11 name, Text9 claim,
    ''' Text8 found and Text10 reference, in the column order the save reads. It first repeats the
    ''' save's header checks and also requires a name in Text11. The boxes are then cleared and
    ''' focus returns to the name.
    ''' </summary>
    Public Sub Sk_FillFinProdCompdetail(ByVal frm As Sk_FrmFinProdAnalysis)
        On Error Resume Next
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
        'Advance Check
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

        If frm.Text11.Text = "" Then
            MsgBox("Please Enter Name Of Drug ???", MsgBoxStyle.Information)
            frm.Text11.Focus()
            Exit Sub
        End If


        ' Text13 may be blank. The save then takes the code from column 1 if that converts to a
        ' number and otherwise stores "0".
        frm.dg1.Rows.Add()
        Dim SK_Count = frm.dg1.RowCount - 1
        frm.dg1(0, SK_Count).Value = frm.Text13.Text
        frm.dg1(1, SK_Count).Value = frm.Text11.Text
        frm.dg1(2, SK_Count).Value = frm.Text9.Text
        frm.dg1(3, SK_Count).Value = frm.Text8.Text
        frm.dg1(4, SK_Count).Value = frm.Text10.Text

        frm.Text11.Text = ""
        frm.Text9.Text = ""
        frm.Text8.Text = ""
        frm.Text10.Text = ""
        frm.Text13.Text = ""

        frm.Text11.Focus()

    End Sub
    ''' <summary>
    ''' Moves the current dg1 row back into the entry boxes that Sk_FillFinProdCompdetail reads,
    ''' then removes the row. A composition is therefore edited by taking it out, changing it and
    ''' adding it again, and the re-added row goes to the end of the grid.
    ''' </summary>
    Public Sub Sk_RemoveFinProdCompGridItem(ByVal frm As Object)
        On Error Resume Next
        Dim Sk_NewSerial As Integer
        Sk_NewSerial = frm.dg1.CurrentRow.Index
        If Sk_NewSerial < 0 Then
            Exit Sub
        Else
            ' Only DBNull cells are skipped, and a box whose cell is skipped keeps its previous
            ' text.
            If Not IsDBNull(frm.dg1(0, Sk_NewSerial).Value) Then
                frm.Text13.Text = frm.dg1(0, Sk_NewSerial).Value
            End If
            If Not IsDBNull(frm.dg1(1, Sk_NewSerial).Value) Then
                frm.Text11.Text = frm.dg1(1, Sk_NewSerial).Value
            End If
            If Not IsDBNull(frm.dg1(2, Sk_NewSerial).Value) Then
                frm.Text9.Text = frm.dg1(2, Sk_NewSerial).Value
            End If
            If Not IsDBNull(frm.dg1(3, Sk_NewSerial).Value) Then
                frm.Text8.Text = frm.dg1(3, Sk_NewSerial).Value
            End If
            If Not IsDBNull(frm.dg1(4, Sk_NewSerial).Value) Then
                frm.Text10.Text = frm.dg1(4, Sk_NewSerial).Value
            End If
            ' The row leaves the grid only; the database changes at the next save, which rewrites
            ' all composition rows.
            frm.dg1.Rows.RemoveAt(Sk_NewSerial)
            frm.Text9.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shows analysis P_Sno in the report window: the analysis with its slip's product and batch, its
    ''' results with the analysis names, and its compositions with their names.
    ''' </summary>
    Public Function SK_FinProdAnalysisPreview(ByRef P_Frm As Object, ByRef P_Sno As Object, Optional ByRef P_Prodno As Short = 0, Optional ByRef P_Filename As String = "", Optional ByRef P_Rtype As Integer = 0, Optional ByRef P_PageType As Integer = 0)
        ' The three queries each take P_Sno as their one parameter and match Sno directly rather
        ' than through Val. Left joins keep rows whose slip, product, master test or composition
        ' is missing, giving them null names. This differs from the INNER JOIN the form's loader
        ' uses, so a result saved with Analysis 0 still prints here with an empty name.
        Sk_ReportPreview(PmsConMfg, "FinProdAnalysis", P_Sno,
                         "Select FinProdAnalysis.*, a.Pname, ISlip.Batchno From (FinProdAnalysis Left Join ISlip On FinProdAnalysis.Refno = ISlip.Sno) Left Join [product] a On ISlip.Pno1 = a.Pno1 Where FinProdAnalysis.Sno = ?",
                         "Select FinProdAnalysisdetail.*, ProdAnalysismaster.Sname From FinProdAnalysisdetail Left Join ProdAnalysismaster On FinProdAnalysisdetail.Analysis = ProdAnalysismaster.Sno Where FinProdAnalysisdetail.Sno = ? Order By FinProdAnalysisdetail.ItemPos",
                         "Select FinProdCompositiondetail.*, Comp.Compname From FinProdCompositiondetail Left Join [Comp] On FinProdCompositiondetail.Compno = Comp.Compno Where FinProdCompositiondetail.Sno = ?")
    End Function
End Module
