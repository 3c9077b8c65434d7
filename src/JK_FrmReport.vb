''' <summary>
''' The print preview of the production entry: JK_ModProductionEntry hands Sk_CViewer the report and shows the form.
''' </summary>
Public Class JK_FrmReport
    Inherits System.Windows.Forms.Form
End Class
