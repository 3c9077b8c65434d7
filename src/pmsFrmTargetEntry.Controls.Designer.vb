Partial Class pmsFrmTargetEntry
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtnoofiteam As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents txttotalquntity As System.Windows.Forms.TextBox
    Friend WithEvents txttotalamount As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtcindexparticular As System.Windows.Forms.TextBox
    Friend WithEvents txtnoofitemparticular As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents txtno As System.Windows.Forms.TextBox
    Public WithEvents txtheadqtr As System.Windows.Forms.TextBox
    Public WithEvents txtmsrname As System.Windows.Forms.TextBox
    Public WithEvents txtprevno As System.Windows.Forms.TextBox
    Public WithEvents dgproduct As System.Windows.Forms.DataGridView
    Public WithEvents txtparticulars As System.Windows.Forms.TextBox
    Public WithEvents txtquantity As System.Windows.Forms.TextBox
    Public WithEvents txtrate As System.Windows.Forms.TextBox
    Public WithEvents txtamount As System.Windows.Forms.TextBox
    Public WithEvents btnaccept As System.Windows.Forms.Button
    Public WithEvents btnacceptprint As System.Windows.Forms.Button
    Public WithEvents btndelete As System.Windows.Forms.Button
    Public WithEvents btnreject As System.Windows.Forms.Button
    Public WithEvents MaskTargetDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
End Class
