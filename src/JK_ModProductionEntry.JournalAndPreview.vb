' Supports a production-conversion entry form. It fills the form's grid with a product's batch
' components, scaled to a quantity, and keeps godown stock in step. It also posts or removes a
' linked work-manager cost journal and previews the conversion as a Crystal report. The journal
' routines share the global ADO connection G_Con, while dmSaveGodownStock and the preview each
' open their own connection from its connection string. Every routine runs under On Error Resume
' Next, so a failing statement is skipped and the following steps still run; Option Compare Text
' makes string comparisons case-insensitive.
Option Compare Text
Partial Module JK_ModProductionEntry

    ''' <summary>
    ''' Rebuilds the grid from the batch definition of the product whose number is in
    ''' TxtProductPno1, writing pno, batch table name and quantity into columns 0 to 2 of one row
    ''' per joined record.
    ''' </summary>
    Public Sub DkproductconversationReadgrid(ByVal obj As JK_FrmProductionEntryJK, Optional ByVal QTY As Double = 0)
        On Error Resume Next
        With obj
            .DataGridView1.Rows.Clear()
            Dim i As Integer
            Dim RGStkNrm As New ADODB.Recordset
            Dim strSql As String = ""
            Dim Pno1 As Integer = 0
            Pno1 = Val(.TxtProductPno1.Text)
            ' Both detail tables join on Sno, so several batchtabledetail2 rows for one Sno repeat
            ' each batchtabledetail1 row once per match.
            strSql = "SELECT batchtabledetail1.Sno, batchtabledetail1.pno, batchtabledetail1.quantity as dqty , batchtabledetail1.batchtablename,batchtabledetail2.quantity as mqty FROM ((batchtabledetail1 INNER JOIN batchtable ON batchtabledetail1.Sno = batchtable.Sno) inner join batchtabledetail2 on batchtabledetail2.Sno = batchtable.Sno)  WHERE (batchtable.ProductNo =" & Pno1 & ")"
            ' Cursor type 3 is a static cursor, which gives a real RecordCount for the check
            ' below.
            RGStkNrm.Open(strSql, G_Con, 3, -1)
            i = 0
            i = RGStkNrm.RecordCount
            If i > 0 Then
                Do While RGStkNrm.EOF = False
                    Dim J As Integer
                    J = .DataGridView1.Rows.Add
                    .DataGridView1(0, J).Value = RGStkNrm.Fields("Pno").Value
                    If Not IsDBNull(RGStkNrm.Fields("batchtablename").Value) Then
                        .DataGridView1(1, J).Value = RGStkNrm.Fields("batchtablename").Value
                    Else
                        .DataGridView1(1, J).Value = ""
                    End If
                    ' With a positive QTY the stored quantity is scaled per unit of mqty, e.g.
                    ' dqty 4, mqty 10, QTY 25 gives 4 / 10 * 25 = 10; a zero mqty makes the Double
                    ' division yield Infinity or NaN instead of raising an error.
                    If QTY > 0 Then
                        Dim dqty As Double = 0
                        dqty = Val(RGStkNrm.Fields("dqty").Value)
                        Dim MQTY As Double = 0
                        MQTY = Val(RGStkNrm.Fields("mqty").Value)
                        .DataGridView1(2, J).Value = dqty / MQTY * QTY
                    Else
                        ' A zero or negative QTY shows the stored detail quantity unchanged.
                        .DataGridView1(2, J).Value = RGStkNrm.Fields("dqty").Value
                    End If
                    RGStkNrm.MoveNext()
                    If RGStkNrm.EOF Then Exit Do
                    J = 0
                Loop
            End If
            If Not RGStkNrm Is Nothing Then RGStkNrm.Close()
            i = 0
            RGStkNrm = Nothing
            strSql = Nothing
            Pno1 = Nothing
        End With
    End Sub
    ''' <summary>
    ''' Changes the stockGodown quantity of one product, batch and godown row. Mode "M" updates
    ''' directly: from 0 subtracts and any other value adds. Other modes look the row up: if it
    ''' exists, from 0 adds and other values subtract; if it is missing, from 0 inserts it. Only the
    ''' "M" path assigns the result, an empty string.
    ''' </summary>
    Public Function dmSaveGodownStock(ByVal from As Integer, ByVal pno1 As Long, ByVal batchno As String, ByVal qty As Double, ByVal mrp As Double, ByVal gwnName As String, ByVal entMode As String, Optional ByVal rplQtyFld As String = "") As String
        On Error Resume Next


        Dim ds As New DataTable
        Dim dad As New OleDb.OleDbDataAdapter
        Dim strQry As String = String.Empty
        Dim rd As OleDb.OleDbDataReader
        Dim cmd As OleDb.OleDbCommand
        Dim errMsg As String = String.Empty
        Dim cnstock As Double = 0

        Dim mcon As New OleDb.OleDbConnection
        mcon.ConnectionString = G_Con.ConnectionString
        mcon.Open()
        If entMode.ToUpper = "M" Then
            If from = 0 Then
                ' qty is written with the invariant culture so the SQL always gets a period as
                ' decimal separator whatever the machine locale.
                strQry = "update stockGodown set quantity=quantity-" & qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & " where pno1=" & pno1 & " and batchno=? and godownname=?"
            Else
                strQry = "update stockGodown set quantity=quantity+" & qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & " where pno1=" & pno1 & " and batchno=? and godownname=?"
            End If
            cmd = New OleDb.OleDbCommand(strQry, mcon)
            ' OleDb parameters bind by position, so these must be added in the same order as the ?
            ' marks (batch, then godown); a Nothing batch or godown becomes an empty string.
            cmd.Parameters.AddWithValue("@batchno", If(batchno, String.Empty))
            cmd.Parameters.AddWithValue("@godownname", If(gwnName, String.Empty))
            cmd.ExecuteNonQuery()

            dmSaveGodownStock = ""
            mcon.Close()
        Else
            strQry = "select quantity from stockGodown where pno1=" & pno1 & " and batchno=? and godownname=?"

            cmd = New OleDb.OleDbCommand(strQry, mcon)
            cmd.Parameters.AddWithValue("@batchno", If(batchno, String.Empty))
            cmd.Parameters.AddWithValue("@godownname", If(gwnName, String.Empty))
            rd = cmd.ExecuteReader()
            If rd.HasRows Then
                rd.Read()
                ' Here the signs are the reverse of the "M" path: from 0 adds.
                If from = 0 Then
                    strQry = "update stockGodown set quantity=quantity+" & qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & " where pno1=" & pno1 & " and batchno=? and godownname=?"
                Else
                    strQry = "update stockGodown set quantity=quantity-" & qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & " where pno1=" & pno1 & " and batchno=? and godownname=?"
                End If

            Else
                ' When the row is missing and from is not 0, strQry still holds the select text,
                ' so the ExecuteNonQuery below changes no rows.
                If from = 0 Then
                    ' Access date literal in #MM/dd/yyyy# form stamped with today; the two ? marks
                    ' take batch and godown in the order they are bound below.
                    strQry = "insert into stockGodown(pno1,batchno,entdate,quantity,mrp,godownname) values (" & pno1 & ",?,#" & Format(Now, "MM/dd/yyyy") & "#," & qty.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & mrp.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",?)"
                End If
            End If
            ' The reader must be closed before another command runs on the same OleDb connection.
            rd.Close()
            cmd = New OleDb.OleDbCommand(strQry, mcon)
            cmd.Parameters.AddWithValue("@batchno", If(batchno, String.Empty))
            cmd.Parameters.AddWithValue("@godownname", If(gwnName, String.Empty))
            cmd.ExecuteNonQuery()
            rd.Close()
            cmd.Dispose()
            ds.Dispose()
            dad.Dispose()
            mcon.Close()
            rd = Nothing
            cmd = Nothing
            ds = Nothing
            dad = Nothing
        End If
    End Function

    ''' <summary>
    ''' Posts the work-manager cost journal for the form and returns its number as text. The amount
    ''' in TxtOtherCost is debited to the account set in parameter2 under PRODCONVWMJRLACNO and
    ''' credited to the account in TxtWmanagerno. A blank lblJRLNo creates a new number; an existing
    ''' one is deleted and rewritten under the same number.
    ''' </summary>
    Function JournalReceiptProdConversionFormAdd(ByVal frm As System.Object) As String
        On Error Resume Next
        Dim Sno As Integer = 0
        Dim Mno As Integer = 0
        Mno = Val(frm.lblJRLNo.Text)
        Dim strsql As String = ""
        Dim rsParty As New ADODB.Recordset
        strsql = "Select * from parameter2 where ucase(fieldname1)='PRODCONVWMJRLACNO'"
        rsParty.Open(strsql, G_Con, 3, -1)
        Dim recacno As Integer = 0
        recacno = rsParty.RecordCount
        Dim Acno As Integer = 0
        If recacno > 0 Then
            Acno = rsParty.Fields("fieldvalue1").Value
        End If
        rsParty.Close()
        ' With no configured account nothing is posted and the form's number (0 for a new entry)
        ' comes back unchanged.
        If Acno = 0 Then
            Return Mno.ToString
        End If
        Dim jnarr As String
        Dim typ As Integer
        If Mno = 0 Then
            Sno = SK_NewMultiIntSNo("Mno", "journal", G_Con)
        Else
            ' Any adjustvalue row of type 4 pointing to this journal stops the rewrite and returns
            ' the number as it was.
            strsql = "Select * from adjustvalue where [type]=4 and totype='Journal' and tono='" & Mno & "'"
            rsParty.Open(strsql, G_Con, 3, -1)
            If rsParty.RecordCount > 0 Then
                rsParty.Close()
                Return Mno.ToString
            End If
            rsParty.Close()
            ' Cleared so the check before commit sees only errors raised inside the transaction.
            Err.Clear()
            G_Con.BeginTrans()
            strsql = "DELETE FROM JOURNAL WHERE MNO='" & Mno & "'"
            G_Con.Execute(strsql)
            strsql = "DELETE FROM JOURNALDETAIL WHERE MNO='" & Mno & "'"
            G_Con.Execute(strsql)
            Sno = Mno
        End If
        jnarr = ""
        typ = 0
        ' Stored as NOOFITEM, matching the two detail lines inserted below.
        typ = 2
        jnarr = "WORK MANAGER COST FOR PRODUCT CONVERSION NO: " & frm.Txtsno.Text.Trim
        strsql = "INSERT INTO JOURNAL(MNO,MDATE,MOP,NARRATION,NOOFITEM,CSNO)VALUES('" & (Sno) & "',#" & Format(CDate(frm.MTxtdate.Text), "MM/dd/yyyy") & "#,'C','" & jnarr.Replace("'", "''") & "'," & typ.ToString & "," & Val(Sno) & ")"
        G_Con.Execute(strsql)
        strsql = "INSERT INTO JOURNALDETAIL(MNO,MDATE,ACCTYPE,PCODE,DRAMOUNT,CRAMOUNT,MNO2)VALUES('" & (Sno.ToString) & "',#" & Format(CDate(frm.MTxtdate.Text), "MM/dd/yyyy") & "#,'Dr'," & Acno.ToString & "," & Val(frm.TxtOtherCost.Text) & ",0,1)"
        G_Con.Execute(strsql)
        strsql = "INSERT INTO JOURNALDETAIL(MNO,MDATE,ACCTYPE,PCODE,DRAMOUNT,CRAMOUNT,MNO2)VALUES('" & (Sno.ToString) & "',#" & Format(CDate(frm.MTxtdate.Text), "MM/dd/yyyy") & "#,'Cr'," & Val(frm.TxtWmanagerno.Text) & ",0," & Val(frm.TxtOtherCost.Text) & ",2)"
        G_Con.Execute(strsql)
        ' Removes any XXX row keyed by "JOURNAL" plus the number, e.g. JOURNAL57.
        strsql = "DELETE FROM XXX WHERE SNO='JOURNAL" & Sno.ToString & "'"
        G_Con.Execute(strsql)
        ' A transaction is only begun when rewriting, so only that path can roll back; after a
        ' rollback the old number is returned.
        If Mno <> 0 Then
            If Err.Number <> 0 Then
                G_Con.RollbackTrans()
                Return Mno.ToString
            End If
            G_Con.CommitTrans()
        End If
        Return Sno.ToString
    End Function

    ''' <summary>
    ''' Deletes the journal named in lblJRLNo and its details. It returns False when an adjustvalue
    ''' row of type 4 refers to it; otherwise it returns True, even when a skipped error stopped a
    ''' delete.
    ''' </summary>
    Function JournalReceiptProdConversionFormDelete(ByVal frm As System.Object) As Boolean
        On Error Resume Next
        Dim Sno As Integer = 0
        Sno = Val(frm.lblJRLNo.Text)
        If G_Con.State = ADODB.ObjectStateEnum.adStateClosed Then G_Con.Open()
        Dim jnarr As String = ""
        Dim rsParty As New ADODB.Recordset
        jnarr = "Select * from adjustvalue where [type]=4 and totype='Journal' and tono='" & Sno & "'"
        rsParty.Open(jnarr, G_Con, 3, -1)
        If rsParty.RecordCount > 0 Then
            rsParty.Close()
            Return False
        End If
        rsParty.Close()
        jnarr = "DELETE FROM JOURNAL WHERE MNO='" & Sno & "'"
        G_Con.Execute(jnarr)
        jnarr = "DELETE FROM JOURNALDETAIL WHERE MNO='" & Sno & "'"
        G_Con.Execute(jnarr)
        Return True
    End Function
    ''' <summary>
    ''' Previews conversion sno through prodconversion.rpt in WArea. The main report gets the
    ''' processing row, company, type-30 parties and products. Subreports "in" and "out" get their
    ''' detail rows plus products. Tables are bound by index, so each recordset must match the table
    ''' order inside the report.
    ''' </summary>
    Public Sub RG_ProductConversionPreview(ByVal sno As String)
        On Error Resume Next
        Dim conn As New ADODB.Connection
        conn.Open(G_Con.ConnectionString)

        Dim rsMRS As New ADODB.Recordset
        Dim rsCompany As New ADODB.Recordset
        Dim rsParty As New ADODB.Recordset
        Dim rsProduct As New ADODB.Recordset
        Dim rsInProduct As New ADODB.Recordset
        Dim rsOutProduct As New ADODB.Recordset
        Dim rsOutDetail As New ADODB.Recordset
        Dim rsOutDetailProduct As New ADODB.Recordset

        ' Val turns non-numeric text into 0, so bad input selects sno 0 rather than failing.
        rsMRS.Open("SELECT * FROM processing WHERE sno = (" & Val(sno) & ")", conn, 3, -1)
        rsCompany.Open("SELECT * FROM company", conn, 3, -1)
        rsParty.Open("select * from party where accounttype=30", conn, 3, -1)
        rsProduct.Open("SELECT * FROM product", conn, 3, -1)

        Dim Sk_rp As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Sk_rp.FileName = (WArea & "\prodconversion.rpt")


        rsInProduct.Open("SELECT * FROM processingindetail WHERE sno = (" & Val(sno) & ")", conn, 3, -1)
        rsOutProduct.Open("SELECT * FROM product", conn, 3, -1)
        Dim Sk_rpin As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' Subreport names must match those defined in the report file.
        Sk_rpin = Sk_rp.OpenSubreport("in")
        Sk_rpin.Database.Tables(0).SetDataSource(rsInProduct)
        Sk_rpin.Database.Tables(1).SetDataSource(rsOutProduct)

        rsOutDetail.Open("SELECT * FROM processingoutdetail WHERE sno = (" & Val(sno) & ")", conn, 3, -1)
        rsOutDetailProduct.Open("SELECT * FROM product", conn, 3, -1)
        Dim Sk_rpout As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Sk_rpout = Sk_rp.OpenSubreport("out")
        Sk_rpout.Database.Tables(0).SetDataSource(rsOutDetail)
        Sk_rpout.Database.Tables(1).SetDataSource(rsOutDetailProduct)

        Sk_rp.Database.Tables(0).SetDataSource(rsMRS)
        Sk_rp.Database.Tables(1).SetDataSource(rsCompany)
        Sk_rp.Database.Tables(2).SetDataSource(rsParty)
        Sk_rp.Database.Tables(3).SetDataSource(rsProduct)

        Dim F2 As New JK_FrmReport
        With F2
            .Text = "Print Preview"
            Sk_rp.VerifyDatabase()

            .Sk_CViewer.ReportSource = Sk_rp
            .Sk_CViewer.RefreshReport()
            .Sk_CViewer.Zoom(75)

            .ShowDialog()
        End With

        ' Recordsets close only after the modal dialog returns, since the viewer reads them while
        ' shown.
        rsMRS.Close()
        rsCompany.Close()
        rsParty.Close()
        rsProduct.Close()
        rsInProduct.Close()
        rsOutProduct.Close()
        rsOutDetail.Close()
        rsOutDetailProduct.Close()
        conn.Close()
        Sk_rp.Close()
        Sk_rp.Dispose()

        ' A Sk_TempReport.rpt left in WArea overwrites prodconversion.rpt and is deleted, so the
        ' next preview loads that layout.
        Dim fso As New IWshRuntimeLibrary.FileSystemObject
        If fso.FileExists(WArea & "\Sk_TempReport.rpt") = True Then
            fso.CopyFile(WArea & "\Sk_TempReport.rpt", WArea & "\" & "prodconversion.rpt", True)
            fso.DeleteFile(WArea & "\Sk_TempReport.rpt", True)
        End If
        fso = Nothing

        F2 = Nothing
    End Sub
End Module
