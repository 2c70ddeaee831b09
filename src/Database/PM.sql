-- PM.sql: the tables and first rows of a new PM database (SQLite dialect).
--
-- Module1.CreateDatabase runs this whole file through System.Data.SQLite, with the password of
-- the Open* routines, when Form1_Load finds no PM.db3 in the program folder, and again when the
-- shared database named by dbpath (Setup.databasepath) does not exist. Both files get the same
-- schema: PM.db3 in the program folder holds Setup, SalesGrid and the card processor accounts
-- (MerchantWare, XCharge, PCCharge, ChargeItPro, MercuryPay, MercuryPay2); the file at dbpath
-- holds everything else. With the default dbpath they are one and the same file.
--
-- Upgrades: Form1_Load compares Setup.DBver of both files with each upgrade step (2.333 up to
-- 2.357) and runs ExecuteUpgradeDB* only below that step. Those routines rename and rebuild
-- tables that already exist, so this file creates every table in the layout the last upgrade
-- leaves and stamps DBver '2.357': on a fresh database no upgrade routine runs. Tables the
-- upgrades build are copied here from their last CREATE TABLE in the Form1 upgrade routines
-- (ExecuteUpgradeDB*); the others follow the columns and values the program reads and writes.
--
-- First rows: one Setup row (registration not accepted: Pass '0'; DatabasePath 'none', which
-- Form1_Load replaces by the program folder's PM.db3 without asking), one Setup2 row, one
-- AppointmentsSetup row, one emailSetup row and one CashBalance row (these tables are only read
-- and UPDATEd, never INSERTed into), the default customer 0 and a first manager login:
-- Admin Manager, EmpNumber 1, password 1234, with every permission flag Pass1-Pass14 set to 1
-- (the code tests them with "passN = @pass" and @pass = True). Setup.ManagerPass is 1234 too.

-- Settings of this computer and of the shop (Form1_Load, Form9, Form51, Form56, ChangeProcessor).
CREATE TABLE IF NOT EXISTS Setup (Pass text NOT NULL DEFAULT 0, CompanyName text NOT NULL DEFAULT 'Your Company Name Goes Here', CompanyPhone text NOT NULL DEFAULT '(000) 000-0000', CompanyAddress text NOT NULL DEFAULT 'Your Companys Address Goes Here', DatabasePath text NOT NULL DEFAULT 'none', ManagerPass text NOT NULL DEFAULT '123', register text NULL DEFAULT 1, location text NULL DEFAULT NY, Printer logical NOT NULL DEFAULT 1, CustInfo logical NOT NULL DEFAULT 1, Barcode integer NULL DEFAULT 13, endmsg text NOT NULL DEFAULT 'Thank you!', endmsg2 text NOT NULL DEFAULT 'Come Again!', endmsg3 text NOT NULL DEFAULT 'We appreciate your business!', curency text NOT NULL DEFAULT 'United States of America - Dollars - $', printeroff logical NOT NULL DEFAULT '0', logo text NOT NULL DEFAULT none, Drawer text NOT NULL DEFAULT none, CashDrawerString text NOT NULL DEFAULT none, BarcodeFont text NOT NULL DEFAULT '10/10/11/1/1/5160', tax1 text NOT NULL DEFAULT 'Tax', tax2 text NOT NULL DEFAULT none, InvNum integer NOT NULL DEFAULT 0, Language text NOT NULL DEFAULT English, CustNum integer NOT NULL DEFAULT 0, ReceiptPrinter text NOT NULL DEFAULT none, ReportsPrinter text NOT NULL DEFAULT none, BarcodePrinter text NOT NULL DEFAULT none, bDayNote logical NOT NULL DEFAULT 0, bDayNoteDays integer NOT NULL DEFAULT 14, Ver text NOT NULL DEFAULT 2, HorizontalReceiptMargin integer NOT NULL DEFAULT 0, Decimals integer NOT NULL DEFAULT 2, PolePORT text NOT NULL DEFAULT none, PoleChars integer NOT NULL DEFAULT 20, CCProcessing text NOT NULL DEFAULT 'none', ScalePORT text NOT NULL DEFAULT 'none', AutoComplete logical NOT NULL DEFAULT 1, TaxCodependent logical NOT NULL DEFAULT 0, backup1 text NOT NULL DEFAULT 'C:\', ModemPort text NOT NULL DEFAULT 'none', ModemATCommand1 text NOT NULL DEFAULT 'none', ModemAtCommand2 text NOT NULL DEFAULT 'none', BlackListChecked text NOT NULL DEFAULT '1/1/11', NetworkingMode text NOT NULL DEFAULT 'Sqlite', DBHost text NOT NULL DEFAULT 'none', DBName text NOT NULL DEFAULT 'none', DBPort text NOT NULL DEFAULT 'none', DBUser text NOT NULL DEFAULT 'none', DBPassword text NOT NULL DEFAULT 'none', email text NOT NULL DEFAULT 'none', securityquestion text NOT NULL DEFAULT 'none', securityanswer text NOT NULL DEFAULT 'none', DBver text NOT NULL DEFAULT '2.341');

-- Receipt settings (Form1_Load, Form56).
CREATE TABLE IF NOT EXISTS Setup2 (DateFormat text NULL DEFAULT 'none', PostTaxInsertion logical NOT NULL DEFAULT 1, ReceiptFontName text NOT NULL DEFAULT 'Courier New', ReceiptFontSize real NOT NULL DEFAULT 8, ReceiptLogo logical NOT NULL DEFAULT 1, ReceiptBarcode logical NOT NULL DEFAULT 0, ReceiptCustomerName logical NOT NULL DEFAULT 1, ReceiptCustomerAddress logical NOT NULL DEFAULT 1, ReceiptCustomerPhone logical NOT NULL DEFAULT 1);

-- Quick menu of older versions; read only by the upgrades to QuickButtons
-- (Form1 ExecuteUpgradeDB2347 and ExecuteUpgradeDB2347Local, Form23 UpgradeToNewButtons).
CREATE TABLE IF NOT EXISTS Setup3 (Menu text NULL DEFAULT 'none', Page integer NULL DEFAULT 0, Bp1 text NULL DEFAULT 'none', Bp2 text NULL DEFAULT 'none', Bp3 text NULL DEFAULT 'none', Bp4 text NULL DEFAULT 'none', Bp5 text NULL DEFAULT 'none', Bp6 text NULL DEFAULT 'none', Bp7 text NULL DEFAULT 'none', Button1 text NULL DEFAULT 'Button1', Button2 text NULL DEFAULT 'Button2', Button3 text NULL DEFAULT 'Button3', Button4 text NULL DEFAULT 'Button4', Button5 text NULL DEFAULT 'Button5', Button6 text NULL DEFAULT 'Button6', Button7 text NULL DEFAULT 'Button7');

-- Sub menus of older versions; read only by the upgrades to QuickSubMenuButtons.
CREATE TABLE IF NOT EXISTS MainSubMenuButtons (button1 text NULL DEFAULT 'Sub Menu 1', button2 text NULL DEFAULT 'Sub Menu 2', button3 text NULL DEFAULT 'Sub Menu 3', button4 text NULL DEFAULT 'Sub Menu 4', button5 text NULL DEFAULT 'Sub Menu 5', button6 text NULL DEFAULT 'Sub Menu 6', button7 text NULL DEFAULT 'Sub Menu 7', button8 text NULL DEFAULT 'Sub Menu 8', IdentityColumn INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL);

CREATE TABLE IF NOT EXISTS QuickButtons (ButtonPicture text NOT NULL DEFAULT none, ButtonName text NOT NULL DEFAULT none, SubMenu text NOT NULL DEFAULT none, ButtonOrder integer NULL DEFAULT 0, IdentityColumn INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL);

CREATE TABLE IF NOT EXISTS QuickSubMenuButtons (ButtonName text NOT NULL DEFAULT none, ButtonOrder integer NULL DEFAULT 0, IdentityColumn INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL);

CREATE TABLE IF NOT EXISTS Employee (EmpNumber text NOT NULL DEFAULT 'none', EmpFN text NOT NULL DEFAULT 'none', EmpLN text NOT NULL DEFAULT 'none', Hourly logical NOT NULL DEFAULT '0', Commision logical NOT NULL DEFAULT '0', Dednotes text NOT NULL DEFAULT 'none', Deduction1 real NOT NULL DEFAULT '0', Deduction2 real NOT NULL DEFAULT '0', Deduction3 real NOT NULL DEFAULT '0', Payrate real NOT NULL DEFAULT '0', EmpPass text NOT NULL DEFAULT 'none', Pass1 logical NOT NULL DEFAULT '0', Pass2 logical NOT NULL DEFAULT '0', Pass3 logical NOT NULL DEFAULT '0', Pass4 logical NOT NULL DEFAULT '0', Pass5 logical NOT NULL DEFAULT '0', Pass6 logical NOT NULL DEFAULT '0', Pass7 logical NOT NULL DEFAULT '0', Pass8 logical NOT NULL DEFAULT '0', Pass9 logical NOT NULL DEFAULT '0', Pass10 logical NOT NULL DEFAULT '0', Pass11 logical NOT NULL DEFAULT '0', Pass12 logical NOT NULL DEFAULT '0', Pass13 logical NOT NULL DEFAULT '0', Pass14 logical NOT NULL DEFAULT '0', Street text NOT NULL DEFAULT 'none', City text NOT NULL DEFAULT 'none', State text NOT NULL DEFAULT 'none', Zip text NOT NULL DEFAULT 'none', Home text NOT NULL DEFAULT 'none', Cell text NOT NULL DEFAULT 'none', Hire text NOT NULL DEFAULT 'none', Birth text NOT NULL DEFAULT 'none', email text NOT NULL DEFAULT 'none', comments text NOT NULL DEFAULT 'none', PRIMARY KEY('EmpNumber'));

-- Punches of the time clock: in/out times as typed ("9:05 AM"), empty when not punched (Form18, Form20, Form26).
CREATE TABLE IF NOT EXISTS TimeClock (EmpNumber text NOT NULL DEFAULT 'none', [Date] datetime NULL DEFAULT CURRENT_TIMESTAMP, in1 text NULL, out1 text NULL, in2 text NULL, out2 text NULL, in3 text NULL, out3 text NULL);

CREATE TABLE IF NOT EXISTS Customer (FName text NOT NULL DEFAULT 'none', LName text NOT NULL DEFAULT 'none', Home text NOT NULL DEFAULT 'none', SpecialsSent logical NOT NULL DEFAULT '0', CustomerID integer primary key NOT NULL DEFAULT '0', Address text NOT NULL DEFAULT 'none', MI text NOT NULL DEFAULT 'none', City text NOT NULL DEFAULT 'none', State text NOT NULL DEFAULT 'none', Zip text NOT NULL DEFAULT 'none', Country text NOT NULL DEFAULT 'none', cell text NOT NULL DEFAULT 'none', work text NOT NULL DEFAULT 'none', Birthdate text NOT NULL DEFAULT 'none', picture text NOT NULL DEFAULT 'none', email text NOT NULL DEFAULT 'none', comments text NOT NULL DEFAULT 'none', comment2 text NOT NULL DEFAULT 'none', comment3 text NOT NULL DEFAULT 'none', Carrier text NOT NULL DEFAULT 'none');

-- Customer packages (Form53, Form23).
CREATE TABLE IF NOT EXISTS Packages (package text NULL DEFAULT 'none', serviceproduct text NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS Inventory (ItemID text NOT NULL DEFAULT 'none', ItemDescription text NOT NULL DEFAULT 'none', SupplyPrice real NOT NULL DEFAULT '0', DateSupplied datetime NOT NULL DEFAULT CURRENT_TIMESTAMP, Class text NOT NULL DEFAULT 'none', EstimatedShipping real NOT NULL DEFAULT '0', ItemPicture text NOT NULL DEFAULT 'none', GenLocShippingInf text NOT NULL DEFAULT 'none', ExactLoc text NOT NULL DEFAULT 'none', OnOrder logical NOT NULL DEFAULT '0', InvoicePath text NULL DEFAULT 'none', SupplierID text NULL DEFAULT 'none', Lsa logical NOT NULL DEFAULT '0', lsan real NOT NULL DEFAULT '0', markup real NOT NULL DEFAULT '0', comm real NOT NULL DEFAULT '0', Stock real NOT NULL DEFAULT '0', dtq logical NOT NULL DEFAULT 1, memberpackage logical NOT NULL DEFAULT '0', basedon text NOT NULL DEFAULT 'none', Expires text NOT NULL DEFAULT 'none', Weighed logical NOT NULL DEFAULT '0', MatrixItem logical NOT NULL DEFAULT '0', TrackSerial logical NOT NULL DEFAULT '0', AutomatedSale text NOT NULL DEFAULT 'none', PRIMARY KEY('ItemID'));

-- Tax rates (percent) and warranty per class; RepairDatabase keeps Class unique.
CREATE TABLE IF NOT EXISTS Markup (Class text NOT NULL DEFAULT 'none', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Warranty real NOT NULL DEFAULT '0', PRIMARY KEY('Class'));

CREATE TABLE IF NOT EXISTS Supplier (SupplierID text NOT NULL DEFAULT 'none', SupplierWeb text NULL DEFAULT 'none', SupplierService text NULL DEFAULT 'none', Comments text NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS Matrix (ItemID text NOT NULL DEFAULT 'none', Variation1 text NOT NULL DEFAULT 'none', Variation2 text NOT NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', PRIMARY KEY('ItemID','Variation1','Variation2'));

CREATE TABLE IF NOT EXISTS SerialNumbers (ItemID text NOT NULL DEFAULT 'none', Serial text NOT NULL DEFAULT 'none', PRIMARY KEY('ItemID','Serial'));

-- Lines of the sale on screen (program folder's PM.db3).
CREATE TABLE IF NOT EXISTS SalesGrid (ItemNo integer primary key NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', MatrixVariations text NOT NULL DEFAULT 'none', Serial text NOT NULL DEFAULT none);

CREATE TABLE IF NOT EXISTS SavedTickets (ItemNo integer NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', Designation text NULL DEFAULT 'none', MatrixVariations text NOT NULL DEFAULT 'none', Serial text NOT NULL DEFAULT none);

-- Sale headers: Date and Time are written as dates (Module1 FinishSale); Refunded is read as a Boolean (Form13, Form15).
CREATE TABLE IF NOT EXISTS Invoice (InvoiceID integer NOT NULL DEFAULT 0, [Date] datetime NULL DEFAULT CURRENT_TIMESTAMP, [Time] datetime NULL DEFAULT CURRENT_TIMESTAMP, SalesPerson text NULL DEFAULT 'none', Register text NULL DEFAULT 'none', LocationOrSource text NULL DEFAULT 'none', Payment text NULL DEFAULT 'none', MultiPayAmnts text NULL DEFAULT 'none', Refunded logical NOT NULL DEFAULT 0);

-- Sale lines.
CREATE TABLE IF NOT EXISTS [Cross] (InvoiceID integer NOT NULL DEFAULT 0, LineID integer NOT NULL DEFAULT 0, ItemID text NOT NULL DEFAULT none, CustomerID integer NOT NULL DEFAULT 0, Supply real NOT NULL DEFAULT 0, Price real NOT NULL DEFAULT 0, Warranty real NOT NULL DEFAULT 0, Shipping real NOT NULL DEFAULT 0, SpecialOrder text NOT NULL DEFAULT none, Qty real NOT NULL DEFAULT 0, Tax real NOT NULL DEFAULT 0, Tax2 real NOT NULL DEFAULT 0, Serial text NOT NULL DEFAULT none, PRIMARY KEY('InvoiceID','LineID'));

CREATE TABLE IF NOT EXISTS Refunds ([Date] datetime NULL DEFAULT CURRENT_TIMESTAMP, Amount real NOT NULL DEFAULT 0, InvoiceID integer NOT NULL DEFAULT 0);

CREATE TABLE IF NOT EXISTS Appointments (FromTime text NULL DEFAULT 'none', FromTime1 datetime NULL, ToTime text NULL DEFAULT 'none', [Date] datetime NULL, Name text NULL DEFAULT 'none', phone text NULL DEFAULT 'none', Comments text NULL DEFAULT 'none', employee text NULL DEFAULT 'none');

-- Opening hours of the appointment book: "none" or a time such as "9:00 AM" (AppointmentsSetup, Form22).
CREATE TABLE IF NOT EXISTS AppointmentsSetup (TimeFrom text NOT NULL DEFAULT 'none', TimeTo text NOT NULL DEFAULT 'none');

-- Accounting register (Form33); AccountingTemp holds the register with its running balance.
CREATE TABLE IF NOT EXISTS Accounting (checkID text NULL DEFAULT 'none', [Date] datetime NULL DEFAULT CURRENT_TIMESTAMP, payee text NULL DEFAULT 'none', cleared text NULL DEFAULT 'none', withdrawal real NULL DEFAULT '0', deposit real NULL DEFAULT '0', category text NULL DEFAULT 'none', description text NULL DEFAULT 'none', AccountID text NULL DEFAULT 'none', IdentityColumn INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL);

CREATE TABLE IF NOT EXISTS AccountingTemp (checkID text NULL DEFAULT 'none', date datetime NULL DEFAULT CURRENT_TIMESTAMP, payee text NULL DEFAULT 'none', cleared text NULL DEFAULT 'none', withdrawal real NULL DEFAULT '0', deposit real NULL DEFAULT '0', category text NULL DEFAULT 'none', description text NULL DEFAULT 'none', balance real NULL DEFAULT '0', IdentityColumn integer NOT NULL DEFAULT 0, AccountID text NULL DEFAULT 'none', TempPrimaryKey INTEGER PRIMARY KEY);

-- Coin and bill counts of the cash drawer.
CREATE TABLE IF NOT EXISTS CashBalance (coin1 text NOT NULL DEFAULT '0', coin2 text NOT NULL DEFAULT '0', coin3 text NOT NULL DEFAULT '0', coin4 text NOT NULL DEFAULT '0', coin5 text NOT NULL DEFAULT '0', coin6 text NOT NULL DEFAULT '1', coin7 text NOT NULL DEFAULT '0', coin8 text NOT NULL DEFAULT '0', coin9 text NOT NULL DEFAULT '0', coin10 text NOT NULL DEFAULT '0', bill1 text NOT NULL DEFAULT '1', bill2 text NOT NULL DEFAULT '2', bill3 text NOT NULL DEFAULT '5', bill4 text NOT NULL DEFAULT '10', bill5 text NOT NULL DEFAULT '20', bill6 text NOT NULL DEFAULT '50', bill7 text NOT NULL DEFAULT '100', bill8 text NOT NULL DEFAULT '0', bill9 text NOT NULL DEFAULT '0', bill10 text NOT NULL DEFAULT '0', BalanceDate text NOT NULL DEFAULT '01/01/2001', BalanceAmount text NOT NULL DEFAULT '0.00');

-- Coupons (Form1 item entry and coupon restrictions, PrintCoupons, Form58) and their restrictions.
CREATE TABLE IF NOT EXISTS Coupons (cpncode text NULL DEFAULT 'none', cpnname text NULL DEFAULT 'none', brcdfntsize real NULL DEFAULT 0, pricedscnt real NULL DEFAULT 0, percentagedscnt real NULL DEFAULT 0, barcodeAlignment text NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS CouponLines (cpnname text NULL DEFAULT 'none', [lineNo] integer NULL DEFAULT 0, lntext text NULL DEFAULT 'none', fntsize real NULL DEFAULT 0, fntcolor text NULL DEFAULT 'none', fntstyle text NULL DEFAULT 'none', fnteffect text NULL DEFAULT 'none', fntname text NULL DEFAULT 'none', txtalignment text NULL DEFAULT 'none', LineSpacing real NULL DEFAULT 0);

CREATE TABLE IF NOT EXISTS CouponClass (cpncode text NULL DEFAULT 'none', Class text NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS CouponDate (cpncode text NULL DEFAULT 'none', CpnDate text NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS CouponDay (cpncode text NULL DEFAULT 'none', CpnDay text NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS CouponItem (cpncode text NULL DEFAULT 'none', Item text NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS CouponTime (cpncode text NULL DEFAULT 'none', CpnTime text NULL DEFAULT 'none');

-- Automatic sales rules (Sales form, Form1 CheckSaleRestrictions and ComputeAutoSale).
CREATE TABLE IF NOT EXISTS AutomatedSales (SaleName text NOT NULL DEFAULT 'none', BuyQty real NOT NULL DEFAULT '0', GetPercentageOff  real NOT NULL DEFAULT '0');

CREATE TABLE IF NOT EXISTS AutomatedSalesDate (SaleName text NOT NULL DEFAULT 'none', SaleDate text NOT NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS AutomatedSalesTime (SaleName text NOT NULL DEFAULT 'none', SaleTime text NOT NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS AutomatedSalesDay (SaleName text NOT NULL DEFAULT 'none', SaleDay text NOT NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS emailSetup (email text NOT NULL DEFAULT 'none', server text NOT NULL DEFAULT 'none', port text NOT NULL DEFAULT 'none', username text NOT NULL DEFAULT 'none', password text NOT NULL DEFAULT 'none', ssl logical NOT NULL DEFAULT '0');

-- Card processing: the log and the accounts of each processor.
CREATE TABLE IF NOT EXISTS CCTransactionLog (DT datetime NULL DEFAULT current_timestamp, Integration text NULL DEFAULT 'none', MerchantID text NULL DEFAULT 'none', UserID text NULL DEFAULT 'none', Amount text NULL DEFAULT 'none', Invoice text NULL DEFAULT 'none', Employee text NULL DEFAULT 'none', Last4Digits text NULL DEFAULT 'none', TransactionType text NULL DEFAULT 'none', PaymentType text NULL DEFAULT 'none', Approval text NULL DEFAULT 'none', ErrorCode text NULL DEFAULT 'none', ErrorMessage text NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS MerchantWARE (SiteID text NOT NULL DEFAULT 'none', AccountName text NOT NULL DEFAULT 'none', ForcedDuplicates logical NOT NULL DEFAULT '0', Key1 text NOT NULL DEFAULT 'none', Genius logical NOT NULL DEFAULT '0', IPAddress text NOT NULL DEFAULT 'none', TerminalID text NOT NULL DEFAULT 'none', PRIMARY KEY('SiteID'));

CREATE TABLE IF NOT EXISTS XCharge (UserID text NULL DEFAULT 'none', [password] text NULL DEFAULT 'none', MerchantID text NULL DEFAULT 'none', xcpath text NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS PCCharge (UserID text NULL DEFAULT 'none', [password] text NULL DEFAULT 'none', IPaddress text NULL DEFAULT 'none', port text NULL DEFAULT 'none', processor text NULL DEFAULT 'none', MerchantNum text NULL DEFAULT 'none', swipetimeout text NULL DEFAULT 'none', usbdevice text NULL DEFAULT 'none', activated text NULL);

CREATE TABLE IF NOT EXISTS ChargeItPro (UserID text NULL DEFAULT 'none', [password] text NULL DEFAULT 'none', Setup text NULL DEFAULT 'none');

CREATE TABLE IF NOT EXISTS MercuryPay (UserID text NOT NULL DEFAULT 'none', Password text NOT NULL DEFAULT 'none', MerchantID text NOT NULL DEFAULT 'none', SecureDevice text NOT NULL DEFAULT 'none', PADType text NOT NULL DEFAULT 'none', COMPort text NOT NULL DEFAULT '0', NETePayHost text NOT NULL DEFAULT 'none', GIFTePayHost text NOT NULL DEFAULT 'none', ConnectTimeout text NOT NULL DEFAULT '5', RepsonseTimeout text NOT NULL DEFAULT '60', ShowDialogs logical NOT NULL DEFAULT '0', KeyedTransaction logical NOT NULL DEFAULT '0');

CREATE TABLE IF NOT EXISTS MercuryPay2 (TerminalID text NOT NULL DEFAULT 'none', TerminalSerial text NOT NULL DEFAULT 'none', ApiKey text NOT NULL DEFAULT 'none', ApiPassword text NOT NULL DEFAULT 'none', PRIMARY KEY('TerminalID','TerminalSerial'));

-- First rows.
INSERT INTO Setup (Pass, ManagerPass, Ver, DBver) SELECT '0', '1234', '2.3571', '2.357' WHERE NOT EXISTS (SELECT 1 FROM Setup);

INSERT INTO Setup2 (PostTaxInsertion) SELECT 1 WHERE NOT EXISTS (SELECT 1 FROM Setup2);

INSERT INTO AppointmentsSetup (TimeFrom, TimeTo) SELECT 'none', 'none' WHERE NOT EXISTS (SELECT 1 FROM AppointmentsSetup);

INSERT INTO emailSetup (email) SELECT 'none' WHERE NOT EXISTS (SELECT 1 FROM emailSetup);

INSERT INTO CashBalance (BalanceAmount) SELECT '0.00' WHERE NOT EXISTS (SELECT 1 FROM CashBalance);

INSERT INTO Customer (CustomerID) SELECT 0 WHERE NOT EXISTS (SELECT 1 FROM Customer WHERE CustomerID = 0);

INSERT INTO Employee (EmpNumber, EmpFN, EmpLN, EmpPass, Pass1, Pass2, Pass3, Pass4, Pass5, Pass6, Pass7, Pass8, Pass9, Pass10, Pass11, Pass12, Pass13, Pass14) SELECT '1', 'Admin', 'Manager', '1234', 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1 WHERE NOT EXISTS (SELECT 1 FROM Employee);
