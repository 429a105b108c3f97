-- The program's data file in its plainest form: the stand-in OleDb engine (stubs/OleDb.vb) runs
-- this script to make CompanyFlag.mdb beside the program when that file is absent.
CREATE TABLE tblCompany (CompanyID INTEGER PRIMARY KEY AUTOINCREMENT, CompanyName TEXT, AddressStreet TEXT,
 AddressPOBox TEXT, AddressCity TEXT, AddressState TEXT, AddressZip TEXT, AddressFloor TEXT, Website TEXT,
 PhoneNumber TEXT, EMail TEXT, Division TEXT, FrontLogoFile TEXT, BackLogoFile TEXT, FrontLogoHeight INTEGER,
 BackLogoHeight INTEGER, FrontEmpPicWidth INTEGER, CompPos INTEGER, PrintX DOUBLE, PrintY DOUBLE,
 IDBGColorFront TEXT, IDBGColorBack TEXT);
CREATE TABLE tblEmployee (ID INTEGER PRIMARY KEY AUTOINCREMENT, CompanyID INTEGER, CoIDNumber TEXT, LastName TEXT,
 FirstName TEXT, Middle TEXT, DLNumber TEXT, Position1 TEXT, Title1 TEXT, TelNumber TEXT, Division TEXT,
 EMail TEXT, ExpDate DATETIME, ImageFileFront TEXT, ImageFileBack TEXT, MiscNumber TEXT);
INSERT INTO tblCompany VALUES (1, 'Sample Company', '100 Main Street', 'PO Box 1', 'Springfield', 'IL', '62701',
 'Floor 1', 'www.company.example', '555-0100', 'info@company.example', 'Main', '', '', 50, 80, 200, 1, 1, 1,
 'System.Windows.Forms.ColorDialog,  Color: Color [White]', 'System.Windows.Forms.ColorDialog,  Color: Color [White]');
INSERT INTO tblEmployee VALUES (1, 1, '1001', 'Sample', 'Pat', 'Q', 'D1234567', 'Staff', 'Clerk', '100', 'Main',
 'pat@company.example', '2027-12-31 00:00:00', '', '', '1');
CREATE TABLE tblFront1 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Front1Font TEXT, Front1FontSize TEXT,
 Front1FontStyle INTEGER, Front1FontColor TEXT, Front1BGColor TEXT, Front1DataField TEXT, Front1DataTable TEXT);
INSERT INTO tblFront1 VALUES (1, 1, 1, 'Arial', '20', 1, 'Color [A=100, R=20, G=100, B=20]', 'Color [Transparent]', 'FirstMiddleLast', 'DSGlobal');
CREATE TABLE tblFront2 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Front2Font TEXT, Front2FontSize TEXT,
 Front2FontStyle INTEGER, Front2FontColor TEXT, Front2BGColor TEXT, Front2DataField TEXT, Front2DataTable TEXT);
INSERT INTO tblFront2 VALUES (1, 1, 1, 'Times New Roman', '24', 1, 'Color [A=100, R=20, G=20, B=100]', 'Color [Transparent]', 'CompanyName', 'DSCompany');
CREATE TABLE tblFront3 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Front3Font TEXT, Front3FontSize TEXT,
 Front3FontStyle INTEGER, Front3FontColor TEXT, Front3BGColor TEXT, Front3DataField TEXT, Front3DataTable TEXT);
INSERT INTO tblFront3 VALUES (1, 1, 1, 'Times New Roman', '22', 1, 'Color [A=100,  R=40, G=40, B=120]', 'Color [Transparent]', 'AddressStreet', 'DSCompany');
CREATE TABLE tblFront4 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Front4Font TEXT, Front4FontSize TEXT,
 Front4FontStyle INTEGER, Front4FontColor TEXT, Front4BGColor TEXT, Front4DataField TEXT, Front4DataTable TEXT);
INSERT INTO tblFront4 VALUES (1, 1, 1, 'Times New Roman', '22', 1, 'Color [A=100,  R=60, G=60, B=140]', 'Color [Transparent]', 'AddressCityStateZip', 'DSCompany');
CREATE TABLE tblFront5 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Front5Font TEXT, Front5FontSize TEXT,
 Front5FontStyle INTEGER, Front5FontColor TEXT, Front5BGColor TEXT, Front5DataField TEXT, Front5DataTable TEXT);
INSERT INTO tblFront5 VALUES (1, 1, 1, 'Times New Roman', '18', 1, 'Color [A=100,  R=20, G=20, B=100]', 'Color [Transparent]', 'PhoneNumber', 'DSCompany');
CREATE TABLE tblFront6 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Front6Font TEXT, Front6FontSize TEXT,
 Front6FontStyle INTEGER, Front6FontColor TEXT, Front6BGColor TEXT, Front6DataField TEXT, Front6DataTable TEXT);
