Option Compare Text
Imports ADODB
''' <summary>
''' Release order entry form. The reference number in Text1 is checked, reserved against the Sno
''' column of Rorder, and used to load any earlier entry each time it changes. The order type in
''' Text20 sets the prefix in Text14 and proposes the next number. The slip number in Text6 loads
''' the product details. Each handler that touches the database opens its own connection on
''' PmsConMfg and closes it before leaving.
''' </summary>
Friend Class SK_FrmRorder

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        ' No default-button style is given, so Yes is the default button; only Yes goes on to
        ' delete.
        If MsgBox("Delete ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Release Order") = MsgBoxResult.Yes Then
            SK_DeleteRorderRefno(Me)
        End If
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Sk_AcceptRorderRefno(Me)
    End Sub

    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        On Error Resume Next
        ' The preview is keyed by the trimmed Text1. Command4 starts disabled at load, so this
        ' runs only after something else enables it.
        SK_RorderPrintPreview(Text1.Text.Trim)
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        On Error Resume Next
        If MsgBox("Close ???" & vbCr & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Release Order") = MsgBoxResult.Yes Then
            ' With AutoValidate disabled, a Text1 Validating handler that sets Cancel cannot block
            ' the close the user has just confirmed.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub

    Private Sub Command_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Command1.KeyDown, Command2.KeyDown, Command3.KeyDown, Command4.KeyDown
        If e.KeyCode = Keys.Escape Then Text1.Focus()
    End Sub

    Private Sub Command_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.GotFocus, Command2.GotFocus, Command3.GotFocus, Command4.GotFocus
        CType(sender, Button).BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub Command_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.LostFocus, Command2.LostFocus, Command3.LostFocus, Command4.LostFocus
        ' OLE colours are BGR, so &HFF00 is pure green; the buttons turn red on focus and back to
        ' green on leaving.
        CType(sender, Button).BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub SK_FrmRorder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' The form is prepared first, so the two buttons disabled below stay disabled whatever the
        ' preparation sets for them.
        Sk_PrepareRorderForm(Me)
        Command1.Enabled = False
        Command4.Enabled = False
        ' Close does not validate the field being left, so a field that fails its check still lets
        ' the user reach the confirmation.
        Command3.CausesValidation = False
    End Sub

    Private Sub SK_FrmRorder_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        RejectValidate(e, Check1)
    End Sub

    Private Sub SK_FrmRorder_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        Dim Con As New Connection
        ' On close, the same check as in Text1_TextChanged runs on whatever number Text1 still
        ' holds.
        Con.Open(PmsConMfg)
        SK_CheckMultiStrSno(Text1, Text21, "Sno", "Sdate", "Rorder", Con)
        Con.Close()
        Dim erd As New jkMemoryCleaner
        erd.FlushMem()
    End Sub

    Private Sub Text1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.TextChanged
        ' This runs on every change, whether typed or written by code such as Sk_RorderTypeSelect
        ' or the F2 list. The order is check, reserve, then load the earlier entry. On Error
        ' Resume Next lets a failed open or call fall through to the next step.
        On Error Resume Next
        Dim Con As New Connection
        Con.Open(PmsConMfg)
        SK_CheckMultiStrSno(Text1, Text21, "Sno", "Sdate", "Rorder", Con)
        SK_SavemultiStrSno(Text1, "Sno", "Rorder", Con)
        SK_GetPrevRorderRefno(Me)
        Con.Close()
    End Sub

    Private Sub Text1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.GotFocus
        Text1.SelectAll()
        Text1.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.LostFocus
        Text1.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text1.KeyPress
        KeyF(e)
        ' KeyF runs first. Letters a to z (97 to 122) are then upper-cased and an apostrophe (39)
        ' is replaced, so SK_SerialNoValidate sees the converted character together with Check3.
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        SK_SerialNoValidate(e, Check3)
    End Sub

    Private Sub Text1_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text1.KeyUp
        On Error Resume Next
        Dim KeyCode As Short = e.KeyCode
        Dim Con As New Connection
        Con.Open(PmsConMfg)
        ' Every key release is passed to JK_PrevMultiStrSno with the prefix in Text14; the date,
        ' flag and grid arguments are left empty or zero here.
        JK_PrevMultiStrSno(KeyCode, Text1, Text14.Text, "Sno", "Sdate", "Rorder", Con, Nothing, "", 0, 0, 0)
        If e.KeyCode = Keys.F2 Then
            ' The same SQL string is passed both as the query and as the last argument of the list
            ' call below.
            Dim Fld As String = Sk_RorderRefnoGridSQLAll(Me)
            ' The seven titles, widths and masks are matched by position, so a column change means
            ' editing all three. The chosen value comes back into Text1 and fires
            ' Text1_TextChanged.
            Sk_MultiColSelectionWindow(Text1, Fld, Con, Text1, "R.ORDER NO,DATE,PRODUCT NAME,BATCH NO,SAMPLE QTY,A.R. NO,I-SLIP NO", "1500,1200,3000,2000,1500,2000,1500", "1,1,1,1,1,1,1", 0, 0, Nothing, "LIST OF ALL PREVIOUS ENTRIES", 0, 1, Fld)
        End If
        Con.Close()
    End Sub

    Private Sub Text1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        On Error Resume Next
        Dim MoveId As String = ""
        Dim Con As New Connection
        Con.Open(PmsConMfg)
        ' The steps run in order: the reservation check (MoveId names the holder when it fails),
        ' then saving the reservation, then loading the earlier entry. Either failure sets Cancel
        ' and keeps focus in Text1.
        If Sk_MultiStrNoCreatable(Text1, "Sno", "Sdate", "Rorder", Con, MoveId) = False Then
            MsgBox("Please Try Other Ref No !!!" + Chr(13) + "Ref No Reserved By " + MoveId + " ???", MsgBoxStyle.Information)
            e.Cancel = True
        ElseIf SK_SavemultiStrSno(Text1, "Sno", "Rorder", Con) = False Then
            e.Cancel = True
        ElseIf Check3.Checked = True Then
            SK_GetPrevRorderRefno(Me)
            ' Check3 is cleared after the load, so the earlier entry is loaded once per tick, not
            ' on every validation.
            Check3.Checked = False
        End If
        Con.Close()
    End Sub

    ''' <summary>
    ''' Takes the type named in Text20 (from the list when it is blank or unknown), loads its details
    ''' and proposes the next order number of that type.
    ''' </summary>
    Private Sub Sk_RorderTypeSelect(ByVal P_List As Boolean)
        On Error Resume Next
        Dim Con As New Connection
        Con.Open(PmsConMfg)
        ' VB's Or does not short-circuit, so SK_Strvalidate runs even when P_List is True or
        ' Text20 is blank. For example, a double-click with a known type in Text20 still runs the
        ' lookup before the list opens.
        If P_List Or Text20.Text.Trim = "" Or SK_Strvalidate(Text20, Text12, "Sno", "Sname", "Rordertype", Con) = False Then
            Sk_FrmSelection = New Sk_FrmSelectionJK
            Sk_Selectionwindow(Text20, "Select Sname As B From Rordertype Where Sname is not null Order By SName", "RELEASE ORDER TYPE LIST", Con, Text6)
            ' Validating the picked name again brings its Sno into Text12.
            SK_Strvalidate(Text20, Text12, "Sno", "Sname", "Rordertype", Con)
            ' Check4 marks that the type details and the number must be refreshed below.
            ' Text20_KeyPress also hands Check4 to RejectValidate on each key.
            Check4.Checked = True
        End If
        If Check4.Checked = True Or P_List Then
            Sk_GetRorderTypedetail(Me)
            SK_CheckMultiStrSno(Text1, Text21, "Sno", "Sdate", "Rorder", Con)
            ' The next number comes from the prefix in Text14, the date in MaskEdBox1 and
            ' Val(Text13) as a Long. Writing it to Text1 fires Text1_TextChanged, which checks and
            ' reserves it.
            Text1.Text = SK_NewMultiSeriesNo(Text14.Text, "Sno", "Rorder", Con, MaskEdBox1.Text, "Sdate", CLng(Val(Text13.Text)))
            ' Clearing Check4 stops a later Enter on an unchanged type from generating another
            ' number.
            Check4.Checked = False
        End If
        Con.Close()
    End Sub

    Private Sub Text20_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text20.GotFocus
        Text20.SelectAll()
        Text20.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text20_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text20.LostFocus
        Text20.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    Private Sub Text20_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Text20.DoubleClick
        Sk_RorderTypeSelect(True)
    End Sub

    Private Sub Text20_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text20.KeyDown
        Keyb(e)
        If e.KeyCode = Keys.F2 Then Sk_RorderTypeSelect(True)
    End Sub

    Private Sub Text20_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text20.KeyPress
        RejectValidate(e, Check4)
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        If Asc(e.KeyChar) = 13 Then
            ' Handled stops the Enter from going further. Focus moves to the slip field only when
            ' a type is present.
            e.Handled = True
            Sk_RorderTypeSelect(False)
            If Text20.Text.Trim <> "" Then Text6.Focus()
        End If
    End Sub

    ' The slip's product and batch details follow the slip number, typed, picked or loaded.
    Private Sub Text6_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text6.TextChanged
        On Error Resume Next
        SK_GetRorderProductdetail(Me)
    End Sub

    Private Sub Text6_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text6.GotFocus
        Text6.SelectAll()
        Text6.BackColor = System.Drawing.Color.Lime
    End Sub

    Private Sub Text6_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Text6.LostFocus
        Text6.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
    End Sub

    Private Sub Text6_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Text6.DoubleClick
        Sk_ISlipList()
    End Sub

    Private Sub Text6_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text6.KeyDown
        Keyb(e)
        If e.KeyCode = Keys.F2 Then Sk_ISlipList()
    End Sub

    Private Sub Text6_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text6.KeyPress
        If Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 Then e.KeyChar = Chr(Asc(UCase(e.KeyChar.ToString)))
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        If Asc(e.KeyChar) = 13 Then
            ' Enter on a number no slip has opens the list; a known slip moves on.
            If Text6.Text.Trim = "" Or Label22.Text.Trim = "" Then
                e.Handled = True
                Sk_ISlipList()
            Else
                KeyF(e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the tested slips of the order type's material that no release order holds yet; the
    ''' picked slip's number comes back into Text6.
    ''' </summary>
    Private Sub Sk_ISlipList()
        On Error Resume Next
        Dim Con As New Connection
        Con.Open(PmsConMfg)
        Dim SqlStr As String = SK_ISlipRSourceForRorder(Me, Text2.Text)
        ' The picked reference number is written into Text6, which fires Text6_TextChanged and
        ' loads the slip's product details.
        Sk_MultiColSelectionWindow(Text6, SqlStr, Con, Text10, "REF NO,REF DATE,PRODUCT NAME,BATCH NO,SAMPLE QTY,TEST REQUIRED,TYPE", "1500,1200,3000,2000,1500,3000,2000", "1,1,1,1,1,1,1", 2, 0, Nothing, "LIST OF TESTED SLIPS")
        Con.Close()
    End Sub

    Private Sub MaskEdBox1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MaskEdBox1.GotFocus
        MaskEdBox1.SelectAll()
    End Sub

    Private Sub Box_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MaskEdBox1.KeyDown, Text10.KeyDown, Text4.KeyDown, Text9.KeyDown
        ' Text9 shares this KeyDown handler but has its own KeyPress handler below.
        Keyb(e)
    End Sub

    Private Sub Box_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MaskEdBox1.KeyPress, Text10.KeyPress, Text4.KeyPress
        If Asc(e.KeyChar) = 39 Then e.KeyChar = ""
        KeyF(e)
    End Sub

    ' Enter on the release quantity goes to Accept.
    Private Sub Text9_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text9.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            Command2.Focus()
        End If
    End Sub
End Class
