' Edits one recipe master record in batchtable: a serial number, one out product with its unit and
' quantity, and a grid of in products with quantities. Load takes a new serial number, and typing
' or validating a serial reloads the matching recipe through JK_GetRecipeMaster. Product and unit
' boxes are checked against their tables, and Enter or a double-click opens a lookup list when the
' text does not match. OK adds the current in product to the grid, and a double-click or Enter on
' a grid row removes it; Accept, Delete and Reject save, delete or close. Option Compare Text
' makes every string comparison here case-insensitive, including the empty-text checks.
Option Compare Text
Imports ADODB
Imports PmsConversionNet4.common
Imports PmsConversionNet4.Sk_ModSelection
Imports PmsConversionNet4.SK_FrmMulticolSelectionJK
Imports PmsConversionNet4.SK_ModGlobal
Imports PmsConversionNet4.JK_ModRecipeMaster
Imports PmsConversionNet4.JK_RModFunctions


''' <summary>
''' The form's controls call the shared JK_ and SK_ helpers, which receive the form itself or its
''' controls; most handlers use On Error Resume Next, so a failing helper call is skipped without a
''' message.
''' </summary>
Public Class JK_FrmRecipeMasterJK
    ''' <summary>
    ''' Holds the back color of whichever box last got focus, so its LostFocus handler can restore
    ''' it after the Lime highlight. This is one field for every box, which works because a box
    ''' loses focus before the next one gets it.
    ''' </summary>
    Dim BkColor
    ''' <summary>
    ''' Set to 1 by BtnoutProd or BtnInProd together with globalPrdCtr, which records the text box
    ''' that button belongs to.
    ''' </summary>
    Dim ProductCre As Integer = 0
    Dim globalPrdCtr