INSERT INTO tblFront6 VALUES (1, 1, 1, 'Arial', '10', 1, 'Color [A=100, R=50, G=50, B=50]', 'Color [Transparent]', 'email', 'DSGlobal');
CREATE TABLE tblFront7 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Front7Font TEXT, Front7FontSize TEXT,
 Front7FontStyle INTEGER, Front7FontColor TEXT, Front7BGColor TEXT, Front7DataField TEXT, Front7DataTable TEXT);
INSERT INTO tblFront7 VALUES (1, 1, 1, 'Arial', '10', 1, 'Color [A=100, R=50, G=50, B=50]', 'Color [Transparent]', 'Website', 'DSCompany');
CREATE TABLE tblBack1 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Back1Font TEXT, Back1FontSize TEXT,
 Back1FontStyle INTEGER, Back1FontColor TEXT, Back1BGColor TEXT, Back1DataField TEXT, Back1DataTable TEXT);
INSERT INTO tblBack1 VALUES (1, 1, 1, 'Arial', '10', 1, 'Color [A=100, R=20, G=100, B=20]', 'Color [Transparent]', 'ExpDate', 'DSGlobal');
CREATE TABLE tblBack2 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Back2Font TEXT, Back2FontSize TEXT,
 Back2FontStyle INTEGER, Back2FontColor TEXT, Back2BGColor TEXT, Back2DataField TEXT, Back2DataTable TEXT);
INSERT INTO tblBack2 VALUES (1, 1, 1, 'Times New Roman', '24', 1, 'Color [A=100, R=20, G=20, B=100]', 'Color [Transparent]', 'FirstMiddleLast', 'DSGlobal');
CREATE TABLE tblBack3 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Back3Font TEXT, Back3FontSize TEXT,
 Back3FontStyle INTEGER, Back3FontColor TEXT, Back3BGColor TEXT, Back3DataField TEXT, Back3DataTable TEXT);
INSERT INTO tblBack3 VALUES (1, 1, 1, 'Times New Roman', '26', 1, 'Color [A=100,  R=40, G=40, B=120]', 'Color [Transparent]', 'CompanyName', 'DSCompany');
CREATE TABLE tblBack4 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Back4Font TEXT, Back4FontSize TEXT,
 Back4FontStyle INTEGER, Back4FontColor TEXT, Back4BGColor TEXT, Back4DataField TEXT, Back4DataTable TEXT);
INSERT INTO tblBack4 VALUES (1, 1, 1, 'Times New Roman', '26', 1, 'Color [A=100,  R=60, G=60, B=140]', 'Color [Transparent]', 'AddressStreet', 'DSCompany');
CREATE TABLE tblBack5 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Back5Font TEXT, Back5FontSize TEXT,
 Back5FontStyle INTEGER, Back5FontColor TEXT, Back5BGColor TEXT, Back5DataField TEXT, Back5DataTable TEXT);
INSERT INTO tblBack5 VALUES (1, 1, 1, 'Times New Roman', '24', 1, 'Color [A=100,  R=20, G=20, B=100]', 'Color [Transparent]', 'AddressCityStateZip', 'DSCompany');
CREATE TABLE tblBack6 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Back6Font TEXT, Back6FontSize TEXT,
 Back6FontStyle INTEGER, Back6FontColor TEXT, Back6BGColor TEXT, Back6DataField TEXT, Back6DataTable TEXT);
INSERT INTO tblBack6 VALUES (1, 1, 1, 'Arial', '10', 1, 'Color [A=100, R=50, G=50, B=50]', 'Color [Transparent]', 'Website', 'DSCompany');
CREATE TABLE tblBack7 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Back7Font TEXT, Back7FontSize TEXT,
 Back7FontStyle INTEGER, Back7FontColor TEXT, Back7BGColor TEXT, Back7DataField TEXT, Back7DataTable TEXT);
INSERT INTO tblBack7 VALUES (1, 1, 1, 'Times New Roman', '12', 1, 'Color [A=100, R=50, G=50, B=50]', 'Color [Transparent]', 'DLNumber', 'DSGlobal');
CREATE TABLE tblBack8 (ID INTEGER PRIMARY KEY AUTOINCREMENT, CoID INTEGER, CompPos INTEGER, Back8Font TEXT, Back8FontSize TEXT,
 Back8FontStyle INTEGER, Back8FontColor TEXT, Back8BGColor TEXT, Back8DataField TEXT, Back8DataTable TEXT);
INSERT INTO tblBack8 VALUES (1, 1, 1, 'Arial', '10', 1, 'Color [A=255, R=48, G=48, B=155]', 'Color [Transparent]', 'email', 'DSGlobal');
