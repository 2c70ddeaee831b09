Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PostAuthorizationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailAndSMSSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents SaleAutomatedDiscountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportCustomerInfoFromExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
