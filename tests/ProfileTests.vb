''' <summary>
''' Tests profile editing on the front tab and adding profiles on the Add New Employee tab. Each
''' test drives the form's boxes and buttons, then checks the badge labels, the queued dialog titles
''' in Answered, and rows in tblEmployee read with Scalar. Persistence is checked by restarting with
''' keepData so the same data is reloaded.
''' </summary>
Public Class ProfileTests
    Public Sub EditAndUpdateSavesTheProfile()
        Dim f As Form1a = StartProgram()
        Check(Not f.txtLastName.Enabled AndAlso Not f.btnUpdate.Enabled, "boxes start locked")
        f.BtnEditEmp.PerformClick()
        Check(f.txtLastName.Enabled AndAlso f.btnUpdate.Enabled, "Edit opens the boxes and Update")
        f.txtLastName.Text = "Smith"
        f.btnUpdate.PerformClick()
        ' The badge's first line is rebuilt from the boxes on Update, with the new last name.
        Same("Pat Q Smith", f.lblFront1.Text, "badge after Update")
        Check(Not f.txtLastName.Enabled, "boxes locked again")
        f = StartProgram(keepData:=True)
        Same("Smith", f.txtLastName.Text, "after a restart")
    End Sub

    Public Sub UpdateWithABadDateKeepsTheOldDate()
        Dim f As Form1a = StartProgram()
        f.BtnEditEmp.PerformClick()
        f.txtDate.Text = "not a date"
        f.txtFirstName.Text = "Kim"
        Answer(DialogResult.OK)
        f.btnUpdate.PerformClick()
        Same("Not A Valid Date", String.Join("|", Answered), "message shown")
        ' A bad date is refused on its own: the stored 2027-12-31 stays while the other edited
        ' fields are written.
        Same(New Date(2027, 12, 31), CDate(Scalar("SELECT ExpDate FROM tblEmployee WHERE ID = 1")), "date kept")
        Same("Kim", Scalar("SELECT FirstName FROM tblEmployee WHERE ID = 1"), "the rest is saved")
    End Sub

    Public Sub MovingWithUnsavedEditsAsksAndYesSaves()
        Dim f As Form1a = DataTests.StartWithTwoProfiles()
        f.BtnEditEmp.PerformClick()
        f.txtFirstName.Text = "Robin"
        ' Yes is queued for the save prompt raised by moving to the next profile with edits
        ' pending.
        Answer(DialogResult.Yes)
        f.btnFrontNext.PerformClick()
        Same("Save Employee Changes?", String.Join("|", Answered), "asked")
        Same("Robin", Scalar("SELECT FirstName FROM tblEmployee WHERE ID = 1"), "saved")
        Same("Lee R Zed", f.lblFront1.Text, "moved on")
    End Sub

    Public Sub DeleteRemovesTheProfileButNotTheLast()
        Dim f As Form1a = DataTests.StartWithTwoProfiles()
        Answer(DialogResult.Yes)
        f.btnEmpDelete.PerformClick()
        Same("Delete Record", String.Join("|", Answered), "asked")
        ' The count is compared as a Long.
        Same(1L, Scalar("SELECT COUNT(*) FROM tblEmployee"), "profiles left")
        Same("Lee R Zed", f.lblFront1.Text, "the next profile is shown")
        Answered.Clear()
        Answer(DialogResult.OK)
        ' With one profile left, the second delete is refused with "Delete Aborted" and no row is
        ' removed.
        f.btnEmpDelete.PerformClick()
        Same("Delete Aborted", String.Join("|", Answered), "refused")
        Same(1L, Scalar("SELECT COUNT(*) FROM tblEmployee"), "the last profile stays")
    End Sub

    Public Sub AddNewProfileWithPictureAndDate()
        Dim f As Form1a = StartProgram()
        Dim photo As String = NewPicture()
        f.TabControlMain.SelectedTab = f.TabPageAddEmployee
        f.TxtAddEmpLastName.Text = "Young"
        f.TxtAddEmpFirstName.Text = "Ann"
        f.TxtAddEmpExpDate.Text = "1/15/2029"
        PickFile(photo)
        f.MIAddEmpAddPic.PerformClick()
        Same(photo, f.lblAddEmpPic.Text, "picture chosen")
        Answer(DialogResult.OK)
        f.BtnAddEmpDone.PerformClick()
        Same("Open|New Employee Record", String.Join("|", Answered), "picture dialog and saved message")
        ' The missing middle name shows as "unknown", so removing it leaves two spaces between the
        ' names.
        Same("Ann  Young", f.lblFront1.Text.Replace("unknown", ""), "the new profile is shown")
        Same(New Date(2029, 1, 15), CDate(Scalar("SELECT ExpDate FROM tblEmployee WHERE LastName = 'Young'")), "its own date")
        Same(photo, Scalar("SELECT ImageFileFront FROM tblEmployee WHERE LastName = 'Young'"), "its picture")
        Same("", f.TxtAddEmpLastName.Text, "the tab is emptied")
        f.TabControlMain.SelectedTab = f.TabPageAddEmployee
        f.TxtAddEmpLastName.Text = "Young"
        f.TxtAddEmpFirstName.Text = "Bob"
        Answer(DialogResult.OK)
        f.BtnAddEmpDone.PerformClick()
        ' The search box still holds Young, so both Young profiles match and the first, Ann, is
        ' shown in the boxes and on the badge.
        Same("Profile # 1 of 2 Profiles", f.lblBind.Text, "a second Young, with Young still in the search box")
        Same("Ann", f.txtFirstName.Text, "the boxes show profile 1, as the badge does")
    End Sub

    Public Sub AddNewProfileWithoutDateGetsOneYearAndAbortEmpties()
        Dim f As Form1a = StartProgram()
        f.TabControlMain.SelectedTab = f.TabPageAddEmployee
        f.TxtAddEmpLastName.Text = "Young"
        f.BtnAddEmpAbort.PerformClick()
        Same("", f.TxtAddEmpLastName.Text, "Abort empties the tab")
        Check(f.lblAddEmpRtClick.Visible, "the right-click hint shows again")
        f.TxtAddEmpLastName.Text = "Young"
        Answer(DialogResult.OK)
        f.BtnAddEmpDone.PerformClick()
        ' With no date typed, the expiry is set to today plus one year.
        Same(Today.AddYears(1), CDate(Scalar("SELECT ExpDate FROM tblEmployee WHERE LastName = 'Young'")), "default expiry")
    End Sub
End Class
