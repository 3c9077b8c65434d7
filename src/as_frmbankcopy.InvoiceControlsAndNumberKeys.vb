' Declares the invoice-entry controls of a bank copy form and handles closing the form and
' entering or stepping through its serial number. Closing asks for confirmation first. The serial
' box highlights itself on focus, filters each typed key through three shared helpers in a fixed
' order, and passes key-up events to a helper that works on the bankcopy table through the shared
' connection.
Partial Public Class as_frmbankcopy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control is declared WithEvents so that Handles clauses in this class can attach
    ''' handlers to it.
    ''' </summary>
    Public WithEvents txtCase As System.Windows.Forms.TextBox
    Public WithEvents txtGross As System.Windows.Forms.TextBox
    Public WithEvents txtInvLRNo As System.Windows.Forms.TextBox
    Public WithEvents txtInvNo As System.Windows.Forms.TextBox
    Public WithEvents txtInvLRDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtInvDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtNo As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents txtTotalItems As System.Windows.Forms.TextBox
    Public WithEvents txtTotalCases As System.Windows.Forms.TextBox
    Public WithEvents txtTotalGross As System.Windows.Forms.TextBox
    Public WithEvents lblTotalrow As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents txtRemarks As System.Windows.Forms.TextBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents txtc As System.Windows.Forms.TextBox
    Public WithEvents txtno1 As System.Windows.Forms.TextBox
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents msItem As System.Windows.Forms.DataGridView
    Public WithEvents cmbType As System.Windows.Forms.TextBox
    Public WithEvents cmbTypeTag As System.Windows.Forms.TextBox
    Public WithEvents Txtgridindex As System.Windows.Forms.TextBox
    Public WithEvents lbltotalbills As System.Windows.Forms.Label

    Private Sub cmdReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReject.Click
        ' Any error from the dialog or the close is skipped, and execution carries on with the
        ' next statement.
        On Error Resume Next
        ' Only a Yes answer closes the form; No leaves it open and unchanged.
        If MsgBox("Close ???" & vbCr & "Are You Sure ?", vbQuestion + vbYesNo) = vbYes Then
            ' With validation disabled, validating handlers on the focused control do not run
            ' during Close and so cannot block it.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        End If
    End Sub


    Private Sub txtNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.GotFocus
        On Error Resume Next
        ' Selecting everything means the first key typed replaces the whole number instead of
        ' adding to it.
        txtNo.SelectAll()
        txtNo.BackColor = Color.Lime
    End Sub

    Private Sub txtNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNo.KeyPress
        On Error Resume Next
        ' The three helpers run in this order on the same event arguments, so each later one sees
        ' any change an earlier one made to KeyChar or Handled.
        KeyF(e)
        SK_SerialNoValidate(e, Me.Check1)
        KeyValidate(e)
    End Sub

    Private Sub txtNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyUp
        On Error Resume Next
        ' Up and PageUp go to the bank copies before this number, Down and PageDown to those after.
        JK_PrevMultiIntSno(e.KeyCode, txtNo, "sno", "", "bankcopy", G_Con)
    End Sub

End Class
