Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Save, delete and clear for the e-commerce product entry (ECommerceProduct). The form's prdid is
''' the product number (Product.Pno1) and also the Sno of its EProduct row; the related, add-on and
''' similar links are the EProductDetail rows whose MainPno1 is that number. Image slot n keeps the
''' chosen file's path in ProdImagen and a copy named imgLn + the number in six digits under
''' WArea\OPERATION\IMAGES\ProductPhotograph, which is the file the form's readers open.
''' </summary>
Module ECommerceProductModel

    ''' <summary>
    ''' Blanks every entry box, picture and link grid of frm (not prdid, the product label or the
    ''' main product picture) and puts the buttons back into new-entry mode.
    ''' </summary>
    Public Sub ClearFunction(ByVal frm As Object)
        On Error Resume Next
        frm.txtnewArivalsName.Text = ""
        frm.txtsubgroupname.Text = ""
        frm.txtAvailablitydeliverystatus.Text = ""
        frm.txtworktag.Text = ""
        frm.txturl.Text = ""
        frm.txtsutablefor.Text = ""
        frm.txtShortableId.Text = ""
        frm.txtcolor.Text = ""
        frm.TxtColorId.Text = ""
        frm.txtdescription.Text = ""
        frm.txtdecriptiobid.Text = ""
        frm.txtDisplayUnit2.Text = ""
        frm.txtDisplayUnit2Id.Text = ""
        frm.cbIsOffered.Checked = False

        frm.txtrelatedproduct.Text = ""
        frm.txtrelatedproductID.Text = ""
        frm.txtaddonproduct.Text = ""
        frm.TxtAddOnProductId.Text = ""
        frm.txtsimilarproduct.Text = ""
        frm.txtsimilarproductID.Text = ""
        frm.txtRelatedProductSno.Text = ""
        frm.txtRelatedProductAutoId.Text = ""
        frm.txtRelatedProductCurIndex.Text = ""
        frm.txtAddOnProductSno.Text = ""
        frm.txtAddonProductAutoId.Text = ""
        frm.txtAddOnProductCurIndex.Text = ""
        frm.txtSimilarProductSno.Text = ""
        frm.txtSimilarProductAutoId.Text = ""
        frm.txtSimilarProductCurIndex.Text = ""
        frm.grdRelatedProduct.Rows.Clear()
        frm.grdAddOnProduct.Rows.Clear()
        frm.grdSimilarProduct.Rows.Clear()

        ' Slot n: its radio caption, path, path as read (_M), removed path (Rmv), preview, picture
        ' box, browse button and delete label.
        Dim Rdbtns() As Object = {frm.RdbtnFastImage, frm.RdbtnScdImage, frm.RdbtnThrdImage, frm.RdbtnFourImage}
        Dim Paths() As Object = {frm.txtPImagepath1, frm.txtPImagepath2, frm.txtPImagepath3, frm.txtPImagepath4}
        Dim PathsM() As Object = {frm.txtPImagepath1_M, frm.txtPImagepath2_M, frm.txtPImagepath3_M, frm.txtPImagepath4_M}
        Dim PathsRmv() As Object = {frm.txtPImagepath1Rmv, frm.txtPImagepath2Rmv, frm.txtPImagepath3Rmv, frm.txtPImagepath4Rmv}
        Dim Images() As Object = {frm.Image1, frm.Image2, frm.Image3, frm.Image4}
        Dim Pictures() As Object = {frm.PictureBox1, frm.PictureBox2, frm.Picture1, frm.Picture4}
        Dim Browsers() As Object = {frm.btnbrowser1, frm.btnbrowser2, frm.btnbrowser3, frm.btnbrowser4}
        Dim DelLabels() As Object = {frm.lblDelImg1, frm.lblDelImg2, frm.lblDelImg3, frm.lblDelImg4}
        For I As Integer = 0 To 3
            Rdbtns(I).Text = ""
            Paths(I).Text = ""
            PathsM(I).Text = ""
            PathsRmv(I).Text = ""
            Images(I).Image = Nothing
            Pictures(I).Image = Nothing
            Browsers(I).Text = "BROWSE"
            DelLabels(I).Visible = False
        Next

        frm.BtnDelete.Enabled = False
        frm.BtnAccept.Text = "&Accept"
    End Sub

    ''' <summary>
    ''' The stored copy of image slot n (1 to 4) of product Pno, with the extension of SrcPath.
    ''' </summary>
    Private Function EProductImageFile(ByVal Slot As Integer, ByVal Pno As Integer, ByVal SrcPath As String) As String
        Dim Parts() As String = Split(SrcPath, ".")
        Return WArea & "\OPERATION\IMAGES\ProductPhotograph\imgL" & Slot & Format(Pno, "000000") & "." & Parts(UBound(Parts))
    End Function

    ''' <summary>
    ''' A blank id box goes to the table as Null, anything else as its number.
    ''' </summary>
    Private Function EProductId(ByVal Txt As String) As Object
        If Trim(Txt) = "" Then Return DBNull.Value
        Return Val(Txt)
    End Function

    ''' <summary>
    ''' Saves the product in frm: the EProduct row (inserted under Accept, rewritten under Modify),
    ''' the chosen image files and the link grids; then logs it and empties prdid for the next one.
    ''' </summary>
    Public Sub ECommerceAccept(ByVal frm As Object)
        Dim StrSql As String
        Dim VarAdd As Boolean
        Dim Pno As Integer

        If Trim(frm.prdid.Text) = "" Then
            MsgBox("Please Enter Product No. !!!", MsgBoxStyle.Information)
            frm.prdid.Focus()
            Exit Sub
        End If
        If Trim(frm.txtsubgroupname.Text) = "" Then
            MsgBox("Please Enter Sub Name !!!", MsgBoxStyle.Information)
            frm.txtsubgroupname.Focus()
            Exit Sub
        End If
        Pno = Val(frm.prdid.Text)
        ' The caption set while reading the product tells a new entry from a change.
        VarAdd = (frm.BtnAccept.Text.Replace("&", "") = "Accept")

        ' Copy each newly chosen image to its stored name and drop the copy of a removed one.
        Dim Paths() As Object = {frm.txtPImagepath1, frm.txtPImagepath2, frm.txtPImagepath3, frm.txtPImagepath4}
        Dim PathsM() As Object = {frm.txtPImagepath1_M, frm.txtPImagepath2_M, frm.txtPImagepath3_M, frm.txtPImagepath4_M}
        Dim PathsRmv() As Object = {frm.txtPImagepath1Rmv, frm.txtPImagepath2Rmv, frm.txtPImagepath3Rmv, frm.txtPImagepath4Rmv}
        Try
            For I As Integer = 0 To 3
                Dim NewPath As String = Trim(Paths(I).Text)
                Dim OldPath As String = Trim(PathsM(I).Text)
                If Trim(PathsRmv(I).Text) <> "" AndAlso OldPath <> "" AndAlso NewPath = "" Then
                    If IO.File.Exists(EProductImageFile(I + 1, Pno, OldPath)) Then IO.File.Delete(EProductImageFile(I + 1, Pno, OldPath))
                End If
                If NewPath <> "" AndAlso NewPath <> OldPath AndAlso IO.File.Exists(NewPath) Then
                    IO.Directory.CreateDirectory(WArea & "\OPERATION\IMAGES\ProductPhotograph")
                    IO.File.Copy(NewPath, EProductImageFile(I + 1, Pno, NewPath), True)
                End If
            Next
        Catch ex As Exception
            MsgBox("Product Image : " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        G_OleCon = New OleDbConnection(ADOStrcnn)
        G_OleCon.Open()
        If VarAdd = True Then
            StrSql = "INSERT INTO EProduct (New_Arivals,Sub_Name,Work_Tag,Availability_Delivery_Status,UrlLink,SutableForId,ColorId,DescriptionId,DisplayUnit2Id,IsOffered,ProdImage1,ProdImage2,ProdImage3,ProdImage4,Sno) Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Else
            StrSql = "UPDATE EProduct SET New_Arivals=?,Sub_Name=?,Work_Tag=?,Availability_Delivery_Status=?,UrlLink=?,SutableForId=?,ColorId=?,DescriptionId=?,DisplayUnit2Id=?,IsOffered=?,ProdImage1=?,ProdImage2=?,ProdImage3=?,ProdImage4=? WHERE Val(Sno)=?"
        End If
        ' OleDb binds by position: the parameters follow the order of the ? above, the number last.
        Using com As New OleDbCommand(StrSql, G_OleCon)
            With com.Parameters
                .AddWithValue("?", frm.txtnewArivalsName.Text)
                .AddWithValue("?", frm.txtsubgroupname.Text)
                .AddWithValue("?", frm.txtworktag.Text)
                .AddWithValue("?", frm.txtAvailablitydeliverystatus.Text)
                .AddWithValue("?", frm.txturl.Text)
                .AddWithValue("?", EProductId(frm.txtShortableId.Text))
                .AddWithValue("?", EProductId(frm.TxtColorId.Text))
                .AddWithValue("?", EProductId(frm.txtdecriptiobid.Text))
                .AddWithValue("?", EProductId(frm.txtDisplayUnit2Id.Text))
                .AddWithValue("?", frm.cbIsOffered.Checked)
                .AddWithValue("?", frm.txtPImagepath1.Text)
                .AddWithValue("?", frm.txtPImagepath2.Text)
                .AddWithValue("?", frm.txtPImagepath3.Text)
                .AddWithValue("?", frm.txtPImagepath4.Text)
                .AddWithValue("?", Pno)
            End With
            com.ExecuteNonQuery()
        End Using
        G_OleCon.Close()

        ' The related, add-on and similar grids go to EProductDetail.
        frm.EcommerceMiscProductAccept(frm)

        WriteUserlog_Thread(IIf(VarAdd = True, "ECommerce Product Entry", "ECommerce Product Edit"), CStr(Pno), "MASTERCREATION", "", "", "", "", "", Nothing, IIf(VarAdd = True, 1, 2), 1301)

        frm.prdid.Text = ""
        frm.prdid.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the product in frm: its EProduct row, its EProductDetail links and its stored image
    ''' copies; then logs it and empties prdid.
    ''' </summary>
    Public Sub Sk_DeleteECommerceProduct(ByVal frm As Object)
        Dim Pno As Integer = Val(frm.prdid.Text)
        If Pno = 0 Then Exit Sub

        Dim Paths() As Object = {frm.txtPImagepath1_M, frm.txtPImagepath2_M, frm.txtPImagepath3_M, frm.txtPImagepath4_M}
        For I As Integer = 0 To 3
            If Trim(Paths(I).Text) <> "" AndAlso IO.File.Exists(EProductImageFile(I + 1, Pno, Paths(I).Text)) Then
                IO.File.Delete(EProductImageFile(I + 1, Pno, Paths(I).Text))
            End If
        Next

        G_OleCon = New OleDbConnection(ADOStrcnn)
        G_OleCon.Open()
        Using com As New OleDbCommand("Delete From EProductDetail Where Val(MainPno1)=?", G_OleCon)
            com.Parameters.AddWithValue("?", Pno)
            com.ExecuteNonQuery()
        End Using
        Using com As New OleDbCommand("Delete From EProduct Where Val(Sno)=?", G_OleCon)
            com.Parameters.AddWithValue("?", Pno)
            com.ExecuteNonQuery()
        End Using
        G_OleCon.Close()

        WriteUserlog_Thread("ECommerce Product Delete", CStr(Pno), "MASTERCREATION", "", "", "", "", "", Nothing, 3, 1301)

        frm.prdid.Text = ""
        frm.prdid.Focus()
    End Sub

End Module
