Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mm = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stt = New System.Windows.Forms.ToolStripMenuItem()
        Me.St = New System.Windows.Forms.ToolStripMenuItem()
        Me.lwy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ins = New System.Windows.Forms.ToolStripMenuItem()
        Me.tc = New System.Windows.Forms.ToolStripMenuItem()
        Me.Acc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ext = New System.Windows.Forms.ToolStripMenuItem()
        Me.hst = New System.Windows.Forms.ToolStripMenuItem()
        Me.PLI = New System.Windows.Forms.ToolStripMenuItem()
        Me.pi = New System.Windows.Forms.ToolStripMenuItem()
        Me.lpi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ref = New System.Windows.Forms.ToolStripMenuItem()
        Me.PostAuthorizationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Inv = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrwsInv = New System.Windows.Forms.ToolStripMenuItem()
        Me.FInv = New System.Windows.Forms.ToolStripMenuItem()
        Me.bcid = New System.Windows.Forms.ToolStripMenuItem()
        Me.bcd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ix = New System.Windows.Forms.ToolStripMenuItem()
        Me.cust = New System.Windows.Forms.ToolStripMenuItem()
        Me.ci = New System.Windows.Forms.ToolStripMenuItem()
        Me.ap = New System.Windows.Forms.ToolStripMenuItem()
        Me.MLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportCustomerInfoFromExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.rpts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mr = New System.Windows.Forms.ToolStripMenuItem()
        Me.cstrep = New System.Windows.Forms.ToolStripMenuItem()
        Me.pr = New System.Windows.Forms.ToolStripMenuItem()
        Me.btr = New System.Windows.Forms.ToolStripMenuItem()
        Me.lsr = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventoryValueReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CP = New System.Windows.Forms.ToolStripMenuItem()
        Me.tct = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditCardTransactionLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.id = New System.Windows.Forms.ToolStripMenuItem()
        Me.CD = New System.Windows.Forms.ToolStripMenuItem()
        Me.cdb = New System.Windows.Forms.ToolStripMenuItem()
        Me.CPrnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.CR = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiftCardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaleAutomatedDiscountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stp = New System.Windows.Forms.ToolStripMenuItem()
        Me.Gi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ri = New System.Windows.Forms.ToolStripMenuItem()
        Me.rss = New System.Windows.Forms.ToolStripMenuItem()
        Me.Hs = New System.Windows.Forms.ToolStripMenuItem()
        Me.qmb = New System.Windows.Forms.ToolStripMenuItem()
        Me.rds = New System.Windows.Forms.ToolStripMenuItem()
        Me.et = New System.Windows.Forms.ToolStripMenuItem()
        Me.scrt = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditCardProcessingSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailAndSMSSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ud = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromVer229ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromVer23ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromVer232ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupNowDataRestorePointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataRecoveryRollbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BulkSalesDeletionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.hlp = New System.Windows.Forms.ToolStripMenuItem()
        Me.abt = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Image4 = New System.Windows.Forms.PictureBox()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.Image5 = New System.Windows.Forms.PictureBox()
        Me.Image3 = New System.Windows.Forms.PictureBox()
        Me.Image6 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Image8 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ImgOpt1 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt1 = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ImgOpt2 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt2 = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ImgOpt3 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt3 = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ImgOpt4 = New System.Windows.Forms.PictureBox()
        Me.ImgUnOpt4 = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ImgChk3 = New System.Windows.Forms.PictureBox()
        Me.ImgUnChk3 = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.LblCom5 = New System.Windows.Forms.Label()
        Me.PicCom5 = New System.Windows.Forms.PictureBox()
        Me.ImgCom5 = New System.Windows.Forms.PictureBox()
        Me.ClkImgCom5 = New System.Windows.Forms.PictureBox()
        Me.LblCom6 = New System.Windows.Forms.Label()
        Me.PicCom6 = New System.Windows.Forms.PictureBox()
        Me.ImgCom6 = New System.Windows.Forms.PictureBox()
        Me.ClkImgCom6 = New System.Windows.Forms.PictureBox()
        Me.LblCom7 = New System.Windows.Forms.Label()
        Me.PicCom7 = New System.Windows.Forms.PictureBox()
        Me.ImgCom7 = New System.Windows.Forms.PictureBox()
        Me.ClkImgCom7 = New System.Windows.Forms.PictureBox()
        Me.LblCom8 = New System.Windows.Forms.Label()
        Me.PicCom8 = New System.Windows.Forms.PictureBox()
        Me.ImgCom8 = New System.Windows.Forms.PictureBox()
        Me.ClkImgCom8 = New System.Windows.Forms.PictureBox()
        Me.LblCom10 = New System.Windows.Forms.Label()
        Me.PicCom10 = New System.Windows.Forms.PictureBox()
        Me.ImgCom10 = New System.Windows.Forms.PictureBox()
        Me.ClkImgCom10 = New System.Windows.Forms.PictureBox()
        Me.LblCom11 = New System.Windows.Forms.Label()
        Me.PicCom11 = New System.Windows.Forms.PictureBox()
        Me.ImgCom11 = New System.Windows.Forms.PictureBox()
        Me.ClkImgCom11 = New System.Windows.Forms.PictureBox()
        Me.LblCom12 = New System.Windows.Forms.Label()
        Me.PicCom12 = New System.Windows.Forms.PictureBox()
        Me.ImgCom12 = New System.Windows.Forms.PictureBox()
        Me.ClkImgCom12 = New System.Windows.Forms.PictureBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.MainMenu1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgOpt4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnOpt4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCom5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCom5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClkImgCom5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCom6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCom6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClkImgCom6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCom7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCom7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClkImgCom7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCom8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCom8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClkImgCom8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCom10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCom10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClkImgCom10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCom11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCom11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClkImgCom11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCom12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgCom12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClkImgCom12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.Color.Gray
        Me.MainMenu1.ForeColor = System.Drawing.Color.Black
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mm, Me.hst, Me.Inv, Me.cust, Me.rpts, Me.id, Me.Stp, Me.ud, Me.hlp, Me.abt, Me.UserToolStripMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1024, 24)
        Me.MainMenu1.TabIndex = 100
        Me.MainMenu1.Text = "MainMenu1"
        '
        'mm
        '
        Me.mm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Stt, Me.St, Me.lwy, Me.tor, Me.ins, Me.tc, Me.Acc, Me.cc, Me.ext})
        Me.mm.Name = "mm"
        Me.mm.Size = New System.Drawing.Size(75, 20)
        Me.mm.Text = "Main Menu"
        '
        'Stt
        '
        Me.Stt.Name = "Stt"
        Me.Stt.Size = New System.Drawing.Size(260, 22)
        Me.Stt.Text = "Park Ticket"
        '
        'St
        '
        Me.St.Name = "St"
        Me.St.Size = New System.Drawing.Size(260, 22)
        Me.St.Text = "Saved Tickets"
        '
        'lwy
        '
        Me.lwy.Name = "lwy"
        Me.lwy.Size = New System.Drawing.Size(260, 22)
        Me.lwy.Text = "Layaway"
        '
        'tor
        '
        Me.tor.Name = "tor"
        Me.tor.Size = New System.Drawing.Size(260, 22)
        Me.tor.Text = "Open Drawer"
        '
        'ins
        '
        Me.ins.Name = "ins"
        Me.ins.Size = New System.Drawing.Size(260, 22)
        Me.ins.Text = "Item Search"
        '
        'tc
        '
        Me.tc.Name = "tc"
        Me.tc.Size = New System.Drawing.Size(260, 22)
        Me.tc.Text = "Time Clock"
        '
        'Acc
        '
        Me.Acc.Name = "Acc"
        Me.Acc.Size = New System.Drawing.Size(260, 22)
        Me.Acc.Text = "Accounting"
        '
        'cc
        '
        Me.cc.Name = "cc"
        Me.cc.Size = New System.Drawing.Size(260, 22)
        Me.cc.Text = "Check Register"
        '
        'ext
        '
        Me.ext.Name = "ext"
        Me.ext.Size = New System.Drawing.Size(260, 22)
        Me.ext.Text = "Exit"
        '
        'hst
        '
        Me.hst.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PLI, Me.pi, Me.lpi, Me.ref, Me.PostAuthorizationToolStripMenuItem})
        Me.hst.Name = "hst"
        Me.hst.Size = New System.Drawing.Size(61, 20)
        Me.hst.Text = "History"
        '
        'PLI
        '
        Me.PLI.Name = "PLI"
        Me.PLI.Size = New System.Drawing.Size(260, 22)
        Me.PLI.Text = "Reprint Last Invoice (F3)"
        '
        'pi
        '
        Me.pi.Name = "pi"
        Me.pi.Size = New System.Drawing.Size(260, 22)
        Me.pi.Text = "Print Invoice"
        '
        'lpi
        '
        Me.lpi.Name = "lpi"
        Me.lpi.Size = New System.Drawing.Size(260, 22)
        Me.lpi.Text = "Look Up Invoice"
        '
        'ref
        '
        Me.ref.Name = "ref"
        Me.ref.Size = New System.Drawing.Size(260, 22)
        Me.ref.Text = "Refund"
        '
        'PostAuthorizationToolStripMenuItem
        '
        Me.PostAuthorizationToolStripMenuItem.Name = "PostAuthorizationToolStripMenuItem"
        Me.PostAuthorizationToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.PostAuthorizationToolStripMenuItem.Text = "Post Authorization"
        '
        'Inv
        '
        Me.Inv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BrwsInv, Me.FInv, Me.bcid, Me.bcd, Me.ix})
        Me.Inv.Name = "Inv"
        Me.Inv.Size = New System.Drawing.Size(75, 20)
        Me.Inv.Text = "Inventory"
        '
        'BrwsInv
        '
        Me.BrwsInv.Name = "BrwsInv"
        Me.BrwsInv.Size = New System.Drawing.Size(260, 22)
        Me.BrwsInv.Text = "Browse Inventory"
        '
        'FInv
        '
        Me.FInv.Name = "FInv"
        Me.FInv.Size = New System.Drawing.Size(260, 22)
        Me.FInv.Text = "Add Inventory Item"
        '
        'bcid
        '
        Me.bcid.Name = "bcid"
        Me.bcid.Size = New System.Drawing.Size(260, 22)
        Me.bcid.Text = "Inventory Manager"
        '
        'bcd
        '
        Me.bcd.Name = "bcd"
        Me.bcd.Size = New System.Drawing.Size(260, 22)
        Me.bcd.Text = "Barcode Labels"
        '
        'ix
        '
        Me.ix.Name = "ix"
        Me.ix.Size = New System.Drawing.Size(260, 22)
        Me.ix.Text = "Inventory Import / Export"
        '
        'cust
        '
        Me.cust.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ci, Me.ap, Me.MLS, Me.ImportCustomerInfoFromExcelToolStripMenuItem})
        Me.cust.Name = "cust"
        Me.cust.Size = New System.Drawing.Size(75, 20)
        Me.cust.Text = "Customers"
        '
        'ci
        '
        Me.ci.Name = "ci"
        Me.ci.Size = New System.Drawing.Size(260, 22)
        Me.ci.Text = "Customer Info"
        '
        'ap
        '
        Me.ap.Name = "ap"
        Me.ap.Size = New System.Drawing.Size(260, 22)
        Me.ap.Text = "Appointments"
        '
        'MLS
        '
        Me.MLS.Name = "MLS"
        Me.MLS.Size = New System.Drawing.Size(260, 22)
        Me.MLS.Text = "Mailing List"
        '
        'ImportCustomerInfoFromExcelToolStripMenuItem
        '
        Me.ImportCustomerInfoFromExcelToolStripMenuItem.Name = "ImportCustomerInfoFromExcelToolStripMenuItem"
        Me.ImportCustomerInfoFromExcelToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ImportCustomerInfoFromExcelToolStripMenuItem.Text = "Import Customer Info from Excel"
        '
        'rpts
        '
        Me.rpts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mr, Me.cdb, Me.cstrep, Me.pr, Me.btr, Me.lsr, Me.InventoryValueReportToolStripMenuItem, Me.CP, Me.tct, Me.CreditCardTransactionLogToolStripMenuItem})
        Me.rpts.Name = "rpts"
        Me.rpts.Size = New System.Drawing.Size(61, 20)
        Me.rpts.Text = "Reports"
        '
        'mr
        '
        Me.mr.Name = "mr"
        Me.mr.Size = New System.Drawing.Size(260, 22)
        Me.mr.Text = "Close Register"
        '
        'cstrep
        '
        Me.cstrep.Name = "cstrep"
        Me.cstrep.Size = New System.Drawing.Size(260, 22)
        Me.cstrep.Text = "Sales Report"
        '
        'pr
        '
        Me.pr.Name = "pr"
        Me.pr.Size = New System.Drawing.Size(260, 22)
        Me.pr.Text = "Profit Report"
        '
        'btr
        '
        Me.btr.Name = "btr"
        Me.btr.Size = New System.Drawing.Size(260, 22)
        Me.btr.Text = "Best Sellers Report"
        '
        'lsr
        '
        Me.lsr.Name = "lsr"
        Me.lsr.Size = New System.Drawing.Size(260, 22)
        Me.lsr.Text = "Low Stock Report"
        '
        'InventoryValueReportToolStripMenuItem
        '
        Me.InventoryValueReportToolStripMenuItem.Name = "InventoryValueReportToolStripMenuItem"
        Me.InventoryValueReportToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.InventoryValueReportToolStripMenuItem.Text = "Inventory Value Report"
        '
        'CP
        '
        Me.CP.Name = "CP"
        Me.CP.Size = New System.Drawing.Size(260, 22)
        Me.CP.Text = "Paychecks"
        '
        'tct
        '
        Me.tct.Name = "tct"
        Me.tct.Size = New System.Drawing.Size(260, 22)
        Me.tct.Text = "Time Cards"
        '
        'CreditCardTransactionLogToolStripMenuItem
        '
        Me.CreditCardTransactionLogToolStripMenuItem.Name = "CreditCardTransactionLogToolStripMenuItem"
        Me.CreditCardTransactionLogToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.CreditCardTransactionLogToolStripMenuItem.Text = "Credit Card Transaction Log"
        '
        'id
        '
        Me.id.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CD, Me.CPrnt, Me.CR, Me.GiftCardsToolStripMenuItem, Me.SaleAutomatedDiscountToolStripMenuItem})
        Me.id.Name = "id"
        Me.id.Size = New System.Drawing.Size(61, 20)
        Me.id.Text = "Coupons"
        '
        'CD
        '
        Me.CD.Name = "CD"
        Me.CD.Size = New System.Drawing.Size(260, 22)
        Me.CD.Text = "Coupon Design"
        '
        'cdb
        '
        Me.cdb.Name = "cdb"
        Me.cdb.Size = New System.Drawing.Size(260, 22)
        Me.cdb.Text = "Cash Drawer Balance"
        '
        'CPrnt
        '
        Me.CPrnt.Name = "CPrnt"
        Me.CPrnt.Size = New System.Drawing.Size(260, 22)
        Me.CPrnt.Text = "Print Coupons"
        '
        'CR
        '
        Me.CR.Name = "CR"
        Me.CR.Size = New System.Drawing.Size(260, 22)
        Me.CR.Text = "Coupon Rules"
        '
        'GiftCardsToolStripMenuItem
        '
        Me.GiftCardsToolStripMenuItem.Name = "GiftCardsToolStripMenuItem"
        Me.GiftCardsToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.GiftCardsToolStripMenuItem.Text = "Gift Cards"
        '
        'SaleAutomatedDiscountToolStripMenuItem
        '
        Me.SaleAutomatedDiscountToolStripMenuItem.Name = "SaleAutomatedDiscountToolStripMenuItem"
        Me.SaleAutomatedDiscountToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.SaleAutomatedDiscountToolStripMenuItem.Text = "Sale Automated Discount"
        '
        'Stp
        '
        Me.Stp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Gi, Me.ri, Me.rss, Me.Hs, Me.qmb, Me.rds, Me.et, Me.scrt, Me.CreditCardProcessingSetupToolStripMenuItem, Me.EmailAndSMSSetupToolStripMenuItem})
        Me.Stp.Name = "Stp"
        Me.Stp.Size = New System.Drawing.Size(47, 20)
        Me.Stp.Text = "Setup"
        '
        'Gi
        '
        Me.Gi.Name = "Gi"
        Me.Gi.Size = New System.Drawing.Size(260, 22)
        Me.Gi.Text = "General Info"
        '
        'ri
        '
        Me.ri.Name = "ri"
        Me.ri.Size = New System.Drawing.Size(260, 22)
        Me.ri.Text = "Register Info"
        '
        'rss
        '
        Me.rss.Name = "rss"
        Me.rss.Size = New System.Drawing.Size(260, 22)
        Me.rss.Text = "Tax and Currency"
        '
        'Hs
        '
        Me.Hs.Name = "Hs"
        Me.Hs.Size = New System.Drawing.Size(260, 22)
        Me.Hs.Text = "Hardware Setup"
        '
        'qmb
        '
        Me.qmb.Name = "qmb"
        Me.qmb.Size = New System.Drawing.Size(260, 22)
        Me.qmb.Text = "Quick Menu Builder"
        '
        'rds
        '
        Me.rds.Name = "rds"
        Me.rds.Size = New System.Drawing.Size(260, 22)
        Me.rds.Text = "Receipt Design"
        '
        'et
        '
        Me.et.Name = "et"
        Me.et.Size = New System.Drawing.Size(260, 22)
        Me.et.Text = "Employees"
        '
        'scrt
        '
        Me.scrt.Name = "scrt"
        Me.scrt.Size = New System.Drawing.Size(260, 22)
        Me.scrt.Text = "Security"
        '
        'CreditCardProcessingSetupToolStripMenuItem
        '
        Me.CreditCardProcessingSetupToolStripMenuItem.Name = "CreditCardProcessingSetupToolStripMenuItem"
        Me.CreditCardProcessingSetupToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.CreditCardProcessingSetupToolStripMenuItem.Text = "Credit Card Processing Setup"
        '
        'EmailAndSMSSetupToolStripMenuItem
        '
        Me.EmailAndSMSSetupToolStripMenuItem.Name = "EmailAndSMSSetupToolStripMenuItem"
        Me.EmailAndSMSSetupToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.EmailAndSMSSetupToolStripMenuItem.Text = "E-mail and SMS Setup"
        '
        'ud
        '
        Me.ud.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FromVer229ToolStripMenuItem, Me.FromVer23ToolStripMenuItem, Me.FromVer232ToolStripMenuItem, Me.BackupNowDataRestorePointToolStripMenuItem, Me.DataRecoveryRollbackToolStripMenuItem, Me.BulkSalesDeletionToolStripMenuItem})
        Me.ud.Name = "ud"
        Me.ud.Size = New System.Drawing.Size(40, 20)
        Me.ud.Text = "Data"
        '
        'FromVer229ToolStripMenuItem
        '
        Me.FromVer229ToolStripMenuItem.Name = "FromVer229ToolStripMenuItem"
        Me.FromVer229ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.FromVer229ToolStripMenuItem.Text = "Upgrade Data from Ver. 2.29"
        '
        'FromVer23ToolStripMenuItem
        '
        Me.FromVer23ToolStripMenuItem.Name = "FromVer23ToolStripMenuItem"
        Me.FromVer23ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.FromVer23ToolStripMenuItem.Text = "Upgrade Data from Ver. 2.3"
        '
        'FromVer232ToolStripMenuItem
        '
        Me.FromVer232ToolStripMenuItem.Name = "FromVer232ToolStripMenuItem"
        Me.FromVer232ToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.FromVer232ToolStripMenuItem.Text = "Upgrade Data from Ver. 2.32"
        '
        'BackupNowDataRestorePointToolStripMenuItem
        '
        Me.BackupNowDataRestorePointToolStripMenuItem.Name = "BackupNowDataRestorePointToolStripMenuItem"
        Me.BackupNowDataRestorePointToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.BackupNowDataRestorePointToolStripMenuItem.Text = "Backup Now (Data Restore Point)"
        '
        'DataRecoveryRollbackToolStripMenuItem
        '
        Me.DataRecoveryRollbackToolStripMenuItem.Name = "DataRecoveryRollbackToolStripMenuItem"
        Me.DataRecoveryRollbackToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.DataRecoveryRollbackToolStripMenuItem.Text = "Data Recovery (Rollback)"
        '
        'BulkSalesDeletionToolStripMenuItem
        '
        Me.BulkSalesDeletionToolStripMenuItem.Name = "BulkSalesDeletionToolStripMenuItem"
        Me.BulkSalesDeletionToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.BulkSalesDeletionToolStripMenuItem.Text = "Bulk Sales Deletion"
        '
        'hlp
        '
        Me.hlp.Name = "hlp"
        Me.hlp.Size = New System.Drawing.Size(40, 20)
        Me.hlp.Text = "Help"
        '
        'abt
        '
        Me.abt.Name = "abt"
        Me.abt.Size = New System.Drawing.Size(47, 20)
        Me.abt.Text = "About"
        '
        'UserToolStripMenuItem
        '
        Me.UserToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.UserToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 0, 70, 0)
        Me.UserToolStripMenuItem.Name = "UserToolStripMenuItem"
        Me.UserToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.UserToolStripMenuItem.Text = "User                   "
        '
        'Image1
        '
        Me.Image1.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image1.Location = New System.Drawing.Point(961, 2)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(20, 20)
        Me.Image1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Image1.TabStop = False
        '
        'Image4
        '
        Me.Image4.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Image4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image4.Location = New System.Drawing.Point(961, 2)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(20, 20)
        Me.Image4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Image4.TabStop = False
        Me.Image4.Visible = False
        '
        'Image2
        '
        Me.Image2.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.Image2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image2.Location = New System.Drawing.Point(981, 2)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(20, 20)
        Me.Image2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Image2.TabStop = False
        '
        'Image5
        '
        Me.Image5.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Image5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image5.Location = New System.Drawing.Point(981, 2)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(20, 20)
        Me.Image5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Image5.TabStop = False
        Me.Image5.Visible = False
        '
        'Image3
        '
        Me.Image3.BackColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.Image3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image3.Location = New System.Drawing.Point(1001, 2)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(20, 20)
        Me.Image3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Image3.TabStop = False
        '
        'Image6
        '
        Me.Image6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Image6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image6.Location = New System.Drawing.Point(1001, 2)
        Me.Image6.Name = "Image6"
        Me.Image6.Size = New System.Drawing.Size(20, 20)
        Me.Image6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Image6.TabStop = False
        Me.Image6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = False
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(238, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 32)
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Text = "Loading"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label1
        '
        Me.label1.AutoSize = False
        Me.label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.label1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Black
        Me.label1.Location = New System.Drawing.Point(8, 28)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(668, 24)
        Me.label1.Text = "Company Name"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = False
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 413)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 20)
        Me.Label6.Text = "Item Code:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.Color.White
        Me.Text1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.Color.Black
        Me.Text1.Location = New System.Drawing.Point(100, 408)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(300, 30)
        Me.Text1.TabIndex = 0
        Me.Text1.Text = ""
        Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'Label9
        '
        Me.Label9.AutoSize = False
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(406, 413)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 20)
        Me.Label9.Text = "Qty:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text7
        '
        Me.Text7.AcceptsReturn = True
        Me.Text7.BackColor = System.Drawing.Color.White
        Me.Text7.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text7.ForeColor = System.Drawing.Color.Black
        Me.Text7.Location = New System.Drawing.Point(452, 408)
        Me.Text7.MaxLength = 0
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(70, 30)
        Me.Text7.TabIndex = 1
        Me.Text7.Text = "1"
        Me.Text7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Image8
        '
        Me.Image8.Location = New System.Drawing.Point(540, 408)
        Me.Image8.Name = "Image8"
        Me.Image8.Size = New System.Drawing.Size(136, 136)
        Me.Image8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Image8.TabStop = False
        Me.Image8.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = False
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 454)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 20)
        Me.Label2.Text = "Non-Taxable:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = False
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(140, 454)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 20)
        Me.Label13.Text = "$"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.Color.White
        Me.Text3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3.ForeColor = System.Drawing.Color.Black
        Me.Text3.Location = New System.Drawing.Point(166, 452)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.ReadOnly = True
        Me.Text3.Size = New System.Drawing.Size(120, 24)
        Me.Text3.TabIndex = 2
        Me.Text3.TabStop = False
        Me.Text3.Text = "0.00"
        Me.Text3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = False
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 482)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 20)
        Me.Label4.Text = "Taxable:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = False
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(140, 482)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 20)
        Me.Label14.Text = "$"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text4
        '
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.Color.White
        Me.Text4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text4.ForeColor = System.Drawing.Color.Black
        Me.Text4.Location = New System.Drawing.Point(166, 480)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.ReadOnly = True
        Me.Text4.Size = New System.Drawing.Size(120, 24)
        Me.Text4.TabIndex = 3
        Me.Text4.TabStop = False
        Me.Text4.Text = "0.00"
        Me.Text4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = False
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 510)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 20)
        Me.Label3.Text = "Tax 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = False
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(140, 510)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 20)
        Me.Label10.Text = "$"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.Color.White
        Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.Color.Black
        Me.Text2.Location = New System.Drawing.Point(166, 508)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.ReadOnly = True
        Me.Text2.Size = New System.Drawing.Size(120, 24)
        Me.Text2.TabIndex = 4
        Me.Text2.TabStop = False
        Me.Text2.Text = "0.00"
        Me.Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = False
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(8, 538)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(130, 20)
        Me.Label15.Text = "Tax 2:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = False
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(140, 538)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 20)
        Me.Label12.Text = "$"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text8
        '
        Me.Text8.AcceptsReturn = True
        Me.Text8.BackColor = System.Drawing.Color.White
        Me.Text8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text8.ForeColor = System.Drawing.Color.Black
        Me.Text8.Location = New System.Drawing.Point(166, 536)
        Me.Text8.MaxLength = 0
        Me.Text8.Name = "Text8"
        Me.Text8.ReadOnly = True
        Me.Text8.Size = New System.Drawing.Size(120, 24)
        Me.Text8.TabIndex = 5
        Me.Text8.TabStop = False
        Me.Text8.Text = "0.00"
        Me.Text8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = False
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 570)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 26)
        Me.Label5.Text = "TOTAL:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = False
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(140, 570)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 26)
        Me.Label11.Text = "$"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text5
        '
        Me.Text5.AcceptsReturn = True
        Me.Text5.BackColor = System.Drawing.Color.White
        Me.Text5.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text5.ForeColor = System.Drawing.Color.Black
        Me.Text5.Location = New System.Drawing.Point(166, 568)
        Me.Text5.MaxLength = 0
        Me.Text5.Name = "Text5"
        Me.Text5.ReadOnly = True
        Me.Text5.Size = New System.Drawing.Size(120, 30)
        Me.Text5.TabIndex = 6
        Me.Text5.TabStop = False
        Me.Text5.Text = "0.00"
        Me.Text5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = False
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(300, 452)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(200, 20)
        Me.Label20.Text = "Payment:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImgOpt1
        '
        Me.ImgOpt1.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.ImgOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgOpt1.Location = New System.Drawing.Point(300, 478)
        Me.ImgOpt1.Name = "ImgOpt1"
        Me.ImgOpt1.Size = New System.Drawing.Size(16, 16)
        Me.ImgOpt1.TabStop = False
        '
        'ImgUnOpt1
        '
        Me.ImgUnOpt1.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnOpt1.Location = New System.Drawing.Point(300, 478)
        Me.ImgUnOpt1.Name = "ImgUnOpt1"
        Me.ImgUnOpt1.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnOpt1.TabStop = False
        Me.ImgUnOpt1.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = False
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(320, 476)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(200, 20)
        Me.Label16.Text = "Cash (F5)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImgOpt2
        '
        Me.ImgOpt2.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.ImgOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgOpt2.Location = New System.Drawing.Point(300, 502)
        Me.ImgOpt2.Name = "ImgOpt2"
        Me.ImgOpt2.Size = New System.Drawing.Size(16, 16)
        Me.ImgOpt2.TabStop = False
        Me.ImgOpt2.Visible = False
        '
        'ImgUnOpt2
        '
        Me.ImgUnOpt2.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnOpt2.Location = New System.Drawing.Point(300, 502)
        Me.ImgUnOpt2.Name = "ImgUnOpt2"
        Me.ImgUnOpt2.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnOpt2.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = False
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(320, 500)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(200, 20)
        Me.Label17.Text = "Credit Card (F6)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImgOpt3
        '
        Me.ImgOpt3.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.ImgOpt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgOpt3.Location = New System.Drawing.Point(300, 526)
        Me.ImgOpt3.Name = "ImgOpt3"
        Me.ImgOpt3.Size = New System.Drawing.Size(16, 16)
        Me.ImgOpt3.TabStop = False
        Me.ImgOpt3.Visible = False
        '
        'ImgUnOpt3
        '
        Me.ImgUnOpt3.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnOpt3.Location = New System.Drawing.Point(300, 526)
        Me.ImgUnOpt3.Name = "ImgUnOpt3"
        Me.ImgUnOpt3.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnOpt3.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = False
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(320, 524)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(200, 20)
        Me.Label18.Text = "Check (F7)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImgOpt4
        '
        Me.ImgOpt4.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.ImgOpt4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgOpt4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgOpt4.Location = New System.Drawing.Point(300, 550)
        Me.ImgOpt4.Name = "ImgOpt4"
        Me.ImgOpt4.Size = New System.Drawing.Size(16, 16)
        Me.ImgOpt4.TabStop = False
        Me.ImgOpt4.Visible = False
        '
        'ImgUnOpt4
        '
        Me.ImgUnOpt4.BackColor = System.Drawing.Color.White
        Me.ImgUnOpt4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnOpt4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnOpt4.Location = New System.Drawing.Point(300, 550)
        Me.ImgUnOpt4.Name = "ImgUnOpt4"
        Me.ImgUnOpt4.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnOpt4.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = False
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(320, 548)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(200, 20)
        Me.Label19.Text = "Multiple Payments (F8)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImgChk3
        '
        Me.ImgChk3.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.ImgChk3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgChk3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgChk3.Location = New System.Drawing.Point(300, 582)
        Me.ImgChk3.Name = "ImgChk3"
        Me.ImgChk3.Size = New System.Drawing.Size(16, 16)
        Me.ImgChk3.TabStop = False
        Me.ImgChk3.Visible = False
        '
        'ImgUnChk3
        '
        Me.ImgUnChk3.BackColor = System.Drawing.Color.White
        Me.ImgUnChk3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgUnChk3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgUnChk3.Location = New System.Drawing.Point(300, 582)
        Me.ImgUnChk3.Name = "ImgUnChk3"
        Me.ImgUnChk3.Size = New System.Drawing.Size(16, 16)
        Me.ImgUnChk3.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = False
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(320, 580)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(200, 20)
        Me.Label23.Text = "Tax Exempt"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Button9.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button9.FlatAppearance.BorderSize = 1
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.White
        Me.Button9.Location = New System.Drawing.Point(8, 612)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(92, 60)
        Me.Button9.TabIndex = 10
        Me.Button9.TabStop = False
        Me.Button9.Text = "Pay (F1)"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button8.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button8.FlatAppearance.BorderSize = 1
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.White
        Me.Button8.Location = New System.Drawing.Point(104, 612)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(92, 60)
        Me.Button8.TabIndex = 11
        Me.Button8.TabStop = False
        Me.Button8.Text = "Discount"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button10.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button10.FlatAppearance.BorderSize = 1
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.White
        Me.Button10.Location = New System.Drawing.Point(200, 612)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(92, 60)
        Me.Button10.TabIndex = 12
        Me.Button10.TabStop = False
        Me.Button10.Text = "Warranty"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button11.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button11.FlatAppearance.BorderSize = 1
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.White
        Me.Button11.Location = New System.Drawing.Point(296, 612)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(92, 60)
        Me.Button11.TabIndex = 13
        Me.Button11.TabStop = False
        Me.Button11.Text = "Shipping"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button12.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button12.FlatAppearance.BorderSize = 1
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.White
        Me.Button12.Location = New System.Drawing.Point(392, 612)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(92, 60)
        Me.Button12.TabIndex = 14
        Me.Button12.TabStop = False
        Me.Button12.Text = "Gift Receipt (F9)"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 1
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(488, 612)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 60)
        Me.Button1.TabIndex = 15
        Me.Button1.TabStop = False
        Me.Button1.Text = "Log In (F4)"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderSize = 1
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(584, 612)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(92, 60)
        Me.Button2.TabIndex = 16
        Me.Button2.TabStop = False
        Me.Button2.Text = "Keyboard"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button15.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button15.FlatAppearance.BorderSize = 1
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.ForeColor = System.Drawing.Color.White
        Me.Button15.Location = New System.Drawing.Point(684, 28)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(28, 84)
        Me.Button15.TabIndex = 17
        Me.Button15.TabStop = False
        Me.Button15.Text = "<"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button16.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button16.FlatAppearance.BorderSize = 1
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ForeColor = System.Drawing.Color.White
        Me.Button16.Location = New System.Drawing.Point(988, 28)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(28, 84)
        Me.Button16.TabIndex = 18
        Me.Button16.TabStop = False
        Me.Button16.Text = ">"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button17.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button17.FlatAppearance.BorderSize = 1
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.Color.White
        Me.Button17.Location = New System.Drawing.Point(716, 28)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(64, 40)
        Me.Button17.TabIndex = 19
        Me.Button17.TabStop = False
        Me.Button17.Text = "Sub Menu 1"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button18.FlatAppearance.BorderSize = 1
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.White
        Me.Button18.Location = New System.Drawing.Point(784, 28)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(64, 40)
        Me.Button18.TabIndex = 20
        Me.Button18.TabStop = False
        Me.Button18.Text = "Sub Menu 2"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button19.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button19.FlatAppearance.BorderSize = 1
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.Color.White
        Me.Button19.Location = New System.Drawing.Point(852, 28)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(64, 40)
        Me.Button19.TabIndex = 21
        Me.Button19.TabStop = False
        Me.Button19.Text = "Sub Menu 3"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button20.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button20.FlatAppearance.BorderSize = 1
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.ForeColor = System.Drawing.Color.White
        Me.Button20.Location = New System.Drawing.Point(920, 28)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(64, 40)
        Me.Button20.TabIndex = 22
        Me.Button20.TabStop = False
        Me.Button20.Text = "Sub Menu 4"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button21.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button21.FlatAppearance.BorderSize = 1
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.Color.White
        Me.Button21.Location = New System.Drawing.Point(716, 72)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(64, 40)
        Me.Button21.TabIndex = 23
        Me.Button21.TabStop = False
        Me.Button21.Text = "Sub Menu 5"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button22.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button22.FlatAppearance.BorderSize = 1
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.ForeColor = System.Drawing.Color.White
        Me.Button22.Location = New System.Drawing.Point(784, 72)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(64, 40)
        Me.Button22.TabIndex = 24
        Me.Button22.TabStop = False
        Me.Button22.Text = "Sub Menu 6"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button23.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button23.FlatAppearance.BorderSize = 1
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.ForeColor = System.Drawing.Color.White
        Me.Button23.Location = New System.Drawing.Point(852, 72)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(64, 40)
        Me.Button23.TabIndex = 25
        Me.Button23.TabStop = False
        Me.Button23.Text = "Sub Menu 7"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button24.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button24.FlatAppearance.BorderSize = 1
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.ForeColor = System.Drawing.Color.White
        Me.Button24.Location = New System.Drawing.Point(920, 72)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(64, 40)
        Me.Button24.TabIndex = 26
        Me.Button24.TabStop = False
        Me.Button24.Text = "Sub Menu 8"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'LblCom5
        '
        Me.LblCom5.AutoSize = False
        Me.LblCom5.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.LblCom5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCom5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCom5.ForeColor = System.Drawing.Color.Black
        Me.LblCom5.Location = New System.Drawing.Point(688, 180)
        Me.LblCom5.Name = "LblCom5"
        Me.LblCom5.Size = New System.Drawing.Size(100, 24)
        Me.LblCom5.Text = "Button1"
        Me.LblCom5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicCom5
        '
        Me.PicCom5.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.PicCom5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicCom5.Location = New System.Drawing.Point(688, 124)
        Me.PicCom5.Name = "PicCom5"
        Me.PicCom5.Size = New System.Drawing.Size(100, 54)
        Me.PicCom5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicCom5.TabStop = False
        '
        'ImgCom5
        '
        Me.ImgCom5.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ImgCom5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgCom5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgCom5.Location = New System.Drawing.Point(684, 120)
        Me.ImgCom5.Name = "ImgCom5"
        Me.ImgCom5.Size = New System.Drawing.Size(108, 88)
        Me.ImgCom5.TabStop = False
        '
        'ClkImgCom5
        '
        Me.ClkImgCom5.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.ClkImgCom5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ClkImgCom5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClkImgCom5.Location = New System.Drawing.Point(684, 120)
        Me.ClkImgCom5.Name = "ClkImgCom5"
        Me.ClkImgCom5.Size = New System.Drawing.Size(108, 88)
        Me.ClkImgCom5.TabStop = False
        Me.ClkImgCom5.Visible = False
        '
        'LblCom6
        '
        Me.LblCom6.AutoSize = False
        Me.LblCom6.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.LblCom6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCom6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCom6.ForeColor = System.Drawing.Color.Black
        Me.LblCom6.Location = New System.Drawing.Point(800, 180)
        Me.LblCom6.Name = "LblCom6"
        Me.LblCom6.Size = New System.Drawing.Size(100, 24)
        Me.LblCom6.Text = "Button2"
        Me.LblCom6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicCom6
        '
        Me.PicCom6.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.PicCom6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicCom6.Location = New System.Drawing.Point(800, 124)
        Me.PicCom6.Name = "PicCom6"
        Me.PicCom6.Size = New System.Drawing.Size(100, 54)
        Me.PicCom6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicCom6.TabStop = False
        '
        'ImgCom6
        '
        Me.ImgCom6.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ImgCom6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgCom6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgCom6.Location = New System.Drawing.Point(796, 120)
        Me.ImgCom6.Name = "ImgCom6"
        Me.ImgCom6.Size = New System.Drawing.Size(108, 88)
        Me.ImgCom6.TabStop = False
        '
        'ClkImgCom6
        '
        Me.ClkImgCom6.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.ClkImgCom6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ClkImgCom6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClkImgCom6.Location = New System.Drawing.Point(796, 120)
        Me.ClkImgCom6.Name = "ClkImgCom6"
        Me.ClkImgCom6.Size = New System.Drawing.Size(108, 88)
        Me.ClkImgCom6.TabStop = False
        Me.ClkImgCom6.Visible = False
        '
        'LblCom7
        '
        Me.LblCom7.AutoSize = False
        Me.LblCom7.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.LblCom7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCom7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCom7.ForeColor = System.Drawing.Color.Black
        Me.LblCom7.Location = New System.Drawing.Point(912, 180)
        Me.LblCom7.Name = "LblCom7"
        Me.LblCom7.Size = New System.Drawing.Size(100, 24)
        Me.LblCom7.Text = "Button3"
        Me.LblCom7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicCom7
        '
        Me.PicCom7.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.PicCom7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicCom7.Location = New System.Drawing.Point(912, 124)
        Me.PicCom7.Name = "PicCom7"
        Me.PicCom7.Size = New System.Drawing.Size(100, 54)
        Me.PicCom7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicCom7.TabStop = False
        '
        'ImgCom7
        '
        Me.ImgCom7.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ImgCom7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgCom7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgCom7.Location = New System.Drawing.Point(908, 120)
        Me.ImgCom7.Name = "ImgCom7"
        Me.ImgCom7.Size = New System.Drawing.Size(108, 88)
        Me.ImgCom7.TabStop = False
        '
        'ClkImgCom7
        '
        Me.ClkImgCom7.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.ClkImgCom7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ClkImgCom7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClkImgCom7.Location = New System.Drawing.Point(908, 120)
        Me.ClkImgCom7.Name = "ClkImgCom7"
        Me.ClkImgCom7.Size = New System.Drawing.Size(108, 88)
        Me.ClkImgCom7.TabStop = False
        Me.ClkImgCom7.Visible = False
        '
        'LblCom8
        '
        Me.LblCom8.AutoSize = False
        Me.LblCom8.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.LblCom8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCom8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCom8.ForeColor = System.Drawing.Color.Black
        Me.LblCom8.Location = New System.Drawing.Point(688, 272)
        Me.LblCom8.Name = "LblCom8"
        Me.LblCom8.Size = New System.Drawing.Size(100, 24)
        Me.LblCom8.Text = "Button4"
        Me.LblCom8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicCom8
        '
        Me.PicCom8.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.PicCom8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicCom8.Location = New System.Drawing.Point(688, 216)
        Me.PicCom8.Name = "PicCom8"
        Me.PicCom8.Size = New System.Drawing.Size(100, 54)
        Me.PicCom8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicCom8.TabStop = False
        '
        'ImgCom8
        '
        Me.ImgCom8.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ImgCom8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgCom8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgCom8.Location = New System.Drawing.Point(684, 212)
        Me.ImgCom8.Name = "ImgCom8"
        Me.ImgCom8.Size = New System.Drawing.Size(108, 88)
        Me.ImgCom8.TabStop = False
        '
        'ClkImgCom8
        '
        Me.ClkImgCom8.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.ClkImgCom8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ClkImgCom8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClkImgCom8.Location = New System.Drawing.Point(684, 212)
        Me.ClkImgCom8.Name = "ClkImgCom8"
        Me.ClkImgCom8.Size = New System.Drawing.Size(108, 88)
        Me.ClkImgCom8.TabStop = False
        Me.ClkImgCom8.Visible = False
        '
        'LblCom10
        '
        Me.LblCom10.AutoSize = False
        Me.LblCom10.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.LblCom10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCom10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCom10.ForeColor = System.Drawing.Color.Black
        Me.LblCom10.Location = New System.Drawing.Point(800, 272)
        Me.LblCom10.Name = "LblCom10"
        Me.LblCom10.Size = New System.Drawing.Size(100, 24)
        Me.LblCom10.Text = "Button5"
        Me.LblCom10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicCom10
        '
        Me.PicCom10.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.PicCom10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicCom10.Location = New System.Drawing.Point(800, 216)
        Me.PicCom10.Name = "PicCom10"
        Me.PicCom10.Size = New System.Drawing.Size(100, 54)
        Me.PicCom10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicCom10.TabStop = False
        '
        'ImgCom10
        '
        Me.ImgCom10.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ImgCom10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgCom10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgCom10.Location = New System.Drawing.Point(796, 212)
        Me.ImgCom10.Name = "ImgCom10"
        Me.ImgCom10.Size = New System.Drawing.Size(108, 88)
        Me.ImgCom10.TabStop = False
        '
        'ClkImgCom10
        '
        Me.ClkImgCom10.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.ClkImgCom10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ClkImgCom10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClkImgCom10.Location = New System.Drawing.Point(796, 212)
        Me.ClkImgCom10.Name = "ClkImgCom10"
        Me.ClkImgCom10.Size = New System.Drawing.Size(108, 88)
        Me.ClkImgCom10.TabStop = False
        Me.ClkImgCom10.Visible = False
        '
        'LblCom11
        '
        Me.LblCom11.AutoSize = False
        Me.LblCom11.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.LblCom11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCom11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCom11.ForeColor = System.Drawing.Color.Black
        Me.LblCom11.Location = New System.Drawing.Point(912, 272)
        Me.LblCom11.Name = "LblCom11"
        Me.LblCom11.Size = New System.Drawing.Size(100, 24)
        Me.LblCom11.Text = "Button6"
        Me.LblCom11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicCom11
        '
        Me.PicCom11.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.PicCom11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicCom11.Location = New System.Drawing.Point(912, 216)
        Me.PicCom11.Name = "PicCom11"
        Me.PicCom11.Size = New System.Drawing.Size(100, 54)
        Me.PicCom11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicCom11.TabStop = False
        '
        'ImgCom11
        '
        Me.ImgCom11.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ImgCom11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgCom11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgCom11.Location = New System.Drawing.Point(908, 212)
        Me.ImgCom11.Name = "ImgCom11"
        Me.ImgCom11.Size = New System.Drawing.Size(108, 88)
        Me.ImgCom11.TabStop = False
        '
        'ClkImgCom11
        '
        Me.ClkImgCom11.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.ClkImgCom11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ClkImgCom11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClkImgCom11.Location = New System.Drawing.Point(908, 212)
        Me.ClkImgCom11.Name = "ClkImgCom11"
        Me.ClkImgCom11.Size = New System.Drawing.Size(108, 88)
        Me.ClkImgCom11.TabStop = False
        Me.ClkImgCom11.Visible = False
        '
        'LblCom12
        '
        Me.LblCom12.AutoSize = False
        Me.LblCom12.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.LblCom12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCom12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCom12.ForeColor = System.Drawing.Color.Black
        Me.LblCom12.Location = New System.Drawing.Point(688, 364)
        Me.LblCom12.Name = "LblCom12"
        Me.LblCom12.Size = New System.Drawing.Size(100, 24)
        Me.LblCom12.Text = "Button7"
        Me.LblCom12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicCom12
        '
        Me.PicCom12.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.PicCom12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicCom12.Location = New System.Drawing.Point(688, 308)
        Me.PicCom12.Name = "PicCom12"
        Me.PicCom12.Size = New System.Drawing.Size(100, 54)
        Me.PicCom12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicCom12.TabStop = False
        '
        'ImgCom12
        '
        Me.ImgCom12.BackColor = System.Drawing.Color.FromArgb(CType(CType(176, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ImgCom12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgCom12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgCom12.Location = New System.Drawing.Point(684, 304)
        Me.ImgCom12.Name = "ImgCom12"
        Me.ImgCom12.Size = New System.Drawing.Size(108, 88)
        Me.ImgCom12.TabStop = False
        '
        'ClkImgCom12
        '
        Me.ClkImgCom12.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.ClkImgCom12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ClkImgCom12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClkImgCom12.Location = New System.Drawing.Point(684, 304)
        Me.ClkImgCom12.Name = "ClkImgCom12"
        Me.ClkImgCom12.Size = New System.Drawing.Size(108, 88)
        Me.ClkImgCom12.TabStop = False
        Me.ClkImgCom12.Visible = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button14.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button14.FlatAppearance.BorderSize = 1
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.Color.White
        Me.Button14.Location = New System.Drawing.Point(796, 304)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(108, 88)
        Me.Button14.TabIndex = 27
        Me.Button14.TabStop = False
        Me.Button14.Text = "< Previous"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button13.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button13.FlatAppearance.BorderSize = 1
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.White
        Me.Button13.Location = New System.Drawing.Point(908, 304)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(108, 88)
        Me.Button13.TabIndex = 28
        Me.Button13.TabStop = False
        Me.Button13.Text = "Next >"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderSize = 1
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(684, 400)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(108, 44)
        Me.Button3.TabIndex = 29
        Me.Button3.TabStop = False
        Me.Button3.Text = "Delete Line / Qty"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button4.FlatAppearance.BorderSize = 1
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(796, 400)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(108, 44)
        Me.Button4.TabIndex = 30
        Me.Button4.TabStop = False
        Me.Button4.Text = "Change Price"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button7.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button7.FlatAppearance.BorderSize = 1
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(908, 400)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(108, 44)
        Me.Button7.TabIndex = 31
        Me.Button7.TabStop = False
        Me.Button7.Text = "Custom Item"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button5.FlatAppearance.BorderSize = 1
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.Location = New System.Drawing.Point(684, 448)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(108, 44)
        Me.Button5.TabIndex = 32
        Me.Button5.TabStop = False
        Me.Button5.Text = "Void Sale (F2)"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button6.FlatAppearance.BorderSize = 1
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.White
        Me.Button6.Location = New System.Drawing.Point(796, 448)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(108, 44)
        Me.Button6.TabIndex = 33
        Me.Button6.TabStop = False
        Me.Button6.Text = "Clear"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = False
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(908, 452)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 20)
        Me.Label8.Text = "Line #:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Text6
        '
        Me.Text6.AcceptsReturn = True
        Me.Text6.BackColor = System.Drawing.Color.White
        Me.Text6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text6.ForeColor = System.Drawing.Color.Black
        Me.Text6.Location = New System.Drawing.Point(960, 450)
        Me.Text6.MaxLength = 0
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(56, 24)
        Me.Text6.TabIndex = 7
        Me.Text6.Text = ""
        Me.Text6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(712, 700)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(724, 700)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(736, 700)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(748, 700)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(760, 700)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(780, 700)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.TabStop = False
        Me.WebBrowser1.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(8, 56)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(668, 344)
        Me.DataGridView1.TabIndex = 8
        Me.DataGridView1.TabStop = False
        '
        'SerialPort1
        '
        '
        'SerialPort2
        '
        '
        'PrintDocument1
        '
        '
        'PrintDocument2
        '
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1024, 738)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.Image4)
        Me.Controls.Add(Me.Image2)
        Me.Controls.Add(Me.Image5)
        Me.Controls.Add(Me.Image3)
        Me.Controls.Add(Me.Image6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.Image8)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Text8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.ImgOpt1)
        Me.Controls.Add(Me.ImgUnOpt1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ImgOpt2)
        Me.Controls.Add(Me.ImgUnOpt2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ImgOpt3)
        Me.Controls.Add(Me.ImgUnOpt3)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.ImgOpt4)
        Me.Controls.Add(Me.ImgUnOpt4)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.ImgChk3)
        Me.Controls.Add(Me.ImgUnChk3)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.LblCom5)
        Me.Controls.Add(Me.PicCom5)
        Me.Controls.Add(Me.ImgCom5)
        Me.Controls.Add(Me.ClkImgCom5)
        Me.Controls.Add(Me.LblCom6)
        Me.Controls.Add(Me.PicCom6)
        Me.Controls.Add(Me.ImgCom6)
        Me.Controls.Add(Me.ClkImgCom6)
        Me.Controls.Add(Me.LblCom7)
        Me.Controls.Add(Me.PicCom7)
        Me.Controls.Add(Me.ImgCom7)
        Me.Controls.Add(Me.ClkImgCom7)
        Me.Controls.Add(Me.LblCom8)
        Me.Controls.Add(Me.PicCom8)
        Me.Controls.Add(Me.ImgCom8)
        Me.Controls.Add(Me.ClkImgCom8)
        Me.Controls.Add(Me.LblCom10)
        Me.Controls.Add(Me.PicCom10)
        Me.Controls.Add(Me.ImgCom10)
        Me.Controls.Add(Me.ClkImgCom10)
        Me.Controls.Add(Me.LblCom11)
        Me.Controls.Add(Me.PicCom11)
        Me.Controls.Add(Me.ImgCom11)
        Me.Controls.Add(Me.ClkImgCom11)
        Me.Controls.Add(Me.LblCom12)
        Me.Controls.Add(Me.PicCom12)
        Me.Controls.Add(Me.ImgCom12)
        Me.Controls.Add(Me.ClkImgCom12)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Point of Sale"
        Me.ToolTip1.SetToolTip(Me.Image1, "Minimize")
        Me.ToolTip1.SetToolTip(Me.Image2, "Maximize / Restore")
        Me.ToolTip1.SetToolTip(Me.Image3, "Exit")
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgOpt4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnOpt4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgChk3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgUnChk3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCom5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCom5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClkImgCom5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCom6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCom6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClkImgCom6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCom7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCom7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClkImgCom7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCom8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCom8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClkImgCom8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCom10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCom10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClkImgCom10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCom11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCom11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClkImgCom11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCom12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgCom12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClkImgCom12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub




    Public WithEvents BrwsInv As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents bcid As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ins As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CD As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CR As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CPrnt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Inv As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cdb As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents lsr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cstrep As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents rpts As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ri As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Hs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Gi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents rds As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents rss As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents qmb As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents scrt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Stp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents lpi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PLI As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents hst As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ref As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tor As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents et As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tct As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CP As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ap As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ci As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MLS As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents bcd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents lwy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Stt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents St As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cust As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Acc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ix As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ud As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents id As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents abt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents hlp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ext As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox

End Class
