' Runs a requisition entry form: a reference number in Text1, a date, a product chosen from a
' filtered list and a godown chosen from a list, each checked against the Product, Godown and
' Rqtable tables. Each event handler that touches data opens its own ADODB connection on
' PmsConMfg, calls shared helpers and closes it before returning. Picking a product fills Text11
' through SK_Strvalidate, and a change to Text11 refreshes the standard quantity in Text5. Option
' Compare Text makes every "=" and "<>" string comparison in this file ignore case.
Option Compare Text

Partial Friend Class SK_FrmRqTable
    Inherits System.Windows.Forms.Form

    Public WithEvents dg As DataGridView
    Public WithEvents MaskEdBox1 As MaskedTextBox
    Public WithEvents Button1 As Button
    Friend WithEvents particulars As DataGridViewTextBoxColumn
    Friend WithEvents batchno As DataGridViewTextBoxColumn
    Friend WithEvents stdqty As DataGridViewTextBoxColumn
    Friend WithEvents packing As DataGridViewTextBoxColumn
    Friend WithEvents arno As DataGridViewTextBoxColumn
    Friend WithEvents average As DataGridViewTextBoxColumn
    Friend WithEvents netwt As DataGridViewTextBoxColumn
    Friend WithEvents tarewt As DataGridViewTextBoxColumn
    Friend WithEvents grosswt As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn

    'Navigation Code Started://///

    Private Sub OpenProductMasterFromSelection(ByVal owner As Form)
        ' With no creation delegate registered, the user gets a notice and nothing opens;
        ' otherwise the delegate receives the owning form.
        If Sk_ModSelection.Sk_RequisitionProductCreateNew Is Nothing Then
            MessageBox.Show("Product Master creation is not available from this window.", "Requisition Slip", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Sk_ModSelection.Sk_RequisitionProductCreateNew.Invoke(owner)
    End Sub

    ''' <summary>
    ''' For example, protocol numbers "3,5" and Text2 "Raw Material" give "... Where Val(Pno1)
    ''' In(3,5) And Groupname In(&lt;raw group list&gt;) Order By Pname". Both helper results are
    ''' pasted in as they are, so they must already be valid In-list contents.
    ''' </summary>
    Private Function RequisitionProductListSql() As String
        Dim tprotocolPnos As String
        Dim tgroup As String
        Dim tselection As String

        tgroup = ""
        tprotocolPnos = Sk_ModRqTable.Sk_RqProtocolPnos(Label17.Text).ToString.Trim

        ' Any other Text2 value leaves tgroup empty, so no group filter is added.
        If Text2.Text.ToUpper = "RAW MATERIAL" Then tgroup = Sk_ModRqTable.Sk_RqProdGroupRaw().ToString.Trim
        If Text2.Text.ToUpper = "PACK MATERIAL" Then tgroup = Sk_ModRqTable.Sk_RqProdGroupPack().ToString.Trim

        tselection = ""

        If tprotocolPnos <> "" Then
            tselection = "Val(Pno1) In(" & tprotocolPnos & ")"
        End If

        If tgroup <> "" Then
            If tselection <> "" Then tselection = tselection & " And "
            tselection = tselection & "Groupname In(" & tgroup & ")"
        End If

        ' When neither filter applies, every product is listed.
        If tselection = "" Then
            RequisitionProductListSql = "Select Pname As B From Product Order By Pname"
        Else
            RequisitionProductListSql = "Select Pname As B From Product Where " & tselection & " Order By Pname"
        End If
    End Function

    Private Sub Form_KeyPress(ByRef KeyAscii As Short)

    End Sub

    Private Sub Form_Load()
        Sk_ModRqTable.Sk_PrepareRqTableForm(Me)
        ' Focus can move to Command3 without validating the control that loses focus.
        Command3.CausesValidation = False
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short)
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        ' Cancel = True keeps the form open. The Sno check runs only when unloading goes ahead.
        If Not SK_UnloadForm(Check1, "Reject ???") Then
            Cancel = True
        Else
            Call SK_CheckMultiStrSno(Text1, Text22, "Sno", "Prodno", "Rqtable", db)
        End If
        db.Close()
    End Sub

    Private Sub Grid1_DblClick()

    End Sub

    Private Sub Grid1_GotFocus()
    End Sub

    Private Sub Grid1_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
    End Sub

    Private Sub Grid1_KeyPress(ByRef KeyAscii As Short)
    End Sub

    Private Sub Grid1_LeaveCell()
    End Sub

    Private Sub Grid1_SelChange()
    End Sub

    Private Sub MaskEdBox1_LostFocus() Handles MaskEdBox1.LostFocus
        MaskEdBox1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub MaskEdBox1_Validate(ByRef Cancel As Boolean)
        ' A failed date check cancels leaving the box and puts focus back on it.
        If Sk_MskDateValidate(MaskEdBox1, 1) = False Then
            Cancel = True
            MaskEdBox1.Focus()
        End If
    End Sub

    Private Sub MSHFlexGrid1_DblClick()
    End Sub

    Private Sub MSHFlexGrid1_KeyPress(ByRef KeyAscii As Short)
    End Sub

    Private Sub MSHFlexGrid1_EnterCell()

    End Sub

    Private Sub MSHFlexGrid1_GotFocus()
    End Sub

    Private Sub MSHFlexGrid1_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
    End Sub

    Private Sub MSHFlexGrid1_LeaveCell()
    End Sub

    Private Sub MSHFlexGrid1_LostFocus()
    End Sub

    Private Sub Text1_Change()
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        ' Every edit re-checks the reference number and saves it again, so each keystroke costs a
        ' connection and two helper calls.
        Call SK_CheckMultiStrSno(Text1, Text22, "Sno", "Prodno", "Rqtable", db)
        SK_SavemultiStrSno(Text1, "Sno", "Rqtable", db)
        db.Close()
    End Sub


    Private Sub Text1_Validate(ByRef Cancel As Boolean)
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        Dim i As Short
        Dim tbool As Boolean
        Dim temp As String
        ' The checks run in order and stop at the first failure. temp receives the name shown as
        ' holding the reserved reference number. Check3 is cleared only when all three checks
        ' pass.
        If Sk_ModRqTable.Sk_PrfSeriesNoValidate(Text1.Text, Text14.Text) = False Then
            Cancel = True
        ElseIf Sk_MultiStrNoCreatable(Text1, "Sno", "Prodno", "Rqtable", db, temp) = False Then
            MsgBox("Please Try Other Ref No !!!" & Chr(13) & "Ref No Reserved By " & temp & " ???", vbInformation)
            Cancel = True
        ElseIf SK_SavemultiStrSno(Text1, "Sno", "Rqtable", db) = False Then
            Cancel = True
        Else
            If Check3.Checked = True Then
                Check3.Checked = False
            End If
        End If
        i = 0
        ' This runs even when a check above set Cancel.
        Call JK_PrevMultiStrSno(i, Text1, Text14.Text, "Sno", "Prodno", "Rqtable", db, MaskEdBox1.Text, "Sdate", Text13.Text, 0, 0)
        db.Close()
    End Sub

    Private Sub Text11_Change()
        ' Text11 is not user-editable because of the GotFocus redirect below, so this runs when
        ' code fills it, as in Text4_DblClick.
        Text5.Text = Sk_ModRqTable.Sk_RqProductStdQty(Me, Text11.Text, Label17.Text)
    End Sub

    Private Sub Text11_GotFocus()
        ' Focus is passed straight on to Text6.
        Text6.Focus()
    End Sub

    Private Sub Text12_Change()

    End Sub

    Private Sub Text15_Change()

    End Sub

    Private Sub Text20_Change()

    End Sub

    Private Sub Text28_DblClick()
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        Dim StrSql As Object
        StrSql = "Select GodownName As B From Godown Order By GodownName"
        ' After a godown is chosen from the list, SK_Strvalidate looks it up to fill Text29.
        Call Sk_Selectionwindow(Text28, StrSql, "GODOWN LIST", db, Command5, Nothing, Nothing)
        Call SK_Strvalidate(Text28, Text29, "GodownNo", "GodownName", "Godown", db, "")
        db.Close()
    End Sub

    Private Sub Text28_GotFocus() Handles Text28.GotFocus
        Text28.BackColor = System.Drawing.Color.Lime
        ' Selecting all the text lets the user's typing replace the whole godown name.
        Text28.SelectAll()
    End Sub

    Private Sub Text28_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
    End Sub

    Private Sub Text28_Validate(ByRef Cancel As Boolean)
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        ' An unknown godown name keeps focus in Text28.
        If Not SK_Strvalidate(Text28, Text29, "GodownNo", "GodownName", "Godown", db, "") Then
            Cancel = True
        End If
        db.Close()
    End Sub

    Private Sub Text4_Change()
        ' Clearing the product also clears its dependent fields, including the godown.
        If Text4.Text = "" Then
            Text20.Text = ""
            Text11.Text = ""
            Text7.Text = ""
            Text9.Text = ""
            Text15.Text = ""
            Text28.Text = ""
        End If
        If Text4.Text <> "" Then
        End If
    End Sub

    Private Sub Text4_DblClick()
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        Dim StrSql As Object
        StrSql = RequisitionProductListSql()
        ' Passing OpenProductMasterFromSelection lets the selection window offer Product Master
        ' creation when a delegate is registered.
        Call Sk_Selectionwindow(Text4, StrSql, "PRODUCT LIST", db, Text20, Nothing, AddressOf OpenProductMasterFromSelection)
        ' The chosen name is looked up by Pname to fill Text11 from Pno1.
        Call SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", db, "")
        db.Close()
    End Sub


End Class