#Region "variables for passing from frmMultiCol forms"
    ''' <summary>
    ''' When non-empty, the next GotFocus of TxtInProd copies this name and
    ''' NewProductCodeFromMasterCalling into the in product boxes. It then resets both, so each
    ''' value is applied only once.
    ''' </summary>
    Dim NewProductNameFromMasterCalling As String = ""
    Dim NewProductCodeFromMasterCalling As Integer = 0
#End Region
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter
        On Error Resume Next



    End Sub
    ''' <summary>
    ''' Turning off AutoValidate before Close stops the Validating handlers from cancelling the
    ''' close while a box holds an invalid or duplicate value.
    ''' </summary>
    Private Sub BtnReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Click
        On Error Resume Next
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the out product lookup. The query lists only products whose group type in
    ''' ProdGroupType is 'F', and a LEFT JOIN keeps products with no matching unit, whose unit
    ''' column is then null. After the lookup, the chosen name is checked again with SK_Strvalidate
    ''' against product.pname/pno1, using TextBox3 as the companion box.
    ''' </summary>
    Private Sub TxtOutProd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutProd.DoubleClick
        On Error GoTo ErrHandler
        Dim selSQL As String
        With SK_FrmMulticolSelection
            ' The heading, width and visibility strings are comma-separated with one entry per
            ' SELECT column in order (five here), so adding a column to the query needs a matching
            ' entry in all three.
            Dim colHeading As String = "PRODUCT NAME,PNO1,COMPANY NAME,GROUP NANE,UNIT"
            Dim colLength As String = "3000,1000,3000,2000,1000"
            Dim colVisibility As String = "1,1,1,1,7"

            selSQL = "SELECT product.pname, product.pno1, product.mfg, product.groupname, unit.unitname FROM (ProdGroupType INNER JOIN product ON ProdGroupType.Groupname = product.groupname)  LEFT JOIN unit ON product.unit = unit.unitno WHERE (((ProdGroupType.Type)='F'));"
            ' The query string is passed twice. TxtOutQty and TxtOutPNo1 are handed to the
            ' selection window alongside the target box TxtOutProd.
            Call Jk_AdittionalItemSelectionWindow(TxtOutProd, selSQL, G_Con, TxtOutQty, colHeading, colLength, colVisibility, 0, 0, Nothing, "OUT PRODUCT LIST", 1, 1, selSQL, 0, Nothing, "", "", 0, "", 0, TxtOutPNo1, 1)

            Call SK_Strvalidate(TxtOutProd, TextBox3, "pno1", "pname", "product", G_Con, "")

            colHeading = Nothing
            colLength = Nothing
            colVisibility = Nothing
        End With
        selSQL = Nothing
        Exit Sub
ErrHandler:

        ' Only the last 8 characters of the stack trace text are kept as the line marker.
        ' func_name is overwritten on each pass of the loop, so it ends up holding the name of the
        ' last frame.
        Dim st As New System.Diagnostics.StackTrace(Err.GetException, True)
        Dim Err_Line As String = Strings.Right(st.ToString, 8)
        Dim func_name As String = ""
        For Each sf As System.Diagnostics.StackFrame In st.GetFrames()
            func_name = sf.GetMethod.Name + ControlChars.NewLine
        Next
        ' Called first so that the ErrorLog folder exists before WriteAllText writes to it.
        createErrorLogDir()

        ' A database lock or "Could not update" error is logged, and after a 2-second pause Resume
        ' runs the failing statement again. This repeats for as long as each new error text keeps
        ' matching.
        If (Err.Description.Contains("currently locked") Or _
            Err.Description.Contains("Could not update")) Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" + Err_Line + _
                                                                Err.Number.ToString + " -Run Time Ex:(" + Err.Description + _
                                                                ") Fun:" + func_name + vbNewLine, False)
            System.Threading.Thread.Sleep(2000)
            Resume 'Try again
        End If
        ' WriteAllText is called with append False, so the log file is replaced each time and
        ' holds only the latest error. Resume Next then continues after the failing statement.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" + Err_Line + _
                                                                                    Err.Number.ToString + " -Run Time Ex:(" + Err.Description + _
                                                                                    ") Fun:" + func_name + vbNewLine, False)


        Resume Next
    End Sub
    ''' <summary>
    ''' checkTxt is a local set to "" just above the test, so the refill block below runs only if
    ''' that initial value changes.
    ''' </summary>
    Private Sub TxtOutProd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutProd.GotFocus
        On Error Resume Next
        Dim checkTxt As String = ""
        Dim checkno As Integer = 0
        TxtOutProd.SelectAll()
        BkColor = TxtOutProd.BackColor
        TxtOutProd.BackColor = System.Drawing.Color.Lime
        ' TxtSNo is taken out of the tab order in Load, and reaching the out product box puts it
        ' back, so Shift+Tab can then return to the serial number.
        TxtSNo.TabStop = True
        If checkTxt <> "" Then
            TxtOutProd.Text = checkTxt
            TextBox3.Text = checkno
            checkTxt = ""
            checkno = 0
            Call SK_Strvalidate(TxtOutProd, TextBox3, "pno1", "pname", "product", G_Con, "")
        End If
    End Sub
    Private Sub TxtOutProd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOutProd.KeyDown
        On Error Resume Next
        ' Escape moves to Accept only when an out product is entered and Accept is enabled,
        ' otherwise to Reject. The other boxes and the grid repeat this rule, always testing
        ' TxtOutProd.
        If e.KeyCode = Keys.Escape Then

            If LTrim(RTrim(TxtOutProd.Text)) <> "" And BtnAccept.Enabled = True Then
                BtnAccept.Focus()
            Else
                BtnReject.Focus()
            End If


        End If
        Call Keyb(e)

    End Sub
    ''' <summary>
    ''' Handles the same errors as the double-click handler, with the same retry-on-lock and
    ''' log-and-continue behaviour.
    ''' </summary>
    Private Sub TxtOutProd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtOutProd.KeyPress
        On Error GoTo ErrHandler
        With SK_FrmMulticolSelection
            Dim selSQL As String
            ' Key codes 97–122 are the lowercase letters a–z, so typed letters are entered in
            ' upper case. With Option Compare Text the later name comparisons ignore case anyway.
            If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = UCase(e.KeyChar)
            ' On Enter (13), the lookup opens if the box is blank or its text does not match a
            ' product; a valid name goes on to KeyF instead. Example: "   " trims to "", so the
            ' list opens.
            If Asc(e.KeyChar) = 13 Then
                If LTrim(RTrim(TxtOutProd.Text)) = "" Or Not SK_Strvalidate(TxtOutProd, TextBox3, "pno1", "pname", "product", G_Con, "") Then
                    Dim colHeading As String = "PRODUCT NAME,PNO1,COMPANY NAME,GROUP NANE,UNIT"
                    Dim colLength As String = "3000,1000,3000,2000,1000"
                    Dim colVisibility As String = "1,1,1,1,7"

                    selSQL = "SELECT product.pname, product.pno1, product.mfg, product.groupname, unit.unitname FROM (ProdGroupType INNER JOIN product ON ProdGroupType.Groupname = product.groupname)  LEFT JOIN unit ON product.unit = unit.unitno WHERE (((ProdGroupType.Type)='F'));"
                    Call Jk_AdittionalItemSelectionWindow(TxtOutProd, selSQL, G_Con, TxtOutQty, colHeading, colLength, colVisibility, 0, 0, Nothing, "OUT PRODUCT LIST", 1, 1, selSQL, 0, Nothing, "", "", 0, "", 0, TxtOutPNo1, 1)

                    Call SK_Strvalidate(TxtOutProd, TextBox3, "pno1", "pname", "product", G_Con, "")

                    colHeading = Nothing
                    colLength = Nothing
                    colVisibility = Nothing
                Else
                    Call KeyF(e)
                End If
            End If
            selSQL = Nothing
        End With
        Exit Sub
ErrHandler:

        Dim st As New System.Diagnostics.StackTrace(Err.GetException, True)
        Dim Err_Line As String = Strings.Right(st.ToString, 8)
        Dim func_name As String = ""
        For Each sf As System.Diagnostics.StackFrame In st.GetFrames()
            func_name = sf.GetMethod.Name + ControlChars.NewLine
        Next
        createErrorLogDir()

        If (Err.Description.Contains("currently locked") Or _
            Err.Description.Contains("Could not update")) Then
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" + Err_Line + _
                                                                Err.Number.ToString + " -Run Time Ex:(" + Err.Description + _
                                                                ") Fun:" + func_name + vbNewLine, False)
            System.Threading.Thread.Sleep(2000)
            Resume 'Try again
        End If
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Operation\ErrorLog\RecipeMasterSaveErr.txt", "  LN: -" + Err_Line + _
                                                                                    Err.Number.ToString + " -Run Time Ex:(" + Err.Description + _
                                                                                    ") Fun:" + func_name + vbNewLine, False)


        Resume Next
    End Sub
    Private Sub TxtOutProd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutProd.LostFocus
        On Error Resume Next
        TxtOutProd.BackColor = BkColor
    End Sub
    ''' <summary>
    ''' A filled box takes BtnoutProd out of the tab order, so Tab skips past it. Clearing the name
    ''' also clears the product number box, so no stale code stays behind.
    ''' </summary>
    Private Sub TxtOutProd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutProd.TextChanged
        If TxtOutProd.Text <> "" Then
            BtnoutProd.TabStop = False
        Else
            BtnoutProd.TabStop = True
        End If
        If TxtOutProd.Text = "" Then
            TxtOutPNo1.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Assigning a new Sk_FrmSelectionJK before each lookup gives every unit search a fresh
    ''' selection window. SK_Strvalidate then checks the chosen text against unit.unitname/unitno
    ''' with TextBox2.
    ''' </summary>
    Private Sub TxtUnit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUnit.DoubleClick
        On Error Resume Next
        Dim SelSql As String
        Dim colHeading As String = "UNIT NAME,UNIT NO."
        Dim colLength As String = "1000,1000"
        Dim colVisibility As String = "1,1"

        SelSql = "SELECT unit.unitname,unit.unitno FROM unit"
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Call Sk_Selectionwindow(TxtUnit, SelSql, "UNIT LIST", G_Con, TxtInProd, Nothing, Nothing)
        Call SK_Strvalidate(TxtUnit, TextBox2, "unitno", "unitname", "unit", G_Con, "")

        SelSql = Nothing
        colHeading = Nothing
        colLength = Nothing
        colVisibility = Nothing
    End Sub
    Private Sub TxtUnit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUnit.GotFocus
        On Error Resume Next
        TxtUnit.SelectAll()
        BkColor = TxtUnit.BackColor
        TxtUnit.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub TxtUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUnit.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then

            If LTrim(RTrim(TxtOutProd.Text)) <> "" And BtnAccept.Enabled = True Then
                BtnAccept.Focus()
            Else
                BtnReject.Focus()
            End If


        End If

        Call Keyb(e)
    End Sub
    Private Sub TxtUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtUnit.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = UCase(e.KeyChar)
        If Asc(e.KeyChar) = 13 Then
            ' Same Enter rule as the product boxes: a blank or unmatched unit opens the UNIT LIST,
            ' and a valid one moves on through KeyF.
            If TxtUnit.Text = "" Or Not SK_Strvalidate(TxtUnit, TextBox2, "unitno", "unitname", "unit", G_Con, "") Then

                Dim SelSql As String
                Dim colHeading As String = "UNIT NAME,UNIT NO."
                Dim colLength As String = "1000,1000"
                Dim colVisibility As String = "1,1"

                SelSql = "SELECT unit.unitname,unit.unitno FROM unit"
                Sk_FrmSelection = New Sk_FrmSelectionJK
                Call Sk_Selectionwindow(TxtUnit, SelSql, "UNIT LIST", G_Con, TxtInProd, Nothing, Nothing)
                Call SK_Strvalidate(TxtUnit, TextBox2, "unitno", "unitname", "unit", G_Con, "")

                SelSql = Nothing
                colHeading = Nothing
                colLength = Nothing
                colVisibility = Nothing

            Else
                Call KeyF(e)

            End If
        End If
    End Sub
    Private Sub TxtUnit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUnit.LostFocus
        On Error Resume Next
        TxtUnit.BackColor = BkColor
    End Sub
    Private Sub TxtUnit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUnit.TextChanged
        On Error Resume Next
    End Sub
    Private Sub TxtSNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSNo.GotFocus
        On Error Resume Next
        TxtSNo.SelectAll()
        BkColor = TxtSNo.BackColor
        TxtSNo.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub TxtSNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSNo.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then

            If LTrim(RTrim(TxtOutProd.Text)) <> "" And BtnAccept.Enabled = True Then
                BtnAccept.Focus()
            Else
                BtnReject.Focus()
            End If

        End If

    End Sub
    ''' <summary>
    ''' KeyF runs first, and then the key goes to SK_SerialNoValidate, which also receives
    ''' CheckBox2, and to KeyValidate. The values in test are only held and then reset.
    ''' </summary>
    Private Sub TxtSNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSNo.KeyPress
        On Error Resume Next
        Dim test As Integer
        test = Asc(e.KeyChar)


        Call KeyF(e)
        Call SK_SerialNoValidate(e, CheckBox2)
        test = KeyValidate(e)
        test = 0

    End Sub
    ''' <summary>
    ''' The key code is passed to JK_PrevMultiIntSno as a Short and read back into test, so the
    ''' value checked against 113 (Keys.F2) is the one left after that call.
    ''' </summary>
    Private Sub TxtSNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSNo.KeyUp
        On Error Resume Next

        Dim Strsql As String
        Dim test As Integer = e.KeyCode
        Dim T As Short
        T = test
        Call JK_PrevMultiIntSno(T, TxtSNo, "sno", "batchtablename", "batchtable", G_Con, Nothing, "", 0)
        test = T
        If test = 113 Then
            Dim rsAsds As New Recordset
            ' parameter.comboascdsc chooses the list order. A null value is treated as True, so
            ' for example a null field gives "Order By Sno asc", and False gives descending.
            rsAsds.Open("select parameter.comboascdsc as ASDS From parameter", G_Con, CursorTypeEnum.adOpenStatic)
            Dim AsdsVal As Boolean
            If Not IsDBNull(rsAsds.Fields("ASDS").Value) Then
                AsdsVal = rsAsds.Fields("ASDS").Value
            Else
                AsdsVal = True
            End If
            ' The parameter recordset is closed before the list opens. The list itself reads
            ' batchtable through Strsql, which also goes in as the second query argument.
            If rsAsds IsNot Nothing Then rsAsds.Close()
            If AsdsVal = True Then
                Strsql = "SELECT Sno,batchtablename,ProductNo,fnoofitems,snoofitems FROM batchtable  Order By Sno asc"
            Else
                Strsql = "SELECT Sno,batchtablename,ProductNo,fnoofitems,snoofitems FROM batchtable  Order By Sno desc"
            End If
            Dim colheading As String = "SERAILNO,PRODUCT NAME,PRODUCT NO,IN ITEMS,OUT ITEMS"
            Dim collength As String = "1090,1600,1090,800,800"
            ' Five entries, one for each column of the batchtable query.
            Dim colvisibility As String = "1,1,1,7,7"
            Call Sk_MultiColSelectionWindow(TxtSNo, Strsql, G_Con, TxtSNo, colheading, collength, colvisibility, 0, 0, Nothing, "LIST OF RECIPE MASTER", 1, 1, Strsql, 0, Nothing, "", "", 0, "", 0)

            colheading = Nothing
            collength = Nothing
            colvisibility = Nothing
            rsAsds = Nothing
            AsdsVal = Nothing
        End If
        Strsql = Nothing
        test = 0
    End Sub
    Private Sub TxtSNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSNo.LostFocus
        On Error Resume Next
        TxtSNo.BackColor = BkColor
    End Sub
    ''' <summary>
    ''' Every text change runs three steps in order: check the serial against batchtable with
    ''' TextBox1, save it as the form's reserved number, then reload the recipe for it through
    ''' JK_GetRecipeMaster. A change made while typing therefore reloads the form at each keystroke.
    ''' </summary>
    Private Sub TxtSNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSNo.TextChanged

        On Error Resume Next

        Call SK_CheckMultiIntSno(TxtSNo, TextBox1, "sno", "batchtable", "batchtable", G_Con)
        Call SK_SavemultiIntSno(TxtSNo, "sno", "batchtable", G_Con)
        Call JK_GetRecipeMaster(Me)

    End Sub
    ''' <summary>
    ''' SK_UnloadForm asks with "Close ???" and CheckBox1. When it returns False the close is
    ''' cancelled; otherwise SK_CheckMultiStrSno runs on the current serial before the form goes.
    ''' </summary>
    Private Sub JK_FrmRecipeMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        If SK_UnloadForm(CheckBox1, "Close ???") = True Then
            Call SK_CheckMultiStrSno(TxtSNo, TextBox1, "sno", "batchtable", "batchtable", G_Con)
        Else
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Form-level KeyPress passes every key to RejectValidate with CheckBox1. KeyAscii is only
    ''' captured and cleared.
    ''' </summary>
    Private Sub JK_FrmRecipeMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Call RejectValidate(e, CheckBox1)
        KeyAscii = 0
    End Sub
    Private Sub JK_FrmRecipeMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Load asks SK_NewMultiIntSNo for a new serial from batchtable. Setting TxtSNo.Text here
        ' also fires TxtSNo_TextChanged, which reserves the number and loads any recipe for it.
        TxtSNo.Text = SK_NewMultiIntSNo("sno", "batchtable", G_Con, "", "")
        TxtSNo.TabStop = False
        TxtOutProd.Text = ""
        TxtUnit.Text = ""
        ' The in detail grid is laid out before the form is shown, so that
        ' JK_FillRecipeInDetailgrid has its columns ready.
        Call JK_ResizeRecipeInDetailgrid(Me)
        TxtOutProd.Focus()

        ' With CausesValidation off, clicking Reject does not run the Validating handler of the
        ' box being left, so the form can still be closed with an invalid entry.
        BtnReject.CausesValidation = False
        Me.BackColor = Color.FromArgb(255, 224, 192)
    End Sub
    ''' <summary>
    ''' Only records the flag and the out product box in form fields. This handler does not open a
    ''' window or change any control.
    ''' </summary>
    Private Sub BtnoutProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnoutProd.Click
        On Error Resume Next
        ProductCre = 1
        globalPrdCtr = TxtOutProd

    End Sub
    Private Sub BtnoutProd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnoutProd.GotFocus
        On Error Resume Next
        BtnoutProd.BackColor = System.Drawing.Color.Orange
    End Sub
    Private Sub BtnoutProd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnoutProd.KeyDown
        On Error Resume Next
        ' F9 jumps from this button to the in detail grid, and F9 in the grid jumps back to
        ' TxtInProd.
        If e.KeyCode = Keys.F9 Then MSHFlexGrid1.Focus()
        Call Keyb(e)
    End Sub
    Private Sub TxtOutQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutQty.GotFocus
        On Error Resume Next
        TxtOutQty.SelectAll()
        BkColor = TxtOutQty.BackColor
        TxtOutQty.BackColor = System.Drawing.Color.Lime

    End Sub
    Private Sub TxtOutQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtOutQty.KeyDown
        On Error Resume Next

        If e.KeyCode = Keys.Escape Then
            If LTrim(RTrim(TxtOutProd.Text)) <> "" And BtnAccept.Enabled = True Then
                BtnAccept.Focus()

            Else
                BtnReject.Focus()
            End If

        End If
        Call Keyb(e)
    End Sub
    ''' <summary>
    ''' Quantity keys go first through KeyF and then through KeyValidate. The result is kept only in
    ''' the local KeyAscii and then cleared.
    ''' </summary>
    Private Sub TxtOutQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtOutQty.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Call KeyF(e)
        KeyAscii = CInt(KeyValidate(e))
        KeyAscii = 0
    End Sub
    Private Sub TxtOutQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutQty.LostFocus
        On Error Resume Next
        TxtOutQty.BackColor = BkColor
    End Sub
    Private Sub TxtOutQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutQty.TextChanged
        On Error Resume Next
    End Sub
    ''' <summary>
    ''' Works like the out product lookup, but lists only products whose group type is 'R' or 'P',
    ''' and fills TxtInProd, TxtInQty and TxtInPNo1 with TextBox4 as the check box.
    ''' </summary>
    Private Sub TxtInProd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInProd.DoubleClick
        On Error Resume Next
        Dim selSQL As String
        With SK_FrmMulticolSelection
            Dim colHeading As String = "PRODUCT NAME,PNO1,COMPANY NAME,GROUP NANE,UNIT"
            Dim colLength As String = "3000,1000,3000,2000,1000"
            Dim colVisibility As String = "1,1,1,1,7"

            selSQL = "SELECT product.pname, product.pno1, product.mfg, product.groupname, unit.unitname FROM (product INNER JOIN ProdGroupType ON ProdGroupType.Groupname = product.groupname) LEFT JOIN unit ON product.unit = unit.unitno WHERE (ProdGroupType.Type IN ( 'R','P' ));"
            Call Jk_AdittionalItemSelectionWindow(TxtInProd, selSQL, G_Con, TxtInQty, colHeading, colLength, colVisibility, 0, 0, Nothing, "IN PRODUCT LIST", 1, 1, selSQL, 0, Nothing, "", "", 0, "", 0, TxtInPNo1, 1)

            Call SK_Strvalidate(TxtInProd, TextBox4, "pno1", "pname", "product", G_Con, "")
            colHeading = Nothing
            colLength = Nothing
            colVisibility = Nothing

        End With
        selSQL = Nothing

    End Sub
    Private Sub TxtInProd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInProd.GotFocus
        On Error Resume Next

        TxtInProd.SelectAll()
        BkColor = TxtInProd.BackColor
        TxtInProd.BackColor = System.Drawing.Color.Lime
        ' The name and code are consumed once, and the pair is reset so a later focus does not
        ' overwrite what the user typed.
        If NewProductNameFromMasterCalling <> "" Then
            TxtInProd.Text = NewProductNameFromMasterCalling
            TextBox4.Text = NewProductCodeFromMasterCalling
            NewProductNameFromMasterCalling = ""
            NewProductCodeFromMasterCalling = 0
            Call SK_Strvalidate(TxtInProd, TextBox4, "pno1", "pname", "product", G_Con, "")

        End If
    End Sub
    Private Sub TxtInProd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInProd.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            If LTrim(RTrim(TxtOutProd.Text)) <> "" And BtnAccept.Enabled = True Then
                BtnAccept.Focus()
            Else
                BtnReject.Focus()
            End If


        End If
        If e.KeyCode = Keys.F9 Then MSHFlexGrid1.Focus()
        Call Keyb(e)
    End Sub
    Private Sub TxtInProd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInProd.KeyPress
        On Error Resume Next
        Dim selSQL As String
        With SK_FrmMulticolSelection
            If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = UCase(e.KeyChar)
            If Asc(e.KeyChar) = 13 Then
                ' Same Enter rule as the out product box, but run on the in product query and the
                ' TextBox4 companion box.
                If LTrim(RTrim(TxtInProd.Text)) = "" Or Not SK_Strvalidate(TxtInProd, TextBox4, "pno1", "pname", "product", G_Con, "") Then
                    Dim colHeading As String = "PRODUCT NAME,PNO1,COMPANY NAME,GROUP NANE,UNIT"
                    Dim colLength As String = "3000,1000,3000,2000,1000"
                    Dim colVisibility As String = "1,1,1,1,7"


                    selSQL = "SELECT product.pname, product.pno1, product.mfg, product.groupname, unit.unitname FROM (product INNER JOIN ProdGroupType ON ProdGroupType.Groupname = product.groupname) LEFT JOIN unit ON product.unit = unit.unitno WHERE (ProdGroupType.Type IN ( 'R','P' ));"
                    Call Jk_AdittionalItemSelectionWindow(TxtInProd, selSQL, G_Con, TxtInQty, colHeading, colLength, colVisibility, 0, 0, Nothing, "IN PRODUCT LIST", 1, 1, selSQL, 0, Nothing, "", "", 0, "", 0, TxtInPNo1, 1)

                    Call SK_Strvalidate(TxtInProd, TextBox4, "pno1", "pname", "product", G_Con, "")

                    colHeading = Nothing
                    colLength = Nothing
                    colVisibility = Nothing
                Else
                    Call KeyF(e)

                End If
            End If
        End With
        selSQL = Nothing
    End Sub
    Private Sub TxtInProd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInProd.LostFocus
        On Error Resume Next

        TxtInProd.BackColor = BkColor
    End Sub
    ''' <summary>
    ''' Same tab and clearing rule as the out product box: a filled name removes BtnInProd from the
    ''' tab order, and an empty name clears TxtInPNo1.
    ''' </summary>
    Private Sub TxtInProd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInProd.TextChanged
        On Error Resume Next
        If TxtInProd.Text <> "" Then
            BtnInProd.TabStop = False
        Else
            BtnInProd.TabStop = True
        End If
        If TxtInProd.Text = "" Then
            TxtInPNo1.Text = ""
        End If
    End Sub
    Private Sub BtnInProd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInProd.Click
        On Error Resume Next
        ProductCre = 1
        globalPrdCtr = TxtInProd


    End Sub
    Private Sub TxtInQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInQty.GotFocus
        On Error Resume Next
        TxtInQty.SelectAll()
        BkColor = TxtInQty.BackColor
        TxtInQty.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub TxtInQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInQty.KeyDown
        On Error Resume Next

        If e.KeyCode = Keys.Escape Then
            If LTrim(RTrim(TxtOutProd.Text)) <> "" And BtnAccept.Enabled = True Then
                BtnAccept.Focus()
            Else
                BtnReject.Focus()
            End If

        End If
        Call Keyb(e)
    End Sub
    Private Sub TxtInQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInQty.KeyPress
        On Error Resume Next
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Call KeyF(e)
        KeyAscii = CInt(KeyValidate(e))
        KeyAscii = 0
    End Sub
    Private Sub TxtInQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInQty.LostFocus
        On Error Resume Next
        TxtInQty.BackColor = BkColor
    End Sub
    Private Sub TxtInQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInQty.TextChanged
    End Sub
    ''' <summary>
    ''' A double-click removes the selected in product row through the shared helper, as Enter does
    ''' in the grid's KeyPressEvent.
    ''' </summary>
    Private Sub MSHFlexGrid1_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.DblClick
        On Error Resume Next
        Call JK_RemoveRecipeInDetailgridItem(Me)
    End Sub
    Private Sub MSHFlexGrid1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.Enter

    End Sub
    Private Sub MSHFlexGrid1_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.EnterCell
        On Error Resume Next
        ' Row 0 is never recoloured. LeaveCell and LostFocus restore the grid back color on the
        ' same row > 0 rule, so only the current data cell stays Lime.
        If MSHFlexGrid1.Row > 0 Then MSHFlexGrid1.CellBackColor = Color.Lime
    End Sub
    Private Sub MSHFlexGrid1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.GotFocus
        On Error Resume Next
        If MSHFlexGrid1.Row > 0 Then MSHFlexGrid1.CellBackColor = Color.Lime
    End Sub
    ''' <summary>
    ''' In this grid event the key code is the lower-case keyCode field of the ActiveX event
    ''' arguments, compared against the WinForms Keys values.
    ''' </summary>
    Private Sub MSHFlexGrid1_KeyDownEvent(ByVal sender As System.Object, ByVal e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid1.KeyDownEvent
        On Error Resume Next

        If e.keyCode = Keys.Escape Then

            If LTrim(RTrim(TxtOutProd.Text)) <> "" And BtnAccept.Enabled = True Then
                BtnAccept.Focus()
            Else
                BtnReject.Focus()
            End If

        End If
        If e.keyCode = Keys.F9 Then TxtInProd.Focus()
    End Sub
    Private Sub MSHFlexGrid1_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.LeaveCell
        On Error Resume Next
        If MSHFlexGrid1.Row > 0 Then MSHFlexGrid1.CellBackColor = MSHFlexGrid1.BackColor
    End Sub
    Private Sub MSHFlexGrid1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSHFlexGrid1.LostFocus
        On Error Resume Next
        If MSHFlexGrid1.Row > 0 Then MSHFlexGrid1.CellBackColor = MSHFlexGrid1.BackColor
    End Sub
    ''' <summary>
    ''' Adds the in product and quantity now in the boxes to the detail grid, with all the work done
    ''' by JK_FillRecipeInDetailgrid on the form.
    ''' </summary>
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        On Error Resume Next
        Call JK_FillRecipeInDetailgrid(Me)


    End Sub
    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub
    ''' <summary>
    ''' Saving is done by JK_AcceptRecipeMaster(Me), which reads the form's controls directly.
    ''' </summary>
    Private Sub BtnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Click
        On Error Resume Next
        Call JK_AcceptRecipeMaster(Me)
    End Sub
    Private Sub MSHFlexGrid1_KeyPressEvent(ByVal sender As System.Object, ByVal e As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid1.KeyPressEvent
        On Error Resume Next
        ' keyAscii is compared with Keys.Enter, whose value is 13, so the Enter key removes the
        ' current row.
        If e.keyAscii = Keys.Enter Then Call JK_RemoveRecipeInDetailgridItem(Me)
    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        On Error Resume Next
        Call JK_DeleteRecipeMaster(Me)
    End Sub
    ''' <summary>
    ''' Both branches move focus to TxtSNo, so Escape on Accept, Delete or Reject always returns to
    ''' the serial number, whatever the out product holds.
    ''' </summary>
    Private Sub BtnAccept_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnAccept.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then

            If LTrim(RTrim(TxtOutProd.Text)) <> "" Then

                TxtSNo.Focus()
            Else
                TxtSNo.Focus()
            End If

        End If
        Call Keyb(e)
    End Sub
    Private Sub BtnDelete_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnDelete.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then

            If LTrim(RTrim(TxtOutProd.Text)) <> "" Then

                TxtSNo.Focus()
            Else
                TxtSNo.Focus()
            End If

        End If
        Call Keyb(e)
    End Sub
    Private Sub BtnReject_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnReject.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then

            If LTrim(RTrim(TxtOutProd.Text)) <> "" Then

                TxtSNo.Focus()
            Else
                TxtSNo.Focus()
            End If

        End If
        Call Keyb(e)
    End Sub
    Private Sub BtnReject_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Leave
        On Error Resume Next
        ' Enter and Leave set two different OLE colors, so the button with focus stands out.
        ' Accept and Delete use the same pair.
        BtnReject.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00) 'To change color of button 
    End Sub
    Private Sub BtnReject_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Enter
        On Error Resume Next
        BtnReject.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF) 'To change color of button 
    End Sub
    Private Sub BtnAccept_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Enter
        On Error Resume Next
        BtnAccept.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF) 'To change color of button 
    End Sub
    Private Sub BtnAccept_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccept.Leave
        On Error Resume Next
        BtnAccept.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00) 'To change color of button 
    End Sub
    Private Sub BtnDelete_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Enter
        On Error Resume Next
        BtnDelete.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF) 'To change color of button 
    End Sub
    Private Sub BtnDelete_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Leave
        On Error Resume Next
        BtnDelete.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00) 'To change color of button 
    End Sub
    Private Sub BtnOk_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOk.GotFocus
        On Error Resume Next
        BtnOk.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF) 'To change color of button 
    End Sub
    Private Sub BtnOk_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnOk.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            TxtInProd.Focus()
        End If
    End Sub
    Private Sub BtnOk_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOk.LostFocus
        On Error Resume Next
        BtnOk.BackColor = System.Drawing.Color.Lime 'To change color of button 
    End Sub
    Private Sub BtnInProd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInProd.GotFocus
        On Error Resume Next
        BtnInProd.BackColor = System.Drawing.Color.Orange
    End Sub
    Private Sub BtnInProd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInProd.LostFocus
        On Error Resume Next
        BtnInProd.BackColor = System.Drawing.Color.Lime
    End Sub
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged


    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub
    ''' <summary>
    ''' When the serial is held by another user, Sk_MultiIntNoCreatable fills Hold_Owner with that
    ''' user, and the message shows it; the cancel keeps focus in the box. Otherwise the number is
    ''' saved and, when CheckBox2 is ticked, the recipe is reloaded once and the box is cleared.
    ''' </summary>
    Private Sub TxtSNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSNo.Validating
        On Error Resume Next

        Dim Hold_Owner As String = ""
        If Not Sk_MultiIntNoCreatable(TxtSNo, "sno", "batchtablename", "batchtable", G_Con, Hold_Owner) Then
            MsgBox("Please Try Other No !!!" & Chr(13) & "No Reserved By " & Hold_Owner & " ???", MsgBoxStyle.Information)
            e.Cancel = True
            TxtSNo.Focus()
        Else
            If Not SK_SavemultiIntSno(TxtSNo, "sno", "batchtable", G_Con) Then
                e.Cancel = True
            Else
                If CheckBox2.Checked = True Then
                    Call JK_GetRecipeMaster(Me)
                    CheckBox2.Checked = False

                End If

            End If
        End If

        ' Runs after both branches, because nothing leaves the handler early. A zero key code is
        ' passed here, unlike KeyUp, which passes the real one.
        Dim Tmpno As Short = 0
        Call JK_PrevMultiIntSno(Tmpno, TxtSNo, "sno", "batchtablename", "batchtable", G_Con, Nothing, "", 0)
        Hold_Owner = Nothing

    End Sub
    Private Sub BtnoutProd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnoutProd.LostFocus
        On Error Resume Next
        BtnoutProd.BackColor = System.Drawing.Color.Lime
    End Sub
    ''' <summary>
    ''' Leaving TxtUnit is blocked while its text does not match a unit name.
    ''' </summary>
    Private Sub TxtUnit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtUnit.Validating
        On Error Resume Next
        If Not SK_Strvalidate(TxtUnit, TextBox2, "unitno", "unitname", "unit", G_Con, "") Then e.Cancel = True
    End Sub
    Private Sub TxtOutProd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOutProd.Validated

    End Sub
    ''' <summary>
    ''' The product check and the duplicate check run one after the other, and either one can
    ''' cancel. The duplicate test runs even for an invalid name.
    ''' </summary>
    Private Sub TxtOutProd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtOutProd.Validating
        On Error Resume Next
        If Not SK_Strvalidate(TxtOutProd, TextBox3, "pno1", "pname", "product", G_Con, "") Then e.Cancel = True
        Dim sno As String = "Sno"
        Dim tablename As String = "batchtablename"
        Dim filename As String = "batchtable"
        Dim Sno_Value As String = TxtSNo.Text
        Dim colValue As String = LTrim(RTrim(TxtOutProd.Text))
        ' JK_DuplicateRecord receives the serial column "Sno", the column "batchtablename", the
        ' table "batchtable", the current serial text and the trimmed product name. A True result
        ' blocks leaving the box.
        If JK_DuplicateRecord(sno, tablename, filename, Sno_Value, colValue) Then
            MsgBox("Duplicate Product Not Allowed ???", MsgBoxStyle.Information)
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' Unlike the key and double-click handlers, which use TextBox4, this check passes TxtInPNo1 as
    ''' the companion box.
    ''' </summary>
    Private Sub TxtInProd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtInProd.Validating
        On Error Resume Next
        If Not SK_Strvalidate(TxtInProd, TxtInPNo1, "pno1", "pname", "product", G_Con, "") Then e.Cancel = True
    End Sub
    Private Sub JK_FrmRecipeMasterJK_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error Resume Next
        ' Alt+R and Alt+F3 both run the Reject handler directly, so validation is turned off and
        ' the form closes in the same way as a button click.
        If e.Alt = True And (e.KeyCode = Keys.R Or e.KeyCode = Keys.F3) Then
            BtnReject_Click(BtnReject, New System.EventArgs())
        Else
        End If
    End Sub
    ''' <summary>
    ''' After the form has closed, a new jkMemoryCleaner is created and FlushMem is called once.
    ''' </summary>
    Private Sub JK_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim _jkMemoryCleaner As New jkMemoryCleaner
        _jkMemoryCleaner.FlushMem()
    End Sub
End Class
