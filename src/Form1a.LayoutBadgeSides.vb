Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1a))
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnEmpWidth, Me.FrontEmpPicBox, Me.lblFront6, Me.lblFront7, Me.lblFront5, Me.lblFront4, Me.lblFront3, Me.lblFront2, Me.lblFront1, Me.FrontCompPicBox})
        Me.Panel2.Location = New System.Drawing.Point(12, 14)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(450, 293)
        Me.Panel2.TabIndex = 0
        '
        'btnEmpWidth
        '
        Me.btnEmpWidth.BackColor = System.Drawing.SystemColors.Control
        Me.btnEmpWidth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpWidth.ForeColor = System.Drawing.Color.Black
        Me.btnEmpWidth.Location = New System.Drawing.Point(89, 260)
        Me.btnEmpWidth.Name = "btnEmpWidth"
        Me.btnEmpWidth.Size = New System.Drawing.Size(110, 21)
        Me.btnEmpWidth.TabIndex = 114
        Me.btnEmpWidth.TabStop = False
        Me.btnEmpWidth.Text = "Save &Width"
        Me.btnEmpWidth.Visible = False
        '
        'FrontEmpPicBox
        '
        Me.FrontEmpPicBox.BackColor = System.Drawing.Color.Transparent
        Me.FrontEmpPicBox.ContextMenu = Me.ContextMenuEmpPicBox
        Me.FrontEmpPicBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FrontEmpPicBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.FrontEmpPicBox.Name = "FrontEmpPicBox"
        Me.FrontEmpPicBox.Size = New System.Drawing.Size(200, 291)
        Me.FrontEmpPicBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FrontEmpPicBox.TabIndex = 94
        Me.FrontEmpPicBox.TabStop = False
        '
        'ContextMenuEmpPicBox
        '
        Me.ContextMenuEmpPicBox.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MIEditEmpImage, Me.MIEditEmpImageWith})
        Me.ContextMenuEmpPicBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "&Change Image"
        '
        'MIEditEmpImage
        '
        Me.MIEditEmpImage.Index = 1
        Me.MIEditEmpImage.Text = "&Edit Image"
        '
        'MIEditEmpImageWith
        '
        Me.MIEditEmpImageWith.Index = 2
        Me.MIEditEmpImageWith.Text = "Edit Image &With..."
        '
        'lblFront6
        '
        Me.lblFront6.BackColor = System.Drawing.Color.Transparent
        Me.lblFront6.ContextMenu = Me.ContextMenuLabel
        Me.lblFront6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFront6.Font = New System.Drawing.Font("Matisse ITC", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFront6.ForeColor = System.Drawing.Color.Black
        Me.lblFront6.Location = New System.Drawing.Point(200, 223)
        Me.lblFront6.Name = "lblFront6"
        Me.lblFront6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFront6.Size = New System.Drawing.Size(125, 24)
        Me.lblFront6.TabIndex = 91
        Me.lblFront6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenuLabel
        '
        Me.ContextMenuLabel.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMLblChFont, Me.MIFontColor, Me.MICHData, Me.MenuItem3, Me.MIFrontBGColor})
        '
        'CMLblChFont
        '
        Me.CMLblChFont.Index = 0
        Me.CMLblChFont.Text = "Change &Font"
        '
        'MIFontColor
        '
        Me.MIFontColor.Index = 1
        Me.MIFontColor.Text = "Change Font &Color"
        '
        'MICHData
        '
        Me.MICHData.Index = 2
        Me.MICHData.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIEmpData, Me.MICompData})
        Me.MICHData.Text = "Change &Data Source"
        '
        'MIEmpData
        '
        Me.MIEmpData.Index = 0
        Me.MIEmpData.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIEmpName, Me.MIEmpDivision, Me.MIEmpPosition, Me.MIEmpTitle, Me.MIEmpCoID, Me.MIEmpExt, Me.MIEmpEMail, Me.MIEmpDL, Me.MIEmpExpDate})
        Me.MIEmpData.Text = "&Employee Data"
        '
        'MIEmpName
        '
        Me.MIEmpName.Index = 0
        Me.MIEmpName.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIEmpLast, Me.MIEmpFirstLast, Me.MIEmpFirstMiLast, Me.MIEmpLastFirst, Me.MIEmpLastFirstMiddle})
        Me.MIEmpName.Text = "Name"
        '
        'MIEmpLast
        '
        Me.MIEmpLast.Index = 0
        Me.MIEmpLast.Text = "&Last Name Only"
        '
        'MIEmpFirstLast
        '
        Me.MIEmpFirstLast.Index = 1
        Me.MIEmpFirstLast.Text = "First then Last "
        '
        'MIEmpFirstMiLast
        '
        Me.MIEmpFirstMiLast.Index = 2
        Me.MIEmpFirstMiLast.Text = "First, Middle, Last"
        '
        'MIEmpLastFirst
        '
        Me.MIEmpLastFirst.Index = 3
        Me.MIEmpLastFirst.Text = "Last, First"
        '
        'MIEmpLastFirstMiddle
        '
        Me.MIEmpLastFirstMiddle.Index = 4
        Me.MIEmpLastFirstMiddle.Text = "Last, First, Middle"
        '
        'MIEmpDivision
        '
        Me.MIEmpDivision.Index = 1
        Me.MIEmpDivision.Text = "Division"
        '
        'MIEmpPosition
        '
        Me.MIEmpPosition.Index = 2
        Me.MIEmpPosition.Text = "Position"
        '
        'MIEmpTitle
        '
        Me.MIEmpTitle.Index = 3
        Me.MIEmpTitle.Text = "Title"
        '
        'MIEmpCoID
        '
        Me.MIEmpCoID.Index = 4
        Me.MIEmpCoID.Text = "Company ID Number"
        '
        'MIEmpExt
        '
        Me.MIEmpExt.Index = 5
        Me.MIEmpExt.Text = "Telephone Extension"
        '
        'MIEmpEMail
        '
        Me.MIEmpEMail.Index = 6
        Me.MIEmpEMail.Text = "EMail Address"
        '
        'MIEmpDL
        '
        Me.MIEmpDL.Index = 7
        Me.MIEmpDL.Text = "Driver's License Number"
        '
        'MIEmpExpDate
        '
        Me.MIEmpExpDate.Index = 8
        Me.MIEmpExpDate.Text = "ID Expiration Date"
        '
        'MICompData
        '
        Me.MICompData.Index = 1
        Me.MICompData.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MICompName, Me.MIStAddress, Me.MICompPOBox, Me.MICompCity, Me.MICompFloor, Me.MICompPhone, Me.MICompDivision, Me.MICompWebsite, Me.MICompEMail})
        Me.MICompData.Text = "Company Data"
        '
        'MICompName
        '
        Me.MICompName.Index = 0
        Me.MICompName.Text = "Company &Name"
        '
        'MIStAddress
        '
        Me.MIStAddress.Index = 1
        Me.MIStAddress.Text = "Company &Street Address"
        '
        'MICompPOBox
        '
        Me.MICompPOBox.Index = 2
        Me.MICompPOBox.Text = "Company &P.O. Box"
        '
        'MICompCity
        '
        Me.MICompCity.Index = 3
        Me.MICompCity.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MICompCityState, Me.MICompCityStateZip, Me.MICompCityOnly, Me.MICompStateOnly})
        Me.MICompCity.Text = "Company &City"
        '
        'MICompCityState
        '
        Me.MICompCityState.Index = 0
        Me.MICompCityState.Text = "City, &State"
        '
        'MICompCityStateZip
        '
        Me.MICompCityStateZip.Index = 1
        Me.MICompCityStateZip.Text = "City, State, &Zip"
        '
        'MICompCityOnly
        '
        Me.MICompCityOnly.Index = 2
        Me.MICompCityOnly.Text = "&City Only"
        '
        'MICompStateOnly
        '
        Me.MICompStateOnly.Index = 3
        Me.MICompStateOnly.Text = "State &Only"
        '
        'MICompFloor
        '
        Me.MICompFloor.Index = 4
        Me.MICompFloor.Text = "Company Floor"
        '
        'MICompPhone
        '
        Me.MICompPhone.Index = 5
        Me.MICompPhone.Text = "Company Phone #"
        '
        'MICompDivision
        '
        Me.MICompDivision.Index = 6
        Me.MICompDivision.Text = "Company Division"
        '
        'MICompWebsite
        '
        Me.MICompWebsite.Index = 7
        Me.MICompWebsite.Text = "Company Website"
        '
        'MICompEMail
        '
        Me.MICompEMail.Index = 8
        Me.MICompEMail.Text = "Company EMail"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "-"
        '
        'MIFrontBGColor
        '
        Me.MIFrontBGColor.Index = 4
        Me.MIFrontBGColor.Text = "Change Badge Back&ground Color "
        '
        'lblFront7
        '
        Me.lblFront7.BackColor = System.Drawing.Color.Transparent
        Me.lblFront7.ContextMenu = Me.ContextMenuLabel
        Me.lblFront7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFront7.Font = New System.Drawing.Font("Matisse ITC", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFront7.ForeColor = System.Drawing.Color.Black
        Me.lblFront7.Location = New System.Drawing.Point(318, 223)
        Me.lblFront7.Name = "lblFront7"
        Me.lblFront7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFront7.Size = New System.Drawing.Size(125, 24)
        Me.lblFront7.TabIndex = 92
        Me.lblFront7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFront5
        '
        Me.lblFront5.BackColor = System.Drawing.Color.Transparent
        Me.lblFront5.ContextMenu = Me.ContextMenuLabel
        Me.lblFront5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFront5.Font = New System.Drawing.Font("Matisse ITC", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFront5.ForeColor = System.Drawing.Color.Black
        Me.lblFront5.Location = New System.Drawing.Point(200, 185)
        Me.lblFront5.Name = "lblFront5"
        Me.lblFront5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFront5.Size = New System.Drawing.Size(250, 36)
        Me.lblFront5.TabIndex = 90
        Me.lblFront5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFront4
        '
        Me.lblFront4.BackColor = System.Drawing.Color.Transparent
        Me.lblFront4.ContextMenu = Me.ContextMenuLabel
        Me.lblFront4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFront4.Font = New System.Drawing.Font("Matisse ITC", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFront4.ForeColor = System.Drawing.Color.Black
        Me.lblFront4.Location = New System.Drawing.Point(200, 151)
        Me.lblFront4.Name = "lblFront4"
        Me.lblFront4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFront4.Size = New System.Drawing.Size(250, 36)
        Me.lblFront4.TabIndex = 89
        Me.lblFront4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFront3
        '
        Me.lblFront3.BackColor = System.Drawing.Color.Transparent
        Me.lblFront3.ContextMenu = Me.ContextMenuLabel
        Me.lblFront3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFront3.Font = New System.Drawing.Font("Matisse ITC", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFront3.ForeColor = System.Drawing.Color.Black
        Me.lblFront3.Location = New System.Drawing.Point(200, 115)
        Me.lblFront3.Name = "lblFront3"
        Me.lblFront3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFront3.Size = New System.Drawing.Size(250, 36)
        Me.lblFront3.TabIndex = 88
        Me.lblFront3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFront2
        '
        Me.lblFront2.BackColor = System.Drawing.Color.Transparent
        Me.lblFront2.ContextMenu = Me.ContextMenuLabel
        Me.lblFront2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFront2.Font = New System.Drawing.Font("Matisse ITC", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFront2.ForeColor = System.Drawing.Color.Black
        Me.lblFront2.Location = New System.Drawing.Point(200, 79)
        Me.lblFront2.Name = "lblFront2"
        Me.lblFront2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFront2.Size = New System.Drawing.Size(250, 36)
        Me.lblFront2.TabIndex = 87
        Me.lblFront2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFront1
        '
        Me.lblFront1.BackColor = System.Drawing.Color.Transparent
        Me.lblFront1.ContextMenu = Me.ContextMenuLabel
        Me.lblFront1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFront1.Font = New System.Drawing.Font("Matisse ITC", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFront1.ForeColor = System.Drawing.Color.Black
        Me.lblFront1.Location = New System.Drawing.Point(200, 39)
        Me.lblFront1.Name = "lblFront1"
        Me.lblFront1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFront1.Size = New System.Drawing.Size(250, 40)
        Me.lblFront1.TabIndex = 86
        Me.lblFront1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrontCompPicBox
        '
        Me.FrontCompPicBox.BackColor = System.Drawing.Color.Transparent
        Me.FrontCompPicBox.ContextMenu = Me.ContextMenuPicBox
        Me.FrontCompPicBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FrontCompPicBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrontCompPicBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrontCompPicBox.Location = New System.Drawing.Point(200, 0)
        Me.FrontCompPicBox.Name = "FrontCompPicBox"
        Me.FrontCompPicBox.Size = New System.Drawing.Size(252, 48)
        Me.FrontCompPicBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FrontCompPicBox.TabIndex = 93
        Me.FrontCompPicBox.TabStop = False
        '
        'ContextMenuPicBox
        '
        Me.ContextMenuPicBox.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIPicHeight, Me.MIChangePic})
        '
        'MIPicHeight
        '
        Me.MIPicHeight.Index = 0
        Me.MIPicHeight.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIPicHeightLarger, Me.MIPicHeightSmaller})
        Me.MIPicHeight.Text = "Change Height"
        '
        'MIPicHeightLarger
        '
        Me.MIPicHeightLarger.Index = 0
        Me.MIPicHeightLarger.Text = "Larger"
        '
        'MIPicHeightSmaller
        '
        Me.MIPicHeightSmaller.Index = 1
        Me.MIPicHeightSmaller.Text = "Smaller"
        '
        'MIChangePic
        '
        Me.MIChangePic.Index = 1
        Me.MIChangePic.Text = "Change/Add Image"
        '
        'TabPageBack
        '
        Me.TabPageBack.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.TabPageBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageBack.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnBackCompLogoHeightSave, Me.Label1, Me.txtBackCompLogoHeight, Me.lblRecCountBack, Me.btnBackPrev, Me.btnBackNext, Me.PictureBox4, Me.Panel3})
        Me.TabPageBack.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TabPageBack.Location = New System.Drawing.Point(4, 47)
        Me.TabPageBack.Name = "TabPageBack"
        Me.TabPageBack.Size = New System.Drawing.Size(676, 358)
        Me.TabPageBack.TabIndex = 4
        Me.TabPageBack.Text = "Photo I.D.  Backside"
        '
        'btnBackCompLogoHeightSave
        '
        Me.btnBackCompLogoHeightSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnBackCompLogoHeightSave.Enabled = False
        Me.btnBackCompLogoHeightSave.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.btnBackCompLogoHeightSave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnBackCompLogoHeightSave.Location = New System.Drawing.Point(547, 237)
        Me.btnBackCompLogoHeightSave.Name = "btnBackCompLogoHeightSave"
        Me.btnBackCompLogoHeightSave.Size = New System.Drawing.Size(150, 25)
        Me.btnBackCompLogoHeightSave.TabIndex = 161
        Me.btnBackCompLogoHeightSave.TabStop = False
        Me.btnBackCompLogoHeightSave.Text = "&Save New Height"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(508, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(139, 16)
        Me.Label1.TabIndex = 160
        Me.Label1.Text = "Company Logo Height (0-80)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBackCompLogoHeight
        '
        Me.txtBackCompLogoHeight.AutoSize = False
        Me.txtBackCompLogoHeight.BackColor = System.Drawing.Color.LightGray
        Me.txtBackCompLogoHeight.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackCompLogoHeight.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.txtBackCompLogoHeight.Location = New System.Drawing.Point(664, 189)
        Me.txtBackCompLogoHeight.Name = "txtBackCompLogoHeight"
        Me.txtBackCompLogoHeight.Size = New System.Drawing.Size(40, 22)
        Me.txtBackCompLogoHeight.TabIndex = 159
        Me.txtBackCompLogoHeight.Text = ""
        '
        'lblRecCountBack
        '
        Me.lblRecCountBack.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblRecCountBack.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRecCountBack.Location = New System.Drawing.Point(196, 321)
        Me.lblRecCountBack.Name = "lblRecCountBack"
        Me.lblRecCountBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecCountBack.Size = New System.Drawing.Size(223, 23)
        Me.lblRecCountBack.TabIndex = 158
        Me.lblRecCountBack.Text = "record i of count"
        Me.lblRecCountBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBackPrev
        '
        Me.btnBackPrev.BackColor = System.Drawing.SystemColors.Control
        Me.btnBackPrev.Enabled = False
        Me.btnBackPrev.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.btnBackPrev.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnBackPrev.Location = New System.Drawing.Point(111, 352)
        Me.btnBackPrev.Name = "btnBackPrev"
        Me.btnBackPrev.Size = New System.Drawing.Size(150, 25)
        Me.btnBackPrev.TabIndex = 136
        Me.btnBackPrev.TabStop = False
        Me.btnBackPrev.Text = "<< P&revious Record"
        '
        'btnBackNext
        '
        Me.btnBackNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnBackNext.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.btnBackNext.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnBackNext.Location = New System.Drawing.Point(275, 352)
        Me.btnBackNext.Name = "btnBackNext"
        Me.btnBackNext.Size = New System.Drawing.Size(150, 25)
        Me.btnBackNext.TabIndex = 137
        Me.btnBackNext.TabStop = False
        Me.btnBackNext.Text = "Ne&xt Record >>"
        '
        'PictureBox4
        '
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Bitmap)
        Me.PictureBox4.Location = New System.Drawing.Point(649, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(25, 356)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 135
        Me.PictureBox4.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.ContextMenu = Me.ContextMenuPicBox
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblBack1, Me.lblBack8, Me.lblBack6, Me.lblBack7, Me.lblBack4, Me.lblBack3, Me.BackCompPicBox, Me.lblBack2, Me.lblBack5})
        Me.Panel3.Location = New System.Drawing.Point(50, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(450, 293)
        Me.Panel3.TabIndex = 50
        '
        'lblBack1
        '
        Me.lblBack1.BackColor = System.Drawing.Color.Transparent
        Me.lblBack1.ContextMenu = Me.ContextMenuLabel
        Me.lblBack1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBack1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBack1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBack1.Location = New System.Drawing.Point(0, 80)
        Me.lblBack1.Name = "lblBack1"
        Me.lblBack1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBack1.Size = New System.Drawing.Size(138, 16)
        Me.lblBack1.TabIndex = 77
        '
        'lblBack8
        '
        Me.lblBack8.BackColor = System.Drawing.Color.Transparent
        Me.lblBack8.ContextMenu = Me.ContextMenuLabel
        Me.lblBack8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBack8.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBack8.ForeColor = System.Drawing.Color.Red
        Me.lblBack8.Location = New System.Drawing.Point(300, 236)
        Me.lblBack8.Name = "lblBack8"
        Me.lblBack8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBack8.Size = New System.Drawing.Size(150, 16)
        Me.lblBack8.TabIndex = 78
        Me.lblBack8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBack6
        '
        Me.lblBack6.BackColor = System.Drawing.Color.Transparent
        Me.lblBack6.ContextMenu = Me.ContextMenuLabel
        Me.lblBack6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBack6.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBack6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBack6.Location = New System.Drawing.Point(0, 236)
        Me.lblBack6.Name = "lblBack6"
        Me.lblBack6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBack6.Size = New System.Drawing.Size(150, 16)
        Me.lblBack6.TabIndex = 77
        Me.lblBack6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBack7
        '
        Me.lblBack7.BackColor = System.Drawing.Color.Transparent
        Me.lblBack7.ContextMenu = Me.ContextMenuLabel
        Me.lblBack7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBack7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBack7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBack7.Location = New System.Drawing.Point(150, 236)
        Me.lblBack7.Name = "lblBack7"
        Me.lblBack7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBack7.Size = New System.Drawing.Size(150, 16)
        Me.lblBack7.TabIndex = 73
        Me.lblBack7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBack4
        '
        Me.lblBack4.BackColor = System.Drawing.Color.Transparent
        Me.lblBack4.ContextMenu = Me.ContextMenuLabel
        Me.lblBack4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBack4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBack4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBack4.Location = New System.Drawing.Point(0, 144)
        Me.lblBack4.Name = "lblBack4"
        Me.lblBack4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBack4.Size = New System.Drawing.Size(450, 32)
        Me.lblBack4.TabIndex = 72
        Me.lblBack4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBack3
        '
        Me.lblBack3.BackColor = System.Drawing.Color.Transparent
        Me.lblBack3.ContextMenu = Me.ContextMenuLabel
        Me.lblBack3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBack3.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblBack3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBack3.Location = New System.Drawing.Point(0, 112)
        Me.lblBack3.Name = "lblBack3"
        Me.lblBack3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBack3.Size = New System.Drawing.Size(450, 32)
        Me.lblBack3.TabIndex = 71
        Me.lblBack3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'BackCompPicBox
        '
        Me.BackCompPicBox.BackColor = System.Drawing.Color.Transparent
        Me.BackCompPicBox.ContextMenu = Me.ContextMenuPicBox
        Me.BackCompPicBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackCompPicBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.BackCompPicBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackCompPicBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BackCompPicBox.Name = "BackCompPicBox"
        Me.BackCompPicBox.Size = New System.Drawing.Size(448, 80)
        Me.BackCompPicBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BackCompPicBox.TabIndex = 75
        Me.BackCompPicBox.TabStop = False
        '
        'lblBack2
        '
        Me.lblBack2.BackColor = System.Drawing.Color.Transparent
        Me.lblBack2.ContextMenu = Me.ContextMenuLabel
        Me.lblBack2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBack2.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBack2.ForeColor = System.Drawing.Color.Black
        Me.lblBack2.Location = New System.Drawing.Point(0, 80)
        Me.lblBack2.Name = "lblBack2"
        Me.lblBack2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBack2.Size = New System.Drawing.Size(450, 32)
        Me.lblBack2.TabIndex = 70
        Me.lblBack2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBack5
        '
        Me.lblBack5.BackColor = System.Drawing.Color.Transparent
        Me.lblBack5.ContextMenu = Me.ContextMenuLabel
        Me.lblBack5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBack5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBack5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBack5.Location = New System.Drawing.Point(0, 176)
        Me.lblBack5.Name = "lblBack5"
        Me.lblBack5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBack5.Size = New System.Drawing.Size(450, 32)
        Me.lblBack5.TabIndex = 79
        Me.lblBack5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPageAddCompany
        '
        Me.TabPageAddCompany.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.TabPageAddCompany.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label39, Me.Label40, Me.Label43, Me.Label9, Me.Label10, Me.Label49, Me.Label34, Me.Label36, Me.Label38, Me.lblcologo, Me.BtnTest, Me.txtTest, Me.txtAddCompImage, Me.btnAddCompAbort, Me.btnAddCompDone, Me.Label45, Me.Label46, Me.Label47, Me.Label48, Me.PictureBoxAddCompLogo, Me.Label33, Me.Label35, Me.Label37, Me.txtAddCompPOBox, Me.txtAddCompZip, Me.txtAddCompState, Me.txtAddCompCity, Me.txtAddCompName, Me.txtAddCompStreet, Me.txtAddCompImageHeight, Me.txtAddCompDivision, Me.txtAddCompEMail, Me.txtAddCompPhone, Me.txtAddCompFloor, Me.txtAddCompWebSite})
        Me.TabPageAddCompany.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TabPageAddCompany.Location = New System.Drawing.Point(4, 47)
        Me.TabPageAddCompany.Name = "TabPageAddCompany"
        Me.TabPageAddCompany.Size = New System.Drawing.Size(676, 358)
        Me.TabPageAddCompany.TabIndex = 6
        Me.TabPageAddCompany.Text = "Add New Company"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label39.Location = New System.Drawing.Point(87, 176)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(100, 16)
        Me.Label39.TabIndex = 210
        Me.Label39.Text = "State"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label40.Location = New System.Drawing.Point(78, 149)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(109, 16)
        Me.Label40.TabIndex = 209
        Me.Label40.Text = "City"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label43.Location = New System.Drawing.Point(109, 203)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(78, 16)
        Me.Label43.TabIndex = 208
        Me.Label43.Text = "Zip"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(87, 95)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 207
        Me.Label9.Text = "Street"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(78, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(109, 16)
        Me.Label10.TabIndex = 206
        Me.Label10.Text = "Company Name"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label49.Location = New System.Drawing.Point(109, 122)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(78, 16)
        Me.Label49.TabIndex = 205
        Me.Label49.Text = "P.O.Box"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label34.Location = New System.Drawing.Point(87, 257)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(100, 16)
        Me.Label34.TabIndex = 161
        Me.Label34.Text = "Phone #"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label36.Location = New System.Drawing.Point(87, 230)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(100, 16)
        Me.Label36.TabIndex = 159
        Me.Label36.Text = "Division"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label38.Location = New System.Drawing.Point(109, 284)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(78, 16)
        Me.Label38.TabIndex = 157
        Me.Label38.Text = "Floor(room)"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcologo
        '
        Me.lblcologo.BackColor = System.Drawing.Color.Transparent
        Me.lblcologo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcologo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblcologo.Location = New System.Drawing.Point(451, 223)
        Me.lblcologo.Name = "lblcologo"
        Me.lblcologo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblcologo.Size = New System.Drawing.Size(144, 16)
        Me.lblcologo.TabIndex = 198
        Me.lblcologo.Text = "Company Logo "
        Me.lblcologo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnTest
        '
        Me.BtnTest.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTest.Location = New System.Drawing.Point(552, 170)
        Me.BtnTest.Name = "BtnTest"
        Me.BtnTest.Size = New System.Drawing.Size(75, 26)
        Me.BtnTest.TabIndex = 197
        Me.BtnTest.Text = "&Test"
        Me.BtnTest.Visible = False
        '
        'txtTest
        '
        Me.txtTest.AutoSize = False
        Me.txtTest.BackColor = System.Drawing.Color.LightGray
        Me.txtTest.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTest.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.txtTest.Location = New System.Drawing.Point(462, 165)
        Me.txtTest.Name = "txtTest"
        Me.txtTest.Size = New System.Drawing.Size(68, 22)
        Me.txtTest.TabIndex = 196
        Me.txtTest.Text = ""
        Me.txtTest.Visible = False
        '
        'txtAddCompImage
        '
        Me.txtAddCompImage.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.txtAddCompImage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAddCompImage.Enabled = False
        Me.txtAddCompImage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddCompImage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddCompImage.Location = New System.Drawing.Point(397, 348)
        Me.txtAddCompImage.Multiline = True
        Me.txtAddCompImage.Name = "txtAddCompImage"
        Me.txtAddCompImage.Size = New System.Drawing.Size(252, 52)
        Me.txtAddCompImage.TabIndex = 195
        Me.txtAddCompImage.Text = ""
        '
        'btnAddCompAbort
        '
        Me.btnAddCompAbort.BackColor = System.Drawing.SystemColors.Control
        Me.btnAddCompAbort.Location = New System.Drawing.Point(292, 288)
        Me.btnAddCompAbort.Name = "btnAddCompAbort"
        Me.btnAddCompAbort.Size = New System.Drawing.Size(75, 26)
        Me.btnAddCompAbort.TabIndex = 12
        Me.btnAddCompAbort.Text = "&Abort"
        '
        'btnAddCompDone
        '
        Me.btnAddCompDone.BackColor = System.Drawing.SystemColors.Control
        Me.btnAddCompDone.Location = New System.Drawing.Point(292, 322)
        Me.btnAddCompDone.Name = "btnAddCompDone"
        Me.btnAddCompDone.Size = New System.Drawing.Size(75, 26)
        Me.btnAddCompDone.TabIndex = 13
        Me.btnAddCompDone.Text = "&Done"
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(334, 6)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label45.Size = New System.Drawing.Size(174, 13)
        Me.Label45.TabIndex = 192
        Me.Label45.Text = "* Only fill in applicable information*"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(332, 26)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label46.Size = New System.Drawing.Size(180, 16)
        Me.Label46.TabIndex = 193
        Me.Label46.Text = "*leave unneeded categories blank*"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(94, 46)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(528, 2)
        Me.Label47.TabIndex = 191
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Arial Narrow", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(62, 11)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(241, 31)
        Me.Label48.TabIndex = 190
        Me.Label48.Text = "Add New Company -"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBoxAddCompLogo
        '
        Me.PictureBoxAddCompLogo.BackColor = System.Drawing.Color.Yellow
        Me.PictureBoxAddCompLogo.ContextMenu = Me.ContextMenuPicBox
        Me.PictureBoxAddCompLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxAddCompLogo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureBoxAddCompLogo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PictureBoxAddCompLogo.Location = New System.Drawing.Point(397, 246)
        Me.PictureBoxAddCompLogo.Name = "PictureBoxAddCompLogo"
        Me.PictureBoxAddCompLogo.Size = New System.Drawing.Size(252, 52)
        Me.PictureBoxAddCompLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxAddCompLogo.TabIndex = 163
        Me.PictureBoxAddCompLogo.TabStop = False
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label33.Location = New System.Drawing.Point(395, 68)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(61, 16)
        Me.Label33.TabIndex = 162
        Me.Label33.Text = "Website"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
