' Looks up one product by the number typed in the form's prdid box and copies the record into the
' controls of the form passed as frm. The query pulls the product row together with the
' description, suitability and color names from EProductMaster and the unit name from unit. If a
' row is found, the form switches to modify mode, the image slots are filled and ReadMiscProduct
' loads further data. If no row is found, the entry is cleared and the form returns to accept
' mode. The shared G_OleCon connection is opened and closed within the call.
Option Compare Text

Imports System.Data.OleDb

Partial Public Class ECommerceProduct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' frm is untyped, so each frm member is looked up at run time. It must expose prdid and every
    ''' control named below.
    ''' </summary>
    Public Sub Sk_ReadECommerceProductDetails(ByVal frm)
        ' From here on, a failing statement is skipped and execution moves on. Err is inspected
        ' only once, after the Fill, so later failures pass silently.
        On Error Resume Next
        Dim DtTable As New DataTable
        Dim DtAdapter As OleDbDataAdapter
        Dim Str As String = String.Empty

        ' Clearing first matters because many fields below are set only when their column is
        ' non-empty. Without it, the previous product's values would stay visible.
        ECommerceProductModel.ClearFunction(Me)

        ' Err keeps the last error until cleared. Resetting it here means the check after Fill
        ' sees only failures from opening the connection or filling the table.
        Err.Clear()
        ' G_OleCon is shared, so this replaces whatever connection it held before.
        G_OleCon = New OleDbConnection(ADOStrcnn)
        G_OleCon.Open()


        ' The LEFT JOINs still return the product when an id has no matching master or unit row;
        ' the joined name then comes back null. EProductMaster is joined three times under the
        ' aliases d, s and c. Val turns the stored Sno into a number before comparing, so a stored
        ' 007 evaluates to 7.
        Str = "Select EProduct.Sno,EProduct.DescriptionId,EProduct.ColorId,EProduct.SutableForId,EProduct.New_Arivals,EProduct.UrlLink,EProduct.Sub_Name, EProduct.Work_Tag, EProduct.AddOnProduct, EProduct.Availability_Delivery_Status,c.MText As Color,EProduct.ProdImage1,
                    s.MText AS SutableFor, d.MText As Description, EProduct.Related_Porduct, EProduct.Similar_Product, EProduct.ProdImage2, EProduct.ProdImage3, EProduct.ProdImage4,EProduct.DisplayUnit2Id,unit.unitname as DisplayUnit2,EProduct.IsOffered 
                    FROM((((EProduct LEFT JOIN EProductMaster AS d ON EProduct.DescriptionId = d.Sno) left JOIN EProductMaster As s On EProduct.SutableForId = s.Sno) left JOIN EProductMaster As c On EProduct.ColorId = c.Sno)left join unit on unit.unitno =EProduct.DisplayUnit2Id) Where Val(EProduct.Sno) = ?"

        DtTable = New DataTable
        DtAdapter = New OleDbDataAdapter(Str, G_OleCon)
        ' OleDb binds ? placeholders by position, so the order in which parameters are added is
        ' what counts, not their names.
        DtAdapter.SelectCommand.Parameters.AddWithValue("?", frm.prdid.Text)
        DtAdapter.Fill(DtTable)
        ' On a load failure, the message is shown and the connection is closed before leaving, so
        ' it is not left open.
        If Err.Number <> 0 Then
            MsgBox("Product details could not be loaded: " & Err.Description)
            DtTable.Dispose()
            G_OleCon.Close()
            Exit Sub
        End If


        ' Only the first row is read. Zero rows means no product has that number, so the form is
        ' set up for a new entry instead.
        If DtTable.Rows.Count > 0 Then

                BtnDelete.Enabled = True
                ' The & makes M the access key of the button caption.
                BtnAccept.Text = "&Modify"


                ' Unlike the columns below, New_Arivals is assigned without an empty check.
                frm.txtnewArivalsName.Text = DtTable.Rows(0)("New_Arivals")

                ' ToString of a DBNull gives "", so a null or empty column leaves the field as
                ' ClearFunction left it.
                If DtTable.Rows(0)("Availability_Delivery_Status").ToString <> "" Then
                    frm.txtAvailablitydeliverystatus.Text = DtTable.Rows(0)("Availability_Delivery_Status")
                End If

                If DtTable.Rows(0)("AddOnProduct").ToString <> "" Then

                End If
                If DtTable.Rows(0)("Related_Porduct").ToString <> "" Then

                End If
                If DtTable.Rows(0)("Similar_Product").ToString <> "" Then

                End If
                If DtTable.Rows(0)("Sub_Name").ToString <> "" Then
                    frm.txtsubgroupname.Text = DtTable.Rows(0)("Sub_Name")
                End If
                If DtTable.Rows(0)("SutableFor").ToString <> "" Then
                    frm.txtsutablefor.Text = DtTable.Rows(0)("SutableFor")
                End If
                If DtTable.Rows(0)("Color").ToString <> "" Then
                    frm.txtcolor.Text = DtTable.Rows(0)("Color")
                End If

                If DtTable.Rows(0)("Description").ToString <> "" Then
                    frm.txtdescription.Text = DtTable.Rows(0)("Description")
                End If
                ' The lookup ids are kept alongside the names shown above.
                If DtTable.Rows(0)("SutableForId").ToString <> "" Then
                    frm.txtShortableId.Text = DtTable.Rows(0)("SutableForId")
                End If
                If DtTable.Rows(0)("ColorId").ToString <> "" Then
                    frm.TxtColorId.Text = DtTable.Rows(0)("ColorId")
                End If
                If DtTable.Rows(0)("DescriptionId").ToString <> "" Then
                    frm.txtdecriptiobid.Text = DtTable.Rows(0)("DescriptionId")
                End If
                If DtTable.Rows(0)("Work_Tag").ToString <> "" Then
                    frm.txtworktag.Text = DtTable.Rows(0)("Work_Tag")
                End If
                If DtTable.Rows(0)("UrlLink").ToString <> "" Then
                    frm.txturl.Text = DtTable.Rows(0)("UrlLink")
                End If

                If Not String.IsNullOrEmpty(DtTable.Rows(0)("DisplayUnit2Id")) Then
                    frm.txtDisplayUnit2Id.Text = DtTable.Rows(0)("DisplayUnit2Id")
                End If

                If Not String.IsNullOrEmpty(DtTable.Rows(0)("DisplayUnit2")) Then
                    frm.txtDisplayUnit2.Text = DtTable.Rows(0)("DisplayUnit2")
                End If

                If Not String.IsNullOrEmpty(DtTable.Rows(0)("IsOffered")) Then
                    frm.cbIsOffered.checked = DtTable.Rows(0)("IsOffered")
                End If


                ' The stored path goes into the radio button and both path boxes. The delete label
                ' appears only when the trimmed path is non-blank, so a value of "   " keeps it
                ' hidden.
                If Not (IsDBNull((DtTable.Rows(0)("ProdImage1").ToString))) Then
                    frm.RdbtnFastImage.Text = DtTable.Rows(0)("ProdImage1").ToString()
                    frm.txtPImagepath1.Text = RdbtnFastImage.Text
                    frm.txtPImagepath1_M.Text = RdbtnFastImage.Text
                    If RdbtnFastImage.Text.Trim <> "" Then
                        lblDelImg1.Visible = True
                    Else
                        lblDelImg1.Visible = False
                    End If

                Else
                    frm.RdbtnFastImage.Text = ""
                    frm.txtPImagepath1.Text = ""
                    frm.txtPImagepath1_M.Text = ""
                    lblDelImg1.Visible = False
                End If

                ' Same handling as the first image, for the second slot.
                If Not (IsDBNull((DtTable.Rows(0)("ProdImage2").ToString))) Then
                    frm.RdbtnScdImage.Text = DtTable.Rows(0)("ProdImage2").ToString()
                    frm.txtPImagepath2.Text = RdbtnScdImage.Text
                    frm.txtPImagepath2_M.Text = RdbtnScdImage.Text
                    If RdbtnScdImage.Text.Trim <> "" Then
                        lblDelImg2.Visible = True
                    Else
                        lblDelImg2.Visible = False
                    End If

                Else
                    frm.RdbtnScdImage.Text = ""
                    frm.txtPImagepath2.Text = ""
                    frm.txtPImagepath2_M.Text = ""
                    lblDelImg2.Visible = False
                End If



                ' Same handling, for the third slot.
                If Not (IsDBNull((DtTable.Rows(0)("ProdImage3").ToString))) Then
                    frm.RdbtnThrdImage.Text = DtTable.Rows(0)("ProdImage3").ToString()
                    frm.txtPImagepath3.Text = RdbtnThrdImage.Text
                    frm.txtPImagepath3_M.Text = RdbtnThrdImage.Text
                    If RdbtnThrdImage.Text.Trim <> "" Then
                        lblDelImg3.Visible = True
                    Else
                        lblDelImg3.Visible = False
                    End If

                Else
                    frm.RdbtnThrdImage.Text = ""
                    frm.txtPImagepath3.Text = ""
                    frm.txtPImagepath3_M.Text = ""
                    lblDelImg3.Visible = False
                End If


                ' Same handling, for the fourth slot.
                If Not (IsDBNull((DtTable.Rows(0)("ProdImage4").ToString))) Then
                    frm.RdbtnFourImage.Text = DtTable.Rows(0)("ProdImage4").ToString()
                    frm.txtPImagepath4.Text = RdbtnFourImage.Text
                    frm.txtPImagepath4_M.Text = RdbtnFourImage.Text
                    If RdbtnFourImage.Text.Trim <> "" Then
                        lblDelImg4.Visible = True
                    Else
                        lblDelImg4.Visible = False
                    End If

                Else
                    frm.txtPImagepath4_M.Text = ""
                    frm.RdbtnFourImage.Text = ""
                    frm.txtPImagepath4.Text = ""
                    lblDelImg4.Visible = False
                End If

                ' Runs only for an existing product, after the main fields are in place.
                ReadMiscProduct(frm)

            Else
                ' With no match, the entry is cleared, delete is disabled and the button reverts
                ' to Accept, so saving creates a new record.
                ClearEntry(frm)
                frm.BtnDelete.Enabled = False
                frm.BtnAccept.Text = "&Accept"

            End If



        ' The table is released once its values have been copied into the controls.
        DtTable.Dispose()


        ' The connection is opened and closed within this one call; any early exit closes it first.
        G_OleCon.Close()

    End Sub


End Class
