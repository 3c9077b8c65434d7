Option Compare Text

Imports ADODB
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Win32
Imports System.Drawing.Color

Public Class Rk_FrmFactoryMaster
    ''' <summary>
    ''' Used through ColorTranslator.FromOle, which reads the value as an OLE colour laid out as
    ''' 0x00BBGGRR, so &amp;HFF00 puts full intensity in the green byte. Buttons take this colour on
    ''' Leave and Color.Red on Enter.
    ''' </summary>
    Private Const vbGreen As Integer = &HFF00
    ''' <summary>
    ''' Shared by every input box. Each GotFocus stores its box's current colour here before
    ''' painting it Lime, and each LostFocus paints its box back with whatever was stored last, so
    ''' the scheme relies on one box losing focus before the next one gains it.
    ''' </summary>
    Dim BkColor

    ''' <summary>
    ''' The close goes ahead only when SK_UnloadForm returns True for CheckBox1 and the prompt text;
    ''' otherwise e.Cancel keeps the form open.
    ''' </summary>
    Private Sub Rk_FrmFactoryMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next

        If SK_UnloadForm(CheckBox1, "Reject ???") Then
            SK_CheckMultiStrSno(txtSno, Textbox1, "SNO", " ", "Factorymaster", G_Con)
        Else
            e.Cancel = True
        End If

        ' This and the collection below run whether or not the close was cancelled.
        BkColor = Nothing
        GC.Collect()

    End Sub

    Private Sub Rk_FrmFactoryMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Assigning Text here raises txtSno_TextChanged, so the form at once loads whatever is
        ' stored under the new serial.
        txtSno.Text = SK_NewMultiIntSNo("SNO", "Factorymaster", G_Con, "", "")
        ' Keeps the serial box out of the tab order until txtSname is entered (see
        ' txtSname_Enter).
        txtSno.TabStop = False
        ' Lets Reject be clicked even while a box's Validating handler is cancelling focus
        ' changes.
        BtnReject.CausesValidation = False
    End Sub

    ''' <summary>
    ''' Pulls the current product grid row back into the edit boxes for changing. It does nothing
    ''' when the row's first cell is zero or blank (Val of "" is 0), or when txtcindexproduct
    ''' already holds an index, meaning a row is already out for editing. The item count drops by
    ''' one here and rKProductdetailAddinGrid adds one back, so a row taken out and returned leaves
    ''' the count unchanged, e.g. 3 to 2 and back to 3.
    ''' </summary>
    Public Sub rKProductdetailAddUp()
        Dim c2, cundex As Integer
        On Error Resume Next
        cundex = Dgproduct.CurrentRow.Index


        If Val(Dgproduct(0, cundex).Value) = 0 Then
            Exit Sub
        End If
        If txtcindexproduct.Text <> "" Then Exit Sub
        txtnoofitemproduct.Text = Val(txtnoofitemproduct.Text) - 1

        txtcindexproduct.Text = ""
        ' The stored index is what rKProductdetailAddinGrid later writes back into, instead of
        ' appending a new row.
        txtcindexproduct.Text = cundex

        If Not IsDBNull(Dgproduct(0, cundex).Value) Then
            txtpno1.Text = Val(Dgproduct(0, cundex).Value)
        End If
        If Not IsDBNull(Dgproduct(0, cundex).Value) Then
            txtproductname.Text = Dgproduct(1, cundex).Value
        End If


        ' Both cells are blanked rather than the row removed, so the row keeps its position for
        ' the write-back. RkAddFactorymaster1 skips rows whose first cell is zero, and a blank
        ' name no longer matches in rkCheckDupPno1Product, so the product being edited is not
        ' counted as its own duplicate.
        For c2 = 0 To 1
            Dgproduct(c2, cundex).Value = ""
        Next

        txtproductname.Focus()
        c2 = 0 : cundex = 0
    End Sub
    ''' <summary>
    ''' Vehicle counterpart of rKProductdetailAddUp with the same two guards: a zero first cell, or
    ''' a non-empty txtcindexvehicle, stops it.
    ''' </summary>
    Public Sub rKVehicledetailAddUp()
        Dim c2, cundex As Integer
        On Error Resume Next
        cundex = dgvehicle.CurrentRow.Index


        If Val(dgvehicle(0, cundex).Value) = 0 Then
            Exit Sub
        End If
        If txtcindexvehicle.Text <> "" Then Exit Sub

        txtcindexvehicle.Text = ""
        txtcindexvehicle.Text = cundex

        If Not IsDBNull(dgvehicle(0, cundex).Value) Then
            txtvehicleno.Text = Val(dgvehicle(0, cundex).Value)
        End If
        If Not IsDBNull(dgvehicle(0, cundex).Value) Then
            txtVehiclename.Text = dgvehicle(1, cundex).Value
        End If


        ' Blanked in place for the same reasons as in the product grid: the write-back reuses the
        ' row, and saving skips zero first cells.
        For c2 = 0 To 1
            dgvehicle(c2, cundex).Value = ""
        Next

        txtVehiclename.Focus()
        c2 = 0 : cundex = 0
    End Sub
    ''' <summary>
    ''' Writes the edit boxes into the product grid and clears them for the next entry. With no
    ''' stored index a new row is appended and used, its index being RowCount - 1; with an index
    ''' from rKProductdetailAddUp that row is overwritten. The number goes in as Val of the text, so
    ''' a blank number is stored as 0, and the item count rises in both cases.
    ''' </summary>
    Public Sub rKProductdetailAddinGrid()
        Dim cdex As Integer
        On Error Resume Next
        txtnoofitemproduct.Text = Val(txtnoofitemproduct.Text) + 1
        If txtcindexproduct.Text = "" Then
            Dgproduct.Rows.Add()
            cdex = Dgproduct.RowCount - 1
        Else
            cdex = Val(txtcindexproduct.Text)
        End If

        Dgproduct(0, cdex).Value = Val(txtpno1.Text)
        Dgproduct(1, cdex).Value = txtproductname.Text.Trim

        ' Clearing the index ends the edit, which allows the next AddUp.
        txtcindexproduct.Text = ""
        txtpno1.Text = ""
        txtproductname.Text = ""

        txtproductname.Focus()
        cdex = 0

    End Sub
    ''' <summary>
    ''' Vehicle version: appends a row or overwrites the one named by txtcindexvehicle, storing Val
    ''' of the vehicle number and the trimmed name.
    ''' </summary>
    Public Sub rKVehicledetailAddinGrid()
        Dim cdex As Integer
        On Error Resume Next
        txtnoofitemvehicle.Text = Val(txtnoofitemvehicle.Text) + 1
        If txtcindexvehicle.Text = "" Then
            dgvehicle.Rows.Add()
            cdex = dgvehicle.RowCount - 1
        Else
            cdex = Val(txtcindexvehicle.Text)
        End If

        dgvehicle(0, cdex).Value = Val(txtvehicleno.Text)
        dgvehicle(1, cdex).Value = txtVehiclename.Text.Trim

        txtcindexvehicle.Text = ""

        txtvehicleno.Text = ""
        txtVehiclename.Text = ""
        txtVehiclename.Focus()
        cdex = 0

    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure shows a message, focuses the offending box and
    ''' stops. The serial must be present, must not be the text "0", and a product name must be
    ''' given. The name must not already be in the grid, and the product number must not already be
    ''' linked to a different factory serial. Only then is the line added.
    ''' </summary>
    Private Sub Btnproduct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnproduct.Click
        On Error Resume Next

        If txtSno.Text.Trim = "" Then
            MsgBox("Please Enter The Sno !!!", MsgBoxStyle.Information)
            txtSno.Focus() : Exit Sub
        End If
        If txtSno.Text = "0" Then
            MsgBox("Serial No. Cannot Be Zero !!!", MsgBoxStyle.Information)
            txtSno.Focus() : Exit Sub
        End If
        If txtproductname.Text = "" Then
            MsgBox("Please Select The Product Name !!!", MsgBoxStyle.Information)
            txtproductname.Focus()
            Exit Sub
        End If
        If rkCheckDupPno1Product() = True Then
            MsgBox("Duplicate Product Name Not Allowed !!!", MsgBoxStyle.Information)
            txtproductname.Focus() : Exit Sub
        End If
        If RKDuplicateProdroductNo1(txtpno1, txtSno, "Pno1", "FactoryProductDetails", G_Con) Then
            MsgBox("Duplicate Product Name Not Allowed Because Used in Any Factory No !!!", MsgBoxStyle.Information)
            txtproductname.Focus() : Exit Sub
        End If

        rKProductdetailAddinGrid()

    End Sub

    ''' <summary>
    ''' Scans column 1 of every product grid row for the trimmed product name and stops at the first
    ''' match. Under Option Compare Text the match ignores case, so "bolt" and "BOLT" count as the
    ''' same name. A DBNull cell is not read.
    ''' </summary>
    Public Function rkCheckDupPno1Product() As Boolean
        On Error Resume Next

        rkCheckDupPno1Product = False
        Dim StrName As String = txtproductname.Text.Trim
        Dim StrGrid As String = ""
        Dim i As Integer

        For i = 0 To Dgproduct.Rows.Count - 1
            If Not IsDBNull(Dgproduct(1, i).Value) Then
                StrGrid = Dgproduct(1, i).Value.ToString.Trim
            End If
            If StrGrid = StrName Then
                rkCheckDupPno1Product = True
                Exit For
            End If
        Next

        StrName = Nothing
        StrGrid = Nothing
        i = 0
    End Function

    ''' <summary>
    ''' Looks in Tblname for a row whose F_Intfield, passed through Val in the query, equals the
    ''' product number text, and takes the first column of the first matching row as the serial that
    ''' owns it. It returns True only when that serial differs from P_Sno: product 5 stored under
    ''' serial 3 while editing serial 7 gives True, and under serial 7 gives False. No match gives
    ''' False.
    ''' </summary>
    Public Function RKDuplicateProdroductNo1(ByVal P_Startprodno As System.Windows.Forms.TextBox, ByVal P_Sno As System.Windows.Forms.TextBox, ByVal F_Intfield As String, ByVal Tblname As String, ByVal conS As ADODB.Connection) As Boolean
        On Error Resume Next
        Dim SNO1, Recordcount1 As Integer
        Dim StrAdd As String = ""
        Dim rsloc As New ADODB.Recordset
        RKDuplicateProdroductNo1 = False

        ' Single quotes in the number text are doubled so the value stays one SQL string literal.
        StrAdd = "Select * from " & Tblname & " where val(" & F_Intfield & ")='" & Replace(P_Startprodno.Text, "'", "''") & "' "

        ' A static cursor makes RecordCount report the real number of matching rows.
        rsloc.Open(StrAdd, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Recordcount1 = rsloc.RecordCount

        If Recordcount1 > 0 Then
            SNO1 = rsloc.Fields(0).Value

            If Val(SNO1) <> Val(P_Sno.Text) Then
                RKDuplicateProdroductNo1 = True
            End If

        End If
        If rsloc IsNot Nothing Then
            rsloc.Close()
        End If

        SNO1 = Nothing
        Recordcount1 = Nothing
        StrAdd = Nothing
        rsloc = Nothing
    End Function

    ''' <summary>
    ''' Enter is suppressed so the grid's own Enter handling does not run before the current row is
    ''' pulled into the edit boxes. F9 returns to the product name box.
    ''' </summary>
    Private Sub Dgproduct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Dgproduct.KeyDown
        On Error Resume Next

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            rKProductdetailAddUp()
        End If
        If e.KeyCode = Keys.F9 Then
            txtproductname.Focus()
        End If
    End Sub

    Private Sub Dgproduct_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Dgproduct.MouseDoubleClick
        On Error Resume Next
        rKProductdetailAddUp()
    End Sub

    ''' <summary>
    ''' Same Enter and double-click behaviour for the vehicle grid; F9 here also goes to the product
    ''' name box.
    ''' </summary>
    Private Sub dgvehicle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvehicle.KeyDown
        On Error Resume Next

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            rKVehicledetailAddUp()
        End If
        If e.KeyCode = Keys.F9 Then
            txtproductname.Focus()
        End If
    End Sub

    Private Sub dgvehicle_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvehicle.MouseDoubleClick
        On Error Resume Next
        rKVehicledetailAddUp()
    End Sub

    ''' <summary>
    ''' Same checks as Btnproduct_Click without the cross-factory lookup: a serial, not the text
    ''' "0", a vehicle name, and no repeat of that name in the vehicle grid.
    ''' </summary>
    Private Sub Btnvehicle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnvehicle.Click
        On Error Resume Next

        If txtSno.Text.Trim = "" Then
            MsgBox("Please Enter The Sno !!!", MsgBoxStyle.Information)
            txtSno.Focus() : Exit Sub
        End If
        If txtSno.Text = "0" Then
            MsgBox("Serial No. Cannot Be Zero !!!", MsgBoxStyle.Information)
            txtSno.Focus() : Exit Sub
        End If
        If txtVehiclename.Text = "" Then
            MsgBox("Please Select The Vehicle Name !!!", MsgBoxStyle.Information)
            txtVehiclename.Focus()
            Exit Sub
        End If
        If rkCheckDupVehicleno1() = True Then
            MsgBox("Duplicate Vehicle Name Not Allowed !!!", MsgBoxStyle.Information)
            txtVehiclename.Focus() : Exit Sub
        End If

        rKVehicledetailAddinGrid()

    End Sub

    ''' <summary>
    ''' Same case-insensitive, first-match scan as rkCheckDupPno1Product, over column 1 of the
    ''' vehicle grid.
    ''' </summary>
    Public Function rkCheckDupVehicleno1() As Boolean
        On Error Resume Next

        rkCheckDupVehicleno1 = False
        Dim StrName As String = txtVehiclename.Text.Trim
        Dim StrGrid As String = ""
        Dim i As Integer

        For i = 0 To dgvehicle.Rows.Count - 1
            If Not IsDBNull(dgvehicle(1, i).Value) Then
                StrGrid = dgvehicle(1, i).Value.ToString.Trim
            End If
            If StrGrid = StrName Then
                rkCheckDupVehicleno1 = True
                Exit For
            End If
        Next

        StrName = Nothing
        StrGrid = Nothing
        i = 0
    End Function

    ''' <summary>
    ''' Load takes txtSno out of the tab order; reaching the name box puts it back, so the user can
    ''' tab back to the serial afterwards.
    ''' </summary>
    Private Sub txtSname_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSname.Enter
        On Error Resume Next

        If txtSno.TabStop = False Then
            txtSno.TabStop = True
        End If
    End Sub

    Private Sub txtSname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSname.GotFocus
        On Error Resume Next

        With txtSname
            ' Selecting everything lets typing replace the old text, and the saved colour is what
            ' LostFocus restores.
            .SelectAll()
            BkColor = .BackColor
            .BackColor = Lime
        End With
    End Sub

    Private Sub txtSname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSname.KeyDown
        On Error Resume Next

        Keyb(e)
    End Sub

    Private Sub txtSname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSname.KeyPress
        On Error Resume Next

        ' Codes 97 to 122 are the ASCII lowercase letters, so 'a' (97) becomes 'A' before KeyF
        ' sees the key.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        KeyF(e)
    End Sub

    Private Sub txtSname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSname.LostFocus
        On Error Resume Next
        With txtSname

            .BackColor = BkColor
        End With
    End Sub

    ''' <summary>
    ''' Opens the product picker over the two-column product query ordered by name, then calls
    ''' SK_Strvalidate with the name box, txtpno1 and the pno1 and pname columns of product. The
    ''' caption list and the number list each carry one entry per selected column.
    ''' </summary>
    Private Sub txtproductname_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtproductname.DoubleClick
        On Error Resume Next
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim Str1, Str2, P_Str3, strSql As String
        Str1 = "PNO1, PRODUCT NAME"
        Str2 = "1000,3000"
        P_Str3 = "1,1"
        strSql = "SELECT product.pno1, product.pname FROM product ORDER BY product.pname"
        Sk_MultiColSelectionWindow(txtproductname, strSql, G_Con, Btnproduct, Str1, Str2, P_Str3, 1, 0, Nothing, "LIST OF PRODUCT", 0, 1, strSql, 0, Nothing, "", "", 0, "", 0)
        SK_Strvalidate(txtproductname, txtpno1, "pno1", "pname", "product", G_Con, "")

        strSql = Nothing
        Str1 = Nothing
        Str2 = Nothing
        P_Str3 = Nothing

    End Sub
    Private Sub txtproductname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtproductname.GotFocus
        On Error Resume Next

        With txtproductname
            .SelectAll()
            BkColor = .BackColor
            .BackColor = Lime
        End With
    End Sub
    Private Sub txtproductname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtproductname.KeyDown
        On Error Resume Next


        ' Escape moves on to the vehicle name when at least one product line exists, otherwise to
        ' Btnproduct.
        If e.KeyCode = Keys.Escape Then
            If Val(txtnoofitemproduct.Text) > 0 Then
                txtVehiclename.Focus()
            Else
                Btnproduct.Focus()
            End If
        End If
        ' F9 jumps into the product grid at row 0, but only when the count is above zero, since an
        ' empty grid has no cell to point at.
        If e.KeyCode = Keys.F9 Then
            If Val(txtnoofitemproduct.Text) > 0 Then

                Dgproduct.CurrentCell = Dgproduct(0, 0)
                Dgproduct.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' On Enter, a blank name or a False from SK_Strvalidate opens the product picker and validates
    ''' again. A name that validates goes on to KeyF instead. Other keys are only uppercased.
    ''' </summary>
    Private Sub txtproductname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtproductname.KeyPress
        On Error Resume Next

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        Dim StSql As String = ""
        If Asc(e.KeyChar) = 13 Then
            If txtproductname.Text.Trim = "" Or Not SK_Strvalidate(txtproductname, txtpno1, "pno1", "Pname", "product", G_Con, "") Then

                SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK

                Dim Str1, Str2, P_Str3 As String
                Str1 = "PNO1, PRODUCT NAME"
                Str2 = "1000,3000"
                P_Str3 = "1,1"
                StSql = "SELECT product.pno1, product.pname FROM product ORDER BY product.pname"
                Sk_MultiColSelectionWindow(txtproductname, StSql, G_Con, Btnproduct, Str1, Str2, P_Str3, 1, 0, Nothing, "LIST OF PRODUCT", 0, 1, StSql, 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(txtproductname, txtpno1, "pno1", "pname", "product", G_Con, "")

                Str1 = Nothing
                Str2 = Nothing
                P_Str3 = Nothing
            Else
                KeyF(e)
            End If

        End If

        StSql = Nothing
    End Sub
    Private Sub txtproductname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtproductname.LostFocus
        On Error Resume Next
        With txtproductname

            .BackColor = BkColor
        End With
    End Sub
    ''' <summary>
    ''' Cancelling keeps focus in the box while SK_Strvalidate returns False; BtnReject bypasses
    ''' this because Load turned off its CausesValidation.
    ''' </summary>
    Private Sub txtproductname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtproductname.Validating
        On Error Resume Next
        If Not SK_Strvalidate(txtproductname, txtpno1, "pno1", "pname", "product", G_Con, "") Then
            e.Cancel = True
        End If
    End Sub

    Private Sub BtnReject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Click
        On Error Resume Next

        ' The close still passes through the FormClosing handler, which can cancel it.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Vehicle picker built the same way as the product picker, over VehicleMaster, with
    ''' txtvehicleno as the number box.
    ''' </summary>
    Private Sub txtVehiclename_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVehiclename.DoubleClick
        On Error Resume Next
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim Str1, Str2, P_Str3, strSql As String
        Str1 = "SNO, VEHICLE NAME"
        Str2 = "1000,3000"
        P_Str3 = "1,1"
        strSql = "SELECT VehicleMaster.sno, VehicleMaster.vehiclename FROM VehicleMaster ORDER BY VehicleMaster.vehiclename"
        Sk_MultiColSelectionWindow(txtVehiclename, strSql, G_Con, Btnvehicle, Str1, Str2, P_Str3, 1, 0, Nothing, "LIST OF VEHICLE", 0, 1, "", 0, Nothing, "", "", 0, "", 0)
        SK_Strvalidate(txtVehiclename, txtvehicleno, "sno", "vehiclename", "VehicleMaster", G_Con, "")

        strSql = Nothing
        Str1 = Nothing
        Str2 = Nothing
        P_Str3 = Nothing

    End Sub
    Private Sub txtVehiclename_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVehiclename.GotFocus
        On Error Resume Next

        With txtVehiclename
            .SelectAll()
            BkColor = .BackColor
            .BackColor = Lime
        End With
    End Sub

    Private Sub txtVehiclename_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVehiclename.KeyDown
        On Error Resume Next


        ' Escape leaves the vehicle box for Reject when no factory name has been typed, otherwise
        ' for Accept.
        If e.KeyCode = Keys.Escape Then

            If txtSname.Text.Trim = "" Then
                BtnReject.Focus()

            Else
                BtnAccept.Focus()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Enter handling mirrors txtproductname_KeyPress, checked against VehicleMaster.
    ''' </summary>
    Private Sub txtVehiclename_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVehiclename.KeyPress
        On Error Resume Next

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        Dim StSql As String = ""
        If Asc(e.KeyChar) = 13 Then
            If txtVehiclename.Text.Trim = "" Or Not SK_Strvalidate(txtVehiclename, txtvehicleno, "sno", "vehiclename", "VehicleMaster", G_Con, "") Then

                SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK

                Dim Str1, Str2, P_Str3 As String
                Str1 = "SNO, VEHICLE NAME"
                Str2 = "1000,3000"
                P_Str3 = "1,1"
                StSql = "SELECT VehicleMaster.sno, VehicleMaster.vehiclename FROM VehicleMaster ORDER BY VehicleMaster.vehiclename"
                Sk_MultiColSelectionWindow(txtVehiclename, StSql, G_Con, Btnvehicle, Str1, Str2, P_Str3, 1, 0, Nothing, "LIST OF VEHICLE", 0, 1, "", 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(txtVehiclename, txtvehicleno, "sno", "vehiclename", "VehicleMaster", G_Con, "")

                Str1 = Nothing
                Str2 = Nothing
                P_Str3 = Nothing
            Else
                KeyF(e)
            End If

            StSql = Nothing
        End If
    End Sub

    Private Sub txtVehiclename_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVehiclename.LostFocus
        On Error Resume Next
        With txtVehiclename

            .BackColor = BkColor
        End With
    End Sub
    Private Sub txtVehiclename_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVehiclename.Validating
        On Error Resume Next
        ' Same focus-holding check as the product name box, against VehicleMaster.
        If Not SK_Strvalidate(txtVehiclename, txtvehicleno, "sno", "vehiclename", "VehicleMaster", G_Con, "") Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Checks the serial, the "0" text and the factory name, and asks SK_DplRecord about the name
    ''' in Factorymaster before confirming. The prompt is built from the button caption without its
    ''' first character, the &amp; access-key marker. "&amp;Modify" gives four spaces, "Modify !!!
    ''' ", a carriage return and "Are You Sure ?". Only Yes saves.
    ''' </summary>
    Private Sub BtnAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next

        Dim Str As String
        Dim St As String
        Dim AllowFlag As MsgBoxResult

        If txtSno.Text.Trim = "" Then
            MsgBox("Please Enter The Sno !!!", MsgBoxStyle.Information)
            txtSno.Focus() : Exit Sub
        End If
        If txtSno.Text = "0" Then
            MsgBox("Serial No. Cannot Be Zero !!!", MsgBoxStyle.Information)
            txtSno.Focus() : Exit Sub
        End If
        If txtSname.Text.Trim = "" Then
            MsgBox("Please Enter The Factory Name !!!", MsgBoxStyle.Information)
            txtSname.Focus() : Exit Sub
        Else
            If SK_DplRecord("Sno", "Sname", "Factorymaster", txtSno.Text, txtSname.Text.Trim, G_Con) Then
                MsgBox("Duplicate Factory Name Not Allowed !!!", MsgBoxStyle.Information)
                txtSname.Focus() : Exit Sub
            End If
        End If
        Str = BtnAccept.Text.Trim
        St = Space(4) & Mid$(Str, 2, Str.Length()) & " !!! " & Chr(13) & "Are You Sure ?"
        AllowFlag = MsgBox(St, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If AllowFlag = MsgBoxResult.Yes Then
            RkAddFactorymaster1()
        End If

        Str = Nothing
        St = Nothing
        AllowFlag = Nothing


    End Sub
    ''' <summary>
    ''' Saves the header, then rebuilds both detail lists for the serial. The header row is fetched
    ''' by serial; when none exists a new one is added and given the serial, otherwise the loaded
    ''' row is edited in place. A blank name leaves the stored Sname as it was, and a blank supplier
    ''' number is stored as 0 because of Val.
    ''' </summary>
    Public Sub RkAddFactorymaster1()
        On Error Resume Next

        Dim rsloc As New ADODB.Recordset
        Dim StrAdd As String
        Dim RecordCount As Integer = 0
        StrAdd = ""
        Dim C1 As Integer

        Dim sno As Integer

        sno = Val(txtSno.Text)
        StrAdd = "Select * from Factorymaster where sno = " & sno & "" & ""

        rsloc.Open(StrAdd, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        RecordCount = rsloc.RecordCount

        If RecordCount = 0 Then
            rsloc.AddNew()
        End If


        If RecordCount = 0 Then
            rsloc.Fields("Sno").Value = Val(txtSno.Text)
        End If

        If txtSname.Text.Trim <> "" Then
            rsloc.Fields("Sname").Value = txtSname.Text.Trim
        End If

        rsloc.Fields("Suppliercode").Value = Val(txtsupplierno.Text)


        ' Update commits an added row; UpdateBatch with adAffectCurrent commits the changes to the
        ' row that was already loaded.
        If RecordCount = 0 Then
            rsloc.Update()
        Else
            rsloc.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If

        If RecordCount = 0 Then
            rsloc.Update()
        Else
            rsloc.UpdateBatch(ADODB.AffectEnum.adAffectCurrent)
        End If
        If rsloc IsNot Nothing Then
            rsloc.Close()
        End If
        ' P_MasterStr receives the saved factory name after the header write.
        P_MasterStr = txtSname.Text.Trim

        '''''PROD1
        StrAdd = "delete * from FactoryProductDetails where sno=" & sno & " "
        ' All detail rows for the serial are deleted and then re-inserted from the grid, so rows
        ' removed or blanked in the grid vanish from the table. Rows whose first cell is zero,
        ' including rows blanked by AddUp, are not written.
        G_Con.Execute(StrAdd)

        For C1 = 0 To Dgproduct.Rows.Count - 1
            If Val(Dgproduct(0, C1).Value) <> 0 Then

                StrAdd = "Insert Into FactoryProductDetails(sno,pno1)values(" & sno & "," & Val(Dgproduct(0, C1).Value) & ")"
                G_Con.Execute(StrAdd)

            End If

        Next

        'factoryvehicledetail
        StrAdd = "delete * from factoryvehicledetail where sno=" & sno & " "
        G_Con.Execute(StrAdd)

        For C1 = 0 To dgvehicle.Rows.Count - 1
            If Val(dgvehicle(0, C1).Value) <> 0 Then

                ' Single quotes in the vehicle name are doubled, so A'B is written as 'A''B'.
                StrAdd = "Insert Into factoryvehicledetail(sno,vehicleno,Vehiclename)values(" & sno & "," & Val(dgvehicle(0, C1).Value) & ",'" & Replace(dgvehicle(1, C1).Value.ToString.Trim, "'", "''") & "')"
                G_Con.Execute(StrAdd)

            End If

        Next

        ' "&Accept" means no header existed when the form was loaded, so the next serial is
        ' fetched. Assigning it raises txtSno_TextChanged, which reloads the form and clears the
        ' grids when the number differs. For a modified record, focus just returns to the serial.
        If BtnAccept.Text = "&Accept" Then
            txtSno.Text = SK_NewMultiIntSNo("SNO", "Factorymaster", G_Con, "", "")
            txtSname.Text = ""
            txtproductname.Text = ""
            txtpno1.Text = ""
            txtVehiclename.Text = ""
            txtvehicleno.Text = ""
            txtSname.Focus()
        Else
            txtSno.Focus()
        End If

        rsloc = Nothing
        StrAdd = Nothing
        RecordCount = Nothing
        C1 = 0
        sno = Nothing


    End Sub
    ''' <summary>
    ''' Resets every edit box and both grids, then fills them from the three tables for the serial
    ''' in txtSno. BtnAccept's caption records whether a header row was found ("&amp;Modify") or not
    ''' ("&amp;Accept"), and both the save and the confirmation prompt depend on it. The supplier
    ''' name is looked up through SK_CodeStr in party by the stored Suppliercode.
    ''' </summary>
    Public Sub rkFactoryMasterEditRead1()
        On Error Resume Next

        ' The data source is detached before Rows.Clear, because rows cannot be cleared by hand
        ' while a DataGridView is bound.
        Dgproduct.DataSource = Nothing
        Dgproduct.Rows.Clear()

        dgvehicle.DataSource = Nothing
        dgvehicle.Rows.Clear()

        Dim sno As Integer = 0
        txtpno1.Text = ""
        txtproductname.Text = ""
        txtSname.Text = ""
        txtVehiclename.Text = ""
        txtvehicleno.Text = ""
        txtcindexproduct.Text = ""
        txtcindexvehicle.Text = ""
        txtsupplierno.Text = ""
        txtsuppliername.Text = ""


        Dim rsloc As New ADODB.Recordset
        Dim cntprod As Integer
        Dim RecordCount As Integer = 0
        Dim StrAdd As String

        StrAdd = ""
        sno = Val(txtSno.Text)
        StrAdd = "Select * from Factorymaster where sno = " & sno & "" & ""

        rsloc.Open(StrAdd, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        RecordCount = rsloc.RecordCount
        If RecordCount > 0 Then
            If Not IsDBNull(rsloc.Fields("Sname").Value) Then
                txtSname.Text = rsloc.Fields("Sname").Value
            Else
                txtSname.Text = ""
            End If

            If Not IsDBNull(rsloc.Fields("Suppliercode").Value) Then
                txtsupplierno.Text = rsloc.Fields("Suppliercode").Value
            Else
                txtsupplierno.Text = ""
            End If

            txtsuppliername.Text = SK_CodeStr("pname", "Pcode", rsloc.Fields("Suppliercode").Value, "party", G_Con)

            BtnAccept.Text = "&Modify"
        Else
            BtnAccept.Text = "&Accept"
        End If
        If rsloc IsNot Nothing Then
            rsloc.Close()
        End If


        StrAdd = "Select * from FactoryProductDetails where sno = " & sno & "" & ""

        rsloc.Open(StrAdd, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)

        RecordCount = rsloc.RecordCount
        If RecordCount > 0 Then
            ' Each detail record becomes a new grid row, with the product name looked up again
            ' from product by pno1, so the grid shows the current name. Exit Do right after
            ' MoveNext ends the loop once the last record is consumed.
            Do While rsloc.EOF = False
                If rsloc.Fields("sno").Value = sno Then

                    Dgproduct.Rows.Add()
                    Dim c1  As Integer = Dgproduct.RowCount - 1
                    Dgproduct(0, c1).Value = rsloc.Fields("pno1").Value

                    Dgproduct(1, c1).Value = SK_CodeStr("pname", "Pno1", rsloc.Fields("pno1").Value, "product", G_Con)

                    rsloc.MoveNext()

                    If rsloc.EOF = True Then
                        Exit Do
                    End If

                    c1 = 0
                End If
            Loop

        End If
        If rsloc IsNot Nothing Then
            rsloc.Close()
        End If


        ' The item count shown is the grid's row count after loading.
        cntprod = Dgproduct.Rows.Count
        txtnoofitemproduct.Text = Val(cntprod)


        Dim rsloc2 As New ADODB.Recordset
        StrAdd = "Select * from factoryvehicledetail where sno = " & sno & "" & ""

        rsloc2.Open(StrAdd, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)

        RecordCount = rsloc2.RecordCount
        If RecordCount > 0 Then
            Do While rsloc2.EOF = False
                If rsloc2.Fields("sno").Value = sno Then

                    dgvehicle.Rows.Add()
                    Dim c1 As Integer = dgvehicle.RowCount - 1

                    ' IIf evaluates both branches, but it picks 0 when vehicleno is DBNull, so the
                    ' grid never receives a null number.
                    dgvehicle(0, c1).Value = IIf(IsDBNull(rsloc2.Fields("vehicleno").Value), 0, rsloc2.Fields("vehicleno").Value)

                    ' The name shown is looked up fresh from VehicleMaster by number, not read
                    ' from the stored Vehiclename column.
                    dgvehicle(1, c1).Value = SK_CodeStr("vehiclename", "sno", rsloc2.Fields("vehicleno").Value, "VehicleMaster", G_Con)
                    rsloc2.MoveNext()

                    If rsloc2.EOF = True Then
                        Exit Do
                    End If

                    c1 = 0
                End If

            Loop

        End If
        If rsloc2 IsNot Nothing Then
            rsloc2.Close()
        End If


        cntprod = dgvehicle.Rows.Count
        txtnoofitemvehicle.Text = Val(cntprod)

        sno = 0

        rsloc = Nothing
        StrAdd = Nothing
        cntprod = 0
        RecordCount = 0
        rsloc2 = Nothing

    End Sub

    Private Sub txtSno_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.GotFocus
        On Error Resume Next
        With txtSno
            .SelectAll()
            BkColor = .BackColor
            .BackColor = Lime
        End With
    End Sub
    ''' <summary>
    ''' On Escape, if Sk_MultiIntNoCreatable says the serial cannot be used, the message shows DocNo
    ''' and focus stays. Otherwise, when SK_SavemultiIntSno succeeds and CheckBox1 is checked, the
    ''' record is reloaded once and CheckBox1 cleared, and Accept gets focus. The blank-name test
    ''' runs last and moves focus to Reject, overriding either earlier focus.
    ''' </summary>
    Private Sub txtSno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyDown
        On Error Resume Next
        Dim DocNo As String = ""

        If e.KeyCode = Keys.Escape Then
            If Sk_MultiIntNoCreatable(txtSno, "SNO", " ", "Factorymaster", G_Con, DocNo) = False Then
                MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & DocNo & " ???", MsgBoxStyle.Information)
                txtSno.Focus()
            Else
                If SK_SavemultiIntSno(txtSno, "SNO", "Factorymaster", G_Con) Then
                    If CheckBox1.Checked = True Then
                        rkFactoryMasterEditRead1()
                        CheckBox1.Checked = False
                    End If
                    BtnAccept.Focus()
                End If
            End If

            If txtSname.Text = "" Then
                BtnReject.Focus()
            End If

        End If

        DocNo = Nothing
    End Sub

    ''' <summary>
    ''' The order is KeyF, then SK_SerialNoValidate with CheckBox1, then KeyValidate. CheckBox1 is
    ''' the flag the Escape and Validating handlers test before reloading.
    ''' </summary>
    Private Sub txtSno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSno.KeyPress
        On Error Resume Next

        KeyF(e)
        SK_SerialNoValidate(e, CheckBox1)
        KeyValidate(e)

    End Sub
    Private Sub txtSno_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSno.KeyUp
        On Error Resume Next
        ' Every key release is handed to JK_PrevMultiIntSno with the serial box.
        JK_PrevMultiIntSno(e.KeyCode, txtSno, "SNO", "", "Factorymaster", G_Con, Date.MinValue, "", 0)
        ' F2 opens the list of existing factories. The parameter table's comboascdsc column
        ' chooses ascending serial order when it is true or null, and descending when it is false.
        If e.KeyCode = Keys.F2 Then
            SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
            Dim strSql, Str1, Str2, P_Str3, strSql2 As String
            Dim recs As New ADODB.Recordset
            strSql2 = "select parameter.comboascdsc as ASDS From parameter"
            recs.Open(strSql2, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
            Dim P_BoolASDSC As Boolean
            If Not IsDBNull(recs.Fields("ASDS").Value) Then
                P_BoolASDSC = recs.Fields("ASDS").Value
            Else
                P_BoolASDSC = True
            End If
            If recs IsNot Nothing Then
                recs.Close()
            End If
            If P_BoolASDSC = True Then
                strSql = "SELECT SNO,SNAME FROM Factorymaster  Order By SNO"
            Else
                strSql = "SELECT SNO,SNAME FROM Factorymaster  Order By SNO desc"
            End If
            Str1 = "SNO,FACTORY NAME"
            Str2 = "700,3000"
            P_Str3 = "1,1"
            Sk_MultiColSelectionWindow(txtSno, strSql, G_Con, txtSno, Str1, Str2, P_Str3, 0, 0, Nothing, "LIST OF FACTORY MASTER", 1, 1, strSql, 0, Nothing, "", "", 0, "", 0)

            strSql = Nothing : Str1 = Nothing : Str2 = Nothing : P_Str3 = Nothing : recs = Nothing : P_BoolASDSC = False : strSql2 = Nothing
        End If


    End Sub
    Private Sub txtSno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.LostFocus
        On Error Resume Next
        With txtSno

            .BackColor = BkColor
        End With

    End Sub
    ''' <summary>
    ''' Every text change on the serial runs the two serial helpers and reloads the form for the new
    ''' number. That covers typing, a pick from the list, and code in Load, RkAddFactorymaster1 and
    ''' BtnDelete_Click.
    ''' </summary>
    Private Sub txtSno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSno.TextChanged
        On Error Resume Next
        SK_CheckMultiStrSno(txtSno, Textbox1, "SNO", "", "Factorymaster", G_Con)
        SK_SavemultiIntSno(txtSno, "SNO", "Factorymaster", G_Con)
        rkFactoryMasterEditRead1()
    End Sub
    ''' <summary>
    ''' Focus cannot leave the serial box while the number is not creatable or SK_SavemultiIntSno
    ''' returns False. On success, a checked CheckBox1 triggers one reload and is then cleared.
    ''' </summary>
    Private Sub txtSno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSno.Validating
        On Error Resume Next
        Dim DocNo As String = ""

        If Sk_MultiIntNoCreatable(txtSno, "SNO", "", "Factorymaster", G_Con, DocNo) = False Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & DocNo & " ???", MsgBoxStyle.Information)
            e.Cancel = True
        Else
            If SK_SavemultiIntSno(txtSno, "SNO", "Factorymaster", G_Con) = False Then
                e.Cancel = True
            Else
                If CheckBox1.Checked = True Then
                    rkFactoryMasterEditRead1()
                    CheckBox1.Checked = False
                End If
            End If
        End If

        DocNo = Nothing
    End Sub

    ''' <summary>
    ''' After a confirmation built from the caption the same way as Accept's, deletes the serial's
    ''' rows from the header table and both detail tables.
    ''' </summary>
    Private Sub BtnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next
        Dim St As String
        Dim AllowFlag As MsgBoxResult
        St = BtnDelete.Text.Trim
        St = Space(4) & Mid$(St, 2, St.Length()) & " !!! " & Chr(13) & "Are You Sure ?"
        AllowFlag = MsgBox(St, MsgBoxStyle.YesNo + MsgBoxStyle.Question)

        If AllowFlag = MsgBoxResult.Yes Then
            Dim SNOs As Integer = 0
            Dim Str3 As String
            SNOs = Val(txtSno.Text)

            Str3 = "delete  * from Factorymaster where  sno=" & SNOs & ""
            G_Con.Execute(Str3)

            Str3 = "delete  * from FactoryProductDetails where  sno=" & SNOs & ""
            G_Con.Execute(Str3)

            Str3 = "delete  * from factoryvehicledetail where  sno=" & SNOs & ""
            G_Con.Execute(Str3)

            ' The caption goes back to "&Accept" because the header row no longer exists.
            BtnAccept.Text = "&Accept"
            Dim P_SNo As Integer
            P_SNo = txtSno.Text
            ' Setting Text to the same string would not raise TextChanged, so blanking it first
            ' forces the second assignment to run TextChanged again and reload the now-empty
            ' record.
            txtSno.Text = ""
            txtSno.Text = P_SNo
            txtSno.Focus()
            SNOs = 0
        End If

    End Sub

    ''' <summary>
    ''' Accept, Delete, Reject, product and vehicle buttons all turn red while focused and return to
    ''' the vbGreen colour on Leave.
    ''' </summary>
    Private Sub BtnAccept_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Enter
        On Error Resume Next
        BtnAccept.BackColor = Color.Red

    End Sub

    Private Sub BtnAccept_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAccept.Leave
        On Error Resume Next
        BtnAccept.BackColor = ColorTranslator.FromOle(vbGreen)
    End Sub

    Private Sub BtnDelete_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Enter
        On Error Resume Next
        BtnDelete.BackColor = Color.Red
    End Sub

    Private Sub BtnDelete_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Leave
        On Error Resume Next
        BtnDelete.BackColor = ColorTranslator.FromOle(vbGreen)
    End Sub

    Private Sub BtnReject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Enter
        On Error Resume Next
        BtnReject.BackColor = Color.Red
    End Sub

    Private Sub BtnReject_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReject.Leave
        On Error Resume Next
        BtnReject.BackColor = ColorTranslator.FromOle(vbGreen)
    End Sub


    Private Sub Btnproduct_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnproduct.Enter
        On Error Resume Next
        Btnproduct.BackColor = Color.Red
    End Sub

    Private Sub Btnproduct_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnproduct.Leave
        On Error Resume Next
        Btnproduct.BackColor = ColorTranslator.FromOle(vbGreen)
    End Sub
    Private Sub Btnvehicle_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnvehicle.Enter
        On Error Resume Next
        Btnvehicle.BackColor = Color.Red
    End Sub

    Private Sub Btnvehicle_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnvehicle.Leave
        On Error Resume Next
        Btnvehicle.BackColor = ColorTranslator.FromOle(vbGreen)
    End Sub

    ''' <summary>
    ''' The supplier picker lists only party rows with accounttype=2, ordered by name, with
    ''' txtsupplierno as the number box.
    ''' </summary>
    Private Sub txtsuppliername_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsuppliername.DoubleClick
        On Error Resume Next
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        Dim Str1, Str2, P_Str3, strSql As String
        Str1 = "PCODE, PARTY NAME"
        Str2 = "1000,3000"
        P_Str3 = "1,1"
        strSql = "SELECT party.pcode, party.pname FROM party WHERE accounttype=2 ORDER BY party.pname"
        Sk_MultiColSelectionWindow(txtsuppliername, strSql, G_Con, txtproductname, Str1, Str2, P_Str3, 1, 0, Nothing, "LIST OF SUPPLIER", 0, 1, strSql, 0, Nothing, "", "", 0, "", 0)
        SK_Strvalidate(txtsuppliername, txtsupplierno, "pcode", "pname", "party", G_Con, "")

        strSql = Nothing
        Str1 = Nothing
        Str2 = Nothing
        P_Str3 = Nothing

    End Sub
    Private Sub txtsuppliername_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsuppliername.GotFocus
        On Error Resume Next

        With txtsuppliername
            .SelectAll()
            BkColor = .BackColor
            .BackColor = Lime
        End With
    End Sub

    Private Sub txtsuppliername_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsuppliername.KeyDown
        On Error Resume Next


        Keyb(e)

    End Sub

    ''' <summary>
    ''' Enter handling as in txtproductname_KeyPress, checked against party.
    ''' </summary>
    Private Sub txtsuppliername_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsuppliername.KeyPress
        On Error Resume Next

        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then
            e.KeyChar = e.KeyChar.ToString.ToUpper
        End If
        Dim StSql As String = ""
        If Asc(e.KeyChar) = 13 Then
            If txtsuppliername.Text.Trim = "" Or Not SK_Strvalidate(txtsuppliername, txtsupplierno, "pcode", "Pname", "party", G_Con, "") Then

                SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK

                Dim Str1, Str2, P_Str3 As String
                Str1 = "PCODE, PARTY NAME"
                Str2 = "1000,3000"
                P_Str3 = "1,1"
                StSql = "SELECT party.pcode, party.pname FROM party WHERE accounttype=2 ORDER BY party.pname"
                Sk_MultiColSelectionWindow(txtsuppliername, StSql, G_Con, txtproductname, Str1, Str2, P_Str3, 1, 0, Nothing, "LIST OF SUPPLIER", 0, 1, StSql, 0, Nothing, "", "", 0, "", 0)
                SK_Strvalidate(txtsuppliername, txtsupplierno, "pcode", "pname", "party", G_Con, "")

                Str1 = Nothing
                Str2 = Nothing
                P_Str3 = Nothing
            Else
                KeyF(e)
            End If

        End If

        StSql = Nothing
    End Sub

    Private Sub txtsuppliername_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsuppliername.LostFocus
        On Error Resume Next
        With txtsuppliername

            .BackColor = BkColor
        End With
    End Sub


    Private Sub txtsuppliername_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsuppliername.TextChanged
        On Error Resume Next
        ' Clearing the supplier name also clears the number, so a later save stores Suppliercode
        ' 0.
        If txtsuppliername.Text.Trim = "" Then
            txtsupplierno.Text = ""
        End If
    End Sub
    Private Sub txtsuppliername_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtsuppliername.Validating
        On Error Resume Next
        ' Keeps focus in the supplier box while SK_Strvalidate returns False.
        If Not SK_Strvalidate(txtsuppliername, txtsupplierno, "pcode", "pname", "party", G_Con, "") Then
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Numeric variant of RKDuplicateProdroductNo1: the field is compared unquoted with Val of the
    ''' text. A True result also needs that number to be above zero, so a blank or 0 entry never
    ''' counts as a duplicate.
    ''' </summary>
    Public Function RKDuplicatePartyNo1(ByVal P_Startprodno As System.Windows.Forms.TextBox, ByVal P_Sno As System.Windows.Forms.TextBox, ByVal F_Intfield As String, ByVal Tblname As String, ByVal conS As ADODB.Connection) As Boolean
        Dim SNO1, Recordcount1 As Integer
        Dim StrAdd As String = ""
        Dim rsloc As New ADODB.Recordset
        RKDuplicatePartyNo1 = False

        StrAdd = "Select * from " & Tblname & " where " & F_Intfield & "=" & Val(P_Startprodno.Text) & " " & ""

        rsloc.Open(StrAdd, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockPessimistic)
        Recordcount1 = rsloc.RecordCount

        If Recordcount1 > 0 Then
            SNO1 = rsloc.Fields(0).Value

            If Val(P_Startprodno.Text) > 0 Then
                If Val(SNO1) <> Val(P_Sno.Text) Then
                    RKDuplicatePartyNo1 = True
                End If
            End If

        End If
        If rsloc IsNot Nothing Then
            rsloc.Close()
        End If

        SNO1 = Nothing
        Recordcount1 = Nothing
        StrAdd = Nothing
        rsloc = Nothing
    End Function
    ''' <summary>
    ''' FormClosed follows only a close that the FormClosing handler did not cancel.
    ''' </summary>
    Private Sub JK_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim h As New jkMemoryCleaner
        h.FlushMem()
    End Sub
End Class
