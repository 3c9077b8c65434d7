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
        ' The create-new hook may be unset. In that case a message is shown instead of calling it.
        If Sk_ModSelection.Sk_RequisitionProductCreateNew Is Nothing Then
            MessageBox.Show("Product Master creation is not available from this window.", "Requisition Slip", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Sk_ModSelection.Sk_RequisitionProductCreateNew.Invoke(owner)
    End Sub

    ''' <summary>
    ''' Builds the product picker query. Each filter is added only when its list is non-empty, and
    ''' the two are joined with And. With neither, every product is listed.
    ''' </summary>
    Private Function RequisitionProductListSql() As String
        Dim tprotocolPnos As String
        Dim tgroup As String
        Dim tselection As String

        tgroup = ""
        ' The protocol list is pasted into SQL as it stands, so it must already be a
        ' comma-separated list of numbers. For example "3,7" gives "Val(Pno1) In(3,7)".
        tprotocolPnos = Sk_ModRqTable.Sk_RqProtocolPnos(Label17.Text).ToString.Trim

        ' Only these two Text2 values add a group filter. Any other value leaves tgroup empty, so
        ' no group filter is applied.
        If Text2.Text.ToUpper = "RAW MATERIAL" Then tgroup = Sk_ModRqTable.Sk_RqProdGroupRaw().ToString.Trim
        If Text2.Text.ToUpper = "PACK MATERIAL" Then tgroup = Sk_ModRqTable.Sk_RqProdGroupPack().ToString.Trim

        tselection = ""

        If tprotocolPnos <> "" Then
            tselection = "Val(Pno1) In(" & tprotocolPnos & ")"
        End If

        If tgroup <> "" Then
            If tselection <> "" Then tselection = tselection & " And "
            ' The group list is also pasted in as it stands, so its values must already be quoted
            ' as the SQL needs.
            tselection = tselection & "Groupname In(" & tgroup & ")"
        End If

        If tselection = "" Then
            RequisitionProductListSql = "Select Pname As B From Product Order By Pname"
        Else
            RequisitionProductListSql = "Select Pname As B From Product Where " & tselection & " Order By Pname"
        End If
    End Function

    Private Sub Command1_GotFocus() Handles Command1.GotFocus
        ' FromOle reads &H80FF& as BGR, which gives orange for the focused button. &HFF00& on
        ' losing focus gives green.
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub

    Private Sub Command1_LostFocus() Handles Command1.LostFocus
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub

    Private Sub Command2_Click() Handles Command2.Click

    End Sub

    Private Sub Command1_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles Command1.KeyDown
        ' Esc on any command button returns focus to the slip number box.
        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command2_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles Command2.KeyDown
        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command3_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles Command3.KeyDown
        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub
    Private Sub Command4_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles Command4.KeyDown
        If KeyCode = 27 Then
            Text1.Focus()
        End If
    End Sub

    Private Sub Command2_GotFocus() Handles Command2.GotFocus
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub

    Private Sub Command2_LostFocus() Handles Command2.LostFocus
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub

    Private Sub Command3_Click() Handles Command3.Click

    End Sub

    Private Sub Command3_GotFocus() Handles Command3.GotFocus
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub

    Private Sub Command3_LostFocus() Handles Command3.LostFocus
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub

    Private Sub Command4_Click() Handles Command4.Click
        ' The preview is driven by the slip number alone. The remaining arguments are passed as
        ' zero or empty.
        Call Sk_ModRqTable.SK_RqTablePrintPreview(Me, Text1.Text, 0, "", 0, 0, "")
    End Sub

    Private Sub Command4_GotFocus() Handles Command4.GotFocus
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub

    Private Sub Command4_LostFocus() Handles Command4.LostFocus
        Command4.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub

    Private Sub Command5_Click() Handles Command5.Click

    End Sub

    Private Sub Command5_GotFocus() Handles Command5.GotFocus
        Command5.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub

    Private Sub Command5_LostFocus() Handles Command5.LostFocus
        Command5.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub

    Private Sub Command6_Click() Handles Command6.Click

    End Sub

    Private Sub Command6_GotFocus() Handles Command6.GotFocus
        Command6.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FF&)
    End Sub

    Private Sub Command6_LostFocus() Handles Command6.LostFocus
        Command6.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00&)
    End Sub

    Private Sub Form_KeyPress(ByRef KeyAscii As Short)

    End Sub

    Private Sub Form_Load()
        Sk_ModRqTable.Sk_PrepareRqTableForm(Me)
        ' With CausesValidation off, moving focus to Command3 does not raise the Validate handlers
        ' of the field being left, such as Text1 or Text28.
        Command3.CausesValidation = False
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short)
        ' Each handler opens its own connection and closes it before returning.
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        ' Closing is refused unless SK_UnloadForm agrees. Only then is the number check run
        ' against Text22.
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

    Private Sub MaskEdBox1_GotFocus() Handles MaskEdBox1.GotFocus
        MaskEdBox1.SelectAll()
        MaskEdBox1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub MaskEdBox1_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles MaskEdBox1.KeyDown


    End Sub

    Private Sub MaskEdBox1_KeyPress(ByRef KeyAscii As Short) Handles MaskEdBox1.KeyPress
        ' Enter completes the date in whichever control is active, which is this box while it has
        ' focus.
        If KeyAscii = 13 Then
            Call Sk_Fulldate(Me.ActiveControl)
        End If
    End Sub

    Private Sub MaskEdBox1_LostFocus()
        MaskEdBox1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub MaskEdBox1_Validate(ByRef Cancel As Boolean)
        ' An invalid date keeps focus in the date box.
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
        ' Every edit of the number re-runs the check, then saves the reservation, in that order.
        Call SK_CheckMultiStrSno(Text1, Text22, "Sno", "Prodno", "Rqtable", db)
        SK_SavemultiStrSno(Text1, "Sno", "Rqtable", db)
        db.Close()
    End Sub

    Private Sub Text1_GotFocus() Handles Text1.GotFocus
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text1_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles Text1.KeyDown
        Dim i As Short
        Dim tbool As Boolean
        Dim temp As String
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        If KeyCode = 27 Then
            ' Esc here moves forward rather than cancelling. The series is checked against Text14
            ' first, then the number must be free, and only then is it reserved.
            If Sk_ModRqTable.Sk_PrfSeriesNoValidate(Text1.Text, Text14.Text) = True Then
                ' When the number is taken, temp comes back holding who reserved it, for the
                ' message.
                If Sk_MultiStrNoCreatable(Text1, "Sno", "Prodno", "Rqtable", db, temp) = False Then
                    MsgBox("Please Try Other Ref No !!!" & Chr(13) & "Ref No Reserved By " & temp & " ???", vbInformation)
                    Text1.Focus()
                Else
                    ' Focus moves to Text4 only once the reservation is saved. A failed save
                    ' leaves focus on Text1.
                    If SK_SavemultiStrSno(Text1, "Sno", "Rqtable", db) = True Then
                        If Check3.Checked = True Then
                            Check3.Checked = False
                        End If
                        Text4.Focus()
                    End If
                End If
            End If
        End If
        ' Key code 45 is Insert. It resets the date to today only while Command2 shows "&Modify".
        If KeyCode = 45 Then
            If Command2.Text = "&Modify" Then MaskEdBox1.Text = Format(Today, "dd/MM/yyyy")
        End If
        db.Close()
    End Sub


    Private Sub Text1_KeyPress(ByRef KeyAscii As Short) Handles Text1.KeyPress
        ' Lower-case letters are raised to upper case as they are typed.
        If KeyAscii >= Asc("a") And KeyAscii <= Asc("z") Then KeyAscii = Asc(UCase(Chr(KeyAscii)))
    End Sub

    Private Sub Text1_KeyUp(ByRef KeyCode As Short, ByRef Shift As Short) Handles Text1.KeyUp
        Dim a As Object
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        ' Every key release goes to JK_PrevMultiStrSno with the key code, so any per-key behaviour
        ' it has applies before the F2 check below.
        Call JK_PrevMultiStrSno(KeyCode, Text1, Text14.Text, "Sno", "Prodno", "Rqtable", db, MaskEdBox1.Text, "Sdate", Text13.Text, 0, 0)

        ' Key code 113 is F2, which opens the list of all previous entries.
        If KeyCode = 113 Then
            Dim msize, align, caption As String
            ' caption, msize and align each hold 13 comma-separated entries, one per column, and
            ' must stay in step.
            caption = "NO,DATE,PRODUCT NAME,BATCH NO,BATCH SIZE,MFG DATE,EXP DATE,BMR NO,PROD S.NO,PROD S.DATE,COMMENCE DATE,COMPLETE DATE,PROTOCOL NAME"
            msize = "1000,1200,3000,2000,1500,1200,1200,1500,1500,1500,1500,1500,2000"
            align = "1,1,1,1,1,1,1,1,1,1,1,1,1"
            a = Sk_ModRqTable.Sk_ReqRecordRSource(Val(Text12.Text))
            Call Sk_MultiColSelectionWindow(Text1, a, db, Text1, caption, msize, align, 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, Sk_ModRqTable.Sk_ReqRecordRSource(0), 0, Nothing, "", "", 0, "", 0)
        End If
        db.Close()
    End Sub

    Private Sub Text1_LostFocus() Handles Text1.LostFocus
        Text1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text1_Validate(ByRef Cancel As Boolean)
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        Dim i As Short
        Dim tbool As Boolean
        Dim temp As String
        ' This runs the same check, reserve and save chain as Esc, but it cancels the focus change
        ' instead of showing focus moves.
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
        ' The previous-entry lookup runs whatever the outcome above. Key code 0 is passed so no
        ' key-specific branch is taken.
        i = 0
        Call JK_PrevMultiStrSno(i, Text1, Text14.Text, "Sno", "Prodno", "Rqtable", db, MaskEdBox1.Text, "Sdate", Text13.Text, 0, 0)
        db.Close()
    End Sub

    ''' <summary>
    ''' Deviation percent is (Text10 - Text5) / Text5 * 100. For example 105 against 100 gives
    ''' "5.00", and 95 against 100 gives "-5.00".
    ''' </summary>
    Private Sub Text10_LostFocus() Handles Text10.LostFocus
        Dim f As Double
        f = Val(Text10.Text) - Val(Text5.Text)
        Text9.Text = Val(f) / Val(Text5.Text) * 100
        ' This format keeps at least two and at most four decimals, so 2.5 shows "2.50" and
        ' 1.23456 shows "1.2346".
        Text9.Text = Format(Val(Text9.Text), "########0.00##")
        Text10.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text11_Change()
        ' Text5 is reloaded with the standard quantity whenever the product number in Text11
        ' changes.
        Text5.Text = Sk_ModRqTable.Sk_RqProductStdQty(Me, Text11.Text, Label17.Text)
    End Sub

    ''' <summary>
    ''' Text11 passes focus straight to Text6, so it is never edited directly.
    ''' </summary>
    Private Sub Text11_GotFocus()
        Text6.Focus()
    End Sub

    Private Sub Text12_Change()

    End Sub

    Private Sub Text15_Change()

    End Sub

    Private Sub Text15_GotFocus() Handles Text15.GotFocus
        Text15.SelectAll()
        Text15.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text15_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles Text15.KeyDown

    End Sub

    Private Sub Text15_KeyPress(ByRef KeyAscii As Short) Handles Text15.KeyPress
        Dim ustr, lstr As Object
        KeyAscii = lstr(KeyAscii)
    End Sub

    Private Sub Text15_LostFocus() Handles Text15.LostFocus
        Text15.Text = Format(Val(Text15.Text), "########0.00##")
        Text15.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text16_GotFocus() Handles Text16.GotFocus
        Text16.SelectAll()
        Text16.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text16_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles Text16.KeyDown

    End Sub

    Private Sub Text16_KeyPress(ByRef KeyAscii As Short) Handles Text16.KeyPress


    End Sub

    Private Sub Text16_LostFocus() Handles Text16.LostFocus
        Text16.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text17_GotFocus() Handles Text17.GotFocus
        Text17.SelectAll()
        Text17.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text17_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles Text17.KeyDown
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)

        If KeyCode = 27 Then 'Esc
        End If

        db.Close()
    End Sub

    Private Sub Text17_KeyPress(ByRef KeyAscii As Short) Handles Text17.KeyPress
        ' Subtracting 32 turns a-z into A-Z.
        If KeyAscii >= Asc("a") And KeyAscii <= Asc("z") Then KeyAscii = KeyAscii - 32
        ' Key code 39 is the apostrophe. It is discarded, so this box never receives a typed
        ' single quote.
        If KeyAscii = 39 Then KeyAscii = Nothing
    End Sub

    Private Sub Text17_LostFocus() Handles Text17.LostFocus
        Text17.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text20_Change()

    End Sub

    Private Sub Text20_GotFocus() Handles Text20.GotFocus
        Text20.SelectAll()
        Text20.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text28_DblClick()
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        Dim StrSql As Object
        StrSql = "Select GodownName As B From Godown Order By GodownName"
        Call Sk_Selectionwindow(Text28, StrSql, "GODOWN LIST", db, Command5, Nothing, Nothing)
        ' After a pick, the godown name is looked up again to fill Text29.
        Call SK_Strvalidate(Text28, Text29, "GodownNo", "GodownName", "Godown", db, "")
        db.Close()
    End Sub

    Private Sub Text28_GotFocus()
        Text28.BackColor = System.Drawing.Color.Lime
        Text28.SelectAll()
    End Sub

    Private Sub Text28_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
    End Sub

    Private Sub Text28_KeyPress(ByRef KeyAscii As Short) Handles Text28.KeyPress
        Dim db As New ADODB.Connection
        Dim StrSql As Object
        db.Open(PmsConMfg)
        If KeyAscii >= Asc("a") And KeyAscii <= Asc("z") Then KeyAscii = KeyAscii - 32
        If KeyAscii = 39 Then KeyAscii = Nothing
        If KeyAscii = 13 Then
            ' Enter opens the godown list only when the box is empty. A typed name is checked by
            ' Text28_Validate instead.
            If Text28.Text.Trim = "" Then
                StrSql = "Select GodownName As B From Godown Order By GodownName"
                Call Sk_Selectionwindow(Text28, StrSql, "GODOWN LIST", db, Command5, Nothing, Nothing)
                Call SK_Strvalidate(Text28, Text29, "GodownNo", "GodownName", "Godown", db, "")
            Else
            End If
        End If
        db.Close()
    End Sub

    Private Sub Text28_LostFocus() Handles Text28.LostFocus
        Text28.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text28_Validate(ByRef Cancel As Boolean)
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        ' Leaving Text28 is refused while its name has no match in Godown.
        If Not SK_Strvalidate(Text28, Text29, "GodownNo", "GodownName", "Godown", db, "") Then
            Cancel = True
        End If
        db.Close()
    End Sub

    Private Sub Text4_Change()
        ' Clearing the product also clears the fields that depend on it.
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
        ' The picker is given OpenProductMasterFromSelection, so a new product can be created from
        ' the list.
        Call Sk_Selectionwindow(Text4, StrSql, "PRODUCT LIST", db, Text20, Nothing, AddressOf OpenProductMasterFromSelection)
        Call SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", db, "")
        db.Close()
    End Sub

    Private Sub Text4_GotFocus() Handles Text4.GotFocus
        Text4.SelectAll()
        Text4.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text4_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles Text4.KeyDown
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        If KeyCode = 27 Then 'Esc
            ' Esc moves on to Text17 only when the product is empty or found in Product.
            If Text4.Text.Trim = "" Or SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", db, "") Then
                Text17.Focus()
            End If
        End If
        db.Close()
    End Sub


    Private Sub Text4_KeyPress(ByRef KeyAscii As Short) Handles Text4.KeyPress
        Dim StrSql, a, b As Object
        Dim db As New ADODB.Connection
        db.Open(PmsConMfg)
        If KeyAscii >= Asc("a") And KeyAscii <= Asc("z") Then KeyAscii = KeyAscii - 32
        If KeyAscii = 39 Then KeyAscii = Nothing
        If KeyAscii = 13 Then
            ' Enter opens the product list when the box is empty or the name is not found. After a
            ' pick, the name is looked up again to fill Text11.
            If Text4.Text.Trim = "" Or Not SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", db, "") Then
                StrSql = RequisitionProductListSql()
                Call Sk_Selectionwindow(Text4, StrSql, "PRODUCT LIST", db, Text20, Nothing, AddressOf OpenProductMasterFromSelection)
                Call SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", db, "")
            Else
            End If
        End If
        db.Close()
    End Sub

    Private Sub Text4_LostFocus() Handles Text4.LostFocus
        Text4.BackColor = System.Drawing.Color.White
    End Sub
End Class
