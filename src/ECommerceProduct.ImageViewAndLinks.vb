' Drives the product form's image viewer, product link and related-product lists. Five labels
' select the main picture or one of four extra images: each marks itself brown, sets which image
' control is visible and calls the matching reader, while the radio-button handlers repeat the
' EProduct lookup for the id in prdid. Every database handler replaces the shared G_OleCon with a
' new connection, opens it and closes it at the end. The related, add-on and similar grids share
' one edit cycle: a double-click copies a row into the text boxes and blanks some cells, then the
' OK button writes the boxes back, appending a row or reusing the stored index, and renumbers
' column 0. Option Compare Text makes the string tests here, such as txturl.Text > "", compare
' without regard to case.
Option Compare Text
Imports System.Data.OleDb
Partial Public Class ECommerceProduct
    Inherits System.Windows.Forms.Form

    Private Sub txtrelatedproduct_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrelatedproduct.DoubleClick
        ' Any error in the picker or the validation is skipped and the next statement still runs,
        ' so a failed lookup leaves the text boxes as they were.
        On Error Resume Next
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim aHeadString, aHeadWidth, aHeadAlign As String
        Dim strsql As String = String.Empty
        ' Each comma-separated list has two entries, one for each column the query returns (Pno1,
        ' then Pname), in the same order.
        aHeadString = "Select Product, Product Name"
        aHeadWidth = "1800,4000"
        aHeadAlign = "1,1"
        strsql = "SELECT Product.Pno1,Product.Pname FROM product ORDER BY product.Pname"
        ' Opens the multi-column picker over all products sorted by name and writes the chosen
        ' value into txtrelatedproduct.
        Sk_ModSelection.Sk_MultiColSelectionWindow(txtrelatedproduct, strsql, G_Con, btnRelatedOk, aHeadString, aHeadWidth, aHeadAlign, 1, 0, Nothing, "LIST OF PRODUCT", 0, 1, strsql, 0, Nothing, "", "", 0, "", 0)
        ' Called after the picker with the name box, the id box and the pno1/pname/product names;
        ' btnRelatedOk_Click later stores txtrelatedproductID in grid column 1.
        SK_ModGlobal.SK_Strvalidate(txtrelatedproduct, txtrelatedproductID, "pno1", "pname", "product", G_Con, "")
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub BtnUrlLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUrlLink.Click
        On Error Resume Next
        Dim myUrl As String = String.Empty
        Dim objProcess As New Process()
        ' Under Option Compare Text this is true for any non-empty text. An empty box leaves
        ' without creating a shell request.
        If txturl.Text > "" Then
            myUrl = Me.txturl.Text
            ' Shell execution hands the text to the operating system, so a web address opens in
            ' the default handler instead of being run as a program; a start failure is swallowed
            ' by On Error Resume Next.
            objProcess.StartInfo.UseShellExecute = True
            objProcess.StartInfo.FileName = myUrl
            objProcess.Start()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub RdbtnFastImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbtnFastImage.CheckedChanged
        On Error Resume Next
        Dim dt As New DataTable
        Dim adp As OleDbDataAdapter
        Dim strsql As String = String.Empty
        ' A new connection replaces the shared G_OleCon on every change. If Open fails, the fill
        ' does nothing and Close is still attempted, because errors resume at the next line.
        G_OleCon = New OleDbConnection(ADOStrcnn)
        G_OleCon.Open()
        ' Val turns the stored Sno into a number before the compare, so a text value such as "007"
        ' matches a prdid of 7. OleDb binds the ? by position, so the "@Sno" name is only a label.
        strsql = "Select EProduct.ProdImage1 From EProduct Where Val(EProduct.Sno) = ?"
        dt = New DataTable
        adp = New OleDbDataAdapter(strsql, G_OleCon)
        adp.SelectCommand.Parameters.AddWithValue("@Sno", prdid.Text)
        adp.Fill(dt)
        ' The ProdImage1 value itself is not read here. The row count only decides whether
        ' FastProductRead runs, and with no EProduct row the image visibility is left unchanged.
        If dt.Rows.Count > 0 Then
            ' CheckedChanged fires on both check and uncheck. When another image radio takes over,
            ' this branch hides Image1.
            If Me.RdbtnFastImage.Checked Then
                Me.Image1.Visible = True
                FastProductRead()
            Else
                Me.Image1.Visible = False
            End If
        End If
        G_OleCon.Close()
    End Sub

    Private Sub RdbtnScdImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbtnScdImage.CheckedChanged
        On Error Resume Next
        Dim dt As New DataTable
        Dim adp As OleDbDataAdapter
        Dim strsql As String = String.Empty
        ' Same lookup-then-load pattern as the first image, using ProdImage2 and
        ' SecondProductRead.
        G_OleCon = New OleDbConnection(ADOStrcnn)
        G_OleCon.Open()
        strsql = "Select EProduct.ProdImage2 From EProduct Where Val(EProduct.Sno) = ?"
        dt = New DataTable
        adp = New OleDbDataAdapter(strsql, G_OleCon)
        adp.SelectCommand.Parameters.AddWithValue("@Sno", prdid.Text)
        adp.Fill(dt)
        If dt.Rows.Count > 0 Then
            If Me.RdbtnScdImage.Checked Then
                Me.Image2.Visible = True
                SecondProductRead()
            Else
                Me.Image2.Visible = False
            End If
        End If
        G_OleCon.Close()
    End Sub

    Private Sub RdbtnThrdImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbtnThrdImage.CheckedChanged
        On Error Resume Next
        Dim dt As New DataTable
        Dim adp As OleDbDataAdapter
        Dim strsql As String = String.Empty
        ' Same pattern for the third image, using ProdImage3 and ThirdProductRead.
        G_OleCon = New OleDbConnection(ADOStrcnn)
        G_OleCon.Open()
        strsql = "Select EProduct.ProdImage3 From EProduct Where Val(EProduct.Sno) = ?"
        dt = New DataTable
        adp = New OleDbDataAdapter(strsql, G_OleCon)
        adp.SelectCommand.Parameters.AddWithValue("@Sno", prdid.Text)
        adp.Fill(dt)
        If dt.Rows.Count > 0 Then
            If Me.RdbtnThrdImage.Checked Then
                Me.Image3.Visible = True
                ThirdProductRead()
            Else
                Me.Image3.Visible = False
            End If
        End If
        G_OleCon.Close()
    End Sub

    Private Sub RdbtnFourImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdbtnFourImage.CheckedChanged
        On Error Resume Next
        Dim dt As New DataTable
        Dim adp As OleDbDataAdapter
        Dim strsql As String = String.Empty
        ' Same pattern for the fourth image, using ProdImage4 and ForthProductRead.
        G_OleCon = New OleDbConnection(ADOStrcnn)
        G_OleCon.Open()
        strsql = "Select EProduct.ProdImage4 From EProduct Where Val(EProduct.Sno) = ?"
        dt = New DataTable
        adp = New OleDbDataAdapter(strsql, G_OleCon)
        adp.SelectCommand.Parameters.AddWithValue("@Sno", prdid.Text)
        adp.Fill(dt)
        If dt.Rows.Count > 0 Then
            If Me.RdbtnFourImage.Checked Then
                Me.Image4.Visible = True
                ForthProductRead()
            Else
                Me.Image4.Visible = False
            End If
        End If
        G_OleCon.Close()
    End Sub

    Private Sub txtShortableId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShortableId.TextChanged

    End Sub

    ''' <summary>
    ''' Button1 has no click action. lblMain_Click uses its caption to hold the main image path.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub chkshow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkshow.CheckedChanged
        On Error Resume Next
        If chkshow.Checked Then
            LblPorductimageshow.Visible = True
            ' The folder is built from the application's install directory, so the label shows
            ' where product photographs are expected on this machine.
            Dim MainDirectory As String = My.Application.Info.DirectoryPath & "\Operation\IMAGES\ProductPhotograph"
            LblPorductimageshow.Text = MainDirectory
        Else
            LblPorductimageshow.Visible = False
        End If
    End Sub

    Private Sub lblFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFirst.Click
        ' Brown marks the active image label and DodgerBlue the other four; each label handler
        ' repeats this scheme with itself as the brown one.
        lblMain.ForeColor = Color.DodgerBlue
        lblFirst.ForeColor = Color.Brown
        lblSecond.ForeColor = Color.DodgerBlue
        lblThird.ForeColor = Color.DodgerBlue
        lblFourth.ForeColor = Color.DodgerBlue

        ' The main picture box is cleared and hidden so that only the selected extra image shows.
        PcBProductImageshow.Image = Nothing
        PcBProductImageshow.Visible = False
        ' If this radio was not already checked, this line fires its CheckedChanged handler. The
        ' explicit call at the end then runs the lookup again, so a reload happens even when the
        ' radio was already checked.
        RdbtnFastImage.Checked = True

        ' Image1 is made visible before the query, so it stays visible even when the handler finds
        ' no EProduct row.
        Me.Image1.Visible = True
        Me.Image2.Visible = False
        Me.Image3.Visible = False
        Me.Image4.Visible = False
        RdbtnFastImage_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub lblSecond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSecond.Click
        lblMain.ForeColor = Color.DodgerBlue
        lblFirst.ForeColor = Color.DodgerBlue
        lblSecond.ForeColor = Color.Brown
        lblThird.ForeColor = Color.DodgerBlue
        lblFourth.ForeColor = Color.DodgerBlue
        ' Same sequence as lblFirst_Click for the second image. Here the radio is checked before
        ' the main picture box is cleared, but both happen before the handler call.
        RdbtnScdImage.Checked = True
        Me.Image1.Visible = False
        Me.Image2.Visible = True
        Me.Image3.Visible = False
        Me.Image4.Visible = False
        PcBProductImageshow.Image = Nothing
        PcBProductImageshow.Visible = False
        RdbtnScdImage_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub lblThird_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblThird.Click
        lblMain.ForeColor = Color.DodgerBlue
        lblFirst.ForeColor = Color.DodgerBlue
        lblSecond.ForeColor = Color.DodgerBlue
        lblThird.ForeColor = Color.Brown
        lblFourth.ForeColor = Color.DodgerBlue
        ' Third-image variant of the same sequence.
        RdbtnThrdImage.Checked = True
        Me.Image1.Visible = False
        Me.Image2.Visible = False
        Me.Image3.Visible = True
        Me.Image4.Visible = False
        PcBProductImageshow.Image = Nothing
        PcBProductImageshow.Visible = False
        RdbtnThrdImage_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub lblFourth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFourth.Click
        lblMain.ForeColor = Color.DodgerBlue
        lblFirst.ForeColor = Color.DodgerBlue
        lblSecond.ForeColor = Color.DodgerBlue
        lblThird.ForeColor = Color.DodgerBlue
        lblFourth.ForeColor = Color.Brown
        ' Fourth-image variant of the same sequence.
        RdbtnFourImage.Checked = True
        Me.Image1.Visible = False
        Me.Image2.Visible = False
        Me.Image3.Visible = False
        Me.Image4.Visible = True
        PcBProductImageshow.Image = Nothing
        PcBProductImageshow.Visible = False
        RdbtnFourImage_CheckedChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' This handler is empty, so checking RadioButton1 loads nothing itself. Any effect on the four
    ''' image radios depends on their sharing its container.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

    End Sub

    Private Sub lblMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMain.Click
        ' Unlike the other handlers, this one traps errors and shows them, and the Finally block
        ' closes the connection whether or not the read succeeds.
        Try
            lblMain.ForeColor = Color.Brown
            lblFirst.ForeColor = Color.DodgerBlue
            lblSecond.ForeColor = Color.DodgerBlue
            lblThird.ForeColor = Color.DodgerBlue
            lblFourth.ForeColor = Color.DodgerBlue
            RadioButton1.Checked = True
            Me.Image1.Visible = False
            Me.Image2.Visible = False
            Me.Image3.Visible = False
            Me.Image4.Visible = False
            PcBProductImageshow.Image = Nothing
            PcBProductImageshow.Visible = True
            G_OleCon = New OleDbConnection(ADOStrcnn)
            G_OleCon.Open()
            ' The query matches the product number through Val in the same way as the EProduct
            ' lookups, and reads both the name and the stored image path.
            Dim strsql As String = "Select Product.pno1,Product.ImgProductPath,Product.Pname From Product where val(pno1) = ?"
            Dim dt As New DataTable
            Dim adp As New OleDbDataAdapter(strsql, G_OleCon)
            adp.SelectCommand.Parameters.AddWithValue("@pno1", prdid.Text)
            adp.Fill(dt)
            If dt.Rows.Count > 0 Then
                ' A null Pname makes this conversion throw, and the catch reports the error with
                ' the "ProductRead:" prefix.
                LblMainProductShow.Text = CType(dt.Rows(0).Item("Pname"), String)
                If Not IsDBNull(dt.Rows(0).Item("ImgProductPath")) Then
                    ' The path goes on Button1's caption before rKReadProductImage is called. When
                    ' the path is null, only txtImageId is cleared and no image is read.
                    Button1.Text = dt.Rows(0).Item("ImgProductPath").ToString()
                    rKReadProductImage()
                Else
                    Me.txtImageId.Text = ""
                End If
            Else
            End If
        Catch ex As Exception
            MsgBox("ProductRead:" & ex.Message.ToString)
        Finally
            ' The null check covers a failure before the connection was assigned.
            If G_OleCon IsNot Nothing Then G_OleCon.Close()
        End Try
    End Sub

    Private Sub lblDelImg1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDelImg1.Click
        ' Only the path text is cleared. Nothing is written to the database here.
        txtPImagepath1.Text = ""
    End Sub

    Private Sub lblDelImg2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDelImg2.Click
        txtPImagepath2.Text = ""
    End Sub

    Private Sub lblDelImg3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDelImg3.Click
        txtPImagepath3.Text = ""
    End Sub

    Private Sub lblDelImg4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDelImg4.Click
        txtPImagepath4.Text = ""
    End Sub


    Private Sub btnRelatedOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelatedOk.Click
        If txtrelatedproduct.Text.Trim = "" Then
            MsgBox("Please Select Related Product.")
            txtrelatedproduct.Focus()
            Exit Sub
        End If

        Dim relatedproductId As String = ""
        Dim rproductname As String = ""
        ' The type code marks the row's list: 1 for related, 2 for add-on and 3 for similar. It is
        ' stored in grid column 3.
        Dim GettypeType As String = "1"
        Dim RlksAutoId As String = ""
        Dim RlksSno As String = ""
        Dim PrductId As String = "0"

        Dim AuIndex As Integer = 0
        Dim AuSno As Integer = 0

        relatedproductId = txtrelatedproductID.Text
        rproductname = txtrelatedproduct.Text
        RlksSno = txtRelatedProductSno.Text
        RlksAutoId = txtRelatedProductAutoId.Text
        PrductId = prdid.Text

        ' An empty Sno box means a new entry, so a row is appended. Otherwise the row index saved
        ' by the grid double-click is reused. With two rows present, appending gives AuIndex = 2.
        If RlksSno = "" Then
            Me.grdRelatedProduct.Rows.Add()
            AuIndex = grdRelatedProduct.Rows.Count - 1
        Else
            ' These text boxes convert implicitly to Integer. This handler has no error trap, so
            ' non-numeric text raises an exception.
            AuIndex = txtRelatedProductCurIndex.Text
            AuSno = txtRelatedProductSno.Text
        End If

        ' Grid column layout: 0 serial, 1 product id, 2 product name, 3 type code, 4 auto id, 5 id
        ' of the product being edited (prdid).
        Me.grdRelatedProduct.Item(0, AuIndex).Value = AuSno
        Me.grdRelatedProduct.Item(1, AuIndex).Value = relatedproductId
        Me.grdRelatedProduct.Item(2, AuIndex).Value = rproductname
        Me.grdRelatedProduct.Item(3, AuIndex).Value = GettypeType
        Me.grdRelatedProduct.Item(4, AuIndex).Value = RlksAutoId
        Me.grdRelatedProduct.Item(5, AuIndex).Value = PrductId

        ' Every row is renumbered from 1, so the serial written above is always replaced. With
        ' three rows, column 0 becomes 1, 2, 3.
        For i As Integer = 0 To grdRelatedProduct.Rows.Count - 1
            Me.grdRelatedProduct.Item(0, i).Value = i + 1
        Next

        ' The boxes are cleared so that the next OK appends instead of overwriting the last edited
        ' row.
        txtrelatedproduct.Text = ""
        txtrelatedproductID.Text = ""
        txtRelatedProductSno.Text = ""
        txtRelatedProductAutoId.Text = ""
        txtRelatedProductCurIndex.Text = ""
        txtrelatedproduct.Focus()
        ' Tab 0 holds the related grid; the add-on and similar handlers select tabs 1 and 2.
        tbControlMisc.SelectTab(0)
    End Sub

    Private Sub btnAddOnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddOnOk.Click
        If txtaddonproduct.Text.Trim = "" Then
            MsgBox("Please Select AddOn Product.")
            txtaddonproduct.Focus()
            Exit Sub
        End If

        Dim aAddOnproductId As String = ""
        Dim AAddonproductname As String = ""
        Dim aAddOnGettypeType As String = "2"
        Dim AddOnAutoId As String = ""
        Dim AddOnSno As String = ""
        Dim aAddOnPrductId As String = "0"

        Dim AddOnIndex As Integer = 0
        Dim AddOnAuSno As Integer = 0

        aAddOnproductId = TxtAddOnProductId.Text
        AAddonproductname = txtaddonproduct.Text
        AddOnSno = txtAddOnProductSno.Text
        AddOnAutoId = txtAddonProductAutoId.Text
        aAddOnPrductId = prdid.Text

        ' Same append-or-edit rule as the related list. A new row's serial is its index plus one,
        ' for example index 4 gives 5, before the renumber loop rewrites it anyway.
        If AddOnSno = "" Then
            Me.grdAddOnProduct.Rows.Add()
            AddOnIndex = grdAddOnProduct.Rows.Count - 1
            AddOnAuSno = AddOnIndex + 1
        Else
            AddOnIndex = txtAddOnProductCurIndex.Text
            AddOnAuSno = txtAddOnProductSno.Text
        End If

        Me.grdAddOnProduct.Item(0, AddOnIndex).Value = AddOnAuSno
        Me.grdAddOnProduct.Item(1, AddOnIndex).Value = aAddOnproductId
        Me.grdAddOnProduct.Item(2, AddOnIndex).Value = AAddonproductname
        Me.grdAddOnProduct.Item(3, AddOnIndex).Value = aAddOnGettypeType
        Me.grdAddOnProduct.Item(4, AddOnIndex).Value = AddOnAutoId
        Me.grdAddOnProduct.Item(5, AddOnIndex).Value = aAddOnPrductId


        For i As Integer = 0 To grdAddOnProduct.Rows.Count - 1
            Me.grdAddOnProduct.Item(0, i).Value = i + 1
        Next

        txtaddonproduct.Text = ""
        TxtAddOnProductId.Text = ""
        txtAddOnProductSno.Text = ""
        txtAddonProductAutoId.Text = ""
        txtAddOnProductCurIndex.Text = ""
        txtaddonproduct.Focus()
        tbControlMisc.SelectTab(1)
    End Sub

    Private Sub btnSimilarOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSimilarOk.Click
        If txtsimilarproduct.Text.Trim = "" Then
            MsgBox("Please Select Similar Product.")
            txtsimilarproduct.Focus()
            Exit Sub
        End If

        Dim aSimilarproductId As String = ""
        Dim ASimilarproductname As String = ""
        Dim aSimilarGettypeType As String = "3"
        Dim SimilarAutoId As String = ""
        Dim SimilarSno As String = ""
        Dim aSimilarPrductId As String = "0"

        Dim SimilarIndex As Integer = 0
        Dim SimilarAuSno As Integer = 0

        aSimilarproductId = txtsimilarproductID.Text
        ASimilarproductname = txtsimilarproduct.Text
        SimilarSno = txtSimilarProductSno.Text
        SimilarAutoId = txtSimilarProductAutoId.Text
        aSimilarPrductId = prdid.Text

        ' Same append-or-edit rule for the similar list, with type code 3.
        If SimilarSno = "" Then
            Me.grdSimilarProduct.Rows.Add()
            SimilarIndex = grdSimilarProduct.Rows.Count - 1
            SimilarAuSno = SimilarIndex + 1
        Else
            SimilarIndex = txtSimilarProductCurIndex.Text
            SimilarAuSno = txtSimilarProductSno.Text
        End If

        Me.grdSimilarProduct.Item(0, SimilarIndex).Value = SimilarAuSno
        Me.grdSimilarProduct.Item(1, SimilarIndex).Value = aSimilarproductId
        Me.grdSimilarProduct.Item(2, SimilarIndex).Value = ASimilarproductname
        Me.grdSimilarProduct.Item(3, SimilarIndex).Value = aSimilarGettypeType
        Me.grdSimilarProduct.Item(4, SimilarIndex).Value = SimilarAutoId
        Me.grdSimilarProduct.Item(5, SimilarIndex).Value = aSimilarPrductId

        For i As Integer = 0 To grdSimilarProduct.Rows.Count - 1
            Me.grdSimilarProduct.Item(0, i).Value = i + 1
        Next

        txtsimilarproduct.Text = ""
        txtsimilarproductID.Text = ""
        txtSimilarProductSno.Text = ""
        txtSimilarProductAutoId.Text = ""
        txtSimilarProductCurIndex.Text = ""
        txtsimilarproduct.Focus()
        tbControlMisc.SelectTab(2)
    End Sub

    Private Sub grdRelatedProduct_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRelatedProduct.CellDoubleClick
        ' RowIndex is -1 when the header is double-clicked, so only data rows are loaded for
        ' editing.
        If grdRelatedProduct.Rows.Count > 0 AndAlso e.RowIndex >= 0 Then
            Dim RetInd As Integer = 0

            RetInd = e.RowIndex

            ' The row index is kept as text so that btnRelatedOk_Click can write back to the same
            ' row.
            txtRelatedProductCurIndex.Text = RetInd
            txtrelatedproductID.Text = grdRelatedProduct.Item(1, RetInd).Value
            txtrelatedproduct.Text = grdRelatedProduct.Item(2, RetInd).Value
            ' Column 3 holds the type code, so after a double-click the Sno box is non-empty. That
            ' is what switches the OK handler into edit mode.
            txtRelatedProductSno.Text = grdRelatedProduct.Item(3, RetInd).Value
            txtRelatedProductAutoId.Text = grdRelatedProduct.Item(4, RetInd).Value

            ' Columns 1 to 3 are blanked while the row is being edited. Column 4 (the auto id) and
            ' column 5 keep their values, and OK rewrites all six columns.
            grdRelatedProduct.Item(1, RetInd).Value = ""
            grdRelatedProduct.Item(2, RetInd).Value = ""
            grdRelatedProduct.Item(3, RetInd).Value = ""
            txtrelatedproduct.Focus()
        End If
    End Sub

    Private Sub grdAddOnProduct_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAddOnProduct.CellDoubleClick
        If grdAddOnProduct.Rows.Count > 0 AndAlso e.RowIndex >= 0 Then
            Dim RetInd As Integer = 0

            RetInd = e.RowIndex

            ' Same load-for-edit steps as the related grid, feeding btnAddOnOk_Click.
            txtAddOnProductCurIndex.Text = RetInd
            TxtAddOnProductId.Text = grdAddOnProduct.Item(1, RetInd).Value
            txtaddonproduct.Text = grdAddOnProduct.Item(2, RetInd).Value
            txtAddOnProductSno.Text = grdAddOnProduct.Item(3, RetInd).Value
            txtAddonProductAutoId.Text = grdAddOnProduct.Item(4, RetInd).Value

            grdAddOnProduct.Item(1, RetInd).Value = ""
            grdAddOnProduct.Item(2, RetInd).Value = ""
            grdAddOnProduct.Item(3, RetInd).Value = ""
            txtaddonproduct.Focus()
        End If
    End Sub

    Private Sub grdSimilarProduct_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSimilarProduct.CellDoubleClick
        If grdSimilarProduct.Rows.Count > 0 AndAlso e.RowIndex >= 0 Then
            Dim RetInd As Integer = 0

            RetInd = e.RowIndex

            ' Same load-for-edit steps, feeding btnSimilarOk_Click.
            txtSimilarProductCurIndex.Text = RetInd
            txtsimilarproductID.Text = grdSimilarProduct.Item(1, RetInd).Value
            txtsimilarproduct.Text = grdSimilarProduct.Item(2, RetInd).Value
            txtSimilarProductSno.Text = grdSimilarProduct.Item(3, RetInd).Value
            txtSimilarProductAutoId.Text = grdSimilarProduct.Item(4, RetInd).Value

            grdSimilarProduct.Item(1, RetInd).Value = ""
            grdSimilarProduct.Item(2, RetInd).Value = ""
            grdSimilarProduct.Item(3, RetInd).Value = ""
            txtsimilarproduct.Focus()
        End If
    End Sub

    Private Sub txtDisplayUnit2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayUnit2.DoubleClick
        On Error Resume Next
        Dim strsql As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        strsql = "SELECT unitname,unitno from unit order by unitname Asc"
        ' Opens the single-column unit picker sorted by name. The validation that follows matches
        ' the chosen unitname against the unit table using the id box txtDisplayUnit2Id.
        Sk_ModSelection.Sk_Selectionwindow(txtDisplayUnit2, strsql, "Selection For Unit 2", G_Con, txtnewArivalsName, Nothing, Nothing)
        SK_ModGlobal.SK_Strvalidate(txtDisplayUnit2, txtDisplayUnit2Id, "unitno", "unitname", "unit", G_Con, "")
    End Sub

    Private Sub txtDisplayUnit2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisplayUnit2.KeyPress
        On Error Resume Next
        Dim strsql As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' Only Enter (character code 13) opens the picker, the same way a double-click does. Other
        ' keys pass through unchanged.
        Select Case Asc(e.KeyChar)
            Case 13
                strsql = "SELECT unitname,unitno from unit order by unitname Asc"
                Sk_ModSelection.Sk_Selectionwindow(txtDisplayUnit2, strsql, "Selection For Unit 2", G_Con, txtnewArivalsName, Nothing, Nothing)
                SK_ModGlobal.SK_Strvalidate(txtDisplayUnit2, txtDisplayUnit2Id, "unitno", "unitname", "unit", G_Con, "")
        End Select
    End Sub

End Class
