Partial Class as_frmbankcopy
    Inherits System.Windows.Forms.Form

    Public WithEvents txtDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtAdd3 As System.Windows.Forms.TextBox
    Public WithEvents txtAdd2 As System.Windows.Forms.TextBox
    Public WithEvents txtAdd1 As System.Windows.Forms.TextBox
    Public WithEvents txtPartyBank As System.Windows.Forms.TextBox
    Public WithEvents txtLRNo As System.Windows.Forms.TextBox
    Public WithEvents txtTransport As System.Windows.Forms.TextBox
    Public WithEvents txtPartyName As System.Windows.Forms.TextBox
    Public WithEvents txtLRDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtBankName As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtPartyTag As System.Windows.Forms.TextBox
    Public WithEvents txtBankTag As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cmdReject As System.Windows.Forms.Button
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents txtInvPartyName As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents txtItems As System.Windows.Forms.TextBox
End Class
