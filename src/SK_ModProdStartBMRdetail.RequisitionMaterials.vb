' Fills the form's dg2 grid with raw-material requisition totals for the production number typed
' in Text14, then adds a "STEP 2" row under them. It opens its own connection and joins the
' requisition tables to the product table reached through Sk_ProdBMRMainDbRef. The results are
' grouped by item and AR number. Each summed value is formatted before it is written into the grid
' by row index.
Option Compare Text

Module SK_ModProdStartBMRdetail

    Sub SK_ProdBMRReqdetail(ByVal frm As Object)
        ' A failing statement stops the fill, shows the error message and closes the connection.
        On Error GoTo ErrHandler
        Dim cmd As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        Dim dc As New OleDb.OleDbConnection
        Dim tb As New DataTable
        dc.ConnectionString = PmsConMfg
        dc.Open()
        ' The grid must be unbound before Rows.Clear, because a bound DataGridView rejects Clear
        ' and rows are added by hand below.
        frm.dg2.DataSource = Nothing
        frm.dg2.Rows.Clear()
        Sk_ResizeProdBMRReqdetailGrid()
        Dim Strsql As String
        Dim rc As Integer
        Dim MyType As String = "RAW MATERIAL"
        ' The left joins keep requisitions that have no detail lines, which gives groups with a
        ' null Pno1 and null sums. The type filter is fixed text, and only the production number
        ' is passed as a parameter.
        Strsql = "SELECT product.pname,Rqtabledetail.Pno1 As Pno1, Sum(Rqtabledetail.Quantity) AS Qty, " & _
         "Sum(Rqtabledetail.GrossWght) AS GrossWt, Sum(Rqtabledetail.TareWght) AS TareWt, " & _
          "Sum(Rqtabledetail.NetWght) AS NetWt, Rqtabledetail.ARno As Qcno " & _
          "FROM (Rqtabletype INNER JOIN (RqTable LEFT JOIN Rqtabledetail ON RqTable.Sno = Rqtabledetail.Sno) On " & _
          " Rqtabletype.Sno = Rqtable.Stype) left join " & Sk_ProdBMRMainDbRef(dc) & ".[product] On Rqtabledetail.Pno1=Product.pno1 " & _
          "Where ltrim(Rtrim(Rqtabletype.Type)) = '" & MyType & "' " & _
          "And Val(RqTable.Prodno) = ? " & _
          "GROUP BY Rqtabledetail.Pno1, Rqtabledetail.ARno,product.pname"
        da.SelectCommand = New OleDb.OleDbCommand(Strsql, dc)
        ' OleDb matches parameters by position, so the "?" name has no effect.
        da.SelectCommand.Parameters.AddWithValue("?", CStr(frm.Text14.Text))
        da.Fill(tb)
        rc = tb.Rows.Count
        If rc > 0 Then
            Dim i As Integer
            For i = 0 To tb.Rows.Count - 1
                ' Grid row i lines up with table row i because the grid was cleared first.
                frm.dg2.Rows.Add()
                ' A DBNull value turns into "" through ToString, so null fields leave their cells
                ' empty.
                If tb.Rows(i)("Pno1").ToString = "" Then
                Else
                    frm.dg2(1, i).Value = tb.Rows(i)("Pname").ToString
                End If
                If tb.Rows(i)("Qty").ToString = "" Then
                Else
                    ' A sum such as 12.5 is shown as "12.50".
                    frm.dg2(2, i).Value = Format(Val(tb.Rows(i)("Qty").ToString), "########0.00")
                End If
                If tb.Rows(i)("Grosswt").ToString = "" Then
                Else
                    frm.dg2(3, i).Value = Format(Val(tb.Rows(i)("Grosswt").ToString), "########0.00")
                End If
                If tb.Rows(i)("Tarewt").ToString = "" Then
                Else
                    frm.dg2(4, i).Value = Format(Val(tb.Rows(i)("Tarewt").ToString), "########0.00")
                End If
                If tb.Rows(i)("Netwt").ToString = "" Then
                Else
                    frm.dg2(5, i).Value = Format(Val(tb.Rows(i)("Netwt").ToString), "########0.00")
                End If
                If tb.Rows(i)("qcno").ToString = "" Then
                Else
                    frm.dg2(6, i).Value = tb.Rows(i)("qcno").ToString
                End If
                If tb.Rows(i)("pno1").ToString = "" Then
                Else
                    frm.dg2(9, i).Value = tb.Rows(i)("pno1").ToString
                End If

            Next

            ' This is always true once rc > 0. The marker row fills columns 0–8 and leaves the
            ' item-number column 9 empty.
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
        tb.Dispose()
        dc.Close()
        Exit Sub

ErrHandler:
        MsgBox(Err.Description)
        tb.Dispose()
        dc.Close()

    End Sub
End Module
