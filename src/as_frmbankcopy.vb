' Designer half of a Windows Forms form: WithEvents control and grid-column fields, a few working
' fields, a constructor that runs InitializeComponent, and a Dispose override that frees the
' component container before the base form.
Imports System
Imports Microsoft.Office.Interop
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class as_frmbankcopy
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents invno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents invdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents invpartyname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents invlrno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents invlrdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents invvgross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents invcases As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents invitems As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents invpcode As System.Windows.Forms.DataGridViewTextBoxColumn

    Dim tp1 As String
    Dim tp2 As Integer
    ''' <summary>
    ''' Evaluated once per instance, so it holds the local computer's name as it was when the form
    ''' was constructed.
    ''' </summary>
    Dim P_Cl As String = My.Computer.Name.ToString
    Dim AllowResize As Boolean = True

    ''' <summary>
    ''' Field initializers run before this body, so P_Cl and AllowResize are already set when
    ''' InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped when finalizing (disposing False) or when no container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base Form's cleanup runs even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
