' Runs the production entry screen, in which input products and their batches are picked into
' MSHFlexGrid1 and output products into MSHFlexGrid2. On load it sizes both grids, fills the
' serial box from SK_NewMultiIntSNo and looks up the production-charge journal account. An input
' product is chosen by double-click, or by Enter when the name is empty or does not validate. This
' opens a product picker and then, once a product number comes back, a batch picker over that
' product's stock rows, whose returned rate fills the rate box. Each time the input grid changes,
' the total net rate is recomputed, rounded to three places and shown with the row count. The
' GotFocus and LostFocus handlers share the single Bkcolor field, so each box's LostFocus restores
' whatever colour the most recent GotFocus saved. Option Compare Text makes string comparisons in
' this file ignore case.
Option Compare Text
Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Interaction
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Partial Public Class JK_FrmProductionEntryJK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below attach these controls' events to the
    ''' handlers in this class.
    ''' </summary>
    Public WithEvents TxtQty As System.Windows.Forms.TextBox
    Public WithEvents TxtInPNo1 As System.Windows.Forms.TextBox
    Public WithEvents TxtOutPno1 As System.Windows.Forms.TextBox
    Public WithEvents TxtInProBatchNo As System.Windows.Forms.TextBox
    Public WithEvents TxtOutProBatchNo As System.Windows.Forms.TextBox
    Public WithEvents Btnok As System.Windows.Forms.Button
    Public WithEvents LabOutProItem As System.Windows.Forms.Label
    Public WithEvents LabInProItem As System.Windows.Forms.Label
    Public WithEvents TxtInProRate As System.Windows.Forms.TextBox
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    Public WithEvents TextBox4 As System.Windows.Forms.TextBox
    Public WithEvents TxtOutproRate As System.Windows.Forms.TextBox
    Public WithEvents TextBox5 As System.Windows.Forms.TextBox
    Public WithEvents TxtInQtyxxx As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The two godown boxes, together with TextBox8, are disabled on load when the Godown setting
    ''' is False.
    ''' </summary>
    Public WithEvents TxtOutgodown As System.Windows.Forms.TextBox
    Public WithEvents TxtIngodown As System.Windows.Forms.TextBox

    Private Sub JK_FrmProductionEntry_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' With On Error Resume Next, a failing step such as the parameter query is skipped and the
        ' remaining setup still runs.
        On Error Resume Next
        ' The resize runs at most once per set flag, because the flag is cleared straight after.
        If AllowResize Then
            ResizeSelectionFormjk(Me, False, 0, 0)
            AllowResize = False
        End If
        JK_ResizeProcessOutDetailgrid(Me)
        JK_ResizeProcessInDetailgrid(Me)
        Txtsno.Text = SK_NewMultiIntSNo("sno", "processing", G_Con, "", "")
        Dim sql As String = ""
        Dim RsTemp As New ADODB.Recordset
        ' Upper-casing fieldname1 lets the parameter key match whatever its case is in the table.
        ' If several rows match, only the first is read.
        sql = "select party.pname,party.pcode from party inner join parameter2 on party.pcode=parameter2.fieldvalue1 where ucase(parameter2.fieldname1)='PRODCONVWMJRLACNO'"
        Dim icount As Integer = 0
        ' A static cursor gives a real RecordCount, which the branch below relies on. A
        ' forward-only cursor could report -1 and fall into the clearing branch.
        RsTemp.Open(sql, G_Con, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        icount = RsTemp.RecordCount
        If icount > 0 Then
            txtPrdChargeJrlAc.Text = RsTemp.Fields("pname").Value.ToString
            txtPrdChargeJrlAcNo.Text = RsTemp.Fields("pcode").Value.ToString
        Else
            txtPrdChargeJrlAc.Text = ""
            txtPrdChargeJrlAcNo.Text = ""
        End If
        RsTemp.Close()
        Txtsno.TabStop = False
        ' CStr(Now) writes both the current date and the current time in the system's format.
        MTxtdate.Text = CStr(Now)
        MTxtdate.TabStop = False
        ' Setting this to False lets Reject take focus without first running validation on the
        ' control being left.
        BtnReject.CausesValidation = 0
        ' A disabled TextBox8 also skips the empty-godown check in the F11 handler of TxtQty.
        If Mytable328.Fields("Godown").Value = False Then
            TextBox8.Enabled = 0
            TxtIngodown.Enabled = 0
            TxtOutgodown.Enabled = 0
        End If
        TxtWmanager.Focus()
    End Sub

    Private Sub TxtInProduct_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtInProduct.DoubleClick
        On Error Resume Next
        Dim stTargetRateq2 As String = ""
        Dim frmSelection As SK_FrmMulticolSelectionJK = SK_FrmMulticolSelection
        ' The batch and product number are cleared first so that a cancelled pick leaves them
        ' empty. The test on TxtInPNo1 below then skips the batch picker.
        TxtInProBatchNo.Text = ""
        TxtInPNo1.Text = ""
        ' These three comma lists give one header, width and flag for each of the five columns the
        ' query selects, in the same order.
        Dim ColmName As String = "PRODUCT NAME,PNO1,COMPANY NAME,GROUP NANE,UNIT"
        Dim ColmSize As String = "3000,1000,3000,2000,1000"
        Dim ColmFlag As String = "1,1,1,1,1"
        Dim colmNames1, colmSize1, colmFlag1 As String
        ' Only products whose group type is R or P are offered as inputs, and the unit join
        ' supplies the unit name for display.
        Dim sql As String = "SELECT product.pname,product.pno1,product.mfg,product.groupname,unit.unitname FROM ( product INNER JOIN ProdGroupType ON ProdGroupType.Groupname = product.groupname )INNER JOIN unit ON unit.unitno = product.unit WHERE ProdGroupType.Type IN ( 'R','P' ) "
        Jk_AdittionalItemSelectionWindow(TxtInProduct, sql, G_Con, TxtInProBatchNo, ColmName, ColmSize, ColmFlag, 0, 0, Nothing, "IN PRODUCT LIST", 1, 1, sql, 0, Nothing, "", "", 0, "", 0, TxtInPNo1, 1)
        Dim sqlCmp1 As String
        ' A non-empty product number after the picker is taken to mean a product was chosen.
        If TxtInPNo1.Text.Trim <> "" Then
            colmNames1 = "BATCH NO,NET RATE, QTY,EXP DATE"
            colmSize1 = "1500,1000,1000,2000"
            colmFlag1 = "1,7,7,1"
            ' Val parses leading digits only, so a PNo1 of "12A" queries stock.pno1 = (12), and
            ' non-numeric text queries 0.
            sqlCmp1 = "SELECT stock.batchno,Format( stock.netrate,'########0.00##') as netrate , Format(stock.quantity,'##0.000##') as qty ,stock.expdate FROM stock WHERE stock.pno1 = (" & Val(TxtInPNo1.Text) & ")"
            ' stTargetRateq2 goes in empty, and whatever the batch picker leaves in it becomes the
            ' input rate.
            jk_AdittionalItemSelectionWindow1(TxtInProBatchNo, sqlCmp1, G_Con, TxtInQty, colmNames1, colmSize1, colmFlag1, 0, 0, Nothing, "BATCH LIST", 1, 1, sqlCmp1, 0, Nothing, "", "", 0, "", 0, stTargetRateq2, "", 0, "", "")
            ' Val turns the returned text into a number, so "12.50" is shown as 12.5 and an empty
            ' return as 0.
            TxtInProRate.Text = Val(stTargetRateq2)
        End If
        ColmName = Nothing
        ColmSize = Nothing
        ColmFlag = Nothing
        colmNames1 = Nothing
        colmSize1 = Nothing
        colmFlag1 = Nothing
        sql = Nothing
        sqlCmp1 = Nothing
        frmSelection = Nothing
        ' A new selection form instance replaces the shared one after every use, so the next
        ' picker does not reuse this one.
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
    End Sub

    Private Sub TxtInProduct_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtInProduct.GotFocus
        On Error Resume Next
        ' The colour saved here is the one TxtInProduct_LostFocus puts back.
        Bkcolor = TxtInProduct.BackColor
        TxtInProduct.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub TxtInProduct_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtInProduct.KeyDown
        On Error Resume Next
        ' Escape steps back to TxtProductLoss, and F9 jumps into the input grid. Keyb still runs
        ' for every key.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            TxtProductLoss.Focus()
        End If
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F9 Then
            MSHFlexGrid1.Focus()
        End If
        Keyb(eventArgs)
    End Sub

    Private Sub TxtInProduct_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtInProduct.KeyPress
        On Error Resume Next
        Dim stTargetRateq2 As String = ""
        Dim frmSelection As SK_FrmMulticolSelectionJK = SK_FrmMulticolSelection
        ' Lower-case letters a to z (codes 97 to 122) are replaced with their upper-case form
        ' before the box receives them, so "b" becomes "B".
        If Asc(eventArgs.KeyChar) >= 97 And Asc(eventArgs.KeyChar) <= 122 Then
            eventArgs.KeyChar = CChar(eventArgs.KeyChar.ToString.ToUpper)
        End If
        If Asc(eventArgs.KeyChar) = 13 Then
            ' Or evaluates both sides, so SK_Strvalidate runs even when the box is empty. The
            ' picker opens when the box is empty or the name does not validate.
            If Me.TxtInProduct.Text.Trim = "" Or SK_Strvalidate(TxtInProduct, TextBox3, "pno1", "pname", "product", G_Con, "") = False Then
                TxtInProBatchNo.Text = ""
                TxtInPNo1.Text = ""
                Dim ColmName As String = "PRODUCT NAME,PNO1,COMPANY NAME,GROUP NANE,UNIT"
                Dim ColmSize As String = "3000,1000,3000,2000,1000"
                Dim ColmFlag As String = "1,1,1,1,1"
                Dim colmNames1, colmSize1, colmFlag1 As String
                Dim sql As String = "SELECT product.pname,product.pno1,product.mfg,product.groupname,unit.unitname FROM ( product INNER JOIN ProdGroupType ON ProdGroupType.Groupname = product.groupname )INNER JOIN unit ON unit.unitno = product.unit WHERE ProdGroupType.Type IN ( 'R','P' ) "
                Jk_AdittionalItemSelectionWindow(TxtInProduct, sql, G_Con, TxtInProBatchNo, ColmName, ColmSize, ColmFlag, 0, 0, Nothing, "IN PRODUCT LIST", 1, 1, sql, 0, Nothing, "", "", 0, "", 0, TxtInPNo1, 1)
                Dim sqlCmp1 As String
                If TxtInPNo1.Text.Trim <> "" Then
                    colmNames1 = "BATCH NO,NET RATE,QTY,EXP DATE"
                    colmSize1 = "1500,1000,1000,2000"
                    colmFlag1 = "1,7,7,1"
                    sqlCmp1 = "SELECT stock.batchno,Format(stock.netrate,'########0.00##') as netrate, Format(stock.quantity,'##0.000##') as qty,stock.expdate FROM stock WHERE stock.pno1 = (" & Val(TxtInPNo1.Text) & ")"
                    jk_AdittionalItemSelectionWindow1(TxtInProBatchNo, sqlCmp1, G_Con, TxtInQty, colmNames1, colmSize1, colmFlag1, 0, 0, Nothing, "BATCH LIST", 1, 1, sqlCmp1, 0, Nothing, "", "", 0, "", 0, stTargetRateq2, "", 0, "", "")
                    TxtInProRate.Text = Val(stTargetRateq2)
                End If
                ColmName = Nothing
                ColmSize = Nothing
                ColmFlag = Nothing
                colmNames1 = Nothing
                colmSize1 = Nothing
                colmFlag1 = Nothing
                sql = Nothing
                sqlCmp1 = Nothing
            Else
                ' KeyF is reached only for Enter on a name that validated.
                KeyF(eventArgs)
            End If
        End If
        frmSelection = Nothing
        ' The shared selection form is replaced on every key press, not only after Enter.
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
    End Sub

    Private Sub TxtInProduct_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtInProduct.LostFocus
        TxtInProduct.BackColor = Bkcolor
    End Sub

    Private Sub TxtInProduct_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtInProduct.TextChanged
        ' Clearing the product name also clears its number, batch, rate and quantity, so no input
        ' details are left over from the previous product.
        If TxtInProduct.Text = "" Then
            TxtInPNo1.Text = ""
            TxtInProBatchNo.Text = ""
            TxtInProRate.Text = ""
            TxtInQty.Text = ""
        End If
    End Sub

    Private Sub TxtQty_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtQty.GotFocus
        On Error Resume Next
        Bkcolor = TxtQty.BackColor
        TxtQty.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub TxtQty_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtQty.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            TxtInProduct.Focus()
        End If
        ' F11 builds the input lines from the product and quantity, but only while the accept
        ' button shows its Accept caption.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F11 Then
            ' Option Compare Text makes this caption check ignore case.
            If BtnAccept.Text = "&Accept" Then
                If Txtproduct.Text.Trim = "" Then
                    MsgBox("Please Enter Product Name first ?", MsgBoxStyle.Information)
                    Txtproduct.Focus()
                    Exit Sub
                End If
                ' The godown is required only when its box is enabled, which depends on the Godown
                ' setting read at load.
                If TextBox8.Text.Trim = "" And TextBox8.Enabled = True Then
                    MsgBox("Please Enter Godown Name first ?", MsgBoxStyle.Information)
                    TextBox8.Focus()
                    Exit Sub
                End If
                If Val(TxtQty.Text) = 0 Then
                    MsgBox("Please Enter Qty first ?", MsgBoxStyle.Information)
                    TxtQty.Focus()
                    Exit Sub
                End If
                ' Input details are loaded through JK_GetRecipeInDetailonProduct, and the net rate
                ' total is then recomputed over the grid.
                JK_GetRecipeInDetailonProduct(Me)
                Dim totNetRate As Double = JK_getTotalNetRateOnGrid(Me)
                ' AwayFromZero rounds a tie upward in magnitude, so 0.0625 becomes 0.063, where
                ' the default even rounding would give 0.062.
                totNetRate = Math.Round(totNetRate, 3, MidpointRounding.AwayFromZero)
                TxtNetRate.Text = CStr(totNetRate)
                ' The pattern keeps three to four decimals, so 2.5 shows as 2.500 and 1.23456 as
                ' 1.2346.
                TxtQty.Text = Format(Val(TxtQty.Text), "########0.000#")
                ' Row 0 is the header, so a grid of four rows reports 3 items.
                LabInProItem.Text = CStr(Me.MSHFlexGrid1.Rows - 1)
                totNetRate = 0
            Else
                MsgBox("In modify case, F11 not work.", MsgBoxStyle.Information)
            End If
        End If
        ' The Exit Sub branches above return before this line, so Keyb is not called after a
        ' failed check.
        Keyb(eventArgs)
    End Sub

    Private Sub TxtQty_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtQty.KeyPress
        ' KeyF runs first and KeyValidate second on every key press in the quantity box.
        KeyF(eventArgs)
        KeyValidate(eventArgs)
    End Sub

    Private Sub TxtQty_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtQty.LostFocus
        On Error Resume Next
        If TxtQty.Text <> "" Then
            ' Val gives the quantity as typed, so a quantity of 2.5 is passed without rounding.
            DkproductconversationReadgrid(Me, Val(TxtQty.Text))
        Else
            ' An empty box is set to one space, which no longer equals "". A later LostFocus
            ' therefore takes the branch above and passes Val(" "), which is 0.
            TxtQty.Text = " "
        End If
        TxtQty.BackColor = Bkcolor
    End Sub

    Private Sub TxtQty_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtQty.TextChanged

    End Sub

    Private Sub MSHFlexGrid2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid2.DblClick
        ' The item count is refreshed after removal, and the header row is again excluded.
        JK_RemoveProcessOutDetailgridItem(Me)
        LabOutProItem.Text = CStr(Me.MSHFlexGrid2.Rows - 1)
    End Sub

    Private Sub BtnINProcOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnINProcOk.Click
        ' After rows are added, the total net rate and the item count are recomputed, with the
        ' same three-place rounding as the F11 path.
        JK_FillProcessInDetailgrid(Me)
        Dim totNetRate As Double = JK_getTotalNetRateOnGrid(Me)
        totNetRate = Math.Round(totNetRate, 3, MidpointRounding.AwayFromZero)
        TxtNetRate.Text = CStr(totNetRate)
        LabInProItem.Text = CStr(Me.MSHFlexGrid1.Rows - 1)
        totNetRate = 0
    End Sub

    Private Sub BtnOutProdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnOutProdOk.Click
        ' Row 0 is the header row, so a grid of one row has no input details yet. Output lines are
        ' refused until at least one input row exists.
        If Me.MSHFlexGrid1.Rows = 1 Then
            MsgBox("Please Enter In Product Details ???", MsgBoxStyle.Information)
            TxtInProduct.Focus()
            Exit Sub
        End If
        JK_FillProcessOutDetailgrid(Me, True, True)
        LabOutProItem.Text = CStr(Me.MSHFlexGrid2.Rows - 1)
    End Sub

    Private Sub TxtMainSno_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtMainSno.TextChanged

    End Sub

    Private Sub MSHFlexGrid1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.DblClick
        ' Removing a row by double-click changes the total, so the total is recomputed and the
        ' count refreshed here.
        JK_RemoveProcessInDetailgridItem(Me)
        Dim totNetRate As Double = JK_getTotalNetRateOnGrid(Me)
        totNetRate = Math.Round(totNetRate, 3, MidpointRounding.AwayFromZero)
        TxtNetRate.Text = CStr(totNetRate)
        LabInProItem.Text = CStr(Me.MSHFlexGrid1.Rows - 1)
        totNetRate = 0
    End Sub

    Private Sub MSHFlexGrid1_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.EnterCell
        On Error Resume Next
        ' Row 0 is the header, so only data cells get the lime highlight.
        If MSHFlexGrid1.Row > 0 Then
            MSHFlexGrid1.CellBackColor = System.Drawing.Color.Lime
        End If
    End Sub

    Private Sub MSHFlexGrid1_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.GotFocus
        On Error Resume Next
        If MSHFlexGrid1.Row > 0 Then
            MSHFlexGrid1.CellBackColor = System.Drawing.Color.Lime
        End If
    End Sub

    Private Sub MSHFlexGrid1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyDownEvent) Handles MSHFlexGrid1.KeyDownEvent
        On Error Resume Next
        ' Key code 27 is Escape. It moves to Accept when a product is entered and Accept is
        ' enabled, and to Reject otherwise.
        If eventArgs.keyCode = 27 Then
            If Txtproduct.Text.Trim <> "" And BtnAccept.Enabled = True Then
                BtnAccept.Focus()
            Else
                BtnReject.Focus()
            End If
        End If
        ' And binds tighter than Or, so this reads as Ctrl+A (shift mask 2 is Ctrl) or F9 on its
        ' own, and either one returns to the product box.
        If eventArgs.shift = 2 And eventArgs.keyCode = Asc("A") Or eventArgs.keyCode = Keys.F9 Then
            TxtInProduct.Focus()
        End If
    End Sub

    Private Sub MSHFlexGrid1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSHierarchicalFlexGridLib.DMSHFlexGridEvents_KeyPressEvent) Handles MSHFlexGrid1.KeyPressEvent
        On Error Resume Next
        Dim totnetrate As Double = 0
        ' Enter removes the current input row and recomputes the total, as a double-click does.
        If eventArgs.keyAscii = 13 Then
            JK_RemoveProcessInDetailgridItem(Me)
            totnetrate = JK_getTotalNetRateOnGrid(Me)
            totnetrate = Math.Round(totnetrate, 3, MidpointRounding.AwayFromZero)
            TxtNetRate.Text = totnetrate
        End If
        ' The item count is refreshed on every key press, not only after a removal.
        LabInProItem.Text = CStr(Me.MSHFlexGrid1.Rows - 1)
        totnetrate = 0
        ' All keys other than Enter, Tab and Escape build an upper-case search string in
        ' lblMSHSearch. It is passed with the current column to
        ' SK_ResetgridtextMultiColWnd_ListGrid.
        Select Case eventArgs.keyAscii
            Case 13 'enter

            Case 9 'tab

            Case 27 'escape

            Case 8 'backspace
                Dim strlen As Integer
                strlen = lblMSHSearch.Text.Trim.Length
                ' Backspace drops the last character, so "AB" becomes "A", and nothing changes
                ' when the search text is already empty.
                If strlen > 0 Then
                    Dim llen As Integer
                    llen = strlen - 1
                    lblMSHSearch.Text = Mid(lblMSHSearch.Text.Trim, 1, llen).ToUpper
                End If
                If lblMSHSearch.Text.Trim = "" Then
                    lblMSHSearch.Text = ""
                End If
                Dim currcol As Integer
                currcol = MSHFlexGrid1.Col
                SK_ResetgridtextMultiColWnd_ListGrid(MSHFlexGrid1, lblMSHSearch, MSHFlexGrid1.Col, Label22)
                ' The Tag copy of the search text is updated only on the backspace path.
                lblMSHSearch.Tag = lblMSHSearch.Text
            Case Else
                lblMSHSearch.Text = lblMSHSearch.Text & Chr(eventArgs.keyAscii)
                lblMSHSearch.Text = lblMSHSearch.Text.ToUpper
                ' A search made only of spaces is reset to empty, so a space typed on an empty
                ' search leaves it empty.
                If lblMSHSearch.Text.Trim = "" Then
                    lblMSHSearch.Text = ""
                End If
                SK_ResetgridtextMultiColWnd_ListGrid(MSHFlexGrid1, lblMSHSearch, MSHFlexGrid1.Col, Label22)
        End Select
    End Sub

    Private Sub MSHFlexGrid1_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.LeaveCell
        On Error Resume Next
        ' The cell is restored to the grid's own BackColor, not to a saved colour, because the
        ' grid does not use Bkcolor.
        If MSHFlexGrid1.Row > 0 Then
            MSHFlexGrid1.CellBackColor = MSHFlexGrid1.BackColor
        End If
    End Sub

    Private Sub MSHFlexGrid1_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSHFlexGrid1.LostFocus
        If MSHFlexGrid1.Row > 0 Then
            MSHFlexGrid1.CellBackColor = MSHFlexGrid1.BackColor
        End If
    End Sub

    Private Sub TxtOtherCharge_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtOtherCharge.GotFocus
        On Error Resume Next
        Bkcolor = TxtOtherCharge.BackColor
        TxtOtherCharge.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub TxtOtherCharge_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtOtherCharge.KeyDown
        On Error Resume Next
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' Escape goes to the OK button only when a product and a non-zero quantity are
            ' present, and to Reject otherwise.
            If Txtproduct.Text.Trim <> "" And Val(TxtQty.Text) <> 0 Then
                Btnok.Focus()
            Else
                BtnReject.Focus()
            End If
        End If
        Keyb(eventArgs)
    End Sub

    Private Sub TxtOtherCharge_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtOtherCharge.KeyPress
        KeyF(eventArgs)
        KeyValidate(eventArgs)
    End Sub

    Private Sub TxtOtherCharge_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtOtherCharge.LostFocus
        On Error Resume Next
        JK_getTotalNetRateOnGrid(Me)
        ' The charge is reformatted to two to four decimals, so 12.5 shows as 12.50, 3.14159 as
        ' 3.1416 and non-numeric text as 0.00.
        TxtOtherCharge.Text = Format(Val(TxtOtherCharge.Text), "########0.00##")
        TxtOtherCharge.BackColor = Bkcolor
    End Sub

    Private Sub TxtOtherCharge_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtOtherCharge.TextChanged

    End Sub

    Private Sub TxtOutproduct_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtOutproduct.DoubleClick
        On Error Resume Next
        Dim stTargetRateq4 As String = ""
        Dim frmSelection As SK_FrmMulticolSelectionJK = SK_FrmMulticolSelection
        ' This mirrors the input product picker, but for output products. Number and batch are
        ' cleared first so a cancelled pick skips the batch step.
        TxtOutPno1.Text = ""
        TxtOutProBatchNo.Text = ""
        Dim colmnames As String = "PRODUCT NAME,PNO1,COMPANY,GROUP NAME,UNIT"
        Dim colmSize As String = "3000,1000,2000,2000,1000"
        Dim colmflag As String = "1,1,1,1,1"
        ' Only products whose group type is F are offered as outputs, and the unit column here
        ' comes straight from product.unit.
        Dim sqlCmp As String = "SELECT product.pname,product.pno1,product.mfg,product.groupname,product.unit FROM ProdGroupType INNER JOIN product ON product.groupname = ProdGroupType.Groupname  WHERE ProdGroupType.Type ='F' "
        Jk_AdittionalItemSelectionWindow(TxtOutproduct, sqlCmp, G_Con, TxtOutProBatchNo, colmnames, colmSize, colmflag, 0, 0, Nothing, "OUT PRODUCT LIST", 1, 1, sqlCmp, 0, Nothing, "", "", 0, "", 0, TxtOutPno1, 1)
        SK_Strvalidate(TxtOutproduct, TextBox4, "pno1", "pname", "product", G_Con, "")
        Dim colmnames1, colmSize1, colmflag1, sqlCmp1 As String
        If TxtOutPno1.Text.Trim <> "" Then
            colmnames1 = "BATCH NO,NET RATE,QTY,EXP DATE"
            colmSize1 = "1500,1000,1000,2000"
            colmflag1 = "1,7,7,1"
            ' As on the input side, Val keeps only the leading number of the product number text
            ' when it is placed in the stock query.
            sqlCmp1 = "SELECT stock.batchno,Format(stock.netrate,'########0.00##') as netrate, Format(stock.quantity,'##0.000##') as qty,stock.expdate FROM stock WHERE stock.pno1 = (" & Val(TxtOutPno1.Text) & ")"
            jk_AdittionalItemSelectionWindow1(TxtOutProBatchNo, sqlCmp1, G_Con, TxtOutQty, colmnames1, colmSize1, colmflag1, 0, 0, Nothing, "BATCH LIST", 1, 1, sqlCmp1, 0, Nothing, "", "", 0, "", 0, stTargetRateq4, "", 0, "", "")
            ' The rate returned by the batch picker becomes the output rate, and an empty return
            ' gives 0.
            TxtOutproRate.Text = Val(stTargetRateq4)
        End If
        SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
        colmnames = Nothing
        colmSize = Nothing
        colmflag = Nothing
        sqlCmp = Nothing
        colmnames1 = Nothing
        colmSize1 = Nothing
        colmflag1 = Nothing
        sqlCmp1 = Nothing
        frmSelection = Nothing
    End Sub

    Private Sub TxtOutproduct_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtOutproduct.GotFocus
        On Error Resume Next
        Bkcolor = TxtOutproduct.BackColor
        TxtOutproduct.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub TxtOutproduct_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtOutproduct.KeyDown
        On Error Resume Next
        ' Escape steps back to TextBox5, and F9 jumps into the output grid.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            TextBox5.Focus()
        End If
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F9 Then
            MSHFlexGrid2.Focus()
        End If
        Keyb(eventArgs)
    End Sub

End Class
