' Drives the finished-product, product-loss and date fields of the production entry form, plus how
' the form is rejected and closed. Pressing Enter on a blank or unmatched product name, or
' double-clicking it, opens a multi-column picker over products whose group has type 'F'; the name
' is then checked against the product table. The focus handlers of all three fields share the
' Bkcolor variable: GotFocus saves the current colour and paints the field lime, and LostFocus
' restores the saved colour. Clearing the product name also clears its number, the main serial and
' the grid rows.
Option Compare Text
Imports PmsConversionNet4.SK_ModGlobal
Partial Public Class JK_FrmProductionEntryJK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that handlers anywhere in the partial class can
    ''' attach to them with Handles clauses.
    ''' </summary>
    Public WithEvents TextBox8 As System.Windows.Forms.TextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents TextBox9 As System.Windows.Forms.TextBox
    Public WithEvents TextBox6 As System.Windows.Forms.TextBox
    Public WithEvents TextBox7 As System.Windows.Forms.TextBox
    Public WithEvents TxtWmanager As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents TxtWmanagerno As System.Windows.Forms.TextBox
    Public WithEvents GroupBox9 As System.Windows.Forms.Panel
    Public WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents pno1 As DataGridViewTextBoxColumn
    Public WithEvents inproduct As DataGridViewTextBoxColumn
    Public WithEvents inqty As DataGridViewTextBoxColumn
    Public WithEvents Label26 As Label
    Public WithEvents Label27 As Label
    Public WithEvents Txtqtytag As TextBox
    Public WithEvents TextBox10 As TextBox
    Public WithEvents lblMSHSearch As Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents TxtOtherCost As TextBox
    Public WithEvents txtjournalno As TextBox
    Public WithEvents Label31 As Label
    Public WithEvents Label32 As Label
    Public WithEvents txtTotQty As TextBox
    Public WithEvents txtRatePerUnit As TextBox
    Public WithEvents Label35 As Label
    Public WithEvents Label33 As Label
    Public WithEvents Label34 As Label
    Public WithEvents Label36 As Label
    Public WithEvents lblJRLNo As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents txtPrdChargeJrlAc As System.Windows.Forms.TextBox
    Public WithEvents Label37 As System.Windows.Forms.Label

    ''' <summary>
    ''' Asks for confirmation before closing. This handler is also reached from the Alt+R shortcut
    ''' in the form's KeyDown handler.
    ''' </summary>
    Private Sub BtnReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReject.Click
        Dim Res As MsgBoxResult
        On Error Resume Next
        Res = MsgBox("Close ???" & Chr(13) & "Are You Sure ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Product Conversion")
        If Res = MsgBoxResult.Yes Then
            ' Validation is switched off before Close, so Validating handlers on the focused
            ' control cannot cancel the close.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
        Res = Nothing
    End Sub
    ''' <summary>
    ''' Runs the same picker and check as pressing Enter on an empty or unmatched name, but
    ''' unconditionally.
    ''' </summary>
    Private Sub Txtproduct_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtproduct.DoubleClick
        Dim Str As String
        On Error Resume Next
        With common.SK_FrmMulticolSelection
            Str = "PRODUCT NAME,PNO1,COMPANY,GROUP NAME,UNIT"
            Dim Str1 As String = "3000,1000,2000,2000,1000"
            Dim Str2 As String = "1,1,1,1,1"
            Dim Query As String
            ' The inner join keeps only products whose group appears in ProdGroupType with Type
            ' 'F'. A product whose group is missing from that table never appears in the list.
            Query = "SELECT product.pname,product.pno1,product.mfg,product.groupname,product.unit " _
            & "FROM ProdGroupType INNER JOIN product ON product.groupname = ProdGroupType.Groupname  WHERE ProdGroupType.Type ='F' "
            ' The two calls differ only in the fourth argument: TextBox8 when it is visible,
            ' otherwise TxtQty.
            If TextBox8.Visible = True Then
                Call Jk_AdittionalItemSelectionWindow(Txtproduct, Query, common.G_Con, TextBox8, Str, Str1, Str2, 0, 0, Nothing, "PRODUCT LIST", 1, 1, Query, 0, Nothing, "", "", 0, "", 0, TxtProductPno1, 1)
            Else
                Call Jk_AdittionalItemSelectionWindow(Txtproduct, Query, common.G_Con, TxtQty, Str, Str1, Str2, 0, 0, Nothing, "PRODUCT LIST", 1, 1, Query, 0, Nothing, "", "", 0, "", 0, TxtProductPno1, 1)
            End If
            SK_Strvalidate(Txtproduct, TextBox2, "pno1", "pname", "product", common.G_Con, "")
            Query = Nothing
            Str = Nothing
            Str1 = Nothing
            Str2 = Nothing
        End With
        ' The shared picker form is replaced with a new instance, so the next lookup does not
        ' reuse the form that was just shown.
        common.SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
    End Sub

    Private Sub Txtproduct_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtproduct.GotFocus
        On Error Resume Next
        ' Bkcolor is shared by every field here, so it must be saved before the field is
        ' recoloured, or LostFocus would restore lime.
        Bkcolor = Txtproduct.BackColor
        Txtproduct.BackColor = Color.Lime
    End Sub

    Private Sub Txtproduct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtproduct.KeyDown
        On Error Resume Next
        ' Escape moves focus back to TxtInProduct. Keyb still receives the key afterwards.
        If e.KeyCode = Keys.Escape Then
            TxtInProduct.Focus()
        End If
        Call Keyb(e)
    End Sub

    Private Sub Txtproduct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtproduct.KeyPress
        Dim Str As String
        On Error Resume Next
        With common.SK_FrmMulticolSelection

            ' Codes 97 to 122 are the lowercase letters a to z. For example, 'b' (98) becomes 'B',
            ' so names are always typed in uppercase.
            If (Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122) Then
                e.KeyChar = UCase(e.KeyChar)
            End If
            ' Enter (13) opens the picker only when the text is blank or SK_Strvalidate returns
            ' False. Or does not short-circuit, so SK_Strvalidate is still called when the text is
            ' blank.
            If Asc(e.KeyChar) = 13 Then
                If Txtproduct.Text.Trim = "" Or SK_Strvalidate(Txtproduct, TextBox2, "pno1", "pname", "product", common.G_Con, "") = False Then
                    Str = "PRODUCT NAME,PNO1,COMPANY,GROUP NAME,UNIT"
                    Dim Str1 As String = "3000,1000,2000,2000,1000"
                    Dim Str2 As String = "1,1,1,1,1"
                    Dim Query As String
                    Query = "SELECT product.pname,product.pno1,product.mfg,product.groupname,product.unit " _
                    & "FROM ProdGroupType INNER JOIN product ON product.groupname = ProdGroupType.Groupname  WHERE ProdGroupType.Type ='F' "
                    If TextBox8.Visible = True Then
                        Call Jk_AdittionalItemSelectionWindow(Txtproduct, Query, common.G_Con, TextBox8, Str, Str1, Str2, 0, 0, Nothing, "PRODUCT LIST", 1, 1, Query, 0, Nothing, "", "", 0, "", 0, TxtProductPno1, 1)
                    Else
                        Call Jk_AdittionalItemSelectionWindow(Txtproduct, Query, common.G_Con, TxtQty, Str, Str1, Str2, 0, 0, Nothing, "PRODUCT LIST", 1, 1, Query, 0, Nothing, "", "", 0, "", 0, TxtProductPno1, 1)
                    End If
                    SK_Strvalidate(Txtproduct, TextBox2, "pno1", "pname", "product", common.G_Con, "")
                    Query = Nothing
                    Str = Nothing
                    Str1 = Nothing
                    Str2 = Nothing
                Else
                    ' A name that passes the check is handed to KeyF, which receives the Enter
                    ' key.
                    KeyF(e)
                End If
            End If
        End With
        ' This runs after every key press, not only after Enter, so the shared picker is recreated
        ' each time.
        common.SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK
    End Sub

    Private Sub Txtproduct_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtproduct.LostFocus
        Txtproduct.BackColor = Bkcolor
    End Sub

    ''' <summary>
    ''' Empty text clears the product number and main serial, and the grid is emptied. Any other
    ''' text is echoed into Label27 in parentheses, so "ABC" shows as "(ABC)".
    ''' </summary>
    Private Sub Txtproduct_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtproduct.TextChanged
        If Txtproduct.Text = "" Then
            TxtProductPno1.Text = ""
            TxtMainSno.Text = ""
        End If
        If Txtproduct.Text <> "" Then
            Label27.Text = "(" & Txtproduct.Text & ")"
        Else
            Label27.Text = "( * )"
            DataGridView1.Rows.Clear()
        End If
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TxtProductLoss_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtProductLoss.GotFocus
        On Error Resume Next
        Bkcolor = TxtProductLoss.BackColor
        TxtProductLoss.BackColor = Color.Lime
    End Sub

    Private Sub TxtProductLoss_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtProductLoss.KeyDown
        On Error Resume Next
        ' Escape moves focus back to TxtOutproduct before Keyb handles the key.
        If e.KeyCode = Keys.Escape Then
            TxtOutproduct.Focus()
        End If
        Call Keyb(e)
    End Sub

    Private Sub TxtProductLoss_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtProductLoss.KeyPress
        ' KeyF runs first, then KeyValidate, on the same key event.
        KeyF(e)
        KeyValidate(e)
    End Sub

    Private Sub TxtProductLoss_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtProductLoss.LostFocus
        On Error Resume Next
        ' The grid totals are recomputed from the loss value before the field is reformatted.
        Call JK_getTotalNetRateOnGrid(Me)
        ' The format keeps at least two and at most four decimals. For example, "12.5" becomes
        ' "12.50" and "3.14159" becomes "3.1416". Text that Val cannot read becomes "0.00".
        TxtProductLoss.Text = Format(Val(TxtProductLoss.Text), "########0.00##")
        TxtProductLoss.BackColor = Bkcolor
    End Sub

    Private Sub TxtProductLoss_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtProductLoss.TextChanged

    End Sub

    Private Sub Txtunit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MTxtdate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MTxtdate.GotFocus
        On Error Resume Next
        Bkcolor = MTxtdate.BackColor
        MTxtdate.BackColor = Color.Lime
    End Sub

    Private Sub MTxtdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MTxtdate.KeyDown
        On Error Resume Next
        ' Enter passes the masked date to Sk_Fulldate before Keyb sees the key.
        If e.KeyCode = Keys.Enter Then
            Call Sk_Fulldate(MTxtdate)
        End If
        If e.KeyCode = Keys.Escape Then
            ' Escape moves focus back to the product field.
            Txtproduct.Focus()
        End If
        Call Keyb(e)
    End Sub

    Private Sub MTxtdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MTxtdate.KeyPress
        KeyF(e)
    End Sub

    Private Sub MTxtdate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MTxtdate.LostFocus
        MTxtdate.BackColor = Bkcolor
    End Sub

    ''' <summary>
    ''' On every close, including one started by the Reject button, Txtsno and TextBox1 are passed
    ''' to SK_CheckMultiStrSno against the processing table. Errors are ignored, so this step cannot
    ''' stop the form from closing.
    ''' </summary>
    Private Sub JK_FrmProductionEntry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        SK_CheckMultiStrSno(Txtsno, TextBox1, "sno", " ", "processing", common.G_Con)
    End Sub

    Private Sub JK_FrmProductionEntryJK_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Alt+R follows the same confirmation path as the Reject button. A form-level KeyDown sees
        ' keys typed into child controls only when KeyPreview is set.
        If e.Alt AndAlso e.KeyCode = Keys.R Then
            BtnReject_Click(sender, EventArgs.Empty)
        End If
    End Sub

    Private Sub JK_FrmProductionEntry_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        On Error Resume Next
        ' Every key press that reaches the form is passed to RejectValidate together with
        ' CheckBox1. Any error it raises is ignored.
        Call RejectValidate(e, CheckBox1)
    End Sub

End Class
