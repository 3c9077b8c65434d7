' Saves an e-commerce product's related, add-on and similar product lists to EProductDetail, and
' runs the entry form around them: it loads a product when its number changes, picks master texts
' and products from selection windows, and highlights the focused field.
' EcommerceMiscProductAccept walks the three grids in turn on its own OleDb connection and
' inserts, updates or deletes one detail row per grid row. prdid_TextChanged clears the form and
' all three grids, reads the product name and picture (through rKReadProductImage) and then calls
' Sk_ReadECommerceProductDetails. The GotFocus and LostFocus handlers share the BkColor field to
' put back each field's colour. Option Compare Text makes every = and <> string test in the file
' case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports System.IO
Imports ADODB

Partial Public Class ECommerceProduct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the grids in the order related, add-on, similar. In each row, column 1 holds the
    ''' product id that is stored, column 2 decides whether the row is kept, column 3 is the type,
    ''' column 4 is the existing AutoId and column 5 is the main product number.
    ''' </summary>
    Public Sub EcommerceMiscProductAccept(ByVal frm As Object)
        ' A failing insert, update or delete stops the save; the connection is closed, and the
        ' error is shown and passed on to the caller.
        On Error GoTo SaveError
        Dim ECommerceProduct1 As String = String.Empty
        ' A new connection always starts out closed, so the State test below opens it every time;
        ' it replaces whatever G_OleCon held before.
        G_OleCon = New OleDbConnection(ADOStrcnn)
        If G_OleCon.State = ConnectionState.Closed Then G_OleCon.Open()
        ' SNO numbers only the rows that are kept and restarts at 1 for each grid. If column 2 of
        ' three rows reads "A", "" and "B", the stored Sno values are 1 and 2, and the blank row
        ' gets none.
        Dim SNO As Integer = 0
        If Not grdRelatedProduct.Rows.Count <= 0 Then
            For I As Integer = 0 To grdRelatedProduct.Rows.Count - 1
                Dim mSno As String = ""
                Dim pno1 As String = ""
                Dim Pno1Id As String = ""
                ' The default "1" is overwritten by the value in column 3, so the grid cell is
                ' what gets stored as Type1.
                Dim Type As String = "1"
                Dim AutoId As String = ""
                Dim MainPNo As String = ""
                Dim str As String = ""
                Dim str1 As String = ""
                Dim num As Integer = 0
                Dim CmdApproove As New OleDbCommand
                Pno1Id = grdRelatedProduct.Item(1, I).Value
                ' Appending "" turns a Nothing cell into an empty string, so a cell that was never
                ' filled counts as blank instead of failing the comparison below.
                pno1 = grdRelatedProduct.Item(2, I).Value & ""
                Type = grdRelatedProduct.Item(3, I).Value
                AutoId = grdRelatedProduct.Item(4, I).Value
                ' An empty AutoId becomes the string "0", which sends the row to the insert
                ' branch. Val reads the leading digits, so "12" updates the record whose AutoId is
                ' 12.
                If AutoId = "" Then AutoId = 0
                MainPNo = grdRelatedProduct.Item(5, I).Value
                ' Rows with text in column 2 are kept and renumbered; rows without it go to the
                ' delete branch.
                If pno1 <> "" Then
                    SNO += 1
                    mSno = SNO
                    ' A zero AutoId means the row has no stored record yet, so it is inserted. Any
                    ' other value rewrites that record, including its new Sno.
                    If Val(AutoId) = 0 Then
                        ' OleDb matches parameters by position, not by their @ names, so the
                        ' AddWithValue calls must stay in the order of the ? markers.
                        str = "insert into EProductDetail(Sno,Pno1,Type1,MainPno1) values(?,?,?,?)"
                        CmdApproove = New OleDbCommand(str, G_OleCon)
                        CmdApproove.Parameters.AddWithValue("@Sno", mSno)
                        CmdApproove.Parameters.AddWithValue("@Pno1", Pno1Id)
                        CmdApproove.Parameters.AddWithValue("@Type1", Type)
                        CmdApproove.Parameters.AddWithValue("@MainPno1", MainPNo)
                        CmdApproove.ExecuteNonQuery()
                    Else
                        ' The update sets all four columns again, so an existing record takes the
                        ' row's current position as its Sno, even if earlier rows were blanked.
                        str = "update EProductDetail set Sno=?,Pno1=?,Type1=?,MainPno1=? where autoid= ?"
                        CmdApproove = New OleDbCommand(str, G_OleCon)
                        CmdApproove.Parameters.AddWithValue("@Sno", mSno)
                        CmdApproove.Parameters.AddWithValue("@Pno1", Pno1Id)
                        CmdApproove.Parameters.AddWithValue("@Type1", Type)
                        CmdApproove.Parameters.AddWithValue("@MainPno1", MainPNo)
                        CmdApproove.Parameters.AddWithValue("@AutoId", Val(AutoId))
                        CmdApproove.ExecuteNonQuery()
                    End If
                Else
                    ' The blank AutoId was already turned into "0", so this test passes for every
                    ' row without column 2 text; for a row that was never saved, the delete is
                    ' keyed on AutoId 0.
                    If AutoId <> "" Then
                        str1 = "delete * from EProductDetail where AutoId=?"
                        ' The command created at the top of the iteration is disposed before the
                        ' delete command replaces it.
                        CmdApproove.Dispose()
                        CmdApproove = New OleDbCommand(str1, G_OleCon)
                        CmdApproove.Parameters.AddWithValue("@AutoId", Val(AutoId))
                        CmdApproove.ExecuteNonQuery()
                    End If
                End If
            Next
        End If
        ' Add-on rows are numbered from 1 again, separately from the related rows.
        SNO = 0
        If Not grdAddOnProduct.Rows.Count <= 0 Then
            For I As Integer = 0 To grdAddOnProduct.Rows.Count - 1
                Dim mSno As String = ""
                Dim pno1 As String = ""
                Dim Pno1Id As String = ""
                ' Same steps as the related grid, with default type "2"; any change to the save
                ' logic has to be made in all three loops.
                Dim Type As String = "2"
                Dim AutoId As String = ""
                Dim MainPNo As String = ""
                Dim str As String = ""
                Dim str1 As String = ""
                Dim num As Integer = 0
                Dim CmdApproove As New OleDbCommand
                Pno1Id = grdAddOnProduct.Item(1, I).Value
                pno1 = grdAddOnProduct.Item(2, I).Value & ""
                Type = grdAddOnProduct.Item(3, I).Value
                AutoId = grdAddOnProduct.Item(4, I).Value
                MainPNo = grdAddOnProduct.Item(5, I).Value
                If AutoId = "" Then AutoId = 0
                If pno1 <> "" Then
                    SNO += 1
                    mSno = SNO
                    If Val(AutoId) = 0 Then
                        str = "insert into EProductDetail(Sno,Pno1,Type1,MainPno1) values(?,?,?,?)"
                        CmdApproove = New OleDbCommand(str, G_OleCon)
                        CmdApproove.Parameters.AddWithValue("@Sno", mSno)
                        CmdApproove.Parameters.AddWithValue("@Pno1", Pno1Id)
                        CmdApproove.Parameters.AddWithValue("@Type1", Type)
                        CmdApproove.Parameters.AddWithValue("@MainPno1", MainPNo)
                        CmdApproove.ExecuteNonQuery()
                    Else
                        str = "update EProductDetail set Sno=?,Pno1=?,Type1=?,MainPno1=? where autoid= ?"
                        CmdApproove = New OleDbCommand(str, G_OleCon)
                        CmdApproove.Parameters.AddWithValue("@Sno", mSno)
                        CmdApproove.Parameters.AddWithValue("@Pno1", Pno1Id)
                        CmdApproove.Parameters.AddWithValue("@Type1", Type)
                        CmdApproove.Parameters.AddWithValue("@MainPno1", MainPNo)
                        CmdApproove.Parameters.AddWithValue("@AutoId", Val(AutoId))
                        CmdApproove.ExecuteNonQuery()
                    End If
                Else
                    If AutoId <> "" Then
                        str1 = "delete * from EProductDetail where AutoId=?"
                        CmdApproove.Dispose()
                        CmdApproove = New OleDbCommand(str1, G_OleCon)
                        CmdApproove.Parameters.AddWithValue("@AutoId", Val(AutoId))
                        CmdApproove.ExecuteNonQuery()
                    End If
                End If
            Next
        End If
        ' Similar rows again start from Sno 1, with default type "3".
        SNO = 0
        If Not grdSimilarProduct.Rows.Count <= 0 Then
            For I As Integer = 0 To grdSimilarProduct.Rows.Count - 1
                Dim mSno As String = ""
                Dim pno1 As String = ""
                Dim Pno1Id As String = ""
                Dim Type As String = "3"
                Dim AutoId As String = ""
                Dim MainPNo As String = ""
                Dim str As String = ""
                Dim str1 As String = ""
                Dim num As Integer = 0
                Dim CmdApproove As New OleDbCommand
                Pno1Id = grdSimilarProduct.Item(1, I).Value
                pno1 = grdSimilarProduct.Item(2, I).Value & ""
                Type = grdSimilarProduct.Item(3, I).Value
                AutoId = grdSimilarProduct.Item(4, I).Value
                MainPNo = grdSimilarProduct.Item(5, I).Value
                If AutoId = "" Then AutoId = 0
                If pno1 <> "" Then
                    SNO += 1
                    mSno = SNO
                    If Val(AutoId) = 0 Then
                        str = "insert into EProductDetail(Sno,Pno1,Type1,MainPno1) values(?,?,?,?)"
                        CmdApproove = New OleDbCommand(str, G_OleCon)
                        CmdApproove.Parameters.AddWithValue("@Sno", mSno)
                        CmdApproove.Parameters.AddWithValue("@Pno1", Pno1Id)
                        CmdApproove.Parameters.AddWithValue("@Type1", Type)
                        CmdApproove.Parameters.AddWithValue("@MainPno1", MainPNo)
                        CmdApproove.ExecuteNonQuery()
                    Else
                        str = "update EProductDetail set Sno=?,Pno1=?,Type1=?,MainPno1=? where autoid= ?"
                        CmdApproove = New OleDbCommand(str, G_OleCon)
                        CmdApproove.Parameters.AddWithValue("@Sno", mSno)
                        CmdApproove.Parameters.AddWithValue("@Pno1", Pno1Id)
                        CmdApproove.Parameters.AddWithValue("@Type1", Type)
                        CmdApproove.Parameters.AddWithValue("@MainPno1", MainPNo)
                        CmdApproove.Parameters.AddWithValue("@AutoId", Val(AutoId))
                        CmdApproove.ExecuteNonQuery()
                    End If
                Else
                    If AutoId <> "" Then
                        str1 = "delete * from EProductDetail where AutoId=?"
                        CmdApproove.Dispose()
                        CmdApproove = New OleDbCommand(str1, G_OleCon)
                        CmdApproove.Parameters.AddWithValue("@AutoId", Val(AutoId))
                        CmdApproove.ExecuteNonQuery()
                    End If
                End If
            Next
        End If
        ' ReleaseObjectPool lets OLE DB free its pooled resources after the close, so the next
        ' save starts on a freshly opened connection.
        If G_OleCon.State = ConnectionState.Open Then
            G_OleCon.Close()
            OleDb.OleDbConnection.ReleaseObjectPool()
        End If
        Exit Sub
SaveError:
        If G_OleCon.State = ConnectionState.Open Then G_OleCon.Close()
        MsgBox(Err.Description, vbExclamation, "ECommerce Product Entry")
        Throw Err.GetException()
    End Sub

    Private Sub txtnewArivalsName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnewArivalsName.KeyPress
        On Error Resume Next
        ' Character codes 97 to 122 (a to z) are moved down by 32 to their capitals, so typing 'm'
        ' (109) enters 'M' (77).
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = Chr((Asc(e.KeyChar) - 32))
        End If
        ' Enter, code 13, moves the cursor on to txtrelatedproduct.
        If Asc(e.KeyChar) = Keys.Enter Then
            txtrelatedproduct.Focus()
        End If
    End Sub

    ''' <summary>
    ''' When a number is already set, runs the same load as a change to prdid, then places the
    ''' cursor in txtsubgroupname.
    ''' </summary>
    Private Sub ECommerceProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        If prdid.Text <> "" Then Call prdid_TextChanged(sender, e)
        txtsubgroupname.Focus()
    End Sub

    ''' <summary>
    ''' BtnSutableFor, BtnColor and BtnDescription each call SK_MasterForm on a new
    ''' ColorProductMaster for their own text box, with the same third argument 1.
    ''' </summary>
    Private Sub BtnSutableFor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSutableFor.Click
        On Error Resume Next
        Call SK_MasterForm(txtsutablefor, New ColorProductMaster, 1)
    End Sub

    Private Sub BtnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnColor.Click
        On Error Resume Next
        Call SK_MasterForm(txtcolor, New ColorProductMaster, 1)
        Dim master As New ColorProductMaster
        master.RdShortable.Focus()
    End Sub

    Private Sub BtnDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDescription.Click
        On Error Resume Next
        Call SK_MasterForm(txtdescription, New ColorProductMaster, 1)
    End Sub

    Private Sub txtsutablefor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsutablefor.DoubleClick
        On Error Resume Next
        Dim StrSql As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' Only EProductMaster rows whose [Group] is 'Shortable' are listed. The same query and
        ' calls are repeated in txtsutablefor_KeyPress for Enter, so the two handlers must change
        ' together.
        StrSql = "Select EProductMaster.MText From EProductMaster Where [Group]='Shortable'"
        Call Sk_Selectionwindow(txtsutablefor, StrSql, "Selection For Sutable", G_Con, txtcolor, Nothing, Nothing)
        ' SK_Strvalidate runs only after the selection window call returns and is given
        ' txtShortableId together with the Sno and MText columns of EProductMaster, the same table
        ' the list came from.
        Call SK_Strvalidate(txtsutablefor, txtShortableId, "Sno", "MText", "EProductMaster", G_Con, "")
    End Sub

    Private Sub txtcolor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcolor.DoubleClick
        On Error Resume Next
        Dim StrSql As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' Lists the 'Color' group; txtcolor_KeyPress repeats this query and these calls for Enter.
        StrSql = "Select EProductMaster.MText From EProductMaster Where [Group]='Color'"
        Call Sk_Selectionwindow(txtcolor, StrSql, "Selection For Colour", G_Con, txtdescription, Nothing, Nothing)
        Call SK_Strvalidate(txtcolor, TxtColorId, "Sno", "MText", "EProductMaster", G_Con, "")
    End Sub

    Private Sub txtdescription_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdescription.DoubleClick
        On Error Resume Next
        Dim StrSql As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' Lists the 'Description' group; txtdescription_KeyPress repeats this query and these
        ' calls for Enter.
        StrSql = "Select EProductMaster.MText From EProductMaster Where [Group]='Description'"
        Call Sk_Selectionwindow(txtdescription, StrSql, "Selection For Description", G_Con, txtAvailablitydeliverystatus, Nothing, Nothing)
        Call SK_Strvalidate(txtdescription, txtdecriptiobid, "Sno", "MText", "EProductMaster", G_Con, "")
    End Sub

    Private Sub txtdescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescription.KeyPress
        On Error Resume Next
        Dim StrSql As String = String.Empty
        ' A new selection form is created on every key press, but only Enter (13) opens the list.
        Sk_FrmSelection = New Sk_FrmSelectionJK
        If Asc(e.KeyChar) = 13 Then
            StrSql = "Select EProductMaster.MText From EProductMaster Where [Group]='Description'"
            Call Sk_Selectionwindow(txtdescription, StrSql, "Selection For Description", G_Con, txtAvailablitydeliverystatus, Nothing, Nothing)
            Call SK_Strvalidate(txtdescription, txtdecriptiobid, "Sno", "MText", "EProductMaster", G_Con, "")
        End If
    End Sub

    Private Sub txtcolor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcolor.KeyPress
        On Error Resume Next
        Dim StrSql As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        If Asc(e.KeyChar) = 13 Then
            StrSql = "Select EProductMaster.MText From EProductMaster Where [Group]='Color'"
            Call Sk_Selectionwindow(txtcolor, StrSql, "Selection For Colour", G_Con, txtdescription, Nothing, Nothing)
            Call SK_Strvalidate(txtcolor, TxtColorId, "Sno", "MText", "EProductMaster", G_Con, "")
        End If
    End Sub

    Private Sub txtsutablefor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsutablefor.KeyPress
        On Error Resume Next
        Dim StrSql As String = String.Empty
        Sk_FrmSelection = New Sk_FrmSelectionJK
        If Asc(e.KeyChar) = 13 Then
            StrSql = "Select EProductMaster.MText From EProductMaster Where [Group]='Shortable'"
            Call Sk_Selectionwindow(txtsutablefor, StrSql, "Selection For Sutable", G_Con, txtcolor, Nothing, Nothing)
            Call SK_Strvalidate(txtsutablefor, txtShortableId, "Sno", "MText", "EProductMaster", G_Con, "")
        End If
    End Sub

    Private Sub txtaddonproduct_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtaddonproduct.DoubleClick
        On Error Resume Next
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim BillSelection, BillSelectionwidth, BillSelectionAlign As String
        Dim StrSql As String = String.Empty

        ' Two headers, two widths and two alignments match the two columns of the SELECT (Pno1 and
        ' Pname); all four lists must stay the same length if a column is added.
        BillSelection = "Select Product, Product Name"
        BillSelectionwidth = "1800,4000"
        BillSelectionAlign = "1,1"

        StrSql = "SELECT Product.Pno1,Product.Pname FROM product ORDER BY product.Pname"
        Call Sk_MultiColSelectionWindow(txtaddonproduct, StrSql, G_Con, btnAddOnOk, BillSelection, BillSelectionwidth, BillSelectionAlign, 1, 0, Nothing, "LIST OF PRODUCT", 0, 1, StrSql, 0, Nothing, "", "", 0, "", 0)
        ' The id box TxtAddOnProductId is paired through the pno1 and pname columns of the product
        ' table.
        Call SK_Strvalidate(txtaddonproduct, TxtAddOnProductId, "pno1", "pname", "product", G_Con, "")
    End Sub

    ''' <summary>
    ''' Shows the picture of the product numbered in prdid. The stored ImgProductPath supplies only
    ''' the file extension; the file name is rebuilt from the product number inside the
    ''' ProductPhotograph folder under WArea.
    ''' </summary>
    Public Sub rKReadProductImage()
        On Error Resume Next
        Dim pictureFilePath1 As String = String.Empty
        Dim strSelectSO As String = String.Empty, PnoId As Integer
        Dim rs As Recordset = New Recordset
        Dim x() As String, Fname As String = String.Empty
        Dim FileExtension() As String, Ext As String = String.Empty
        ' Val turns a blank or non-numeric prdid into 0, and that number is written into the SQL
        ' text.
        PnoId = Val(prdid.Text)
        If rs.State = ObjectStateEnum.adStateOpen Then
            rs.Close()
        End If
        ' The filter applies Val to Pno1, the same numeric matching that prdid_TextChanged uses.
        strSelectSO = "Select ImgProductPath from Product Where Val(Pno1)='" & PnoId & "'"
        rs.Open(strSelectSO, G_Con, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("ImgProductPath").Value.ToString) Then
                If Not rs.Fields("ImgProductPath").Value.ToString = "" Then
                    ' Splitting on backslashes and keeping the last piece leaves just the file
                    ' name, so "D:\pics\shoe.jpg" gives "shoe.jpg".
                    x = Split(rs.Fields("ImgProductPath").Value.ToString, "\")
                    Fname = x(UBound(x))
                    pictureFilePath1 = ""
                    pictureFilePath1 = WArea & "\ProductPhotograph\" & Fname
                    FileExtension = Split(pictureFilePath1, ".")
                    ' Splitting on dots and keeping the last piece gives the extension, "jpg" in
                    ' the example above.
                    Ext = FileExtension(UBound(FileExtension))

                    ' For product 42 with a stored "shoe.jpg", this opens
                    ' WArea\ProductPhotograph\imgPrd000042.jpg, because Format pads the number to
                    ' six digits.
                    pictureFilePath1 = WArea & "\ProductPhotograph\imgPrd" & Format(PnoId, "000000") & "." & Ext
                    ' Clearing first keeps the previous product's picture from staying in place
                    ' when the new file cannot be read.
                    PcBProductImageshow.Image = Nothing
                    Dim fStream As FileStream = IO.File.Open(pictureFilePath1, FileMode.Open)

                    ' The stream is flushed and closed once the picture has been built from it.
                    PcBProductImageshow.Image = CopyImageFromStream(fStream)
                    fStream.Flush()
                    fStream.Close()
                    ' After a picture loads, lblMain is set apart in brown from the four other
                    ' labels in blue, and RadioButton1 is checked.
                    lblMain.ForeColor = Color.Brown
                    lblFirst.ForeColor = Color.DodgerBlue
                    lblSecond.ForeColor = Color.DodgerBlue
                    lblThird.ForeColor = Color.DodgerBlue
                    lblFourth.ForeColor = Color.DodgerBlue
                    RadioButton1.Checked = True
                End If
            End If
        End If
        ' Under On Error Resume Next this close also runs after a failed query or file read, so
        ' the recordset is not left open.
        If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
    End Sub

    ''' <summary>
    ''' Runs on every change to prdid, including each typed digit. The form and all three grids are
    ''' cleared first so nothing from the previous product remains, then the product row is read
    ''' with prdid.Text as the parameter, matched against val(pno1).
    ''' </summary>
    Private Sub prdid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles prdid.TextChanged
        On Error Resume Next
        G_OleCon = New OleDbConnection(ADOStrcnn)
        G_OleCon.Open()
        ClearEntry(Me)
        grdRelatedProduct.Rows.Clear()
        grdAddOnProduct.Rows.Clear()
        grdSimilarProduct.Rows.Clear()
        ' An empty number also clears the name label and Button1's text and calls
        ' ECommerceProductModel.ClearFunction.
        If prdid.Text = "" Then
            LblMainProductShow.Text = ""
            Button1.Text = ""
            ECommerceProductModel.ClearFunction(Me)
        End If
        Dim str2 As String = "Select Product.pno1,Product.ImgProductPath,Product.Pname From Product where val(pno1) = ?"
        Dim dtbl As New DataTable
        Dim ad As New OleDb.OleDbDataAdapter(str2, G_OleCon)
        ad.SelectCommand.Parameters.AddWithValue("@pno1", prdid.Text)
        ad.Fill(dtbl)
        If dtbl.Rows.Count > 0 Then
            LblMainProductShow.Text = dtbl.Rows(0)("Pname")
            ' Button1's text carries the stored image path. The picture is loaded only when that
            ' path is not null; otherwise txtImageId is emptied.
            If Not IsDBNull(dtbl.Rows(0)("ImgProductPath")) Then
                Button1.Text = dtbl.Rows(0)("ImgProductPath").ToString
                rKReadProductImage()
            Else
                txtImageId.Text = ""
            End If
            ' Details are read only when a product row was found; for an unknown number only the
            ' name label is blanked.
            Call Sk_ReadECommerceProductDetails(Me)
        Else
            LblMainProductShow.Text = ""
        End If
        ' These two calls run whether or not the product was found, and they use G_Con, not the
        ' OleDb connection opened above.
        SK_ModGlobal.SK_CheckMultiIntSno(prdid, TextBox1, "Sno", "Sub_Name", "EProduct", G_Con)
        SK_ModGlobal.SK_SavemultiIntSno(prdid, "Sno", "EProduct", G_Con)
        G_OleCon.Close()
    End Sub

    ''' <summary>
    ''' Escape confirms the number with the same check prdid_Validating uses. A rejected number
    ''' keeps focus in prdid; an accepted and saved one moves focus to BtnAccept.
    ''' </summary>
    Private Sub prdid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles prdid.KeyDown
        On Error Resume Next
        Dim StrSessnName As String = My.Computer.Name.ToString
        If e.KeyCode = Keys.Escape Then
            ' The machine name is passed to the check as the session name, and the same name is
            ' shown in the message.
            If SK_ModGlobal.Sk_MultiIntNoCreatable(prdid, "Sno", " ", "[EProduct]", G_Con, StrSessnName) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & StrSessnName & " ???", MsgBoxStyle.Information)
                prdid.Focus()
                Exit Sub
            Else
                If SK_ModGlobal.SK_SavemultiIntSno(prdid, "Sno", "[EProduct]", G_Con) Then
                    ' A checked CheckBox1 asks for the details to be read again once; it is
                    ' cleared straight after the read.
                    If CheckBox1.Checked = True Then
                        Call Sk_ReadECommerceProductDetails(Me)
                        CheckBox1.Checked = False
                    End If
                    BtnAccept.Focus()
                End If
            End If
            ' With no sub-group name, focus ends on BtnClose, overriding the earlier move to
            ' BtnAccept.
            If txtsubgroupname.Text = "" Then BtnClose.Focus()
        End If
    End Sub

    Private Sub prdid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles prdid.KeyPress
        On Error Resume Next
        ' Each key passes through KeyF, then SK_SerialNoValidate (which is given CheckBox1), then
        ' KeyValidate, before Enter is tested.
        SK_ModGlobal.KeyF(e)
        SK_ModGlobal.SK_SerialNoValidate(e, CheckBox1)
        SK_ModGlobal.KeyValidate(e)
        If Asc(e.KeyChar) = 13 Then
            txtsubgroupname.Focus()
        End If
    End Sub

    Private Sub prdid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles prdid.KeyUp
        On Error Resume Next
        Dim F_KEY As Short = e.KeyCode
        ' Every released key is passed to JK_PrevMultiIntSno, not just F2.
        Call JK_PrevMultiIntSno(e.KeyCode, prdid, "Sno", "", "[EProduct]", G_Con, #12:00:00 AM#, "", 0)
        ' Key code 113 is Keys.F2, which also opens a list of all EProduct records.
        If F_KEY = 113 Then
            Dim StrBom As String, StrBomWidth As String, StrBomAlign As String, strbomSql As String

            ' Six headers, six widths and six alignments match the six columns of the SELECT
            ' below; prdid is passed both as the field and as the following control.
            StrBom = "NO,New Arivals Name,Sub Name,Availablity Delivery Status,Related Product,Similar Product"
            StrBomWidth = "700,2800,2800,2800,2500,2500"
            StrBomAlign = "1,1,1,1,1,1"

            strbomSql = "Select Sno,New_Arivals,Sub_Name,Availability_Delivery_Status,Related_Porduct,Similar_Product from [EProduct]"

            Call Sk_MultiColSelectionWindow(prdid, strbomSql, G_Con, prdid, StrBom, StrBomWidth, StrBomAlign, 1, 0, Nothing, "ECommerce Product", 0, 1, strbomSql, 0, Nothing, "", "", 0, "", 0)
        End If
    End Sub

    Private Sub prdid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles prdid.GotFocus
        On Error Resume Next
        ' BkColor is one shared field, so it holds the colour of whichever field gained focus most
        ' recently; each LostFocus handler puts that value back.
        BkColor = prdid.BackColor
        prdid.BackColor = Color.Lime
    End Sub

    Private Sub prdid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles prdid.LostFocus
        ' Without an error handler here, any failure in restoring the colour surfaces to the
        ' caller.
        prdid.BackColor = BkColor
    End Sub

    Private Sub prdid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles prdid.Validating
        On Error Resume Next
        Dim StrSessnName As String = My.Computer.Name.ToString
        ' Leaving prdid repeats the Escape check, so moving away by mouse or Tab is checked too.
        If SK_ModGlobal.Sk_MultiIntNoCreatable(prdid, "Sno", " ", "[EProduct]", G_Con, StrSessnName) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & StrSessnName & " ???", MsgBoxStyle.Information)
            prdid.Focus()
            ' Setting e.Cancel keeps focus in prdid until the number is accepted.
            e.Cancel = True
            Exit Sub
        Else
            If SK_ModGlobal.SK_SavemultiIntSno(prdid, "Sno", "[EProduct]", G_Con) Then
                If CheckBox1.Checked = True Then
                    Call Sk_ReadECommerceProductDetails(Me)
                    CheckBox1.Checked = False
                End If
                BtnAccept.Focus()
            End If
        End If
        ' Runs after either branch except the rejected one, which exits above; an empty sub-group
        ' name sends focus to BtnClose.
        If txtsubgroupname.Text = "" Then BtnClose.Focus()
    End Sub

    Private Sub txtsubgroupname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsubgroupname.GotFocus
        On Error Resume Next
        ' Saves txtsubgroupname's own colour before the lime highlight, for
        ' txtsubgroupname_LostFocus to restore.
        BkColor = txtsubgroupname.BackColor
        txtsubgroupname.BackColor = Color.Lime
    End Sub

    Private Sub txtnewArivalsName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnewArivalsName.TextChanged

    End Sub

    Private Sub txtnewArivalsName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnewArivalsName.GotFocus
        On Error Resume Next
        ' Same highlight as the other fields; txtnewArivalsName_LostFocus puts the saved colour
        ' back.
        BkColor = txtnewArivalsName.BackColor
        txtnewArivalsName.BackColor = Color.Lime
    End Sub

    Private Sub txtsutablefor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsutablefor.GotFocus
        On Error Resume Next
        ' Overwrites BkColor with txtsutablefor's colour before turning it lime.
        BkColor = txtsutablefor.BackColor
        txtsutablefor.BackColor = Color.Lime
    End Sub

    Private Sub txtaddonproduct_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtaddonproduct.GotFocus
        On Error Resume Next
        ' Overwrites BkColor with txtaddonproduct's colour before turning it lime.
        BkColor = txtaddonproduct.BackColor
        txtaddonproduct.BackColor = Color.Lime
    End Sub

    Private Sub txtcolor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolor.TextChanged

    End Sub

    Private Sub txtcolor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcolor.GotFocus
        On Error Resume Next
        ' Overwrites BkColor with txtcolor's colour before turning it lime.
        BkColor = txtcolor.BackColor
        txtcolor.BackColor = Color.Lime
    End Sub

    Private Sub txtsimilarproduct_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsimilarproduct.TextChanged

    End Sub

    Private Sub txtsimilarproduct_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsimilarproduct.GotFocus
        On Error Resume Next
        ' Overwrites BkColor with txtsimilarproduct's colour before turning it lime.
        BkColor = txtsimilarproduct.BackColor
        txtsimilarproduct.BackColor = Color.Lime
    End Sub

    Private Sub txtdescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdescription.GotFocus
        On Error Resume Next
        ' Saves txtdescription's colour for txtdescription_LostFocus to restore.
        BkColor = txtdescription.BackColor
        txtdescription.BackColor = Color.Lime
    End Sub

    Private Sub txtrelatedproduct_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrelatedproduct.GotFocus
        On Error Resume Next
        ' Saves txtrelatedproduct's colour for txtrelatedproduct_LostFocus to restore.
        BkColor = txtrelatedproduct.BackColor
        txtrelatedproduct.BackColor = Color.Lime
    End Sub

    Private Sub txtAvailablitydeliverystatus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAvailablitydeliverystatus.TextChanged

    End Sub

    Private Sub txtAvailablitydeliverystatus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAvailablitydeliverystatus.GotFocus
        On Error Resume Next
        ' Saves txtAvailablitydeliverystatus's colour for its LostFocus handler to restore.
        BkColor = txtAvailablitydeliverystatus.BackColor
        txtAvailablitydeliverystatus.BackColor = Color.Lime
    End Sub

    Private Sub txtworktag_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtworktag.GotFocus
        On Error Resume Next
        ' Saves txtworktag's colour for txtworktag_LostFocus to restore.
        BkColor = txtworktag.BackColor
        txtworktag.BackColor = Color.Lime
    End Sub

    Private Sub txtworktag_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtworktag.LostFocus
        On Error Resume Next
        ' Puts back the colour saved in BkColor by txtworktag_GotFocus.
        txtworktag.BackColor = BkColor
    End Sub

    Private Sub txtAvailablitydeliverystatus_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAvailablitydeliverystatus.LostFocus
        On Error Resume Next
        ' Puts back the colour saved by txtAvailablitydeliverystatus_GotFocus.
        txtAvailablitydeliverystatus.BackColor = BkColor
    End Sub

    Private Sub txtrelatedproduct_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrelatedproduct.LostFocus
        On Error Resume Next
        ' Puts back the colour saved by txtrelatedproduct_GotFocus.
        txtrelatedproduct.BackColor = BkColor
    End Sub

    Private Sub txtdescription_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdescription.LostFocus
        On Error Resume Next
        ' Puts back the colour saved by txtdescription_GotFocus.
        txtdescription.BackColor = BkColor
    End Sub

    Private Sub txtsubgroupname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsubgroupname.LostFocus
        On Error Resume Next
        ' Puts back the colour saved by txtsubgroupname_GotFocus.
        txtsubgroupname.BackColor = BkColor
    End Sub

    Private Sub txtnewArivalsName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnewArivalsName.LostFocus
        On Error Resume Next
        ' Puts back the colour that txtnewArivalsName_GotFocus saved in BkColor.
        txtnewArivalsName.BackColor = BkColor
    End Sub
End Class
