' Declares part of a designer-generated Windows Forms form, holding a panel and a text box control
' plus untyped colour, resize-flag and close-message fields.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class JK_FrmProductionEntryJK
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtPrdChargeJrlAcNo As System.Windows.Forms.TextBox


#Region "TO prevent Closing form By pressing Alt + F4"
    Dim Bkcolor

    Dim AllowResize As Boolean
    ''' <summary>
    ''' &amp;H10 is the Win32 WM_CLOSE message number, which Windows sends when the window is asked
    ''' to close.
    ''' </summary>
    Const WM_CLOSE = &H10



#End Region

End Class
