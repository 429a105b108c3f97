''' <summary>
''' Checks the profile navigation and the Review Data grid on two profiles of the shipped company.
''' StartWithTwoProfiles inserts the second profile straight into the data file and restarts so the
''' program loads both. GridRows counts the rows of the DataTable bound to the grid, so each search
''' can be measured by the rows it leaves.
''' </summary>
Public Class DataTests
    ''' <summary>Starts the program with a second profile, Lee Zed of the shipped company.</summary>
    Friend Shared Function StartWithTwoProfiles() As Form1a
        StartProgram()
        ' CompanyID 1 ties Lee Zed to the shipped company, so the company menu later counts two
        ' profiles for it.
        Sql("INSERT INTO tblEmployee (CompanyID, CoIDNumber, LastName, FirstName, Middle, DLNumber, Position1, Title1, TelNumber, Division, EMail, ExpDate, ImageFileFront, ImageFileBack, MiscNumber) " &
            "VALUES (1, '2002', 'Zed', 'Lee', 'R', 'D7654321', 'Boss', 'Chief', '200', 'Main', 'lee@company.example', '2028-06-30 00:00:00', '', '', '1')")
        Return StartProgram(keepData:=True)
    End Function

    Private Shared Function GridRows(ByVal f As Form1a) As Integer
        Return CType(f.myGrid.DataSource, DataTable).Rows.Count
    End Function

    Public Sub StartsOnTheFirstProfileFrontAndBack()
        Dim f As Form1a = StartWithTwoProfiles()
        Same("Profile # 1 of 2 Profiles", f.lblBind.Text, "front counter")
        Same("Pat Q Sample", f.lblFront1.Text, "front name label")
        Same("Sample Company", f.lblFront2.Text, "front company label")
        Same("100 Main Street", f.lblFront3.Text, "front street label")
        Same("Sample", f.txtLastName.Text, "profile box")
        Check(f.FrontCompPicBox.Image IsNot Nothing AndAlso f.FrontEmpPicBox.Image IsNot Nothing, "logo and photo shown")
        f.TabControlMain.SelectedTab = f.TabPageBack
        Same("Profile # 1 of 2 Profiles", f.lblRecCountBack.Text, "back counter")
        ' Only the prefix is checked, since the text after it comes from the stored date.
        Check(f.lblBack1.Text.StartsWith("Expires: "), "back expiry label: " & f.lblBack1.Text)
        Same("Pat Q Sample", f.lblBack2.Text, "back name label")
        Same("D1234567", f.lblBack7.Text, "back licence label")
    End Sub

    Public Sub NextAndPreviousMoveThroughProfilesAndStopAtTheEnds()
        Dim f As Form1a = StartWithTwoProfiles()
        Check(Not f.btnFrontPrev.Enabled, "Previous is off on the first profile")
        f.btnFrontNext.PerformClick()
        Same("Profile # 2 of 2 Profiles", f.lblBind.Text, "after Next")
        Same("Lee R Zed", f.lblFront1.Text, "badge after Next")
        Check(Not f.btnFrontNext.Enabled, "Next is off on the last profile")
        f.TabControlMain.SelectedTab = f.TabPageBack
        ' Lets the tab change be handled before the back buttons are read.
        Application.DoEvents()
        Check(Not f.btnBackNext.Enabled, "back Next is off on the last profile")
        f.btnBackPrev.PerformClick()
        Same("Profile # 1 of 2 Profiles", f.lblRecCountBack.Text, "after back Previous")
        Same("Pat Q Sample", f.lblBack2.Text, "back after Previous")
        Check(Not f.btnBackPrev.Enabled AndAlso f.btnBackNext.Enabled, "back buttons on the first profile")
        f.btnBackNext.PerformClick()
        Same("Lee R Zed", f.lblBack2.Text, "back after Next")
    End Sub

    Public Sub ReviewDataListsFindsAndShowsCompanies()
        Dim f As Form1a = StartWithTwoProfiles()
        f.TabControlMain.SelectedTab = f.TabPageReview
        Same(2, GridRows(f), "profiles listed")
        ' The find matches the start of the last name. "Ze" keeps Zed only, and the profile shown
        ' follows the match.
        f.txtFind.Text = "Ze"
        Same(1, GridRows(f), "profiles whose last name starts with Ze")
        Same("Zed", f.txtLastName.Text, "the found profile is shown")
        ' With tblCompany renamed, the next search fails. Whatever it throws is swallowed so the
        ' test can go on.
        Sql("ALTER TABLE tblCompany RENAME TO tblAway")
        Try
            f.txtFind.Text = "Sa"
        Catch
        End Try
        Sql("ALTER TABLE tblAway RENAME TO tblCompany")
        f.txtFind.Text = "Ze"
        ' The same search works again once the table is back, so a failed search leaves the find
        ' usable.
        Same(1, GridRows(f), "a search after one that failed")
        f.MIShowAll.PerformClick()
        Same(2, GridRows(f), "all profiles again")
        Same(1, f.MICompany0.MenuItems.Count, "one company under Show Company")
        Same("Sample Company (2 Profiles)", f.MICompany0.MenuItems(0).Text, "company with its profile count")
        f.txtFind.Text = "Ze"
        ' The company item lists all of its profiles even though "Ze" had narrowed the grid to
        ' one.
        f.MICompany0.MenuItems(0).PerformClick()
        Same(2, GridRows(f), "the company's profiles")
    End Sub
End Class
