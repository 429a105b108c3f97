Imports System.Data.OleDb
Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB requires MyBase.New to be the first call, before InitializeComponent builds the
    ''' designer's controls. No data is touched here: the connection, data sets and adapters are all
    ''' made in Form1a_Load.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Opens the data file beside the program, builds the data sets, adapters and command builders
    ''' that the rest of the form reads, and shows the first profile.
    ''' </summary>
    Private Sub Form1a_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The design opens the window maximized, but Mono never maximizes a window with a fixed
        ' border, so the window takes the screen's working area itself.
        Me.Bounds = Screen.PrimaryScreen.WorkingArea
        ' The data file is looked for in the program's own folder. OleDbConnection's constructor
        ' turns the backslash into the platform's separator. If CompanyFlag.mdb is absent but
        ' CompanyFlag.sql is there, the constructor builds the file from that script.
        ConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\CompanyFlag.mdb"
        ' The connection is left closed. Each adapter's Fill and Update opens and closes it on its
        ' own.
        connect = New OleDbConnection(ConnString)

        ' Every data set starts empty and is only filled through its adapter. There are seven
        ' front and eight back data sets, matching the tblFront1 to tblFront7 and tblBack1 to
        ' tblBack8 adapters below.
        DSGlobal = New DataSet : DSCompany = New DataSet : DSmyGrid = New DataSet
        DSFront1 = New DataSet : DSFront2 = New DataSet : DSFront3 = New DataSet : DSFront4 = New DataSet
        DSFront5 = New DataSet : DSFront6 = New DataSet : DSFront7 = New DataSet
        DSBack1 = New DataSet : DSBack2 = New DataSet : DSBack3 = New DataSet : DSBack4 = New DataSet
        DSBack5 = New DataSet : DSBack6 = New DataSet : DSBack7 = New DataSet : DSBack8 = New DataSet

        ' tblEmployee has no ORDER BY, so its rows come in whatever order the engine returns them.
        command = "SELECT * FROM tblEmployee"
        adaptor = New OleDbDataAdapter(command, connect)
        ' The builder derives the update and insert commands from the adapter's SELECT. Because of
        ' the OverwriteChanges option set in OleDbCommandBuilder, rows are matched on their key
        ' alone.
        cmdBuilder = New OleDbCommandBuilder(adaptor)
        ' Rows are sorted by CompPos, so code elsewhere can reach a company as Rows(iCompPos - 1).
        ' For example, with CompPos values 1, 2 and 3, company 3 is row 2. This only works while
        ' CompPos runs from 1 without gaps.
        CommandComp = "SELECT * FROM tblCompany ORDER BY CompPos"
        adaptorComp = New OleDbDataAdapter(CommandComp, connect)
        cmdBuilderComp = New OleDbCommandBuilder(adaptorComp)

        ' Each label table gets its own adapter and builder, so an update on one writes only to
        ' its own table. Rows are sorted by CoID.
        CommandFront1 = "SELECT * FROM tblFront1 ORDER BY CoID" : adaptorFront1 = New OleDbDataAdapter(CommandFront1, connect) : cmdBuilderFront1 = New OleDbCommandBuilder(adaptorFront1)
        CommandFront2 = "SELECT * FROM tblFront2 ORDER BY CoID" : adaptorFront2 = New OleDbDataAdapter(CommandFront2, connect) : cmdBuilderFront2 = New OleDbCommandBuilder(adaptorFront2)
        CommandFront3 = "SELECT * FROM tblFront3 ORDER BY CoID" : adaptorFront3 = New OleDbDataAdapter(CommandFront3, connect) : cmdBuilderFront3 = New OleDbCommandBuilder(adaptorFront3)
        CommandFront4 = "SELECT * FROM tblFront4 ORDER BY CoID" : adaptorFront4 = New OleDbDataAdapter(CommandFront4, connect) : cmdBuilderFront4 = New OleDbCommandBuilder(adaptorFront4)
        CommandFront5 = "SELECT * FROM tblFront5 ORDER BY CoID" : adaptorFront5 = New OleDbDataAdapter(CommandFront5, connect) : cmdBuilderFront5 = New OleDbCommandBuilder(adaptorFront5)
        CommandFront6 = "SELECT * FROM tblFront6 ORDER BY CoID" : adaptorFront6 = New OleDbDataAdapter(CommandFront6, connect) : cmdBuilderFront6 = New OleDbCommandBuilder(adaptorFront6)
        CommandFront7 = "SELECT * FROM tblFront7 ORDER BY CoID" : adaptorFront7 = New OleDbDataAdapter(CommandFront7, connect) : cmdBuilderFront7 = New OleDbCommandBuilder(adaptorFront7)
        CommandBack1 = "SELECT * FROM tblBack1 ORDER BY CoID" : adaptorBack1 = New OleDbDataAdapter(CommandBack1, connect) : cmdBuilderBack1 = New OleDbCommandBuilder(adaptorBack1)
        CommandBack2 = "SELECT * FROM tblBack2 ORDER BY CoID" : adaptorBack2 = New OleDbDataAdapter(CommandBack2, connect) : cmdBuilderBack2 = New OleDbCommandBuilder(adaptorBack2)
        CommandBack3 = "SELECT * FROM tblBack3 ORDER BY CoID" : adaptorBack3 = New OleDbDataAdapter(CommandBack3, connect) : cmdBuilderBack3 = New OleDbCommandBuilder(adaptorBack3)
        CommandBack4 = "SELECT * FROM tblBack4 ORDER BY CoID" : adaptorBack4 = New OleDbDataAdapter(CommandBack4, connect) : cmdBuilderBack4 = New OleDbCommandBuilder(adaptorBack4)
        CommandBack5 = "SELECT * FROM tblBack5 ORDER BY CoID" : adaptorBack5 = New OleDbDataAdapter(CommandBack5, connect) : cmdBuilderBack5 = New OleDbCommandBuilder(adaptorBack5)
        CommandBack6 = "SELECT * FROM tblBack6 ORDER BY CoID" : adaptorBack6 = New OleDbDataAdapter(CommandBack6, connect) : cmdBuilderBack6 = New OleDbCommandBuilder(adaptorBack6)
        CommandBack7 = "SELECT * FROM tblBack7 ORDER BY CoID" : adaptorBack7 = New OleDbDataAdapter(CommandBack7, connect) : cmdBuilderBack7 = New OleDbCommandBuilder(adaptorBack7)
        CommandBack8 = "SELECT * FROM tblBack8 ORDER BY CoID" : adaptorBack8 = New OleDbDataAdapter(CommandBack8, connect) : cmdBuilderBack8 = New OleDbCommandBuilder(adaptorBack8)

        ' ReDim gives the upper bound, not the count. So (6) makes seven slots, 0 to 6, one per
        ' front table, and (7) makes eight slots for the back tables.
        ReDim DSFrontArray(6), CommandFrontArray(6), AdaptorFrontArray(6), cmdBuilderFrontArray(6), lblFrontArray(6)
        ReDim DSBackArray(7), CommandBackArray(7), AdaptorBackArray(7), cmdBuilderBackArray(7), lblBackArray(7)

        FillDataSet()
        PopulateComboBoxAddEmpCompany()
        AddMenuCompanies()
        ShowAllRecords()

        ' The handlers are attached only after ShowAllRecords. Text put into the boxes for the
        ' first profile therefore does not fire them.
        AddHandler txtLastName.TextChanged, AddressOf txtLastName_TextChanged
        AddHandler txtFirstName.TextChanged, AddressOf txtFirstName_TextChanged
        AddHandler txtMI.TextChanged, AddressOf txtMI_TextChanged
        AddHandler txtTelNumber.TextChanged, AddressOf txtTelNumber_TextChanged
        AddHandler txtDL.TextChanged, AddressOf txtDL_TextChanged
        AddHandler txtCompanyNumber.TextChanged, AddressOf txtCoID_TextChanged
        AddHandler txtDivision.TextChanged, AddressOf txtDivision_TextChanged
        AddHandler txtPosition1.TextChanged, AddressOf txtPosition1_TextChanged
        AddHandler txtDate.TextChanged, AddressOf txtDate_TextChanged
        AddHandler txtTitle1.TextChanged, AddressOf txtTitle1_TextChanged
        AddHandler txtEMail.TextChanged, AddressOf txtEMail_TextChanged
    End Sub

    ''' <summary>
    ''' Sets d to the default badge expiry date: one year from today.
    ''' </summary>
    Private Sub GetDateYear(ByRef d As Date)
        ' DateAdd clamps to the month's last day. For example, on 29 February the result is 28
        ' February of the next year.
        d = DateAdd(DateInterval.Year, 1, Today)
    End Sub

    ''' <summary>
    ''' The right-click hint is shown again because the picture box is emptied.
    ''' </summary>
    Private Sub ClearNewEmployeeTab()
        TxtAddEmpLastName.Text = ""
        TxtAddEmpFirstName.Text = ""
        TxtAddEmpMI.Text = ""
        TxtAddEmpTitle.Text = ""
        TxtAddEmpPosition.Text = ""
        TxtAddEmpDivision.Text = ""
        TxtAddEmpDLNum.Text = ""
        TxtAddEmpCoID.Text = ""
        TxtAddEmpTelExt.Text = ""
        TxtAddEmpEMail.Text = ""
        TxtAddEmpExpDate.Text = ""
        PictureBoxAddEmp.Image = Nothing
        lblAddEmpPic.Text = ""
        lblAddEmpRtClick.Visible = True
    End Sub

    ''' <summary>
    ''' Keeps the "Trial Version" label shown and in front, centred on the print panel, at the
    ''' panel's print scale.
    ''' </summary>
    Private Sub TrialLabel()
        ' PanelPrint.Scale shrinks the label's box with the panel at every layout, but not its
        ' font: the font is scaled from its designed size and the box fitted to the text again.
        Static fntTrial As Font = lblTrial.Font
        ' Only "Front" picks Panel2; any other side, including an empty one, scales against the
        ' back panel, Panel3.
        Dim pSide As Panel = Panel3
        If stPrintSide = "Front" Then pSide = Panel2
        ' fntTrial is set once, on the first call, so the size is always worked out from the
        ' designed font and repeated calls do not compound. For example, a 24 pt font with
        ' PanelPrint 675 wide and a side 450 wide gives 24 × 675 / 450 = 36 pt.
        lblTrial.Font = New Font(fntTrial.FontFamily, fntTrial.Size * PanelPrint.Width / pSide.Width)
        lblTrial.Size = lblTrial.PreferredSize
        ' Integer division rounds the margin down. For example, a panel 675 wide and a label 200
        ' wide give Left = 475 \ 2 = 237.
        lblTrial.Left = (PanelPrint.Width - lblTrial.Width) \ 2
        lblTrial.Top = (PanelPrint.Height - lblTrial.Height) \ 2
        lblTrial.Visible = True
        ' BringToFront keeps the label above the side's own controls placed on the print panel.
        lblTrial.BringToFront()
    End Sub

    ''' <summary>
    ''' Multiplies the company's print scale by x and y, saves it and redraws the preview.
    ''' </summary>
    Private Sub SizePrintAdjust(ByVal x As Single, ByVal y As Single)
        ' The factor multiplies the stored scale instead of replacing it, so adjustments compound.
        ' For example, 1.1 followed by 0.9 leaves 0.99, not 1.
        DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX") = DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX") * x
        DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintY") = DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintY") * y
        ' The new scale reaches the data file and the preview only through this call.
        SavePrintScale()
    End Sub

    ''' <summary>
    ''' Sets the print scale so the printed side is ID-1 card size, 3.375 by 2.125 inches, at one
    ''' hundredth of an inch to a panel pixel.
    ''' </summary>
    Private Sub SizePrintCreditCard()
        Dim pSide As Panel = Panel3
        If stPrintSide = "Front" Then pSide = Panel2
        ' Each axis is set on its own, so the printed shape is the card's whatever the panel's
        ' shape. For example, a side 450 pixels wide gives PrintX = 337.5 / 450 = 0.75.
        DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX") = 337.5 / pSide.Width
        DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintY") = 212.5 / pSide.Height
        SavePrintScale()
    End Sub

    Private Sub SavePrintScale()
        ' The update command is taken from the builder again before each save. Update writes every
        ' modified row of the company table, not only the print scale.
        adaptorComp.UpdateCommand = cmdBuilderComp.GetUpdateCommand
        Try
            adaptorComp.Update(DSCompany.Tables(0))
        Catch ex As Exception
            ' If the write fails, the changed values stay in memory with the row still marked
            ' modified, and the preview is refreshed anyway.
            HandleExceptions(ex)
        End Try
        ' The refresh button's handler is called directly so the preview redraws with the new
        ' scale.
        btnRefresh_Click(btnRefresh, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Opens the shown profile's boxes for editing: the reverse of what UpdateDB does at its end.
    ''' </summary>
    Private Sub BtnEditEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEditEmp.Click
        ' After this, btnUpdate is the only way back. BtnEditEmp stays disabled until that update
        ' re-enables it.
        txtLastName.Enabled = True
        txtFirstName.Enabled = True
        txtMI.Enabled = True
        txtTelNumber.Enabled = True
        txtDL.Enabled = True
        txtCompanyNumber.Enabled = True
        txtDivision.Enabled = True
        txtPosition1.Enabled = True
        txtDate.Enabled = True
        txtTitle1.Enabled = True
        txtEMail.Enabled = True
        btnUpdate.Enabled = True
        BtnEditEmp.Enabled = False
    End Sub

    Private Sub BtnAddEmpDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddEmpDone.Click
        SaveNewEmployee3()
    End Sub

    Private Sub BtnAddEmpAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddEmpAbort.Click
        ClearNewEmployeeTab()
    End Sub

    Private Sub MIAddEmpAddPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIAddEmpAddPic.Click
        PicBoxUpdate(PictureBoxAddEmp)
    End Sub

    ''' <summary>
    ''' Adds the Add New Company tab's company, with its fifteen label rows, unless its name is in use.
    ''' </summary>
    Private Sub btnAddCompDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCompDone.Click
        ' An empty name is replaced by "Unknown" before the uniqueness check, so the check runs on
        ' the name that will be stored.
        Dim stCompany As String = If(Len(txtAddCompName.Text) > 0, txtAddCompName.Text, "Unknown")
        If Not VerifyAddCompanyName(stCompany) Then
            MsgBox("Company Name '" & stCompany & "' already in use. Please select a new Company Name.", MsgBoxStyle.Critical, "Redundancy")
            txtAddCompName.Text = ""
            txtAddCompName.Focus()
            Return
        End If
        Dim iLogoHeight As Integer = 50
        ' The height defaults to 50 when the box is empty or not numeric. CInt rounds half to
        ' even, so "12.5" becomes 12 and "13.5" becomes 14.
        If IsNumeric(txtAddCompImageHeight.Text) Then iLogoHeight = CInt(txtAddCompImageHeight.Text)
        Dim rowNewComp As DataRow = DSCompany.Tables(0).NewRow()
        rowNewComp.Item("CompanyName") = stCompany
        rowNewComp.Item("AddressStreet") = If(Len(txtAddCompStreet.Text) > 0, txtAddCompStreet.Text, "Unknown")
        rowNewComp.Item("AddressPOBox") = If(Len(txtAddCompPOBox.Text) > 0, txtAddCompPOBox.Text, "Unknown")
        rowNewComp.Item("AddressCity") = If(Len(txtAddCompCity.Text) > 0, txtAddCompCity.Text, "Unknown")
        rowNewComp.Item("AddressState") = If(Len(txtAddCompState.Text) > 0, txtAddCompState.Text, "Unknown")
        rowNewComp.Item("AddressZip") = If(Len(txtAddCompZip.Text) > 0, txtAddCompZip.Text, "Unknown")
        rowNewComp.Item("AddressFloor") = If(Len(txtAddCompFloor.Text) > 0, txtAddCompFloor.Text, "Unknown")
        rowNewComp.Item("Website") = If(Len(txtAddCompWebSite.Text) > 0, txtAddCompWebSite.Text, "Unknown")
        rowNewComp.Item("PhoneNumber") = If(Len(txtAddCompPhone.Text) > 0, txtAddCompPhone.Text, "Unknown")
        rowNewComp.Item("EMail") = If(Len(txtAddCompEMail.Text) > 0, txtAddCompEMail.Text, "Unknown")
        ' Division and the logo file take the box text as it is, with no "Unknown" default, so
        ' they may be stored empty.
        rowNewComp.Item("Division") = txtAddCompDivision.Text
        rowNewComp.Item("FrontLogoFile") = txtAddCompImage.Text
        ' A new company starts with the same logo file and height on both sides.
        rowNewComp.Item("BackLogoFile") = txtAddCompImage.Text
        rowNewComp.Item("FrontLogoHeight") = iLogoHeight
        rowNewComp.Item("BackLogoHeight") = iLogoHeight
        ' The count is read before Rows.Add, so a company added to three others gets CompPos 4. It
        ' sorts last, and its row index is CompPos - 1, which is 3.
        rowNewComp.Item("CompPos") = DSCompany.Tables(0).Rows.Count + 1
        ' A scale of 1 on both axes leaves the print at panel size until it is resized.
        rowNewComp.Item("PrintX") = 1
        rowNewComp.Item("PrintY") = 1
        rowNewComp.Item("FrontEmpPicWidth") = 200
        ' The colours are stored as the text a ColorDialog's ToString gives for white.
        rowNewComp.Item("IDBGColorFront") = "System.Windows.Forms.ColorDialog,  Color: Color [White]"
        rowNewComp.Item("IDBGColorBack") = "System.Windows.Forms.ColorDialog,  Color: Color [White]"
        DSCompany.Tables(0).Rows.Add(rowNewComp)
        Try
            ' The adapter inserts the new row through the command the builder derives.
            adaptorComp.Update(DSCompany.Tables(0))
        Catch ex As Exception
            HandleExceptions(ex)
        End Try
        ' Clearing and refilling replaces the in-memory rows with what the table holds, so any
        ' values set by the database appear. If the insert failed, the unsaved row is dropped
        ' here.
        DSCompany.Clear()
        adaptorComp.Fill(DSCompany)
        AddNewLabelTables(stCompany)
        ClearAddCompany()
        PopulateComboBoxAddEmpCompany()
        ' The company submenu is emptied before it is built again from the reloaded table.
        MICompany0.MenuItems.Clear()
        AddMenuCompanies()
    End Sub

    ''' <summary>
    ''' Changes the background colour of the badge side whose label was right-clicked.
    ''' </summary>
    Private Sub MIFrontBGColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIFrontBGColor.Click
        ' InStr returns the position of "Back", and any nonzero position counts as True. So any
        ' right-clicked control whose name contains "Back" changes the back side, and every other
        ' control changes the front.
        If InStr(ContextMenuLabel.SourceControl.Name, "Back") Then
            UpdateBackPanelBG()
        Else
            UpdatePanelBG()
        End If
        ' The current profile is shown again so the new colour appears.
        PopulateTextBoxes(iGlobPos - 1)
    End Sub

    ''' <summary>
    ''' Steps the height box of the right-clicked logo; the box's own handler resizes and caps it.
    ''' </summary>
    Private Sub MIPicHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIPicHeightLarger.Click, MIPicHeightSmaller.Click
        ' Any sender other than MIPicHeightLarger counts as a step down.
        Dim iStep As Integer = If(sender Is MIPicHeightLarger, 10, -10)
        If ContextMenuPicBox.SourceControl Is BackCompPicBox Or ContextMenuPicBox.SourceControl Is Panel3 Then
            ' Val reads non-numeric text as 0, so "abc" becomes "10" after a step up. Only the
            ' text changes here; the height box's own handler does the resize.
            txtBackCompLogoHeight.Text = Val(txtBackCompLogoHeight.Text) + iStep
        ElseIf ContextMenuPicBox.SourceControl Is PictureBoxAddCompLogo Then
            txtAddCompImageHeight.Text = Val(txtAddCompImageHeight.Text) + iStep
        Else
            ' The front logo is also resized here directly, and its labels are laid out again.
            txtCompanyFrontLogoHeight.Text = Val(txtCompanyFrontLogoHeight.Text) + iStep
            FrontCompPicBox.Height = CInt(txtCompanyFrontLogoHeight.Text)
            SizeFrontLabels()
        End If
    End Sub

    ''' <summary>
    ''' Enters print mode with a preview of one side of the badge at the company's print scale: the
    ''' mirror of what CleanUpAfterFrontPrint restores.
    ''' </summary>
    Private Sub PreviewPrint(ByVal stSide As String)
        ' stPrintSide is read later by TrialLabel and by the card-size and resize code to pick the
        ' panel and method.
        stPrintSide = stSide
        ' The summary checkbox's state is kept in SummarySave so it can be restored after
        ' printing. Meanwhile it is unchecked and hidden.
        SummarySave = CheckBoxSummary.Checked
        CheckBoxSummary.Checked = False
        CheckBoxSummary.Visible = False
        TabControlMain.Visible = False
        Me.BackColor = Color.White
        BtnExit.Visible = False
        lblfind.Visible = False
        txtFind.Visible = False
        lbliComp.Visible = False
        PanelPrint.Visible = True
        If stPrintSide = "Front" Then
            ' The company's stored scale sizes the side; print resizing changes only those stored
            ' values.
            SizeFrontNow(DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX"), DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintY"))
        Else
            SizeBackNow(DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX"), DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintY"))
        End If
        ' The trial label is placed after sizing so it fits the panel's new size.
        TrialLabel()
        EnableButtonBar()
    End Sub

    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn.Click, MenuFilePrintPreview.Click
        PreviewPrint("Front")
    End Sub

    Private Sub BtnBackCreditCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBackCreditCard.Click, MenuFilePrintPreviewBack.Click
        PreviewPrint("Back")
    End Sub

    ''' <summary>
    ''' From the tabs, the menu's print enters print mode first, so the side is printed as the
    ''' print buttons print it there.
    ''' </summary>
    Private Sub MenuFilePrintFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilePrintFront.Click
        ' When print mode is already on, the side already being previewed is printed as it stands.
        If TabControlMain.Visible Then PreviewPrint("Front")
        btnPrintModePrintFront_Click(sender, e)
    End Sub

    Private Sub MenuFilePrintBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilePrintBack.Click
        If TabControlMain.Visible Then PreviewPrint("Back")
        btnPrintModePrintBack_Click(sender, e)
    End Sub

    ''' <summary>
    ''' All three abort routes leave print mode the same way.
    ''' </summary>
    Private Sub AbortPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintModeAbort.Click, MIAbortPrint.Click, MenuFileAbortPrint.Click
        CleanUpAfterFrontPrint()
    End Sub

    ''' <summary>
    ''' The print panel's right-click Resize items: each scales the print by the share it names; a
    ''' tweak is a one per cent step.
    ''' </summary>
    Private Sub MIPrintResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIPrintLarger10.Click, MIPrintLarger20.Click, MIPrintLarger50.Click, MIPrintLarger100.Click, MIPrintLarger200.Click, MIPrintLargerTweak.Click, MIPrintSmaller10.Click, MIPrintSmaller20.Click, MIPrintSmaller50.Click, MIPrintSmallerTweak.Click
        Dim factor As Single
        ' Select Case True takes the first case whose test is True. Every sender not listed, which
        ' here is MIPrintSmallerTweak, gets 0.99.
        Select Case True
            Case sender Is MIPrintLarger10 : factor = 1.1
            Case sender Is MIPrintLarger20 : factor = 1.2
            Case sender Is MIPrintLarger50 : factor = 1.5
            Case sender Is MIPrintLarger100 : factor = 2
            ' "Larger 200" adds 200 per cent, so the size triples; "Larger 100" doubles it.
            Case sender Is MIPrintLarger200 : factor = 3
            Case sender Is MIPrintLargerTweak : factor = 1.01
            Case sender Is MIPrintSmaller10 : factor = 0.9
            Case sender Is MIPrintSmaller20 : factor = 0.8
            Case sender Is MIPrintSmaller50 : factor = 0.5
            Case Else : factor = 0.99
        End Select
        ' The same factor goes on both axes, so the print keeps its shape.
        SizePrintAdjust(factor, factor)
    End Sub

End Class
