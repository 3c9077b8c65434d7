<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProdLevel1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProdLevel2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChequeReceiveFromBankToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BankCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaleTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProdGroupTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProductionEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProdLevel3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProdLevel4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReceiptMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BankReconcilationfrmprToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PackPlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompositionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FrmMoneyReceiptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlaceEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GodownMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GodownStructureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProductServeMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnitMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VehicleMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProductDetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProductMSRRateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FactoryMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CriteriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MLedgerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PartyIntRateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TargetPlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TargetEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UtilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ProductionLadgerEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RqTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MFGSTOCKToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProductInformationForEcomerceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(632, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem, Me.Menu2ToolStripMenuItem, Me.UtilityToolStripMenuItem, Me.MenuToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(632, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProdLevel1ToolStripMenuItem, Me.ProdLevel2ToolStripMenuItem, Me.CheToolStripMenuItem, Me.ChequeReceiveFromBankToolStripMenuItem, Me.BankCopyToolStripMenuItem, Me.SaleTypeToolStripMenuItem, Me.ProdGroupTypeToolStripMenuItem, Me.ProductionEntryToolStripMenuItem, Me.ProdLevel3ToolStripMenuItem, Me.ProdLevel4ToolStripMenuItem, Me.ReceiptMasterToolStripMenuItem, Me.BankReconcilationfrmprToolStripMenuItem, Me.PackPlanToolStripMenuItem, Me.CompositionToolStripMenuItem, Me.FrmMoneyReceiptToolStripMenuItem, Me.PlaceEntryToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.MenuToolStripMenuItem.Text = "Menu"
        '
        'ProdLevel1ToolStripMenuItem
        '
        Me.ProdLevel1ToolStripMenuItem.Name = "ProdLevel1ToolStripMenuItem"
        Me.ProdLevel1ToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ProdLevel1ToolStripMenuItem.Text = "Prod Level1"
        '
        'ProdLevel2ToolStripMenuItem
        '
        Me.ProdLevel2ToolStripMenuItem.Name = "ProdLevel2ToolStripMenuItem"
        Me.ProdLevel2ToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ProdLevel2ToolStripMenuItem.Text = "Prod Level2"
        '
        'CheToolStripMenuItem
        '
        Me.CheToolStripMenuItem.Name = "CheToolStripMenuItem"
        Me.CheToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.CheToolStripMenuItem.Text = "Cheque Issue Detail"
        '
        'ChequeReceiveFromBankToolStripMenuItem
        '
        Me.ChequeReceiveFromBankToolStripMenuItem.Name = "ChequeReceiveFromBankToolStripMenuItem"
        Me.ChequeReceiveFromBankToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ChequeReceiveFromBankToolStripMenuItem.Text = "Cheque receive from bank"
        '
        'BankCopyToolStripMenuItem
        '
        Me.BankCopyToolStripMenuItem.Name = "BankCopyToolStripMenuItem"
        Me.BankCopyToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.BankCopyToolStripMenuItem.Text = "Bank Copy"
        '
        'SaleTypeToolStripMenuItem
        '
        Me.SaleTypeToolStripMenuItem.Name = "SaleTypeToolStripMenuItem"
        Me.SaleTypeToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.SaleTypeToolStripMenuItem.Text = "Sale Type"
        '
        'ProdGroupTypeToolStripMenuItem
        '
        Me.ProdGroupTypeToolStripMenuItem.Name = "ProdGroupTypeToolStripMenuItem"
        Me.ProdGroupTypeToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ProdGroupTypeToolStripMenuItem.Text = "Prod Group Type"
        '
        'ProductionEntryToolStripMenuItem
        '
        Me.ProductionEntryToolStripMenuItem.Name = "ProductionEntryToolStripMenuItem"
        Me.ProductionEntryToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ProductionEntryToolStripMenuItem.Text = "Production Entry"
        '
        'ProdLevel3ToolStripMenuItem
        '
        Me.ProdLevel3ToolStripMenuItem.Name = "ProdLevel3ToolStripMenuItem"
        Me.ProdLevel3ToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ProdLevel3ToolStripMenuItem.Text = "Prod Level3"
        '
        'ProdLevel4ToolStripMenuItem
        '
        Me.ProdLevel4ToolStripMenuItem.Name = "ProdLevel4ToolStripMenuItem"
        Me.ProdLevel4ToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ProdLevel4ToolStripMenuItem.Text = "Prod Level4"
        '
        'ReceiptMasterToolStripMenuItem
        '
        Me.ReceiptMasterToolStripMenuItem.Name = "ReceiptMasterToolStripMenuItem"
        Me.ReceiptMasterToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ReceiptMasterToolStripMenuItem.Text = "Receipt Master"
        '
        'BankReconcilationfrmprToolStripMenuItem
        '
        Me.BankReconcilationfrmprToolStripMenuItem.Name = "BankReconcilationfrmprToolStripMenuItem"
        Me.BankReconcilationfrmprToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.BankReconcilationfrmprToolStripMenuItem.Text = "Bank Reconcilation(kfrmpr)"
        '
        'PackPlanToolStripMenuItem
        '
        Me.PackPlanToolStripMenuItem.Name = "PackPlanToolStripMenuItem"
        Me.PackPlanToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.PackPlanToolStripMenuItem.Text = "Pack Plan"
        '
        'CompositionToolStripMenuItem
        '
        Me.CompositionToolStripMenuItem.Name = "CompositionToolStripMenuItem"
        Me.CompositionToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.CompositionToolStripMenuItem.Text = "Composition"
        '
        'FrmMoneyReceiptToolStripMenuItem
        '
        Me.FrmMoneyReceiptToolStripMenuItem.Name = "FrmMoneyReceiptToolStripMenuItem"
        Me.FrmMoneyReceiptToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.FrmMoneyReceiptToolStripMenuItem.Text = "Frm Money Receipt"
        '
        'PlaceEntryToolStripMenuItem
        '
        Me.PlaceEntryToolStripMenuItem.Name = "PlaceEntryToolStripMenuItem"
        Me.PlaceEntryToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.PlaceEntryToolStripMenuItem.Text = "Place Entry"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'Menu2ToolStripMenuItem
        '
        Me.Menu2ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GodownMasterToolStripMenuItem, Me.GodownStructureToolStripMenuItem, Me.ProductServeMasterToolStripMenuItem, Me.UnitMasterToolStripMenuItem, Me.VehicleMasterToolStripMenuItem, Me.ProductDetailToolStripMenuItem, Me.ProductMSRRateToolStripMenuItem, Me.FactoryMasterToolStripMenuItem, Me.CriteriaToolStripMenuItem, Me.MLedgerToolStripMenuItem, Me.NMasterToolStripMenuItem, Me.PartyIntRateToolStripMenuItem, Me.TargetPlanToolStripMenuItem, Me.TargetEntryToolStripMenuItem})
        Me.Menu2ToolStripMenuItem.Name = "Menu2ToolStripMenuItem"
        Me.Menu2ToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.Menu2ToolStripMenuItem.Text = "Menu2"
        '
        'GodownMasterToolStripMenuItem
        '
        Me.GodownMasterToolStripMenuItem.Name = "GodownMasterToolStripMenuItem"
        Me.GodownMasterToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.GodownMasterToolStripMenuItem.Text = "Godown Master"
        '
        'GodownStructureToolStripMenuItem
        '
        Me.GodownStructureToolStripMenuItem.Name = "GodownStructureToolStripMenuItem"
        Me.GodownStructureToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.GodownStructureToolStripMenuItem.Text = "Godown Structure"
        '
        'ProductServeMasterToolStripMenuItem
        '
        Me.ProductServeMasterToolStripMenuItem.Name = "ProductServeMasterToolStripMenuItem"
        Me.ProductServeMasterToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ProductServeMasterToolStripMenuItem.Text = "Product Serve Master"
        '
        'UnitMasterToolStripMenuItem
        '
        Me.UnitMasterToolStripMenuItem.Name = "UnitMasterToolStripMenuItem"
        Me.UnitMasterToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.UnitMasterToolStripMenuItem.Text = "Unit Master"
        '
        'VehicleMasterToolStripMenuItem
        '
        Me.VehicleMasterToolStripMenuItem.Name = "VehicleMasterToolStripMenuItem"
        Me.VehicleMasterToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.VehicleMasterToolStripMenuItem.Text = "Vehicle Master"
        '
        'ProductDetailToolStripMenuItem
        '
        Me.ProductDetailToolStripMenuItem.Name = "ProductDetailToolStripMenuItem"
        Me.ProductDetailToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ProductDetailToolStripMenuItem.Text = "Product Detail"
        '
        'ProductMSRRateToolStripMenuItem
        '
        Me.ProductMSRRateToolStripMenuItem.Name = "ProductMSRRateToolStripMenuItem"
        Me.ProductMSRRateToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ProductMSRRateToolStripMenuItem.Text = "Product MSR Rate"
        '
        'FactoryMasterToolStripMenuItem
        '
        Me.FactoryMasterToolStripMenuItem.Name = "FactoryMasterToolStripMenuItem"
        Me.FactoryMasterToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.FactoryMasterToolStripMenuItem.Text = "Factory Master"
        '
        'CriteriaToolStripMenuItem
        '
        Me.CriteriaToolStripMenuItem.Name = "CriteriaToolStripMenuItem"
        Me.CriteriaToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.CriteriaToolStripMenuItem.Text = "Criteria"
        '
        'MLedgerToolStripMenuItem
        '
        Me.MLedgerToolStripMenuItem.Name = "MLedgerToolStripMenuItem"
        Me.MLedgerToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.MLedgerToolStripMenuItem.Text = "M Ledger "
        '
        'NMasterToolStripMenuItem
        '
        Me.NMasterToolStripMenuItem.Name = "NMasterToolStripMenuItem"
        Me.NMasterToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.NMasterToolStripMenuItem.Text = "N Master"
        '
        'PartyIntRateToolStripMenuItem
        '
        Me.PartyIntRateToolStripMenuItem.Name = "PartyIntRateToolStripMenuItem"
        Me.PartyIntRateToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.PartyIntRateToolStripMenuItem.Text = "Party Int Rate"
        '
        'TargetPlanToolStripMenuItem
        '
        Me.TargetPlanToolStripMenuItem.Name = "TargetPlanToolStripMenuItem"
        Me.TargetPlanToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.TargetPlanToolStripMenuItem.Text = "Target Plan"
        '
        'TargetEntryToolStripMenuItem
        '
        Me.TargetEntryToolStripMenuItem.Name = "TargetEntryToolStripMenuItem"
        Me.TargetEntryToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.TargetEntryToolStripMenuItem.Text = "Target Entry"
        '
        'UtilityToolStripMenuItem
        '
        Me.UtilityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdateLinkToolStripMenuItem})
        Me.UtilityToolStripMenuItem.Name = "UtilityToolStripMenuItem"
        Me.UtilityToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.UtilityToolStripMenuItem.Text = "Utility"
        '
        'UpdateLinkToolStripMenuItem
        '
        Me.UpdateLinkToolStripMenuItem.Name = "UpdateLinkToolStripMenuItem"
        Me.UpdateLinkToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.UpdateLinkToolStripMenuItem.Text = "Update Link"
        '
        'MenuToolStripMenuItem1
        '
        Me.MenuToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProductionLadgerEntryToolStripMenuItem, Me.RqTableToolStripMenuItem, Me.MFGSTOCKToolStripMenuItem, Me.ProductInformationForEcomerceToolStripMenuItem})
        Me.MenuToolStripMenuItem1.Name = "MenuToolStripMenuItem1"
        Me.MenuToolStripMenuItem1.Size = New System.Drawing.Size(50, 20)
        Me.MenuToolStripMenuItem1.Text = "Menu"
        '
        'ProductionLadgerEntryToolStripMenuItem
        '
        Me.ProductionLadgerEntryToolStripMenuItem.Name = "ProductionLadgerEntryToolStripMenuItem"
        Me.ProductionLadgerEntryToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ProductionLadgerEntryToolStripMenuItem.Text = "Production Ladger Entry"
        '
        'RqTableToolStripMenuItem
        '
        Me.RqTableToolStripMenuItem.Name = "RqTableToolStripMenuItem"
        Me.RqTableToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.RqTableToolStripMenuItem.Text = "Requistion Return slip"
        '
        'MFGSTOCKToolStripMenuItem
        '
        Me.MFGSTOCKToolStripMenuItem.Name = "MFGSTOCKToolStripMenuItem"
        Me.MFGSTOCKToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.MFGSTOCKToolStripMenuItem.Text = "MFGSTOCK"
        '
        'ProductInformationForEcomerceToolStripMenuItem
        '
        Me.ProductInformationForEcomerceToolStripMenuItem.Name = "ProductInformationForEcomerceToolStripMenuItem"
        Me.ProductInformationForEcomerceToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ProductInformationForEcomerceToolStripMenuItem.Text = "Intimation Slip Type"
        '
        'MDIParent1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 453)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.Name = "MDIParent1"
        Me.Text = "MDIParent1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdLevel1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChequeReceiveFromBankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaleTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdGroupTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductionEntryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdLevel3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdLevel4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceiptMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankReconcilationfrmprToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdLevel2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PackPlanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompositionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmMoneyReceiptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlaceEntryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GodownMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GodownStructureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductServeMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnitMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VehicleMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductDetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductMSRRateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FactoryMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CriteriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MLedgerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PartyIntRateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TargetPlanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TargetEntryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductionLadgerEntryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RqTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MFGSTOCKToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductInformationForEcomerceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
