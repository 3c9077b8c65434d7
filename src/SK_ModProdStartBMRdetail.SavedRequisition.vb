' Loads the saved requisition detail rows whose serial number matches the form's Text1 box into
' the form's dg2 grid, then appends a "STEP 2" marker row. It opens its own OLE DB connection and
' left-joins each detail row to the product table in the database that Sk_ProdBMRMainDbRef names,
' to get product names. Errors are shown in a message box, and the connection is still closed.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Imports System
Partial Module SK_ModProdStartBMRdetail

    Sub SK_ProdSnoBMRReqdetail(ByVal frm)
        On Error GoTo ErrHandler
        Dim i, n As Integer
        Dim Text As String
        Dim PmsCmdMfg As New System.Data.OleDb.OleDbCommand
        Dim Pms_da As New System.Data.OleDb.OleDbDataAdapter
        Dim PmsCnMfg As New System.Data.OleDb.OleDbConnection
        Dim dt As New DataTable

        PmsCnMfg.ConnectionString = PmsConMfg
        PmsCnMfg.Open()

        ' The grid is unbound before its rows are cleared, because a bound DataGridView rejects
        ' Rows.Clear and manual Rows.Add. The resize call then sets up the columns filled below.
        frm.dg2.DataSource = Nothing
        frm.dg2.Rows.Clear()
        Call Sk_ResizeProdBMRReqdetailGrid()

        ' Sno passes through Val, so the stored serial is compared as a number. Rows sort by Slno,
        ' then by product name.
        Text = "SELECT ProdBMRReqdetail.Pno1 As Pno1, ProdBMRReqdetail.Qty AS Qty, ProdBMRReqdetail.GrossWt AS GrossWt, ProdBMRReqdetail.TareWt AS TareWt, ProdBMRReqdetail.NetWt AS NetWt, ProdBMRReqdetail.Qcno As Qcno, ProdBMRReqdetail.Whdby As Whdby, ProdBMRReqdetail.Chdby As Chdby,Product.pname FROM ProdBMRReqdetail left join " & Sk_ProdBMRMainDbRef(PmsCnMfg) & ".[product] On ProdBMRReqdetail.Pno1=Product.pno1 Where Val(ProdBMRReqdetail.Sno) = ? Order By ProdBMRReqdetail.Slno,product.pname"

        Pms_da.SelectCommand = New System.Data.OleDb.OleDbCommand(Text, PmsCnMfg)
        ' OLE DB matches parameters by position, so this value fills the single ? placeholder.
        Pms_da.SelectCommand.Parameters.AddWithValue("@Sno", CStr(frm.Text1.Text))
        Pms_da.Fill(dt)
        n = dt.Rows.Count
        frm.dg2.Rows.Clear()

        If n > 0 Then


            For i = 0 To dt.Rows.Count - 1
                frm.dg2.Rows.Add()

                ' Column 0 stays empty in data rows. Null fields give "" from ToString, so their
                ' cells are left blank.
                If dt.Rows(i)("Pname").ToString <> "" Then frm.dg2(1, i).Value = dt.Rows(i)("Pname").ToString
                ' For example, a Qty of "12.5" becomes 12.50. Non-numeric text gives 0.00, because
                ' Val returns 0.
                If dt.Rows(i)("Qty").ToString <> "" Then frm.dg2(2, i).Value = Format(Val(dt.Rows(i)("Qty").ToString), "########0.00")
                If dt.Rows(i)("Grosswt").ToString <> "" Then frm.dg2(3, i).Value = Format(Val(dt.Rows(i)("Grosswt").ToString), "########0.00")
                If dt.Rows(i)("Tarewt").ToString <> "" Then frm.dg2(4, i).Value = Format(Val(dt.Rows(i)("Tarewt").ToString), "########0.00")
                If dt.Rows(i)("Netwt").ToString <> "" Then frm.dg2(5, i).Value = Format(Val(dt.Rows(i)("Netwt").ToString), "########0.00")
                If dt.Rows(i)("qcno").ToString <> "" Then frm.dg2(6, i).Value = dt.Rows(i)("qcno").ToString
                If dt.Rows(i)("Whdby").ToString <> "" Then frm.dg2(7, i).Value = dt.Rows(i)("Whdby").ToString
                If dt.Rows(i)("Chdby").ToString <> "" Then frm.dg2(8, i).Value = dt.Rows(i)("Chdby").ToString
                If dt.Rows(i)("pno1").ToString <> "" Then frm.dg2(9, i).Value = dt.Rows(i)("pno1").ToString


            Next i
            ' The marker row fills columns 0–8 only, so its column 9 (the product code) stays
            ' empty.
            If frm.dg2.Rows.Count > 0 Then
                frm.dg2.Rows.Add()
                i = frm.dg2.Rows.Count - 1
                frm.dg2(0, i).Value = "STEP 2"
                frm.dg2(1, i).Value = "STEP 2"
                frm.dg2(2, i).Value = "STEP 2"
                frm.dg2(3, i).Value = "STEP 2"
                frm.dg2(4, i).Value = "STEP 2"
                frm.dg2(5, i).Value = "STEP 2"
                frm.dg2(6, i).Value = "STEP 2"
                frm.dg2(7, i).Value = "STEP 2"
                frm.dg2(8, i).Value = "STEP 2"
            End If
        End If
        dt.Dispose()
        PmsCnMfg.Close()
        Exit Sub
ErrHandler:
        MsgBox(Err.Description)
        ' The table and connection are released here as well, so a failed query leaves no open
        ' connection.
        dt.Dispose()
        PmsCnMfg.Close()
    End Sub

End Module
