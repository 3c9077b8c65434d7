Option Compare Text

Partial Friend Class SK_FrmRqReturn
    Inherits System.Windows.Forms.Form

    Private Sub SK_FrmRqReturn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is prepared before Close is set not to validate, so the user can reach the
        ' Close confirmation from a field that fails its check.
        Call Sk_PrepareRqReturnForm(Me)
        Command3.CausesValidation = False
    End Sub

    Private Sub SK_FrmRqReturn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Call RejectValidate(e, Check1)
    End Sub

    Private Sub SK_FrmRqReturn_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' A slip that was numbered but never given lines is removed on close.
        Call SK_CheckRqReturnno(Text1.Text)
    End Sub

    Private Sub Text21_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text21.DoubleClick
        ' Any error jumps to errFil at the end, skipping the remaining steps.
        On Error GoTo errFil
        Dim SkCon As New ADODB.Connection
        SkCon.Open(PmsConMfg)
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' The chosen return type name is written into Text21.
        Sk_ModSelection.Sk_Selectionwindow(Text21, "Select Sname As B From RqReturnType Where Sname is not null Order By Sname", "RETURN TYPE LIST", SkCon, Text6, Nothing, Nothing)
        ' The chosen Sname gives its Sno in Text12, which loads the type and starts a new number.
        If SK_Strvalidate(Text21, Text12, "Sno", "Sname", "RqReturnType", SkCon, "") Then
            ' The old number is checked before a new one replaces it. Writing Text1 then fires
            ' Text1_TextChanged, which loads any earlier entry for the new number.
            Call SK_CheckRqReturnno(Text1.Text)
            Text1.Text = SK_NewMultiSeriesNo(Text14.Text, "Sno", "RqReturn", SkCon, MaskEdBox1.Text, "Sdate", CLng(Val(Text13.Text)))
        End If
        SkCon.Close()
errFil:
    End Sub

    Private Sub Text21_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text21.Validating
        Dim SkCon As New ADODB.Connection
        SkCon.Open(PmsConMfg)
        ' An unknown return type keeps focus in Text21. A known one writes its Sno to Text12,
        ' which fires Text12_TextChanged and loads the type details.
        If SK_Strvalidate(Text21, Text12, "Sno", "Sname", "RqReturnType", SkCon, "") = False Then
            e.Cancel = True
        End If
        SkCon.Close()
    End Sub

    Private Sub Text12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text12.TextChanged
        Call Sk_GetRqReturnTypedetail(Me)
    End Sub

    Private Sub Text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
        Call Sk_GetPrevRqReturnSno(Me)
    End Sub

    Private Sub Text1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        Select Case e.KeyCode
            Case Keys.PageUp, Keys.PageDown, Keys.Insert
                ' Before these keys move to another number, the current one goes through
                ' SK_CheckRqReturnno.
                Call SK_CheckRqReturnno(Text1.Text)
                Call SK_PrevRqReturnRefNo(Me, e.KeyCode)
            Case Keys.Escape
                ' Escape takes the number once it fits the type's prefix, and reserves it.
                If Sk_ReqReturnPrfSeriesNoValidate(Text1.Text, Text14.Text) And SK_RqReturnRefnoValidate(Me, Text1.Text) Then
                    Call SK_SaveRqReturnRefno(Text1)
                    Text6.Focus()
                End If
        End Select
    End Sub

    Private Sub Text6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text6.TextChanged
        ' On a single-line If, both statements after the colon belong to Then, so Text23 and
        ' Text24 are cleared only when Text6 is empty; the lookup below runs every time.
        If Text6.Text = "" Then Text23.Text = "" : Text24.Text = ""
        Call Sk_GetReqReturnProdStartno(Me)
    End Sub

    Private Sub Text6_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text6.DoubleClick
        Dim SkCon As New ADODB.Connection
        SkCon.Open(PmsConMfg)
        Sk_FrmSelection = New Sk_FrmSelectionJK
        ' Only productions with no CompleteDate are listed.
        Sk_ModSelection.Sk_Selectionwindow(Text6, "Select Sno As B From Prodstart Where CompleteDate Is Null Order By Sno", "PROD START LIST", SkCon, Text4, Nothing, Nothing)
        SkCon.Close()
    End Sub

    Private Sub Text6_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text6.Validating
        Dim SkCon As New ADODB.Connection
        SkCon.Open(PmsConMfg)
        ' A production number rejected by SK_RqReturnProdstartvalidate keeps focus in Text6.
        If SK_RqReturnProdstartvalidate(Text6.Text, SkCon) = False Then e.Cancel = True
        SkCon.Close()
    End Sub

    Private Sub Text4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text4.DoubleClick
        Dim SkCon As New ADODB.Connection
        SkCon.Open(PmsConMfg)
        ' scon gets a new OleDb connection on each double-click and is handed to the SQL builder
        ' for the product list.
        scon = New OleDb.OleDbConnection(PmsConMfg)
        Sk_FrmSelection = New Sk_FrmSelectionJK
        Sk_ModSelection.Sk_Selectionwindow(Text4, Sk_RqReturnProductListSql(Me, scon), "PRODUCT LIST", SkCon, Text20, Nothing, Nothing)
        ' The picked product name is turned into its Pno1 in Text11.
        Call SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", SkCon, "")
        SkCon.Close()
    End Sub

    Private Sub Text4_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text4.Validating
        Dim SkCon As New ADODB.Connection
        SkCon.Open(PmsConMfg)
        ' VB's And does not short-circuit, so SK_Strvalidate runs even on a blank box, but only a
        ' non-blank name that fails it cancels.
        If Text4.Text <> "" And SK_Strvalidate(Text4, Text11, "Pno1", "Pname", "Product", SkCon, "") = False Then e.Cancel = True
        SkCon.Close()
    End Sub

    Private Sub Text20_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text20.Validating
        ' Only a batch issued on this production's requisition can be returned.
        If Sk_RqReturnValidBatchno(Text11.Text, Text20.Text, Text6.Text) = False Then
            MsgBox("Batch No Not Issued For This Prod No ???", vbInformation)
            e.Cancel = True
        End If
    End Sub

    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        Call Sk_FillRqReturndetailGrid(Me)
    End Sub

    Private Sub dg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.DoubleClick
        ' A double-click and Enter both remove the selected line from the detail grid.
        Call Sk_RemoveRqReturndetailGridItem(Me)
    End Sub

    Private Sub dg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dg.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call Sk_RemoveRqReturndetailGridItem(Me)
        End If
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Call Sk_AcceptRqReturnSno(Me)
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Call Sk_DeleteRqReturnSno(Me)
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        Dim Response As MsgBoxResult
        ' No default-button style is given, so Yes is the default button.
        Response = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
        If Response = MsgBoxResult.Yes Then
            ' With AutoValidate disabled, no Validating handler can cancel the close the user has
            ' just confirmed.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub

End Class
