''' <summary>
''' Drives the company tabs of Form1a as a user would, then reads the outcome back from the data
''' file through Scalar. Modal boxes are answered from the queue that Answer fills, and their
''' captions in Answered show which message appeared. AddAcme and AddProfile are shared with
''' DesignTests. Tests that need odd data change the file with Sql first, then restart with keepData
''' so the program opens that file.
''' </summary>
Public Class CompanyTests
    ''' <summary>Adds the company Acme on the Add New Company tab, as a user does.</summary>
    Friend Shared Sub AddAcme(ByVal f As Form1a)
        f.TabControlMain.SelectedTab = f.TabPageAddCompany
        f.txtAddCompName.Text = "Acme"
        f.txtAddCompStreet.Text = "1 Road"
        ' The 60 typed here is the FrontLogoHeight that AddCompanyWithLabelsThenAProfileOfIt
        ' expects.
        f.txtAddCompImageHeight.Text = "60"
        f.btnAddCompDone.PerformClick()
    End Sub

    ''' <summary>Adds a profile for the company at the given place in the Add Employee list.</summary>
    Friend Shared Sub AddProfile(ByVal f As Form1a, ByVal lastName As String, ByVal company As Integer)
        f.TabControlMain.SelectedTab = f.TabPageAddEmployee
        ' The index follows the order of the Add Employee list. After AddAcme that list has the
        ' shipped company at 0 and Acme at 1.
        f.ComboBoxAddEmpCompany.SelectedIndex = company
        f.TxtAddEmpLastName.Text = lastName
        f.TxtAddEmpFirstName.Text = "Al"
        ' Queues one OK for the box the save shows. An answer that no box takes stays queued until
        ' the next StartProgram clears it.
        Answer(DialogResult.OK)
        f.BtnAddEmpDone.PerformClick()
    End Sub

    Public Sub AddCompanyWithLabelsThenAProfileOfIt()
        Dim f As Form1a = StartProgram()
        AddAcme(f)
        ' The shipped data has one company, so Acme comes second. Scalar returns SQLite integers
        ' as Long, hence the L suffix here and in the other counts.
        Same(2L, Scalar("SELECT CompPos FROM tblCompany WHERE CompanyName = 'Acme'"), "next CompPos")
        ' The City box was left empty by AddAcme, and the row stores "Unknown" in its place.
        Same("Unknown", Scalar("SELECT AddressCity FROM tblCompany WHERE CompanyName = 'Acme'"), "empty box")
        Same(60L, Scalar("SELECT FrontLogoHeight FROM tblCompany WHERE CompanyName = 'Acme'"), "logo height")
        ' One label row per table for CoID 2, which this test takes to be Acme's id.
        For Each t As String In {"tblFront1", "tblFront7", "tblBack1", "tblBack8"}
            Same(1L, Scalar("SELECT COUNT(*) FROM " & t & " WHERE CoID = 2"), t & " row for Acme")
        Next
        Same("", f.txtAddCompName.Text, "tab emptied")
        Same(2, f.ComboBoxAddEmpCompany.Items.Count, "Add Employee list")
        Same(2, f.MICompany0.MenuItems.Count, "Show Company menu")
        AddProfile(f, "Acmeson", 1)
        Same("Acme", f.lblFront2.Text, "the new profile's badge shows its company")
        ' Restarts on the same file, so the badge for Acmeson is rebuilt from saved data alone.
        f = StartProgram(keepData:=True)
        f.txtFind.Text = "Acmeson"
        Same("Acme", f.lblFront2.Text, "after a restart")
    End Sub

    Public Sub AddCompanyShowsALabelRowThatFailsToSave()
        StartProgram()
        ' RAISE(ABORT) makes every insert into these two label tables fail.
        Sql("CREATE TRIGGER refuseFront BEFORE INSERT ON tblFront3 BEGIN SELECT RAISE(ABORT, 'refused'); END")
        Sql("CREATE TRIGGER refuseBack BEFORE INSERT ON tblBack3 BEGIN SELECT RAISE(ABORT, 'refused'); END")
        Dim f As Form1a = StartProgram(keepData:=True)
        Answer(DialogResult.OK, DialogResult.OK)
        AddAcme(f)
        ' One box per failed row, front and back. tblBack8, filled after them, still gets its row,
        ' so one failed insert does not stop the rest.
        Same(2, Answered.Count, "the front and the back row that failed are shown")
        Same(1L, Scalar("SELECT COUNT(*) FROM tblBack8 WHERE CoID = 2"), "the other rows are saved")
    End Sub

    Public Sub AddCompanyRefusesANameInUse()
        Dim f As Form1a = StartProgram()
        f.TabControlMain.SelectedTab = f.TabPageAddCompany
        f.txtAddCompName.Text = "Sample Company"
        Answer(DialogResult.OK)
        f.btnAddCompDone.PerformClick()
        ' "Sample Company" is the shipped company's name.
        Same("Redundancy", String.Join("|", Answered), "refused")
        Same(1L, Scalar("SELECT COUNT(*) FROM tblCompany"), "no company added")
    End Sub

    Public Sub EditCompanyBrowseUpdateAndRefuseNameInUse()
        Dim f As Form1a = StartProgram()
        AddAcme(f)
        f.TabControlMain.SelectedTab = f.TabPageCompany
        ' Previous from where the Edit Company tab opens lands on the first company.
        f.btnPreviousCompany.PerformClick()
        Same("Sample Company", f.txtCompanyName.Text, "first company")
        f.btnNextCompany.PerformClick()
        Same("Acme", f.txtCompanyName.Text, "Next company")
        Check(Not f.btnNextCompany.Enabled, "Next is off on the last company")
        f.btnPreviousCompany.PerformClick()
        ' Renaming the first company to Acme's name must be refused, just as a new company with a
        ' name in use is.
        f.txtCompanyName.Text = "Acme"
        Answer(DialogResult.OK)
        f.btnUpdateCompany.PerformClick()
        Same("Redundancy", String.Join("|", Answered), "name of another company refused")
        f.txtCompanyName.Text = "Sample Works"
        f.txtCompanyCity.Text = "Shelbyville"
        ' Nothing is queued for this update, since a successful save is expected to raise no box.
        f.btnUpdateCompany.PerformClick()
        Same("Shelbyville", Scalar("SELECT AddressCity FROM tblCompany WHERE CompanyName = 'Sample Works'"), "update saved")
        Answered.Clear()
        Answer(DialogResult.OK)
        ' Setting the text alone caps the value; no button is clicked. So 200 turns into 140 with
        ' a "Limited" box at once.
        f.txtCompanyFrontLogoHeight.Text = "200"
        Same("Limited", String.Join("|", Answered), "height capped")
        Same(140, f.EditCompPicBox.Height, "logo height")
    End Sub

    Public Sub EditCompanyShowsEmptyFields()
        StartProgram()
        Sql("UPDATE tblCompany SET AddressPOBox = NULL, AddressFloor = NULL, Website = NULL")
        Dim f As Form1a = StartProgram(keepData:=True)
        f.TabControlMain.SelectedTab = f.TabPageCompany
        Same("Sample Company", f.txtCompanyName.Text, "the company")
        Same("", f.txtCompanyPOBox.Text, "its empty PO box")
    End Sub

    Public Sub EditCompanyChangesTheLogo()
        Dim f As Form1a = StartProgram()
        Dim logo As String = NewPicture()
        f.TabControlMain.SelectedTab = f.TabPageCompany
        PickFile(logo)
        RightClick(f.ContextMenuPicBox, f.EditCompPicBox, f.MIChangePic)
        Same(logo, Scalar("SELECT FrontLogoFile FROM tblCompany WHERE CompanyID = 1"), "front logo saved")
        Same(logo, Scalar("SELECT BackLogoFile FROM tblCompany WHERE CompanyID = 1"), "back logo saved")
    End Sub

    Public Sub DeleteCompanyRemovesItsProfilesAndLabelsButNotTheOnlyOne()
        Dim f As Form1a = StartProgram()
        f.TabControlMain.SelectedTab = f.TabPageCompany
        Answer(DialogResult.OK)
        ' The delete is refused while only one company exists.
        f.ButtonNewCompDel.PerformClick()
        Same("Delete Error", String.Join("|", Answered), "the only company refused")
        Same(1L, Scalar("SELECT COUNT(*) FROM tblCompany"), "company kept")
        AddAcme(f)
        AddProfile(f, "Acmeson", 1)
        f.MIShowAll.PerformClick()
        Same("Pat Q Sample", f.lblFront1.Text, "the first profile is shown")
        f.TabControlMain.SelectedTab = f.TabPageCompany
        f.btnPreviousCompany.PerformClick()
        Same("Sample Company", f.txtCompanyName.Text, "company to delete")
        f.ButtonNewCompDel.PerformClick()
        Same(0L, Scalar("SELECT COUNT(*) FROM tblCompany WHERE CompanyName = 'Sample Company'"), "company removed")
        Same(0L, Scalar("SELECT COUNT(*) FROM tblEmployee WHERE CompanyID = 1"), "its profiles removed")
        Same(1L, Scalar("SELECT COUNT(*) FROM tblFront1"), "its front label rows removed")
        Same(1L, Scalar("SELECT COUNT(*) FROM tblBack8"), "its back label rows removed")
        Same("Acme", f.txtCompanyName.Text, "the first company left is shown")
        Same("Acme", f.lblFront2.Text, "its profile's badge")
        ' A missing middle name shows as "unknown", so "Al unknown Acmeson" becomes "Al  Acmeson"
        ' with two spaces once it is removed.
        Same("Al  Acmeson", f.lblFront1.Text.Replace("unknown", ""), "the profile left")
        ' A later delete takes the label rows of the company deleted, not of the one added after it.
        f.TabControlMain.SelectedTab = f.TabPageAddCompany
        f.txtAddCompName.Text = "Birch"
        f.btnAddCompDone.PerformClick()
        f.TabControlMain.SelectedTab = f.TabPageCompany
        f.btnPreviousCompany.PerformClick()
        Same("Acme", f.txtCompanyName.Text, "second company to delete")
        f.ButtonNewCompDel.PerformClick()
        ' Label rows get IDs in order of company: shipped 1, Acme 2, Birch 3. Finding 3 in both
        ' tables means Acme's rows went and Birch's stayed.
        Same("3 3", Scalar("SELECT ID FROM tblFront1") & " " & Scalar("SELECT ID FROM tblBack8"), "Birch's label rows are the ones kept")
    End Sub

    Public Sub DeleteCompanyStopsAtAFailedStepAndKeepsTheOtherCompanysLabels()
        Dim f As Form1a = StartProgram()
        AddAcme(f)
        AddProfile(f, "Acmeson", 1)
        ' Acme loses its tblBack1 row, so its delete meets a label table with nothing of Acme's in
        ' it.
        Sql("DELETE FROM tblBack1 WHERE CoID = 2")
        Sql("CREATE TRIGGER keep BEFORE DELETE ON tblEmployee BEGIN SELECT RAISE(ABORT, 'locked'); END")
        f = StartProgram(keepData:=True)
        f.TabControlMain.SelectedTab = f.TabPageCompany
        ' The tab opens on the shipped company, so Next reaches Acme.
        f.btnNextCompany.PerformClick()
        Same("Acme", f.txtCompanyName.Text, "company to delete")
        Answer(DialogResult.OK, DialogResult.OK)
        f.ButtonNewCompDel.PerformClick()
        ' Two answers are queued but only one box appears: the blocked profile delete.
        Same(1, Answered.Count, "the failure is shown")
        Same(1L, Scalar("SELECT COUNT(*) FROM tblCompany WHERE CompanyName = 'Acme'"), "the company is kept with its profile")
        Sql("DROP TRIGGER keep")
        f.ButtonNewCompDel.PerformClick()
        Same(0L, Scalar("SELECT COUNT(*) FROM tblCompany WHERE CompanyName = 'Acme'"), "removed once its profiles can go")
        ' Deleting Acme while it had no tblBack1 row leaves the shipped company's row alone.
        Same(1L, Scalar("SELECT COUNT(*) FROM tblBack1 WHERE CoID = 1"), "the other company's back label kept")
    End Sub
End Class
