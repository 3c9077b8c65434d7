Partial Class ECommerceProduct
    Inherits System.Windows.Forms.Form

    Public WithEvents txtPImagepath2_M As System.Windows.Forms.TextBox
    Public WithEvents txtPImagepath3_M As System.Windows.Forms.TextBox
    Public WithEvents txtPImagepath4_M As System.Windows.Forms.TextBox
    Public WithEvents Btnbrowsermain As System.Windows.Forms.Button
    Public WithEvents btnAddOnOk As System.Windows.Forms.Button
    Public WithEvents btnRelatedOk As System.Windows.Forms.Button
    Public WithEvents btnSimilarOk As System.Windows.Forms.Button
    Public WithEvents txtRelatedProductSno As System.Windows.Forms.TextBox
    Public WithEvents txtRelatedProductAutoId As System.Windows.Forms.TextBox
    Public WithEvents txtAddonProductAutoId As System.Windows.Forms.TextBox
    Public WithEvents txtAddOnProductSno As System.Windows.Forms.TextBox
    Public WithEvents txtSimilarProductAutoId As System.Windows.Forms.TextBox
    Public WithEvents txtSimilarProductSno As System.Windows.Forms.TextBox
    Public WithEvents txtRelatedProductCurIndex As System.Windows.Forms.TextBox
    Public WithEvents txtAddOnProductCurIndex As System.Windows.Forms.TextBox
    Public WithEvents txtSimilarProductCurIndex As System.Windows.Forms.TextBox
    Public WithEvents txtDisplayUnit2 As System.Windows.Forms.TextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents txtDisplayUnit2Id As System.Windows.Forms.TextBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents cbIsOffered As System.Windows.Forms.CheckBox
End Class
