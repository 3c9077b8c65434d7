' Loads and clears the product-link lists for a main product on an entry form. ReadMiscProduct
' opens a connection on G_OleCon and queries EProductDetail three times with the main product id
' from frm.prdid. Rows with Type1 1, 2 and 3 go into the related, add-on and similar grids.
' ClearEntry empties text fields on the passed form and the grids and Sno/AutoId boxes on this
' one. Both methods take frm as Object, so its members are resolved late and must exist at run
' time.
Partial Public Class ECommerceProduct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each grid is cleared and refilled, so calling this again after an edit just reloads it. Any
    ''' exception is shown in a message box and stops the remaining queries, so a later grid may
    ''' keep its old rows.
    ''' </summary>
    Public Sub ReadMiscProduct(ByVal frm As Object)
        Try
            G_OleCon = New OleDb.OleDbConnection(ADOStrcnn)
            If G_OleCon.State = ConnectionState.Closed Then
                G_OleCon.Open()
            End If
            Dim G_sql As String = ""
            Dim G_CMD As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter()
            Dim G_Dt As DataTable = New DataTable()
            Dim cnt = ""
            ' cnt is a fixed Type1 literal joined into the SQL text, while the main product id
            ' goes through the OleDb positional "?" parameter, where position, not name, binds the
            ' value.
            cnt = "1"
            G_CMD.Dispose()
            ' G_Dt is reused for all three queries, and Fill appends to existing rows, so this
            ' Clear keeps one query's results out of the next grid.
            G_Dt.Clear()
            ' Only this first query orders by autoid. The Type1 2 and 3 queries have no ORDER BY,
            ' so their row order is whatever the database returns.
            G_sql = " select ep.Sno,ep.Pno1,p.pname,ep.Type1,ep.AutoId,ep.MainPno1  from EProductDetail as ep left join product as p on p.pno1=ep.pno1 " & _
            " where ep.MainPno1=? and ep.Type1=" & cnt & " order by autoid "
            G_CMD = New OleDb.OleDbDataAdapter(G_sql, G_OleCon)
            G_CMD.SelectCommand.Parameters.AddWithValue("?", frm.prdid.Text)
            G_CMD.Fill(G_Dt)
            ' Clearing first stops rows from a previous product piling up when the method runs for
            ' another one.
            grdRelatedProduct.Rows.Clear()
            If G_Dt.Rows.Count > 0 Then
                Dim discount_cnt As Integer = G_Dt.Rows.Count - 1
                For i = 0 To discount_cnt

                    grdRelatedProduct.Rows.Add()
                    Dim msno = 0
                    ' msno is the index of the row just added. Column 0 gets a 1-based serial, so
                    ' three results show as 1, 2 and 3. Columns 1 to 5 hold Pno1, Pname, Type1,
                    ' AutoId and MainPno1. With the left join, Pname can be DBNull when Pno1 has
                    ' no product row.
                    msno = grdRelatedProduct.Rows.Count - 1
                    grdRelatedProduct.Item(0, msno).Value = i + 1
                    grdRelatedProduct.Item(1, msno).Value = G_Dt.Rows(i).Item("Pno1")
                    grdRelatedProduct.Item(2, msno).Value = G_Dt.Rows(i).Item("Pname")
                    grdRelatedProduct.Item(3, msno).Value = G_Dt.Rows(i).Item("Type1")
                    grdRelatedProduct.Item(4, msno).Value = G_Dt.Rows(i).Item("AutoId")
                    grdRelatedProduct.Item(5, msno).Value = G_Dt.Rows(i).Item("MainPno1")
                Next

            End If
            ' The second pass repeats the same steps for Type1 2 into the add-on grid.
            cnt = "2"
            G_CMD.Dispose()
            G_Dt.Clear()
            G_sql = " select ep.Sno,ep.Pno1,p.pname,ep.Type1,ep.AutoId,ep.MainPno1 " & _
                 " from EProductDetail as ep left join product as p on p.pno1=ep.pno1 " & _
                 " where ep.MainPno1=? and ep.Type1=" & cnt
            G_CMD = New OleDb.OleDbDataAdapter(G_sql, G_OleCon)
            G_CMD.SelectCommand.Parameters.AddWithValue("?", frm.prdid.Text)
            G_CMD.Fill(G_Dt)
            grdAddOnProduct.Rows.Clear()
            If G_Dt.Rows.Count > 0 Then
                Dim discount_cnt As Integer = G_Dt.Rows.Count - 1
                For i = 0 To discount_cnt

                    grdAddOnProduct.Rows.Add()
                    Dim msno = 0
                    msno = grdAddOnProduct.Rows.Count - 1
                    grdAddOnProduct.Item(0, msno).Value = i + 1
                    grdAddOnProduct.Item(1, msno).Value = G_Dt.Rows(i).Item("Pno1")
                    grdAddOnProduct.Item(2, msno).Value = G_Dt.Rows(i).Item("Pname")
                    grdAddOnProduct.Item(3, msno).Value = G_Dt.Rows(i).Item("Type1")
                    grdAddOnProduct.Item(4, msno).Value = G_Dt.Rows(i).Item("AutoId")
                    grdAddOnProduct.Item(5, msno).Value = G_Dt.Rows(i).Item("MainPno1")
                Next

            End If
            ' The third pass uses Type1 3 for the similar grid, with the same column layout.
            cnt = "3"
            G_CMD.Dispose()
            G_Dt.Clear()
            G_sql = " select ep.Sno,ep.Pno1,p.pname,ep.Type1,ep.AutoId,ep.MainPno1 " & _
                  " from EProductDetail as ep left join product as p on p.pno1=ep.pno1 " & _
                  " where ep.MainPno1=? and ep.Type1=" & cnt
            G_CMD = New OleDb.OleDbDataAdapter(G_sql, G_OleCon)
            G_CMD.SelectCommand.Parameters.AddWithValue("?", frm.prdid.Text)
            G_CMD.Fill(G_Dt)
            grdSimilarProduct.Rows.Clear()
            If G_Dt.Rows.Count > 0 Then
                Dim discount_cnt As Integer = G_Dt.Rows.Count - 1
                For i = 0 To discount_cnt

                    grdSimilarProduct.Rows.Add()
                    Dim msno = 0
                    msno = grdSimilarProduct.Rows.Count - 1
                    grdSimilarProduct.Item(0, msno).Value = i + 1
                    grdSimilarProduct.Item(1, msno).Value = G_Dt.Rows(i).Item("Pno1")
                    grdSimilarProduct.Item(2, msno).Value = G_Dt.Rows(i).Item("Pname")
                    grdSimilarProduct.Item(3, msno).Value = G_Dt.Rows(i).Item("Type1")
                    grdSimilarProduct.Item(4, msno).Value = G_Dt.Rows(i).Item("AutoId")
                    grdSimilarProduct.Item(5, msno).Value = G_Dt.Rows(i).Item("MainPno1")
                Next
            End If

            ' The Finally block checks the state again, so the connection is also closed when a
            ' query throws.
            If G_OleCon.State = ConnectionState.Open Then
                G_OleCon.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally
            If G_OleCon IsNot Nothing AndAlso G_OleCon.State = ConnectionState.Open Then
                G_OleCon.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Resets both forms for a new entry. The Rdbtn entries only have their Text emptied, and
    ''' cbIsOffered is unchecked.
    ''' </summary>
    Public Sub ClearEntry(ByVal frm As Object)

        frm.txtAvailablitydeliverystatus.Text = ""
        frm.txtaddonproduct.Text = ""
        frm.txtrelatedproduct.Text = ""
        frm.txtsimilarproduct.Text = ""
        frm.txtsubgroupname.Text = ""
        frm.txtsutablefor.Text = ""
        frm.txtcolor.Text = ""
        frm.txtdescription.Text = ""
        frm.txtShortableId.Text = ""
        frm.TxtColorId.Text = ""
        frm.txtdecriptiobid.Text = ""
        frm.txtworktag.Text = ""
        frm.txturl.Text = ""
        frm.RdbtnFastImage.Text = ""
        frm.txtPImagepath1.Text = ""
        frm.txtPImagepath1_M.Text = ""
        frm.RdbtnScdImage.Text = ""
        frm.txtPImagepath2.Text = ""
        frm.txtPImagepath2_M.Text = ""
        frm.RdbtnThrdImage.Text = ""
        frm.txtPImagepath3.Text = ""
        frm.txtPImagepath3_M.Text = ""
        frm.RdbtnFourImage.Text = ""
        frm.txtPImagepath4.Text = ""
        frm.txtPImagepath4_M.Text = ""

        ' These grids and boxes belong to this form, not frm, so ReadMiscProduct must run again to
        ' show a product's links after clearing.
        Me.grdRelatedProduct.Rows.Clear()
        Me.grdAddOnProduct.Rows.Clear()
        Me.grdSimilarProduct.Rows.Clear()
        txtRelatedProductSno.Text = ""
        txtAddOnProductSno.Text = ""
        txtSimilarProductSno.Text = ""

        txtRelatedProductAutoId.Text = ""
        txtAddonProductAutoId.Text = ""
        txtSimilarProductAutoId.Text = ""

        frm.txtDisplayUnit2.Text = ""
        frm.txtDisplayUnit2Id.Text = ""
        frm.cbIsOffered.Checked = False
    End Sub

End Class
