Partial Class ECommerceProduct
    Inherits System.Windows.Forms.Form

    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents btnbrowser1 As System.Windows.Forms.Button
    Public WithEvents BtnAccept As System.Windows.Forms.Button
    Public WithEvents BtnDelete As System.Windows.Forms.Button
    Public WithEvents BtnClose As System.Windows.Forms.Button
    Public WithEvents btnbrowser2 As System.Windows.Forms.Button
    Public WithEvents btnbrowser3 As System.Windows.Forms.Button
    Public WithEvents btnbrowser4 As System.Windows.Forms.Button
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents txtsimilarproduct As System.Windows.Forms.TextBox
    Public WithEvents txtrelatedproduct As System.Windows.Forms.TextBox
    Public WithEvents txtsutablefor As System.Windows.Forms.TextBox
    Public WithEvents txtcolor As System.Windows.Forms.TextBox
    Public WithEvents txtdescription As System.Windows.Forms.TextBox
    Public WithEvents txtAvailablitydeliverystatus As System.Windows.Forms.TextBox
    Public WithEvents txtaddonproduct As System.Windows.Forms.TextBox
    Public WithEvents txtworktag As System.Windows.Forms.TextBox
    Public WithEvents txtsubgroupname As System.Windows.Forms.TextBox
    Public WithEvents txtnewArivalsName As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents lblproductshow As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents lblMainImage As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Ofiledailog As System.Windows.Forms.OpenFileDialog
    Public WithEvents BtnColor As System.Windows.Forms.Button
    Public WithEvents BtnDescription As System.Windows.Forms.Button
    Public WithEvents BtnSutableFor As System.Windows.Forms.Button
    Public WithEvents txtShortableId As System.Windows.Forms.TextBox
End Class
