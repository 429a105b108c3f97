Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1a))
        Me.browseDialog = New System.Windows.Forms.OpenFileDialog
        Me.ColorDialog = New System.Windows.Forms.ColorDialog
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument
        Me.btn = New System.Windows.Forms.Button
        Me.TabControlMain = New System.Windows.Forms.TabControl
        Me.TabPageFront = New System.Windows.Forms.TabPage
        Me.PanelBadgeFrontTabBG = New System.Windows.Forms.Panel
        Me.lblEmpPicWidth = New System.Windows.Forms.Label
        Me.txtEmpPicWidth = New System.Windows.Forms.TextBox
        Me.btnEmpDelete = New System.Windows.Forms.Button
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lblTitle1 = New System.Windows.Forms.Label
        Me.BtnEditEmp = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.ComboCompany = New System.Windows.Forms.ComboBox
        Me.txtTelNumber = New System.Windows.Forms.TextBox
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.txtCompanyNumber = New System.Windows.Forms.TextBox
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.lblTitle2 = New System.Windows.Forms.Label
        Me.lblCoID = New System.Windows.Forms.Label
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.txtEMail = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.txtTitle1 = New System.Windows.Forms.TextBox
        Me.txtDL = New System.Windows.Forms.TextBox
        Me.lblTelNumber = New System.Windows.Forms.Label
        Me.lblMI = New System.Windows.Forms.Label
        Me.lblPosition1 = New System.Windows.Forms.Label
        Me.txtMI = New System.Windows.Forms.TextBox
        Me.txtDivision = New System.Windows.Forms.TextBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblDivision = New System.Windows.Forms.Label
        Me.txtPosition1 = New System.Windows.Forms.TextBox
        Me.lblBind = New System.Windows.Forms.Label
        Me.lblLastName = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.btnFrontPrev = New System.Windows.Forms.Button
        Me.btnFrontNext = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnEmpWidth = New System.Windows.Forms.Button
        Me.FrontEmpPicBox = New System.Windows.Forms.PictureBox
        Me.ContextMenuEmpPicBox = New System.Windows.Forms.ContextMenu
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MIEditEmpImage = New System.Windows.Forms.MenuItem
        Me.MIEditEmpImageWith = New System.Windows.Forms.MenuItem
        Me.lblFront6 = New System.Windows.Forms.Label
        Me.ContextMenuLabel = New System.Windows.Forms.ContextMenu
        Me.CMLblChFont = New System.Windows.Forms.MenuItem
        Me.MIFontColor = New System.Windows.Forms.MenuItem
        Me.MICHData = New System.Windows.Forms.MenuItem
        Me.MIEmpData = New System.Windows.Forms.MenuItem
        Me.MIEmpName = New System.Windows.Forms.MenuItem
        Me.MIEmpLast = New System.Windows.Forms.MenuItem
        Me.MIEmpFirstLast = New System.Windows.Forms.MenuItem
        Me.MIEmpFirstMiLast = New System.Windows.Forms.MenuItem
        Me.MIEmpLastFirst = New System.Windows.Forms.MenuItem
        Me.MIEmpLastFirstMiddle = New System.Windows.Forms.MenuItem
        Me.MIEmpDivision = New System.Windows.Forms.MenuItem
        Me.MIEmpPosition = New System.Windows.Forms.MenuItem
        Me.MIEmpTitle = New System.Windows.Forms.MenuItem
        Me.MIEmpCoID = New System.Windows.Forms.MenuItem
        Me.MIEmpExt = New System.Windows.Forms.MenuItem
        Me.MIEmpEMail = New System.Windows.Forms.MenuItem
        Me.MIEmpDL = New System.Windows.Forms.MenuItem
        Me.MIEmpExpDate = New System.Windows.Forms.MenuItem
        Me.MICompData = New System.Windows.Forms.MenuItem
        Me.MICompName = New System.Windows.Forms.MenuItem
        Me.MIStAddress = New System.Windows.Forms.MenuItem
        Me.MICompPOBox = New System.Windows.Forms.MenuItem
        Me.MICompCity = New System.Windows.Forms.MenuItem
        Me.MICompCityState = New System.Windows.Forms.MenuItem
        Me.MICompCityStateZip = New System.Windows.Forms.MenuItem
        Me.MICompCityOnly = New System.Windows.Forms.MenuItem
        Me.MICompStateOnly = New System.Windows.Forms.MenuItem
        Me.MICompFloor = New System.Windows.Forms.MenuItem
        Me.MICompPhone = New System.Windows.Forms.MenuItem
        Me.MICompDivision = New System.Windows.Forms.MenuItem
        Me.MICompWebsite = New System.Windows.Forms.MenuItem
        Me.MICompEMail = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MIFrontBGColor = New System.Windows.Forms.MenuItem
        Me.lblFront7 = New System.Windows.Forms.Label
        Me.lblFront5 = New System.Windows.Forms.Label
        Me.lblFront4 = New System.Windows.Forms.Label
        Me.lblFront3 = New System.Windows.Forms.Label
        Me.lblFront2 = New System.Windows.Forms.Label
        Me.lblFront1 = New System.Windows.Forms.Label
        Me.FrontCompPicBox = New System.Windows.Forms.PictureBox
        Me.ContextMenuPicBox = New System.Windows.Forms.ContextMenu
        Me.MIPicHeight = New System.Windows.Forms.MenuItem
        Me.MIPicHeightLarger = New System.Windows.Forms.MenuItem
        Me.MIPicHeightSmaller = New System.Windows.Forms.MenuItem
        Me.MIChangePic = New System.Windows.Forms.MenuItem
        Me.TabPageBack = New System.Windows.Forms.TabPage
        Me.btnBackCompLogoHeightSave = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBackCompLogoHeight = New System.Windows.Forms.TextBox
        Me.lblRecCountBack = New System.Windows.Forms.Label
        Me.btnBackPrev = New System.Windows.Forms.Button
        Me.btnBackNext = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblBack1 = New System.Windows.Forms.Label
        Me.lblBack8 = New System.Windows.Forms.Label
        Me.lblBack6 = New System.Windows.Forms.Label
        Me.lblBack7 = New System.Windows.Forms.Label
        Me.lblBack4 = New System.Windows.Forms.Label
        Me.lblBack3 = New System.Windows.Forms.Label
        Me.BackCompPicBox = New System.Windows.Forms.PictureBox
        Me.lblBack2 = New System.Windows.Forms.Label
        Me.lblBack5 = New System.Windows.Forms.Label
        Me.TabPageAddCompany = New System.Windows.Forms.TabPage
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblcologo = New System.Windows.Forms.Label
        Me.BtnTest = New System.Windows.Forms.Button
        Me.txtTest = New System.Windows.Forms.TextBox
        Me.txtAddCompImage = New System.Windows.Forms.TextBox
        Me.btnAddCompAbort = New System.Windows.Forms.Button
        Me.btnAddCompDone = New System.Windows.Forms.Button
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.PictureBoxAddCompLogo = New System.Windows.Forms.PictureBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtAddCompPOBox = New System.Windows.Forms.TextBox
        Me.txtAddCompZip = New System.Windows.Forms.TextBox
        Me.txtAddCompState = New System.Windows.Forms.TextBox
        Me.txtAddCompCity = New System.Windows.Forms.TextBox
        Me.txtAddCompName = New System.Windows.Forms.TextBox
        Me.txtAddCompStreet = New System.Windows.Forms.TextBox
        Me.txtAddCompImageHeight = New System.Windows.Forms.TextBox
        Me.txtAddCompDivision = New System.Windows.Forms.TextBox
        Me.txtAddCompEMail = New System.Windows.Forms.TextBox
        Me.txtAddCompPhone = New System.Windows.Forms.TextBox
        Me.txtAddCompFloor = New System.Windows.Forms.TextBox
        Me.txtAddCompWebSite = New System.Windows.Forms.TextBox
        Me.TabPageAddEmployee = New System.Windows.Forms.TabPage
        Me.PanelAddEmp = New System.Windows.Forms.Panel
        Me.lblAddEmpPic = New System.Windows.Forms.Label
        Me.BtnAddEmpAbort = New System.Windows.Forms.Button
        Me.BtnAddEmpDone = New System.Windows.Forms.Button
        Me.lblAddEmpRtClick = New System.Windows.Forms.Label
        Me.PictureBoxAddEmp = New System.Windows.Forms.PictureBox
        Me.ContextMenuAddEmpPicBox = New System.Windows.Forms.ContextMenu
        Me.MIAddEmpAddPic = New System.Windows.Forms.MenuItem
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.LblLine = New System.Windows.Forms.Label
        Me.ComboBoxAddEmpCompany = New System.Windows.Forms.ComboBox
        Me.TxtAddEmpTelExt = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtAddEmpCoID = New System.Windows.Forms.TextBox
        Me.TxtAddEmpFirstName = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.TxtAddEmpExpDate = New System.Windows.Forms.TextBox
        Me.TxtAddEmpEMail = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TxtAddEmpLastName = New System.Windows.Forms.TextBox
        Me.TxtAddEmpTitle = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TxtAddEmpDLNum = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TxtAddEmpMI = New System.Windows.Forms.TextBox
        Me.TxtAddEmpDivision = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.TxtAddEmpPosition = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TabPageCompany = New System.Windows.Forms.TabPage
        Me.ButtonNewCompDel = New System.Windows.Forms.Button
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.lblEditComp = New System.Windows.Forms.Label
        Me.btnUpdateCompany = New System.Windows.Forms.Button
        Me.EditCompPicBox = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblCompanyCounter = New System.Windows.Forms.Label
        Me.btnPreviousCompany = New System.Windows.Forms.Button
        Me.lblWebsite = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCompanyPOBox = New System.Windows.Forms.TextBox
        Me.txtCompanyZip = New System.Windows.Forms.TextBox
        Me.txtCompanyState = New System.Windows.Forms.TextBox
        Me.txtCompanyCity = New System.Windows.Forms.TextBox
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.txtCompanyStreet = New System.Windows.Forms.TextBox
        Me.txtCompanyFrontLogoHeight = New System.Windows.Forms.TextBox
        Me.txtCompanyDivision = New System.Windows.Forms.TextBox
        Me.txtCompanyEMail = New System.Windows.Forms.TextBox
        Me.txtCompanyPhoneNumber = New System.Windows.Forms.TextBox
        Me.txtCompanyFloor = New System.Windows.Forms.TextBox
        Me.txtCompanyWebsite = New System.Windows.Forms.TextBox
        Me.btnNextCompany = New System.Windows.Forms.Button
        Me.TabPageReview = New System.Windows.Forms.TabPage
        Me.myGrid = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.FontDialog = New System.Windows.Forms.FontDialog
        Me.ContextMenuPrint = New System.Windows.Forms.ContextMenu
        Me.MIPrContextPrint = New System.Windows.Forms.MenuItem
        Me.MIPrContextResize = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MIPrintLarger10 = New System.Windows.Forms.MenuItem
        Me.MIPrintLarger20 = New System.Windows.Forms.MenuItem
        Me.MIPrintLarger50 = New System.Windows.Forms.MenuItem
        Me.MIPrintLarger100 = New System.Windows.Forms.MenuItem
        Me.MIPrintLarger200 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MIPrintLargerTweak = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MIPrintSmaller10 = New System.Windows.Forms.MenuItem
        Me.MIPrintSmaller20 = New System.Windows.Forms.MenuItem
        Me.MIPrintSmaller50 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MIPrintSmallerTweak = New System.Windows.Forms.MenuItem
        Me.MIAbortPrint = New System.Windows.Forms.MenuItem
        Me.MIExit = New System.Windows.Forms.MenuItem
        Me.LblPrint1 = New System.Windows.Forms.Label
        Me.PrintCompPicBox = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.lblPrint6 = New System.Windows.Forms.Label
        Me.lblPrint7 = New System.Windows.Forms.Label
        Me.lblPrint5 = New System.Windows.Forms.Label
        Me.lblPrint4 = New System.Windows.Forms.Label
        Me.lblPrint3 = New System.Windows.Forms.Label
        Me.lblPrint2 = New System.Windows.Forms.Label
        Me.PrintEmpPicBox = New System.Windows.Forms.PictureBox
        Me.PanelPrint = New System.Windows.Forms.Panel
        Me.lblPrint8 = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.MenuFile = New System.Windows.Forms.MenuItem
        Me.MenuFilePrintPreview = New System.Windows.Forms.MenuItem
        Me.MenuFilePrintPreviewBack = New System.Windows.Forms.MenuItem
        Me.MenuFilePrintFront = New System.Windows.Forms.MenuItem
        Me.MenuFilePrintBack = New System.Windows.Forms.MenuItem
        Me.MenuFileAbortPrint = New System.Windows.Forms.MenuItem
        Me.MenuFileExit = New System.Windows.Forms.MenuItem
        Me.MIImages = New System.Windows.Forms.MenuItem
        Me.MIImport = New System.Windows.Forms.MenuItem
        Me.MIEditImage = New System.Windows.Forms.MenuItem
        Me.MIEditWith = New System.Windows.Forms.MenuItem
        Me.MIView = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MIShowAll = New System.Windows.Forms.MenuItem
        Me.MICompany0 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MIFrViewBusCards = New System.Windows.Forms.MenuItem
        Me.MIBackViewBusCards = New System.Windows.Forms.MenuItem
        Me.MIMainHelp = New System.Windows.Forms.MenuItem
        Me.MenuExit = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MIContact = New System.Windows.Forms.MenuItem
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnBackCreditCard = New System.Windows.Forms.Button
        Me.PanelPrintMode = New System.Windows.Forms.Panel
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnLarger = New System.Windows.Forms.Button
        Me.btnSmaller = New System.Windows.Forms.Button
        Me.btnDefault = New System.Windows.Forms.Button
        Me.btnPrintModePrintBack = New System.Windows.Forms.Button
        Me.btnPrintModePrintFront = New System.Windows.Forms.Button
        Me.BtnPrintModeAbort = New System.Windows.Forms.Button
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.lbliComp = New System.Windows.Forms.Label
        Me.txtFind = New System.Windows.Forms.TextBox
        Me.lblfind = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.lblTest = New System.Windows.Forms.Label
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog
        Me.ContextMenuThumbs = New System.Windows.Forms.ContextMenu
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.PanelSummary = New System.Windows.Forms.Panel
        Me.ContextMenuSummary = New System.Windows.Forms.ContextMenu
        Me.MIHideSummary = New System.Windows.Forms.MenuItem
        Me.lblCompData = New System.Windows.Forms.Label
        Me.lblSumEmployee = New System.Windows.Forms.Label
        Me.lblFields = New System.Windows.Forms.Label
        Me.lblSummary = New System.Windows.Forms.Label
        Me.lblSumComp = New System.Windows.Forms.Label
        Me.lblSumCompData = New System.Windows.Forms.Label
        Me.CheckBoxSummary = New System.Windows.Forms.CheckBox
        Me.lblTrial = New System.Windows.Forms.Label
        Me.MIPurchase = New System.Windows.Forms.MenuItem
        Me.TabControlMain.SuspendLayout()
        Me.TabPageFront.SuspendLayout()
        Me.PanelBadgeFrontTabBG.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPageBack.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPageAddCompany.SuspendLayout()
        Me.TabPageAddEmployee.SuspendLayout()
        Me.PanelAddEmp.SuspendLayout()
        Me.TabPageCompany.SuspendLayout()
        Me.TabPageReview.SuspendLayout()
        CType(Me.myGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPrint.SuspendLayout()
        Me.PanelPrintMode.SuspendLayout()
        Me.PanelSummary.SuspendLayout()
        Me.SuspendLayout()
        '
        'browseDialog
        '
        Me.browseDialog.DefaultExt = "jpg"
        Me.browseDialog.Filter = "Jpeg Files|*.jpg|Gif Files|*.gif|Icon Files|*.ico|Windows Bitmap Files|*.bmp"
        Me.browseDialog.RestoreDirectory = True
        Me.browseDialog.Title = "Choose Image File to Display on ID Card"
        '
        'ColorDialog
        '
        Me.ColorDialog.FullOpen = True
        '
        'btn
        '
        Me.btn.BackColor = System.Drawing.SystemColors.Control
        Me.btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn.ForeColor = System.Drawing.Color.Black
        Me.btn.Name = "btn"
        Me.btn.Size = New System.Drawing.Size(80, 40)
        Me.btn.TabIndex = 68
        Me.btn.TabStop = False
        Me.btn.Text = "Preview ID Frontside"
        '
        'TabControlMain
        '
        Me.TabControlMain.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControlMain.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPageFront, Me.TabPageBack, Me.TabPageAddCompany, Me.TabPageAddEmployee, Me.TabPageCompany, Me.TabPageReview})
        Me.TabControlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControlMain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlMain.HotTrack = True
        Me.TabControlMain.ItemSize = New System.Drawing.Size(100, 20)
        Me.TabControlMain.Location = New System.Drawing.Point(0, 40)
        Me.TabControlMain.Multiline = True
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.Padding = New System.Drawing.Point(0, 0)
        Me.TabControlMain.SelectedIndex = 0
        Me.TabControlMain.ShowToolTips = True
        Me.TabControlMain.Size = New System.Drawing.Size(667, 409)
        Me.TabControlMain.TabIndex = 0
        '
        'TabPageFront
        '
        Me.TabPageFront.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelBadgeFrontTabBG})
        Me.TabPageFront.Location = New System.Drawing.Point(4, 47)
        Me.TabPageFront.Name = "TabPageFront"
        Me.TabPageFront.Size = New System.Drawing.Size(659, 358)
        Me.TabPageFront.TabIndex = 3
        Me.TabPageFront.Text = "Photo I.D.  Frontside"
        '
        'PanelBadgeFrontTabBG
        '
        Me.PanelBadgeFrontTabBG.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PanelBadgeFrontTabBG.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblEmpPicWidth, Me.txtEmpPicWidth, Me.btnEmpDelete, Me.Label32, Me.txtID, Me.lblTitle1, Me.BtnEditEmp, Me.btnUpdate, Me.ComboCompany, Me.txtTelNumber, Me.lblFirstName, Me.txtCompanyNumber, Me.txtFirstName, Me.lblEmail, Me.lblTitle2, Me.lblCoID, Me.txtDate, Me.txtEMail, Me.Label6, Me.txtLastName, Me.txtTitle1, Me.txtDL, Me.lblTelNumber, Me.lblMI, Me.lblPosition1, Me.txtMI, Me.txtDivision, Me.lblDate, Me.lblDivision, Me.txtPosition1, Me.lblBind, Me.lblLastName, Me.PictureBox3, Me.btnFrontPrev, Me.btnFrontNext, Me.Panel2})
        Me.PanelBadgeFrontTabBG.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBadgeFrontTabBG.Name = "PanelBadgeFrontTabBG"
        Me.PanelBadgeFrontTabBG.Size = New System.Drawing.Size(659, 387)
        Me.PanelBadgeFrontTabBG.TabIndex = 1
        '
        'lblEmpPicWidth
        '
        Me.lblEmpPicWidth.BackColor = System.Drawing.Color.Transparent
        Me.lblEmpPicWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpPicWidth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEmpPicWidth.Location = New System.Drawing.Point(14, 318)
        Me.lblEmpPicWidth.Name = "lblEmpPicWidth"
        Me.lblEmpPicWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmpPicWidth.Size = New System.Drawing.Size(195, 22)
        Me.lblEmpPicWidth.TabIndex = 168
        Me.lblEmpPicWidth.Text = "Employee Image Width (0-300)"
        Me.lblEmpPicWidth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmpPicWidth
        '
        Me.txtEmpPicWidth.AutoSize = False
        Me.txtEmpPicWidth.BackColor = System.Drawing.Color.LightGray
        Me.txtEmpPicWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpPicWidth.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.txtEmpPicWidth.Location = New System.Drawing.Point(214, 318)
        Me.txtEmpPicWidth.Name = "txtEmpPicWidth"
        Me.txtEmpPicWidth.Size = New System.Drawing.Size(34, 22)
        Me.txtEmpPicWidth.TabIndex = 167
        Me.txtEmpPicWidth.Text = ""
        '
        'btnEmpDelete
        '
        Me.btnEmpDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnEmpDelete.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.btnEmpDelete.ForeColor = System.Drawing.Color.Black
        Me.btnEmpDelete.Location = New System.Drawing.Point(269, 348)
        Me.btnEmpDelete.Name = "btnEmpDelete"
        Me.btnEmpDelete.Size = New System.Drawing.Size(130, 25)
        Me.btnEmpDelete.TabIndex = 166
        Me.btnEmpDelete.TabStop = False
        Me.btnEmpDelete.Text = "&Delete Profile"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(510, 315)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label32.Size = New System.Drawing.Size(80, 16)
        Me.Label32.TabIndex = 165
        Me.Label32.Text = "ID"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.Control
        Me.txtID.Enabled = False
        Me.txtID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.ForeColor = System.Drawing.Color.Black
        Me.txtID.Location = New System.Drawing.Point(602, 310)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(129, 22)
        Me.txtID.TabIndex = 164
        Me.txtID.Text = ""
        '
        'lblTitle1
        '
        Me.lblTitle1.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblTitle1.ForeColor = System.Drawing.Color.Black
        Me.lblTitle1.Location = New System.Drawing.Point(510, 263)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle1.Size = New System.Drawing.Size(80, 16)
        Me.lblTitle1.TabIndex = 163
        Me.lblTitle1.Text = "Title"
        Me.lblTitle1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnEditEmp
        '
        Me.BtnEditEmp.BackColor = System.Drawing.SystemColors.Control
        Me.BtnEditEmp.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.BtnEditEmp.ForeColor = System.Drawing.Color.Black
        Me.BtnEditEmp.Location = New System.Drawing.Point(529, 348)
        Me.BtnEditEmp.Name = "BtnEditEmp"
        Me.BtnEditEmp.Size = New System.Drawing.Size(130, 25)
        Me.BtnEditEmp.TabIndex = 162
        Me.BtnEditEmp.TabStop = False
        Me.BtnEditEmp.Text = "&Edit Profile"
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.btnUpdate.Enabled = False
        Me.btnUpdate.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.btnUpdate.ForeColor = System.Drawing.Color.Black
        Me.btnUpdate.Location = New System.Drawing.Point(399, 348)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(130, 25)
        Me.btnUpdate.TabIndex = 161
        Me.btnUpdate.TabStop = False
        Me.btnUpdate.Text = "Up&date Profile"
        '
        'ComboCompany
        '
        Me.ComboCompany.BackColor = System.Drawing.SystemColors.Control
        Me.ComboCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ComboCompany.Enabled = False
        Me.ComboCompany.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboCompany.ForeColor = System.Drawing.Color.Black
        Me.ComboCompany.Location = New System.Drawing.Point(602, 158)
        Me.ComboCompany.MaxDropDownItems = 16
        Me.ComboCompany.Name = "ComboCompany"
        Me.ComboCompany.Size = New System.Drawing.Size(129, 22)
        Me.ComboCompany.TabIndex = 142
        '
        'txtTelNumber
        '
        Me.txtTelNumber.BackColor = System.Drawing.SystemColors.Control
        Me.txtTelNumber.Enabled = False
        Me.txtTelNumber.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelNumber.ForeColor = System.Drawing.Color.Black
        Me.txtTelNumber.Location = New System.Drawing.Point(602, 84)
        Me.txtTelNumber.Name = "txtTelNumber"
        Me.txtTelNumber.Size = New System.Drawing.Size(129, 22)
        Me.txtTelNumber.TabIndex = 139
        Me.txtTelNumber.Text = ""
        '
        'lblFirstName
        '
        Me.lblFirstName.BackColor = System.Drawing.Color.Transparent
        Me.lblFirstName.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblFirstName.ForeColor = System.Drawing.Color.Black
        Me.lblFirstName.Location = New System.Drawing.Point(490, 36)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFirstName.Size = New System.Drawing.Size(100, 16)
        Me.lblFirstName.TabIndex = 149
        Me.lblFirstName.Text = "First Name"
        Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCompanyNumber
        '
        Me.txtCompanyNumber.BackColor = System.Drawing.SystemColors.Control
        Me.txtCompanyNumber.Enabled = False
        Me.txtCompanyNumber.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyNumber.ForeColor = System.Drawing.Color.Black
        Me.txtCompanyNumber.Location = New System.Drawing.Point(602, 134)
        Me.txtCompanyNumber.Name = "txtCompanyNumber"
        Me.txtCompanyNumber.Size = New System.Drawing.Size(129, 22)
        Me.txtCompanyNumber.TabIndex = 141
        Me.txtCompanyNumber.Text = ""
        '
        'txtFirstName
        '
        Me.txtFirstName.BackColor = System.Drawing.SystemColors.Control
        Me.txtFirstName.Enabled = False
        Me.txtFirstName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.ForeColor = System.Drawing.Color.Black
        Me.txtFirstName.Location = New System.Drawing.Point(602, 34)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(129, 22)
        Me.txtFirstName.TabIndex = 137
        Me.txtFirstName.Text = ""
        '
        'lblEmail
        '
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblEmail.ForeColor = System.Drawing.Color.Black
        Me.lblEmail.Location = New System.Drawing.Point(510, 286)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblEmail.Size = New System.Drawing.Size(80, 16)
        Me.lblEmail.TabIndex = 159
        Me.lblEmail.Text = "EMail"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle2
        '
        Me.lblTitle2.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblTitle2.ForeColor = System.Drawing.Color.Black
        Me.lblTitle2.Location = New System.Drawing.Point(510, 162)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle2.Size = New System.Drawing.Size(80, 16)
        Me.lblTitle2.TabIndex = 158
        Me.lblTitle2.Text = "Company"
        Me.lblTitle2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCoID
        '
        Me.lblCoID.BackColor = System.Drawing.Color.Transparent
        Me.lblCoID.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblCoID.ForeColor = System.Drawing.Color.Black
        Me.lblCoID.Location = New System.Drawing.Point(471, 136)
        Me.lblCoID.Name = "lblCoID"
        Me.lblCoID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCoID.Size = New System.Drawing.Size(119, 16)
        Me.lblCoID.TabIndex = 152
        Me.lblCoID.Text = "Company ID Number"
        Me.lblCoID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDate
        '
        Me.txtDate.BackColor = System.Drawing.SystemColors.Control
        Me.txtDate.Enabled = False
        Me.txtDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.ForeColor = System.Drawing.Color.Black
        Me.txtDate.Location = New System.Drawing.Point(602, 234)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(129, 22)
        Me.txtDate.TabIndex = 145
        Me.txtDate.Text = ""
        '
        'txtEMail
        '
        Me.txtEMail.BackColor = System.Drawing.SystemColors.Control
        Me.txtEMail.Enabled = False
        Me.txtEMail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMail.ForeColor = System.Drawing.Color.Black
        Me.txtEMail.Location = New System.Drawing.Point(602, 284)
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Size = New System.Drawing.Size(129, 22)
        Me.txtEMail.TabIndex = 147
        Me.txtEMail.Text = ""
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(490, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 151
        Me.Label6.Text = "DL Number"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLastName
        '
        Me.txtLastName.BackColor = System.Drawing.SystemColors.Control
        Me.txtLastName.Enabled = False
        Me.txtLastName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.ForeColor = System.Drawing.Color.Black
        Me.txtLastName.Location = New System.Drawing.Point(602, 9)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(129, 22)
        Me.txtLastName.TabIndex = 136
        Me.txtLastName.Text = ""
        '
        'txtTitle1
        '
        Me.txtTitle1.BackColor = System.Drawing.SystemColors.Control
        Me.txtTitle1.Enabled = False
        Me.txtTitle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle1.ForeColor = System.Drawing.Color.Black
        Me.txtTitle1.Location = New System.Drawing.Point(602, 259)
        Me.txtTitle1.Name = "txtTitle1"
        Me.txtTitle1.Size = New System.Drawing.Size(129, 22)
        Me.txtTitle1.TabIndex = 146
        Me.txtTitle1.Text = ""
        '
        'txtDL
        '
        Me.txtDL.BackColor = System.Drawing.SystemColors.Control
        Me.txtDL.Enabled = False
        Me.txtDL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDL.ForeColor = System.Drawing.Color.Black
        Me.txtDL.Location = New System.Drawing.Point(602, 109)
        Me.txtDL.Name = "txtDL"
        Me.txtDL.Size = New System.Drawing.Size(129, 22)
        Me.txtDL.TabIndex = 140
        Me.txtDL.Text = ""
        '
        'lblTelNumber
        '
        Me.lblTelNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblTelNumber.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblTelNumber.ForeColor = System.Drawing.Color.Black
        Me.lblTelNumber.Location = New System.Drawing.Point(490, 86)
        Me.lblTelNumber.Name = "lblTelNumber"
        Me.lblTelNumber.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTelNumber.Size = New System.Drawing.Size(100, 16)
        Me.lblTelNumber.TabIndex = 155
        Me.lblTelNumber.Text = "Telephone Ext"
        Me.lblTelNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMI
        '
        Me.lblMI.BackColor = System.Drawing.Color.Transparent
        Me.lblMI.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblMI.ForeColor = System.Drawing.Color.Black
        Me.lblMI.Location = New System.Drawing.Point(490, 60)
        Me.lblMI.Name = "lblMI"
        Me.lblMI.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMI.Size = New System.Drawing.Size(100, 16)
        Me.lblMI.TabIndex = 150
        Me.lblMI.Text = "Middle Initial"
        Me.lblMI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPosition1
        '
        Me.lblPosition1.BackColor = System.Drawing.Color.Transparent
        Me.lblPosition1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblPosition1.ForeColor = System.Drawing.Color.Black
        Me.lblPosition1.Location = New System.Drawing.Point(510, 212)
        Me.lblPosition1.Name = "lblPosition1"
        Me.lblPosition1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPosition1.Size = New System.Drawing.Size(80, 16)
        Me.lblPosition1.TabIndex = 153
        Me.lblPosition1.Text = "Position"
        Me.lblPosition1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMI
        '
        Me.txtMI.BackColor = System.Drawing.SystemColors.Control
        Me.txtMI.Enabled = False
        Me.txtMI.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMI.ForeColor = System.Drawing.Color.Black
        Me.txtMI.Location = New System.Drawing.Point(602, 59)
        Me.txtMI.Name = "txtMI"
        Me.txtMI.Size = New System.Drawing.Size(129, 22)
        Me.txtMI.TabIndex = 138
        Me.txtMI.Text = ""
        '
        'txtDivision
        '
        Me.txtDivision.BackColor = System.Drawing.SystemColors.Control
        Me.txtDivision.Enabled = False
        Me.txtDivision.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDivision.ForeColor = System.Drawing.Color.Black
        Me.txtDivision.Location = New System.Drawing.Point(602, 184)
        Me.txtDivision.Name = "txtDivision"
        Me.txtDivision.Size = New System.Drawing.Size(129, 22)
        Me.txtDivision.TabIndex = 143
        Me.txtDivision.Text = ""
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDate.ForeColor = System.Drawing.Color.Black
        Me.lblDate.Location = New System.Drawing.Point(510, 236)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDate.Size = New System.Drawing.Size(80, 16)
        Me.lblDate.TabIndex = 160
        Me.lblDate.Text = "Exp. date"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDivision
        '
        Me.lblDivision.BackColor = System.Drawing.Color.Transparent
        Me.lblDivision.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblDivision.ForeColor = System.Drawing.Color.Black
        Me.lblDivision.Location = New System.Drawing.Point(510, 186)
        Me.lblDivision.Name = "lblDivision"
        Me.lblDivision.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDivision.Size = New System.Drawing.Size(80, 16)
        Me.lblDivision.TabIndex = 156
        Me.lblDivision.Text = "Division"
        Me.lblDivision.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPosition1
        '
        Me.txtPosition1.BackColor = System.Drawing.SystemColors.Control
        Me.txtPosition1.Enabled = False
        Me.txtPosition1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPosition1.ForeColor = System.Drawing.Color.Black
        Me.txtPosition1.Location = New System.Drawing.Point(602, 209)
        Me.txtPosition1.Name = "txtPosition1"
        Me.txtPosition1.Size = New System.Drawing.Size(129, 22)
        Me.txtPosition1.TabIndex = 144
        Me.txtPosition1.Text = ""
        '
        'lblBind
        '
        Me.lblBind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBind.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblBind.Location = New System.Drawing.Point(280, 318)
        Me.lblBind.Name = "lblBind"
        Me.lblBind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBind.Size = New System.Drawing.Size(203, 22)
        Me.lblBind.TabIndex = 157
        Me.lblBind.Text = "record i of count"
        Me.lblBind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastName
        '
        Me.lblLastName.BackColor = System.Drawing.Color.Transparent
        Me.lblLastName.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblLastName.ForeColor = System.Drawing.Color.Black
        Me.lblLastName.Location = New System.Drawing.Point(518, 10)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblLastName.Size = New System.Drawing.Size(72, 16)
        Me.lblLastName.TabIndex = 148
        Me.lblLastName.Text = "Last Name"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox3
        '
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Bitmap)
        Me.PictureBox3.Location = New System.Drawing.Point(634, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(25, 387)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 135
        Me.PictureBox3.TabStop = False
        '
        'btnFrontPrev
        '
        Me.btnFrontPrev.BackColor = System.Drawing.SystemColors.Control
        Me.btnFrontPrev.Enabled = False
        Me.btnFrontPrev.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.btnFrontPrev.ForeColor = System.Drawing.Color.Black
        Me.btnFrontPrev.Location = New System.Drawing.Point(9, 348)
        Me.btnFrontPrev.Name = "btnFrontPrev"
        Me.btnFrontPrev.Size = New System.Drawing.Size(130, 25)
        Me.btnFrontPrev.TabIndex = 30
        Me.btnFrontPrev.TabStop = False
        Me.btnFrontPrev.Text = "<< P&revious Profile"
        '
        'btnFrontNext
        '
        Me.btnFrontNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnFrontNext.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.btnFrontNext.ForeColor = System.Drawing.Color.Black
        Me.btnFrontNext.Location = New System.Drawing.Point(139, 348)
        Me.btnFrontNext.Name = "btnFrontNext"
        Me.btnFrontNext.Size = New System.Drawing.Size(130, 25)
        Me.btnFrontNext.TabIndex = 31
        Me.btnFrontNext.TabStop = False
        Me.btnFrontNext.Text = "Ne&xt Profile >>"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

#End Region

End Class
