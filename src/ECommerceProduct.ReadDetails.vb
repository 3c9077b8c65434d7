' Loads one e-commerce product record into the entry form and shows up to four product
' photographs. The detail loader reads the product row through a new OleDb connection held in the
' shared G_OleCon. It looks up description, suitable-for and colour texts from EProductMaster, and
' switches the form to Modify or Accept mode depending on whether the row exists. Each image
' reader looks up one ProdImage column through the ADO connection G_Con, keeps only the stored
' file's extension, and opens a local file named by slot and zero-padded serial. Every member
' except CopyImageFromStream runs under On Error Resume Next, so a failing statement is skipped
' rather than raised.
Option Compare Text
Option Strict Off
Option Explicit On

Imports ADODB
Imports System
Imports System.IO
Imports System.Data.OleDb
Imports System.ComponentModel


Partial Public Class ECommerceProduct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form for the serial typed in frm.prdid. The found branch writes through both frm
    ''' and Me. The form is cleared first, so a previous product's values cannot survive into fields
    ''' this record leaves empty.
    ''' </summary>
    Sub Sk_ReadECommerceProductDetails_G10042023(frm As Object)
        ' Any failure is skipped silently, except that if Open or Fill fails the load stops with a
        ' message, so the form does not fall through to new-entry mode.
        On Error Resume Next
        Dim sno As Integer
        Dim DTECom As DataTable = New DataTable
        Dim OleDAECom As OleDbDataAdapter
        Dim StrSql As String = String.Empty

        Call ECommerceProductModel.ClearFunction(Me)

        ' Clearing here means the check after Fill sees only errors from opening the connection or
        ' filling the table, not anything left over from ClearFunction.
        Err.Clear()
        ' A new connection object replaces whatever G_OleCon held, and it is closed again on both
        ' exit paths below.
        G_OleCon = New OleDbConnection(ADOStrcnn)
        G_OleCon.Open()


        ' Three LEFT JOINs turn the description, suitable-for and colour ids into their MText
        ' values, so a product whose id has no master row is still returned, with that text null.
        ' The typed serial is quoted, with embedded single quotes doubled.
        StrSql = "Select EProduct.Sno,EProduct.DescriptionId,EProduct.ColorId,EProduct.SutableForId,EProduct.New_Arivals,EProduct.UrlLink,EProduct.Sub_Name, EProduct.Work_Tag, EProduct.AddOnProduct, EProduct.Availability_Delivery_Status,c.MText As Color,EProduct.ProdImage1," _
                     + vbNewLine + "                    s.MText AS SutableFor, d.MText As Description, EProduct.Related_Porduct, EProduct.Similar_Product, EProduct.ProdImage2, EProduct.ProdImage3, EProduct.ProdImage4" _
                     + vbNewLine + "                    FROM((EProduct LEFT JOIN EProductMaster AS d ON EProduct.DescriptionId = d.Sno) left JOIN EProductMaster As s On EProduct.SutableForId = s.Sno) left JOIN EProductMaster As c On EProduct.ColorId = c.Sno " _
                     + "Where Val(EProduct.Sno) = '" & Replace(CStr(frm.prdid.Text), "'", "''") & "'"
        DTECom = New DataTable
        OleDAECom = New OleDbDataAdapter(StrSql, G_OleCon)
        OleDAECom.Fill(DTECom)
        ' A failed open or fill stops the load with the provider's error text. The form is left
        ' cleared, without switching to either Modify or Accept mode.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, vbExclamation, "ECommerce Product Entry")
            G_OleCon.Close()
            Exit Sub
        End If
        ' A found row puts the form into edit mode: delete becomes available and the accept button
        ' reads Modify. The ampersand marks the access key.
        If DTECom.Rows.Count > 0 Then
            BtnDelete.Enabled = True
            BtnAccept.Text = "&Modify"
            ' New_Arivals is copied without the emptiness test used below. If it is null, the
            ' assignment fails, the statement is skipped and the box keeps its cleared value.
            frm.txtnewArivalsName.Text = DTECom.Rows(0).Item("New_Arivals")
            ' Each optional column is copied only when its text is non-empty, so blank or null
            ' columns leave the cleared value in place. ToString turns a null into an empty
            ' string, which is why this test also catches nulls.
            If DTECom.Rows(0).Item("Availability_Delivery_Status").ToString <> "" Then
                frm.txtAvailablitydeliverystatus.Text = DTECom.Rows(0).Item("Availability_Delivery_Status")
            End If
            If DTECom.Rows(0).Item("AddOnProduct").ToString <> "" Then
                frm.txtaddonproduct.Text = DTECom.Rows(0).Item("AddOnProduct")
            End If
            If DTECom.Rows(0).Item("Related_Porduct").ToString <> "" Then
                frm.txtrelatedproduct.Text = DTECom.Rows(0).Item("Related_Porduct")
            End If
            If DTECom.Rows(0).Item("Similar_Product").ToString <> "" Then
                frm.txtsimilarproduct.Text = DTECom.Rows(0).Item("Similar_Product")
            End If

            If DTECom.Rows(0).Item("Sub_Name").ToString <> "" Then
                frm.txtsubgroupname.Text = DTECom.Rows(0).Item("Sub_Name")
            End If
            If DTECom.Rows(0).Item("SutableFor").ToString <> "" Then
                frm.txtsutablefor.Text = DTECom.Rows(0).Item("SutableFor")
            End If
            If DTECom.Rows(0).Item("Color").ToString <> "" Then
                frm.txtcolor.Text = DTECom.Rows(0).Item("Color")
            End If
            If DTECom.Rows(0).Item("Description").ToString <> "" Then
                frm.txtdescription.Text = DTECom.Rows(0).Item("Description")
            End If
            ' The ids are tested separately from their looked-up texts, so an id is still shown
            ' when the join found no master text for it.
            If DTECom.Rows(0).Item("SutableForId").ToString <> "" Then
                frm.txtShortableId.Text = DTECom.Rows(0).Item("SutableForId")
            End If

            If DTECom.Rows(0).Item("ColorId").ToString <> "" Then
                frm.TxtColorId.Text = DTECom.Rows(0).Item("ColorId")
            End If

            If DTECom.Rows(0).Item("DescriptionId").ToString <> "" Then
                frm.txtdecriptiobid.Text = DTECom.Rows(0).Item("DescriptionId")
            End If
            If DTECom.Rows(0).Item("Work_Tag").ToString <> "" Then
                frm.txtworktag.Text = DTECom.Rows(0).Item("Work_Tag")
            End If
            If DTECom.Rows(0).Item("UrlLink").ToString <> "" Then
                frm.txturl.Text = DTECom.Rows(0).Item("UrlLink")
            End If

            ' The stored image paths become the radio buttons' captions. A null column gives an
            ' empty caption because ToString already returns an empty string for it.
            If Not IsDBNull(DTECom.Rows(0).Item("ProdImage1").ToString) Then
                RdbtnFastImage.Text = DTECom.Rows(0).Item("ProdImage1").ToString
            Else
                RdbtnFastImage.Text = ""
            End If


            If Not IsDBNull(DTECom.Rows(0).Item("ProdImage2").ToString) Then
                RdbtnScdImage.Text = DTECom.Rows(0).Item("ProdImage2").ToString
            Else
                RdbtnScdImage.Text = ""
            End If


            If Not IsDBNull(DTECom.Rows(0).Item("ProdImage3").ToString) Then
                RdbtnThrdImage.Text = DTECom.Rows(0).Item("ProdImage3").ToString
            Else
                RdbtnThrdImage.Text = ""
            End If


            If Not IsDBNull(DTECom.Rows(0).Item("ProdImage4").ToString) Then
                RdbtnFourImage.Text = DTECom.Rows(0).Item("ProdImage4").ToString
            Else
                RdbtnFourImage.Text = ""
            End If

        Else
            ' No matching row means a new entry: delete is disabled and the button reads Accept.
            frm.BtnDelete.Enabled = False
            frm.BtnAccept.Text = "&Accept"
        End If
        DTECom.Dispose()

        G_OleCon.Close()
    End Sub
    ''' <summary>
    ''' Shows the first photograph in Image1. The stored ProdImage1 path contributes only its
    ''' extension. The file actually opened lives under WArea\OPERATION\IMAGES\ProductPhotograph and
    ''' is named imgL1 plus the serial padded to six digits. For serial 42 and a stored path ending
    ''' in shoe.jpg, it opens ProductPhotograph\imgL1000042.jpg.
    ''' </summary>
    Sub FastProductRead()
        On Error Resume Next
        Dim ImageName As String = String.Empty
        Dim StrSql As String = String.Empty
        Dim Sno As Integer
        Dim Rs_ReadImage As New Recordset
        Dim ArrImg() As String
        Dim NewArrImg() As String
        Dim StrImgExt As String = String.Empty
        Dim strNewSno As Integer
        Dim strNewSnoStr As String = String.Empty
        ' Val reads the leading number of the text, giving 0 when there is none, and the resulting
        ' Double is rounded into the Integer.
        Sno = Val(prdid.Text)

        strNewSno = Sno



        ' State 1 is ADO's open state. The recordset is new here, so this only matters if the
        ' object were reused.
        If Rs_ReadImage.State = 1 Then Rs_ReadImage.Close()
        StrSql = "Select ProdImage1 from EProduct Where Val(Sno) = '" & strNewSno & "'"
        ' The query runs on G_Con, not on the G_OleCon used by the detail loader, so that ADO
        ' connection must already be open.
        Rs_ReadImage.Open(StrSql, G_Con, CursorTypeEnum.adOpenStatic)
        If Not Rs_ReadImage.EOF Then

            If Not IsDBNull(Rs_ReadImage.Fields("ProdImage1").Value.ToString) Then
                If Rs_ReadImage.Fields("ProdImage1").Value.ToString <> "" Then
                    ' Keeps the last backslash-separated part of the stored path, then takes the
                    ' text after the last dot of the built name as the extension.
                    ArrImg = Split(Rs_ReadImage.Fields("ProdImage1").Value.ToString, "\")
                    strNewSnoStr = ArrImg(UBound(ArrImg))
                    ImageName = ""
                    ImageName = WArea & "\OPERATION\IMAGES\ProductPhotograph" & strNewSnoStr

                    NewArrImg = Split(ImageName, ".")
                    StrImgExt = NewArrImg(UBound(NewArrImg))
                    ' Format pads the serial to six digits, for example 42 becomes 000042. A
                    ' serial with more digits is written in full.
                    ImageName = WArea & "\OPERATION\IMAGES\ProductPhotograph\imgL1" & Format(strNewSno, "000000") & "." & StrImgExt
                    ' Cleared before opening, so a missing or unreadable file leaves the box empty
                    ' instead of showing the previous product's picture.
                    Image1.Image = Nothing

                    ' If the file is absent, Open fails and the read, flush and close that follow
                    ' are each skipped, so Image1 stays empty.
                    Dim file As FileStream = System.IO.File.Open(ImageName, FileMode.Open)
                    Image1.Image = CopyImageFromStream(file)
                    file.Flush()
                    file.Close()
                Else
                    Image1.Image = Nothing
                End If


            Else
                Image1.Image = Nothing
            End If

        End If
        Rs_ReadImage.Close()

    End Sub
    ''' <summary>
    ''' Same steps as FastProductRead, using ProdImage2, Image2 and the imgL2 prefix. For serial 42
    ''' with a stored .png, it opens imgL2000042.png.
    ''' </summary>
    Sub SecondProductRead()
        On Error Resume Next
        Dim ImageName As String = String.Empty
        Dim StrSql As String = String.Empty
        Dim Sno As Integer
        Dim Rs_ReadImage As New Recordset
        Dim ArrImg() As String
        Dim NewArrImg() As String
        Dim StrImgExt As String = String.Empty
        Dim strNewSno As Integer
        Dim strNewSnoStr As String = String.Empty
        Sno = Val(prdid.Text)

        strNewSno = Sno



        If Rs_ReadImage.State = 1 Then Rs_ReadImage.Close()
        StrSql = "Select ProdImage2 from EProduct Where Val(Sno) = '" & strNewSno & "'"
        Rs_ReadImage.Open(StrSql, G_Con, CursorTypeEnum.adOpenStatic)
        If Not Rs_ReadImage.EOF Then

            If Not IsDBNull(Rs_ReadImage.Fields("ProdImage2").Value.ToString) Then
                If Rs_ReadImage.Fields("ProdImage2").Value.ToString <> "" Then
                    ArrImg = Split(Rs_ReadImage.Fields("ProdImage2").Value.ToString, "\")
                    strNewSnoStr = ArrImg(UBound(ArrImg))
                    ImageName = ""
                    ImageName = WArea & "\OPERATION\IMAGES\ProductPhotograph" & strNewSnoStr

                    NewArrImg = Split(ImageName, ".")
                    StrImgExt = NewArrImg(UBound(NewArrImg))
                    ImageName = WArea & "\OPERATION\IMAGES\ProductPhotograph\imgL2" & Format(strNewSno, "000000") & "." & StrImgExt
                    Image2.Image = Nothing

                    Dim file As FileStream = System.IO.File.Open(ImageName, FileMode.Open)
                    Image2.Image = CopyImageFromStream(file)
                    file.Flush()
                    file.Close()
                Else
                    Image2.Image = Nothing
                End If

            Else
                Image2.Image = Nothing
            End If

        End If
        Rs_ReadImage.Close()

    End Sub
    ''' <summary>
    ''' Same steps as FastProductRead, using ProdImage3, Image3 and the imgL3 prefix.
    ''' </summary>
    Sub ThirdProductRead()
        On Error Resume Next
        Dim ImageName As String = String.Empty
        Dim StrSql As String = String.Empty
        Dim Sno As Integer
        Dim Rs_ReadImage As New Recordset
        Dim ArrImg() As String
        Dim NewArrImg() As String
        Dim StrImgExt As String = String.Empty
        Dim strNewSno As Integer
        Dim strNewSnoStr As String = String.Empty
        Sno = Val(prdid.Text)

        strNewSno = Sno



        If Rs_ReadImage.State = 1 Then Rs_ReadImage.Close()
        StrSql = "Select ProdImage3 from EProduct Where Val(Sno) = '" & strNewSno & "'"
        Rs_ReadImage.Open(StrSql, G_Con, CursorTypeEnum.adOpenStatic)
        If Not Rs_ReadImage.EOF Then

            If Not IsDBNull(Rs_ReadImage.Fields("ProdImage3").Value.ToString) Then
                If Rs_ReadImage.Fields("ProdImage3").Value.ToString <> "" Then
                    ArrImg = Split(Rs_ReadImage.Fields("ProdImage3").Value.ToString, "\")
                    strNewSnoStr = ArrImg(UBound(ArrImg))
                    ImageName = ""
                    ImageName = WArea & "\OPERATION\IMAGES\ProductPhotograph" & strNewSnoStr

                    NewArrImg = Split(ImageName, ".")
                    StrImgExt = NewArrImg(UBound(NewArrImg))
                    ImageName = WArea & "\OPERATION\IMAGES\ProductPhotograph\imgL3" & Format(strNewSno, "000000") & "." & StrImgExt
                    Image3.Image = Nothing

                    Dim file As FileStream = System.IO.File.Open(ImageName, FileMode.Open)
                    Image3.Image = CopyImageFromStream(file)
                    file.Flush()
                    file.Close()
                Else
                    Image3.Image = Nothing
                End If

            Else
                Image3.Image = Nothing
            End If

        End If
        Rs_ReadImage.Close()

    End Sub
    ''' <summary>
    ''' Same steps as FastProductRead, using ProdImage4, Image4 and the imgL4 prefix.
    ''' </summary>
    Sub ForthProductRead()
        On Error Resume Next
        Dim ImageName As String = String.Empty
        Dim StrSql As String = String.Empty
        Dim Sno As Integer
        Dim Rs_ReadImage As New Recordset
        Dim ArrImg() As String
        Dim NewArrImg() As String
        Dim StrImgExt As String = String.Empty
        Dim strNewSno As Integer
        Dim strNewSnoStr As String = String.Empty
        Sno = Val(prdid.Text)

        strNewSno = Sno



        If Rs_ReadImage.State = 1 Then Rs_ReadImage.Close()
        StrSql = "Select ProdImage4 from EProduct Where Val(Sno) = '" & strNewSno & "'"
        Rs_ReadImage.Open(StrSql, G_Con, CursorTypeEnum.adOpenStatic)
        If Not Rs_ReadImage.EOF Then

            If Not IsDBNull(Rs_ReadImage.Fields("ProdImage4").Value.ToString) Then
                If Rs_ReadImage.Fields("ProdImage4").Value.ToString <> "" Then
                    ArrImg = Split(Rs_ReadImage.Fields("ProdImage4").Value.ToString, "\")
                    strNewSnoStr = ArrImg(UBound(ArrImg))
                    ImageName = ""
                    ImageName = WArea & "\OPERATION\IMAGES\ProductPhotograph" & strNewSnoStr

                    NewArrImg = Split(ImageName, ".")
                    StrImgExt = NewArrImg(UBound(NewArrImg))
                    ImageName = WArea & "\OPERATION\IMAGES\ProductPhotograph\imgL4" & Format(strNewSno, "000000") & "." & StrImgExt
                    Image4.Image = Nothing

                    Dim file As FileStream = System.IO.File.Open(ImageName, FileMode.Open)
                    Image4.Image = CopyImageFromStream(file)
                    file.Flush()
                    file.Close()
                Else
                    Image4.Image = Nothing
                End If

            Else
                Image4.Image = Nothing
            End If

        End If
        Rs_ReadImage.Close()

    End Sub


    ''' <summary>
    ''' An Image built by FromStream needs its stream to stay open for its whole life. Copying it
    ''' into a new Bitmap and disposing the original lets callers close the file without breaking
    ''' the displayed picture or keeping the file locked.
    ''' </summary>
    Private Function CopyImageFromStream(file As Stream) As System.Drawing.Image
        Using img As System.Drawing.Image = System.Drawing.Image.FromStream(file)
            Return New System.Drawing.Bitmap(img)
        End Using
    End Function

    ''' <summary>
    ''' Passes the serial box, TextBox1, the Sno and New_Arivals column names, the EProduct table
    ''' and G_Con to SK_CheckMultiIntSno. Errors there are ignored, so they cannot stop the close,
    ''' and GC.Collect then forces a full garbage collection.
    ''' </summary>
    Private Sub ECommerceProduct_Closing(sender As Object, e As CancelEventArgs)


        On Error Resume Next

        Call SK_ModGlobal.SK_CheckMultiIntSno(prdid, TextBox1, "Sno", "New_Arivals", "EProduct", G_Con)

        GC.Collect()

    End Sub
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        On Error Resume Next

        Dim valMsg As MsgBoxResult

        valMsg = MsgBox("Close" & Chr(13) & "Are You Sure ?", vbQuestion + vbYesNo, "ECommerce Product Entry")
        If valMsg = vbYes Then
            ' Turning off automatic validation lets the form close even when the focused control
            ' would fail validation.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        On Error Resume Next

        Dim valMsg As String = String.Empty

        ' Deletion runs in model code only after a Yes. The answer is stored as text and converted
        ' back to a number for the comparison, which Option Strict Off allows.
        valMsg = MsgBox("Delete" & Chr(13) & "Are You Sure ?", vbQuestion + vbYesNo)
        If valMsg = vbYes Then
            Call ECommerceProductModel.Sk_DeleteECommerceProduct(Me)
        End If


    End Sub
    Private Sub BtnAccept_Click(sender As Object, e As EventArgs) Handles BtnAccept.Click
        On Error Resume Next

        ' Saving is left to ECommerceAccept, whether the button reads Accept or Modify, and any
        ' error that reaches this handler is skipped.
        Call ECommerceAccept(Me)


    End Sub

End Class
