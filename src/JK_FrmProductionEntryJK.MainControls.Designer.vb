Partial Class JK_FrmProductionEntryJK
    Inherits System.Windows.Forms.Form

    Public WithEvents GroupBox1 As System.Windows.Forms.Panel
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents GroupBox3 As System.Windows.Forms.Panel
    Public WithEvents GroupBox4 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Txtproduct As System.Windows.Forms.TextBox
    Public WithEvents Txtsno As System.Windows.Forms.TextBox
    Public WithEvents MTxtdate As System.Windows.Forms.MaskedTextBox
    Public WithEvents TxtInProduct As System.Windows.Forms.TextBox
    Public WithEvents TxtOutproduct As System.Windows.Forms.TextBox
    Public WithEvents TxtOtherCharge As System.Windows.Forms.TextBox
    Public WithEvents TxtNetRate As System.Windows.Forms.TextBox
    Public WithEvents TxtProductLoss As System.Windows.Forms.TextBox
    Public WithEvents GroupBox6 As System.Windows.Forms.Panel
    Public WithEvents BtnPrint As System.Windows.Forms.Button
    Public WithEvents BtnReject As System.Windows.Forms.Button
    Public WithEvents BtnDelete As System.Windows.Forms.Button
    Public WithEvents BtnAccept As System.Windows.Forms.Button
    Public WithEvents MSHFlexGrid2 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Public WithEvents MSHFlexGrid1 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    Public WithEvents TxtMainSno As System.Windows.Forms.TextBox
    Public WithEvents TxtOutQty As System.Windows.Forms.TextBox
    Public WithEvents TxtInQty As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
End Class
