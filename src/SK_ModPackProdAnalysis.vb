' Runs the packing-material product analysis screen: it numbers and dates a new entry, shows the
' issue slip and purchase details behind a reference, loads a saved record with its test rows,
' saves or deletes it, and previews it as a report. Each routine is handed the form and reads or
' writes its controls directly, opening its own connections from PmsConMfg and closing them before
' it returns. The grid holds the test name in column 0, the result in column 1 and the master test
' Sno in each row's Tag. Sk_GetPackProdARno fills that Tag and Sk_AcceptPackProdARno reads it back
' when saving, so a record should be loaded through it before being saved. Option Compare Text
' makes every string comparison in the module case-insensitive, including the "&Accept" check that
' decides whether a fresh serial follows a save.
Option Compare Text

Module SK_ModPackProdAnalysis
    ''' <summary>
    ''' Sets both date boxes to today and proposes the next serial from PackProdAnalysis, keyed on
    ''' the entry date. It also puts the PrintForms Sno registered under this form's name into
    ''' Text9. With On Error Resume Next, a failing statement is skipped and the rest still runs;
    ''' with no PrintForms row, for example, Text9 keeps its old text.
    ''' </summary>
    Public Sub Sk_PreparePackAnalysisResultForm(ByVal frm As Object)
        On Error Resume Next
        Dim SFormName As String
        Dim scom As New OleDb.OleDbCommand
        Dim sadp As New OleDb.OleDbDataAdapter
        Dim scn As New OleDb.OleDbConnection
        Dim dsVcno As New DataTable
        Dim sSqlstr As String
        scn.ConnectionString = PmsConMfg
        scn.Open()
        Dim con As New ADODB.Connection
        con.Open(PmsConMfg)
        ' The entry date is written before the serial is requested, because SK_NewMultiIntSNo
        ' receives MaskEdBox1's text as its date argument.
        frm.MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
        frm.MaskEdBox2.Text = Format(Today, "dd/MM/yyyy")
        frm.Text1.Text = SK_ModGlobal.SK_NewMultiIntSNo("Sno", "PackProdAnalysis", con, frm.MaskEdBox1.Text, "Sdate")
        SFormName = frm.Name
        ' Trimming the stored Formname lets entries saved with surrounding spaces still match the
        ' form's Name.
        sSqlstr = "Select * From PrintForms Where ltrim(rtrim(Formname)) = ?"
        sadp.SelectCommand = New OleDb.OleDbCommand(sSqlstr, scn)
        sadp.SelectCommand.Parameters.AddWithValue("?", SFormName)
        sadp.Fill(dsVcno)
        If Not dsVcno.Rows(0).Item("Sno").ToString = "" Then
            frm.Text9.Text = dsVcno.Rows(0).Item("Sno").ToString
        End If
        con.Close()
        scn.Close()
    End Sub

    ''' <summary>
    ''' Appends one grid row for each ProdAnalysismaster entry flagged ForPack, in Sno order,
    ''' writing only the name into column 0. Rows go after any already in the grid. No Tag is set
    ''' here, so a row filled this way saves with Analysis 0 even once a result is typed.
    ''' </summary>
    Public Sub SK_ResizeARnoGridPack(ByVal frm As Object)
        On Error Resume Next
        Dim i, col As Integer
        Dim scom As New OleDb.OleDbCommand
        Dim sadp As New OleDb.OleDbDataAdapter
        Dim scn As New OleDb.OleDbConnection
        Dim dsVcno As New DataTable
        Dim sSqlstr As String
        scn.ConnectionString = PmsConMfg
        scn.Open()
        sSqlstr = "Select * From ProdAnalysismaster Where ForPack = true Order By Sno"
        sadp.SelectCommand = New OleDb.OleDbCommand(sSqlstr, scn)
        sadp.Fill(dsVcno)
        col = dsVcno.Rows.Count
        If col > 0 Then
            Dim dRow As DataRow
            For Each dRow In dsVcno.Rows
                frm.dg.Rows.Add()
                i = frm.dg.RowCount - 1
                frm.dg(0, i).Value = dRow.Item("Sname")
            Next dRow
        End If
        dsVcno.Dispose()
        scn.Close()
    End Sub

    Public Sub Sk_ISlipPackProdRefno()
    End Sub

    Public Sub Sk_ResizeISlipPackProdRefnoGrid()
    End Sub

    ''' <summary>
    ''' Clears the slip panel, then finds the ISlip row whose trimmed Sno equals the trimmed Text3
    ''' and shows its date, batch, sample quantity and product name. It then uses the slip's Psno,
    ''' product and batch to find the matching Purchasedetail line, and shows its billed quantity,
    ''' manufacture and expiry month, party name and manufacturer values.
    ''' </summary>
    Public Sub SK_GetPackProdRefnodetail(ByVal frm As Object)
        On Error Resume Next
        Dim dsVcno As New DataTable
        Dim dsVcno1 As New DataTable
        Dim sadp As New OleDb.OleDbDataAdapter
        Dim sSqlStr As String = String.Empty
        Dim Sno As String = String.Empty
        scon = New OleDb.OleDbConnection(PmsConMfg)
        scon.Open()
        ' Every output is reset first, so a reference with no slip leaves the panel blank and
        ' Text10 at 0 rather than showing the previous slip.
        frm.Text10.Text = 0
        frm.Label24.Text = ""
        frm.Label8.Text = ""
        frm.Label23.Text = ""
        frm.Label11.Text = ""
        frm.Label15.Text = ""
        frm.Label17.Text = ""
        frm.Label18.Text = ""
        frm.Label12.Text = ""
        frm.Label6.Text = ""

        sSqlStr = "Select * from [Islip] where ltrim(rtrim(Sno)) = ?"


        dsVcno = New DataTable
        sadp = New OleDb.OleDbDataAdapter(sSqlStr, scon)
        sadp.SelectCommand.Parameters.AddWithValue("?", LTrim(RTrim(frm.Text3.Text)))
        sadp.Fill(dsVcno)

        Dim iCount As Integer = dsVcno.Rows.Count
        Dim Pno As Integer
        If iCount > 0 Then
            ' CStr turns a DBNull field into an empty string, so each field is copied only when it
            ' holds a value.
            If Not CStr(dsVcno.Rows(0).Item("Sdate")) = "" Then
                frm.Label24.Text = Format(dsVcno.Rows(0).Item("Sdate"), "dd/MM/yyyy")
            End If
            If Not CStr(dsVcno.Rows(0).Item("Pno1")) = "" Then
                ' Pno stays 0 when Pno1 is blank, and the purchase lookup below then searches for
                ' product 0.
                Pno = dsVcno.Rows(0).Item("Pno1")
            End If
            frm.Text10.Text = Val(Pno)
            frm.Text10.Tag = Pno
            If Not CStr(dsVcno.Rows(0).Item("batchno")) = "" Then
                frm.Label8.Text = dsVcno.Rows(0).Item("batchno")
            End If
            Dim con As New ADODB.Connection
            con.Open(PmsConMfg)
            ' Each control gets the product name through its own SK_CodeStr call, both on a
            ' short-lived ADODB connection.
            frm.Label6.Text = SK_CodeStr("Pname", "Pno1", dsVcno.Rows(0).Item("Pno1"), "Product", con)
            frm.Text16.Text = SK_CodeStr("Pname", "Pno1", dsVcno.Rows(0).Item("Pno1"), "Product", con)
            con.Close()
            If Not CStr(dsVcno.Rows(0).Item("Psno")) = "" Then
                ' VB names are case-insensitive, so sNo is the local Sno declared above; it stays
                ' empty when the slip's Psno is blank.
                sNo = dsVcno.Rows(0).Item("Psno")
            End If
            If Not CStr(dsVcno.Rows(0).Item("SampleQty")) = "" Then
                frm.Label23.Text = dsVcno.Rows(0).Item("SampleQty")
            End If

            ' Val on Pd.Pno1 compares the stored product number as a number, so a stored "07"
            ' still matches Pno 7. Party and Product are left joins, so a purchase line with no
            ' party or product row is still returned, with those columns null.
            sSqlStr = "Select Pd.qtybilled ,pd.Mfgdate ,pd.Expdate ,pd.Mfgby ,Party.Pname ,Product.MFG From ((([Purchasedetail] As Pd INNER JOIN " _
                    & "[Purchase] As P On Pd.Sno=P.Sno) LEFT JOIN " _
                    & "[PARTY] ON P.PCODE=Party.PCODE) LEFT JOIN " _
                    & "[Product] on pd.pno1=product.pno1) " _
                    & " Where Pd.Sno = ? And Val(Pd.Pno1) = ? And Pd.Batchno = ?"

            dsVcno1 = New DataTable
            sadp = New OleDb.OleDbDataAdapter(sSqlStr, scon)
            sadp.SelectCommand.Parameters.AddWithValue("?", sNo)
            sadp.SelectCommand.Parameters.AddWithValue("?", CStr(Pno))
            sadp.SelectCommand.Parameters.AddWithValue("?", frm.Label8.Text)
            sadp.Fill(dsVcno1)

            Dim iCount1 As Integer = dsVcno1.Rows.Count
            If iCount1 > 0 Then
                If Not CStr(dsVcno1.Rows(0).Item("qtybilled")) = "" Then
                    frm.Label11.Text = dsVcno1.Rows(0).Item("qtybilled")
                End If
                If Not CStr(dsVcno1.Rows(0).Item("Mfgdate")) = "" Then
                    ' Manufacture and expiry are shown as month and year only, e.g. a date of 15
                    ' March becomes 03/yyyy.
                    frm.Label12.Text = Format(dsVcno1.Rows(0).Item("Mfgdate"), "MM/yyyy")
                End If
                If Not CStr(dsVcno1.Rows(0).Item("Expdate")) = "" Then
                    frm.Label15.Text = Format(dsVcno1.Rows(0).Item("Expdate"), "MM/yyyy")
                End If
                If Not CStr(dsVcno1.Rows(0).Item("Mfgby")) = "" Then
                    frm.Label17.Text = dsVcno1.Rows(0).Item("Mfgby")
                End If
                frm.Label18.Text = dsVcno1.Rows(0).Item("Pname")
                frm.Label17.Text = dsVcno1.Rows(0).Item("MFG")
                dsVcno1.Dispose()
            End If
        End If
        dsVcno.Dispose()
        scon.Close()
    End Sub
    ''' <summary>
    ''' Checks the required fields in order, stopping at the first one missing and focusing it. Once
    ''' the user confirms, it rewrites the detail rows for serial Text1 from the grid and then
    ''' updates or inserts the PackProdAnalysis header, all in one transaction, and finally marks
    ''' the slip in Text3 as tested. After a new record it proposes the next serial; after a change
    ''' it returns focus to the serial box.
    ''' </summary>
    Public Sub Sk_AcceptPackProdARno(ByVal frm As Sk_FrmPackProdAnalysis)
        On Error Resume Next
        Dim messg As String
        Dim i As Int32
        Dim sValStr As String = ""
        Dim cc, col As Integer
        Dim scom As New OleDb.OleDbCommand
        Dim sadp As New OleDb.OleDbDataAdapter
        Dim scn As New OleDb.OleDbConnection
        Dim scn1 As New OleDb.OleDbConnection
        Dim dsAtten1 As New DataTable
        scn.ConnectionString = PmsConMfg
        scn.Open()
        Dim sSqlstr As String
        Dim con As New ADODB.Connection
        con.Open(PmsConMfg)
        Dim serialno As Integer = 0
        Dim currTestCode, Sdate, Sno, ardate, Result As String
        Sdate = ""
        Sno = ""
        ardate = ""
        Result = ""
        Dim Snos As String = ""
        Dim Arnos As String = ""
        Dim Testname As String = ""
        Dim Testcode As Integer = 0
        If frm.Text1.Text = "" Then
            MsgBox("Please Enter Serial No. ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
        ElseIf frm.Text1.Text = "0" Then
            MsgBox("Serial No Cannot Be Zero ???", MsgBoxStyle.Information)
            frm.Text1.Focus()
        ElseIf frm.MaskEdBox1.Text = "  /  /    " Then
            MsgBox("Please Enter Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox1.Focus()
        ElseIf frm.Text3.Text = "" Then
            MsgBox("Please Enter Refno ???", MsgBoxStyle.Information)
            frm.Text3.Focus()
        ElseIf frm.Text4.Text = "" Then
            MsgBox("Please Enter AR No ???", MsgBoxStyle.Information)
            frm.Text4.Focus()
        ElseIf frm.MaskEdBox2.Text = "  /  /    " Then
            MsgBox("Please Enter Analysis Date ???", MsgBoxStyle.Information)
            frm.MaskEdBox2.Focus()
        Else
            ' Asked before anything is written: No leaves the record and the screen as they were.
            ' Mid from position 2 drops the leading "&" accelerator, so "&Accept" becomes
            ' "Accept".
            messg = Space(4) & Mid(frm.Command2.Text.Trim, 2, frm.Command2.Text.Trim.Length) & " !!! " + vbCr + "Are You Sure ?"
            If MsgBox(messg, vbYesNo + vbInformation, "Product Analysis Report(Pack Material)") = vbYes Then
            Else
                con.Close()
                scn.Close()
                Exit Sub
            End If
            ' The existing detail rows are read only to learn whether any exist before deleting.
            sSqlstr = "Select * from [PackProdAnalysisdetail] where Val(Sno) = ?"
            sadp.SelectCommand = New OleDb.OleDbCommand(sSqlstr, scn)
            ' Val on the stored Sno compares it as a number with Text1, so leading zeros in the
            ' stored value do not stop a match.
            sadp.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
            sadp.Fill(dsAtten1)
            ' The detail rows are deleted and written again and the header written in one
            ' transaction, kept only when every step has gone through.
            Err.Clear()
            Dim tr As OleDb.OleDbTransaction = scn.BeginTransaction()
            col = dsAtten1.Rows.Count
            If col > 0 Then
                ' Each pass deletes every detail row of the serial, so passes after the first
                ' remove nothing.
                For cc = 0 To dsAtten1.Rows.Count - 1
                    sSqlstr = "delete * from [PackProdAnalysisdetail] where Val(Sno) = ?"
                    scom = New OleDb.OleDbCommand(sSqlstr, scn)
                    scom.Transaction = tr
                    scom.Parameters.AddWithValue("?", frm.Text1.Text)
                    scom.ExecuteNonQuery()
                Next cc
            End If
            dsAtten1.Dispose()
            ' Every grid row is written, blank or not. ItemPos is the row index plus one, so the
            ' third row saves ItemPos 3. Sk_GetPackProdARno reloads rows in ItemPos order, so the
            ' grid order survives a save.
            For i = 0 To frm.dg.Rows.Count - 1
                serialno = i + 1
                If Not IsDBNull(frm.dg.Item(1, i).Value) Then
                    If frm.dg.Item(1, i).Value <> "" Then
                        Result = frm.dg.Item(1, i).Value
                    End If
                End If
                ' Analysis stores the master Sno of the row's test (the row's Tag, set by
                ' Sk_GetPackProdARno) only when a result was entered, and 0 for a blank row.
                If Result.Trim <> "" Then
                    ' Appending "" turns a missing Tag into an empty string, which Val reads as 0.
                    Testcode = Val(frm.dg.Rows(i).Tag & "")
                Else
                    Testcode = 0
                End If
                sSqlstr = "insert into PackProdAnalysisdetail (Sno,Analysis,ItemPos,Result) values " _
                & "(?,?,?,?)"
                scom = New OleDb.OleDbCommand(sSqlstr, scn)
                scom.Transaction = tr
                scom.Parameters.AddWithValue("?", frm.Text1.Text)
                scom.Parameters.AddWithValue("?", Testcode)
                scom.Parameters.AddWithValue("?", serialno)
                scom.Parameters.AddWithValue("?", Result)
                scom.ExecuteNonQuery()
                ' Result is assigned above only for a non-empty cell, so clearing it here keeps a
                ' blank or null cell from reusing the previous row's value.
                Result = ""
            Next i

            Dim dsVcno1 As New DataTable
            sSqlstr = "Select * from [PackProdAnalysis] where Val(Sno) = ?"
            sadp.SelectCommand = New OleDb.OleDbCommand(sSqlstr, scn)
            ' The connection has a pending transaction, so OleDb requires this select to be
            ' enlisted in it as well.
            sadp.SelectCommand.Transaction = tr
            sadp.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
            sadp.Fill(dsVcno1)
            col = dsVcno1.Rows.Count
            ' Blank header fields are stored as empty strings, and the dates are passed as the
            ' dd/MM/yyyy text shown in the masks.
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
                Snos = frm.Text3.Text.Trim
            Else
                Snos = ""
            End If
            If frm.Text4.Text.Trim <> "" Then
                Arnos = frm.Text4.Text.Trim
            Else
                Arnos = ""
            End If
            If frm.MaskEdBox2.Text <> "  /  /    " Then
                ardate = frm.MaskEdBox2.Text
            Else
                ardate = ""
            End If
            If frm.Text5.Text.Trim <> "" Then
                Result = frm.Text5.Text.Trim
            Else
                Result = ""
            End If
            ' A header row found for this serial is updated in place, keeping its Sno; otherwise a
            ' new header is inserted under Text1.
            If col > 0 Then
                sSqlstr = "update PackProdAnalysis set Sdate = ? ,Testname = ? ,Refno = ? ,Arno = ?, Ardate = ? ,Result = ?  where Val(Sno) = ?"

                scom = New OleDb.OleDbCommand(sSqlstr, scn)
                scom.Transaction = tr
                scom.Parameters.AddWithValue("?", Sdate)
                scom.Parameters.AddWithValue("?", Testname)
                scom.Parameters.AddWithValue("?", Snos)
                scom.Parameters.AddWithValue("?", Arnos)
                scom.Parameters.AddWithValue("?", ardate)
                scom.Parameters.AddWithValue("?", Result)
                scom.Parameters.AddWithValue("?", frm.Text1.Text)
                scom.ExecuteNonQuery()
            Else
                sSqlstr = "insert into PackProdAnalysis (Sno,Sdate,Testname,Refno,Arno,Ardate,Result) values " _
                & "(?,?,?,?,?,?,?)"
                scom = New OleDb.OleDbCommand(sSqlstr, scn)
                scom.Transaction = tr
                scom.Parameters.AddWithValue("?", frm.Text1.Text)
                scom.Parameters.AddWithValue("?", Sdate)
                scom.Parameters.AddWithValue("?", Testname)
                scom.Parameters.AddWithValue("?", Snos)
                scom.Parameters.AddWithValue("?", Arnos)
                scom.Parameters.AddWithValue("?", ardate)
                scom.Parameters.AddWithValue("?", Result)
                scom.ExecuteNonQuery()
            End If
            dsVcno1.Dispose()
            ' A step that failed undoes the whole save and says so; the record and the screen
            ' stay as they were.
            If Err.Number <> 0 Then
                tr.Rollback()
                MsgBox(Err.Description, MsgBoxStyle.Exclamation)
                con.Close()
                scn.Close()
                Exit Sub
            End If
            tr.Commit()
            ' The slip in Text3 is marked tested (True) only after the commit;
            ' Sk_DeletePackProdARno clears the mark with False.
            SK_ModWaterProdAnalysis.Sk_ISlipTestedMark(Snos, True)
            ' Sk_GetPackProdARno sets "&Accept" when no header existed for the serial, so only a
            ' new record moves on to a fresh serial.
            If frm.Command2.Text = "&Accept" Then
                frm.Text1.Text = SK_ModGlobal.SK_NewMultiIntSNo("Sno", "PackProdAnalysis", con, frm.MaskEdBox1.Text, "Sdate")
                frm.Text3.Focus()
            Else
                frm.Text1.Focus()
            End If
        End If
        con.Close()
        scn.Close()
    End Sub
    ''' <summary>
    ''' Deletes the record for serial Text1 only when Sk_ProAnalysisDelPermission allows it for the
    ''' slip in Text3; otherwise it tells the user to remove what uses that slip first. After
    ''' confirmation it removes the detail rows, then the header, and clears the slip's tested mark.
    ''' These statements run without a transaction.
    ''' </summary>
    Public Sub Sk_DeletePackProdARno(ByVal frm As Sk_FrmPackProdAnalysis)
        On Error Resume Next
        Dim ssqlstring, messg As String
        Dim srealpsno As Integer
        Dim scom As New OleDb.OleDbCommand
        Dim sadp1 As New OleDb.OleDbDataAdapter
        Dim scn As New OleDb.OleDbConnection
        Dim scn1 As New OleDb.OleDbConnection
        Dim dsVcno1 As New DataTable
        Dim dsVcno2 As New DataTable
        scn.ConnectionString = PmsConMfg
        scn.Open()
        Dim con As New ADODB.Connection
        con.Open(PmsConMfg)
        Dim FIND_ROORDER_VALUE As Boolean
        FIND_ROORDER_VALUE = SK_ModWaterProdAnalysis.Sk_ProAnalysisDelPermission(frm.Text3.Text)
        If FIND_ROORDER_VALUE = True Then
            messg = MsgBox("Delete ???" & vbCr & "Are You Sure ?", vbYesNo + vbQuestion)
            ' MsgBox returns 6 for Yes; messg holds it as the text "6", which the comparison turns
            ' back into a number.
            If messg = 6 Then
                ssqlstring = "Select * from [PackProdAnalysisdetail] where Val(Sno) = ?"
                sadp1.SelectCommand = New OleDb.OleDbCommand(ssqlstring, scn)
                sadp1.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
                sadp1.Fill(dsVcno1)
                Dim col7 As Integer = dsVcno1.Rows.Count
                If col7 > 0 Then
                    For cc As Integer = 0 To dsVcno1.Rows.Count - 1
                        ' As in saving, each pass deletes all detail rows of the serial, so only
                        ' the first pass removes anything.
                        ssqlstring = "delete * from [PackProdAnalysisdetail] where Val(Sno) = ?"
                        scom = New OleDb.OleDbCommand(ssqlstring, scn)
                        scom.Parameters.AddWithValue("?", frm.Text1.Text)
                        scom.ExecuteNonQuery()
                    Next cc
                End If
                dsVcno1.Dispose()
                ssqlstring = "Select * from [PackProdAnalysis] where Val(Sno) = ?"
                sadp1.SelectCommand = New OleDb.OleDbCommand(ssqlstring, scn)
                sadp1.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
                sadp1.Fill(dsVcno2)
                col7 = dsVcno2.Rows.Count
                If col7 > 0 Then
                    ssqlstring = "delete * from [PackProdAnalysis] where Val(Sno) = ?"
                    scom = New OleDb.OleDbCommand(ssqlstring, scn)
                    scom.Parameters.AddWithValue("?", frm.Text1.Text)
                    scom.ExecuteNonQuery()
                End If
                dsVcno2.Dispose()
                SK_ModWaterProdAnalysis.Sk_ISlipTestedMark(frm.Text3.Text, False)

                ' srealpsno is an Integer, so a serial typed as "007" is put back as "7", and
                ' Text1 ends showing the deleted serial again.
                srealpsno = frm.Text1.Text
                frm.Text1.Text = ""
                frm.Text1.Text = SK_ModGlobal.SK_NewMultiIntSNo("Sno", "PackProdAnalysis", con, frm.MaskEdBox1.Text, "Sdate")
                frm.Text1.Text = srealpsno
                frm.Text1.Focus()
            End If
        Else
            MsgBox("Please First Delete R-Order Using This I-Slip No ???", MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' Loads serial Text1 into the form. It clears every input, fills the header boxes from
    ''' PackProdAnalysis, and labels Command2 "&amp;Modify" when a header exists or "&amp;Accept"
    ''' when none does. The grid then gets the saved detail rows in ItemPos order. When there are
    ''' none, it gets one empty row for each active ForPack master test, in PackPos order. In both
    ''' cases each row's Tag holds the master Sno that saving writes to Analysis.
    ''' </summary>
    Public Sub Sk_GetPackProdARno(ByVal frm As Object)
        On Error Resume Next
        Dim j As Integer
        Dim cc, col As Integer
        Dim scom As New OleDb.OleDbCommand
        Dim sadp As New OleDb.OleDbDataAdapter
        Dim scn As New OleDb.OleDbConnection
        Dim dsVcno As New DataTable
        Dim dsVcno1 As New DataTable
        Dim dsVcno2 As New DataTable
        scn.ConnectionString = PmsConMfg
        scn.Open()
        ' The data source is cleared first because Rows.Clear cannot be used on a grid bound to a
        ' data source.
        frm.dg.DataSource = Nothing
        frm.dg.Rows.Clear()
        frm.Text16.Text = ""
        frm.Check3.Checked = False
        frm.Text2.Text = ""
        frm.Text3.Text = ""
        frm.Text4.Text = ""
        frm.Text5.Text = ""
        frm.Check1.Checked = False

        ' Blanking the dates means a serial with no header shows empty date boxes rather than the
        ' previous record's dates.
        frm.MaskEdBox2.Text = ""
        frm.MaskEdBox1.Text = ""
        Dim sSqlstr As String
        sSqlstr = "Select * from [PackProdAnalysis] where Val(Sno) = ?"
        sadp.SelectCommand = New OleDb.OleDbCommand(sSqlstr, scn)
        sadp.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
        sadp.Fill(dsVcno2)
        col = dsVcno2.Rows.Count
        If col > 0 Then
            ' Dates are shown as dd/MM/yyyy, the same form the masks hold when saving.
            If Not IsDBNull(dsVcno2.Rows(0).Item("Sdate")) Then
                frm.MaskEdBox1.Text = Format(CDate(dsVcno2.Rows(0).Item("Sdate")), "dd/MM/yyyy").ToString()
            Else
                frm.MaskEdBox1.Text = ""
            End If
            If dsVcno2.Rows(0).Item("Testname").ToString <> "" Then
                frm.Text2.Text = dsVcno2.Rows(0).Item("Testname").ToString
            End If
            If dsVcno2.Rows(0).Item("Refno").ToString <> "" Then
                frm.Text3.Text = dsVcno2.Rows(0).Item("Refno").ToString
            End If
            If dsVcno2.Rows(0).Item("Arno").ToString <> "" Then
                frm.Text4.Text = dsVcno2.Rows(0).Item("Arno").ToString
            End If
            If Not IsDBNull(dsVcno2.Rows(0).Item("Ardate")) Then
                frm.MaskEdBox2.Text = Format(CDate(dsVcno2.Rows(0).Item("Ardate")), "dd/MM/yyyy").ToString()
            Else
                frm.MaskEdBox2.Text = ""
            End If
            If dsVcno2.Rows(0).Item("Result").ToString <> "" Then
                frm.Text5.Text = dsVcno2.Rows(0).Item("Result").ToString
            End If
            frm.Command2.Text = "&Modify"
        Else
            frm.Command2.Text = "&Accept"
        End If
        dsVcno2.Dispose()
        ' The inner join leaves out any detail row whose Analysis matches no master Sno.
        sSqlstr = "Select ProdAnalysismaster.Sname, PackProdAnalysisdetail.Result , PackProdAnalysisdetail.Analysis " _
                & "from PackProdAnalysisdetail INNER JOIN ProdAnalysismaster  On  " _
                & "PackProdAnalysisdetail.Analysis = ProdAnalysismaster.Sno where Val(PackProdAnalysisdetail.Sno) = ? Order By PackProdAnalysisdetail.ItemPos"

        sadp.SelectCommand = New OleDb.OleDbCommand(sSqlstr, scn)
        sadp.SelectCommand.Parameters.AddWithValue("?", frm.Text1.Text)
        sadp.Fill(dsVcno)
        col = dsVcno.Rows.Count
        ' A record with saved detail shows only those rows, so master tests activated later do not
        ' appear for it.
        If col > 0 Then
            Dim dRow As DataRow
            For Each dRow In dsVcno.Rows
                frm.dg.Rows.Add()
                j = frm.dg.RowCount - 1
                frm.dg(0, j).Value = dRow.Item("Sname")
                frm.dg(1, j).Value = dRow.Item("Result")
                frm.dg.Rows(j).Tag = dRow.Item("Analysis")
            Next dRow


        Else

            ' '' As Result gives this template the same columns as the saved-detail query, but
            ' only Sname and Sno are used below.
            sSqlstr = "Select Sname,'' As Result, Sno From ProdAnalysismaster Where ForPack = True And ActivePack = true Order By PackPos"
            sadp.SelectCommand = New OleDb.OleDbCommand(sSqlstr, scn)
            sadp.Fill(dsVcno1)

            Dim Iicount As Integer
            Iicount = dsVcno1.Rows.Count
            If Iicount > 0 Then

                Dim dRow As DataRow
                For Each dRow In dsVcno1.Rows
                    frm.dg.Rows.Add()
                    j = frm.dg.RowCount - 1
                    frm.dg(0, j).Value = dRow.Item("Sname")
                    frm.dg.Rows(j).Tag = dRow.Item("Sno")
                Next dRow
            End If
            dsVcno1.Dispose()
        End If
        dsVcno.Dispose()
        scn.Close()
    End Sub
    Public Sub Sk_PackProdARnoGrid()
    End Sub
    ''' <summary>
    ''' Shows analysis P_Sno in the report window: the analysis with its slip's product and batch, and
    ''' its results with the analysis names.
    ''' </summary>
    Public Function SK_PackProdAnalysisPreview(ByRef P_Frm As Object, _
                               ByRef P_Sno As Object, _
                               Optional ByRef P_Prodno As Short = 0, _
                               Optional ByRef P_Filename As String = "", _
                               Optional ByRef P_Rtype As Integer = 0, _
                               Optional ByRef P_PageType As Integer = 0)
        ' Both queries take P_Sno as their parameter. The header left-joins ISlip on Refno and
        ' Product on the slip's Pno1, so a header whose slip or product is missing still prints,
        ' with Pname and Batchno empty. Detail rows come in ItemPos order, matching the grid.
        Sk_ReportPreview(PmsConMfg, "PackProdAnalysis", P_Sno, _
                         "Select PackProdAnalysis.*, a.Pname, ISlip.Batchno From (PackProdAnalysis Left Join ISlip On PackProdAnalysis.Refno = ISlip.Sno) Left Join [product] a On ISlip.Pno1 = a.Pno1 Where PackProdAnalysis.Sno = ?", _
                         "Select PackProdAnalysisdetail.*, ProdAnalysismaster.Sname From PackProdAnalysisdetail Left Join ProdAnalysismaster On PackProdAnalysisdetail.Analysis = ProdAnalysismaster.Sno Where PackProdAnalysisdetail.Sno = ? Order By PackProdAnalysisdetail.ItemPos")
    End Function
End Module
