''' <summary>
''' The print preview: JK_ModProductionEntry and Sk_ReportPreview hand Sk_CViewer the report and show the form.
''' </summary>
Public Class JK_FrmReport
    Inherits System.Windows.Forms.Form
End Class
