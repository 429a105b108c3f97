''' <summary>
''' Drives the badge's right-click menus on labels and pictures, answering each dialog the menu
''' opens. The checks cover the panel and label on screen, the saved column, and the badge after a
''' restart. ChooseColor sets the colour dialog's result directly and answers OK.
''' ClickLightGreenThen and the font test work the dialog's own controls and buttons instead, and
''' PickFile answers file dialogs. Every answer is queued before the click that opens its dialog.
''' </summary>
Public Class DesignTests
    ''' <summary>Answers the next colour dialog by choosing the colour.</summary>
    Private Shared Sub ChooseColor(ByVal f As Form1a, ByVal c As Color)
        AnswerWith(Function(box As Form)
                       ' The program reads the colour from f.ColorDialog after OK, so setting it
                       ' here stands in for picking it.
                       f.ColorDialog.Color = c
                       Return DialogResult.OK
                   End Function)
    End Sub

    ''' <summary>
    ''' Answers the next colour dialog by clicking light green, the third swatch of the top row,
    ''' then the given button.
    ''' </summary>
    Private Shared Sub ClickLightGreenThen(ByVal button As String)
        AnswerWith(Function(box As Form)
                       Dim swatch As Control = AllControls(box).Find(Function(c) c.GetType().Name = "SmallColorControl" AndAlso c.Location = New Point(50, 15))
                       ' OnClick is protected, so it is called through reflection to click the
                       ' swatch as the dialog would see it.
                       GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(swatch, {EventArgs.Empty})
                       ClickButton(box, button)
                       ' None leaves DialogResult to the clicked button, so OK and Cancel close
                       ' the dialog with their own result.
                       Return DialogResult.None
                   End Function)
    End Sub

    Public Sub BackgroundColourOfEachSideIsChosenSavedAndShown()
        Dim f As Form1a = StartProgram()
        Dim front As Color = Color.FromArgb(255, 10, 20, 30)
        Dim back As Color = Color.FromArgb(255, 200, 100, 50)
        ' Light green picked with OK on the front; on the back, clicked and then cancelled, which
        ' leaves the back white.
        ClickLightGreenThen("OK")
        RightClick(f.ContextMenuLabel, f.lblFront2, f.MIFrontBGColor)
        ClickLightGreenThen("Cancel")
        ' The back label uses the same menu item. Its side is taken from the label that RightClick
        ' sets as the menu's source.
        RightClick(f.ContextMenuLabel, f.lblBack2, f.MIFrontBGColor)
        Same(Color.FromArgb(128, 255, 128).ToArgb(), f.Panel2.BackColor.ToArgb(), "light green shown")
        Same(Color.White.ToArgb(), f.Panel3.BackColor.ToArgb(), "back kept white on Cancel")
        ' The saved colour text ends with the colour's own name in brackets.
        Check(CStr(Scalar("SELECT IDBGColorBack FROM tblCompany")).EndsWith("[White]"), "back saved white")
        ChooseColor(f, front)
        RightClick(f.ContextMenuLabel, f.lblFront2, f.MIFrontBGColor)
        Same(front.ToArgb(), f.Panel2.BackColor.ToArgb(), "front shown")
        ChooseColor(f, back)
        RightClick(f.ContextMenuLabel, f.lblBack2, f.MIFrontBGColor)
        Same(back.ToArgb(), f.Panel3.BackColor.ToArgb(), "back shown")
        Same(front.ToArgb(), f.Panel2.BackColor.ToArgb(), "front kept")
        f = StartProgram(keepData:=True)
        Same(front.ToArgb(), f.Panel2.BackColor.ToArgb(), "front after a restart")
        Same(back.ToArgb(), f.Panel3.BackColor.ToArgb(), "back after a restart")
        ' After a company delete, the company left no longer stands at the row of its CompanyID.
        CompanyTests.AddAcme(f)
        CompanyTests.AddProfile(f, "Acmeson", 1)
        f.TabControlMain.SelectedTab = f.TabPageCompany
        f.btnPreviousCompany.PerformClick()
        ' Previous reaches the shipped company, and deleting it leaves Acme as the only company.
        f.ButtonNewCompDel.PerformClick()
        ChooseColor(f, back)
        RightClick(f.ContextMenuLabel, f.lblFront2, f.MIFrontBGColor)
        ChooseColor(f, front)
        RightClick(f.ContextMenuLabel, f.lblBack2, f.MIFrontBGColor)
        ' Front and back are swapped on purpose, so each check shows which side a colour went to.
        Same(back.ToArgb() & " " & front.ToArgb(), f.Panel2.BackColor.ToArgb() & " " & f.Panel3.BackColor.ToArgb(), "Acme's badge after the delete")
        ' With no WHERE, each query reads the only row left, which is Acme's.
        Check(CStr(Scalar("SELECT IDBGColorFront FROM tblCompany")).EndsWith(back.ToString()) AndAlso CStr(Scalar("SELECT IDBGColorBack FROM tblCompany")).EndsWith(front.ToString()), "saved for Acme")
    End Sub

    Public Sub LogoHeightStepsLargerAndSmallerUpTo140()
        Dim f As Form1a = StartProgram()
        RightClick(f.ContextMenuPicBox, f.FrontCompPicBox, f.MIPicHeightLarger)
        ' The height box follows the picture changed on the badge.
        Same("60", f.txtCompanyFrontLogoHeight.Text, "front height box")
        Same(60, f.FrontCompPicBox.Height, "front logo on the badge")
        RightClick(f.ContextMenuPicBox, f.BackCompPicBox, f.MIPicHeightSmaller)
        Same("70", f.txtBackCompLogoHeight.Text, "back height box")
        Same(70, f.BackCompPicBox.Height, "back logo on the badge")
        ' From 140 one step Larger must stay at 140 and show "Limited".
        f.txtCompanyFrontLogoHeight.Text = "140"
        Answer(DialogResult.OK)
        ' The Edit Company picture changes the front logo height, as the check on FrontCompPicBox
        ' shows.
        RightClick(f.ContextMenuPicBox, f.EditCompPicBox, f.MIPicHeightLarger)
        Same("Limited", String.Join("|", Answered), "capped with its message")
        Same(140, f.FrontCompPicBox.Height, "front logo capped")
    End Sub

    Public Sub FontOfALabelIsChosenSavedAndShown()
        Dim f As Form1a = StartProgram()
        AnswerWith(Function(box As Form)
                       ' Picks the font, style and size in the dialog's lists, then clicks OK.
                       For Each c As Control In AllControls(box)
                           If TypeOf c Is ListBox Then
                               Dim list As ListBox = CType(c, ListBox)
                               For Each choice As String In {"DejaVu Serif", "Italic", "16"}
                                   ' Each list takes the one choice it holds, whether family,
                                   ' style or size. The names are tried in every list.
                                   If list.Items.Contains(choice) Then list.SelectedItem = choice
                               Next
                           End If
                       Next
                       ClickButton(box, "OK")
                       Return DialogResult.None
                   End Function)
        RightClick(f.ContextMenuLabel, f.lblFront2, f.CMLblChFont)
        Same("DejaVu Serif", Scalar("SELECT Front2Font FROM tblFront2"), "font saved")
        ' FontStyle.Italic has the value 2.
        Same(2L, Scalar("SELECT Front2FontStyle FROM tblFront2"), "style saved")
        f = StartProgram(keepData:=True)
        Same("DejaVu Serif", f.lblFront2.Font.Name, "font after a restart")
        Same(16.0F, f.lblFront2.Font.Size, "size after a restart")
    End Sub

    Public Sub FontColourOfALabelIsChosenSavedAndShown()
        Dim f As Form1a = StartProgram()
        Dim c As Color = Color.FromArgb(255, 10, 120, 30)
        ChooseColor(f, c)
        RightClick(f.ContextMenuLabel, f.lblBack3, f.MIFontColor)
        Same(c.ToArgb(), f.lblBack3.ForeColor.ToArgb(), "shown")
        ClickLightGreenThen("Cancel")
        RightClick(f.ContextMenuLabel, f.lblBack3, f.MIFontColor)
        ' Cancel must leave the colour chosen before in place.
        Same(c.ToArgb(), f.lblBack3.ForeColor.ToArgb(), "kept on Cancel")
        f = StartProgram(keepData:=True)
        Same(c.ToArgb(), f.lblBack3.ForeColor.ToArgb(), "after a restart")
    End Sub

    Public Sub DataSourceOfALabelIsChangedSavedAndShown()
        Dim f As Form1a = StartProgram()
        RightClick(f.ContextMenuLabel, f.lblFront3, f.MICompCityOnly)
        Same("Springfield", f.lblFront3.Text, "company field")
        RightClick(f.ContextMenuLabel, f.lblBack6, f.MIEmpTitle)
        Same("Clerk", f.lblBack6.Text, "employee field")
        RightClick(f.ContextMenuLabel, f.lblFront4, f.MIEmpLastFirst)
        ' Last and first names are joined with a comma and two spaces.
        Same("Sample,  Pat", f.lblFront4.Text, "composed employee field")
        f = StartProgram(keepData:=True)
        ' The composed field on lblFront4 is not checked after the restart.
        Same("Springfield|Clerk", f.lblFront3.Text & "|" & f.lblBack6.Text, "after a restart")
    End Sub

    Public Sub LogoAndPhotoImagesAreChangedAndSaved()
        Dim f As Form1a = StartProgram()
        ' NewPicture gives a fresh file name each time, so the copy check below cannot match an
        ' earlier file.
        Dim logo As String = NewPicture()
        PickFile(logo)
        RightClick(f.ContextMenuPicBox, f.FrontCompPicBox, f.MIChangePic)
        Same(logo, Scalar("SELECT FrontLogoFile FROM tblCompany"), "front logo saved")
        Dim photo As String = NewPicture()
        PickFile(photo)
        ' MenuItem4 is the photo menu's item that changes the picture, judging by the saved column
        ' checked next.
        RightClick(f.ContextMenuEmpPicBox, f.FrontEmpPicBox, f.MenuItem4)
        Same(photo, Scalar("SELECT ImageFileFront FROM tblEmployee"), "photo saved")
        ' The photo is copied under its own file name into Images beside the program.
        Check(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "Images", IO.Path.GetFileName(photo))), "photo copied into Images")
    End Sub

    Public Sub PhotoWidthIsCappedAt300AndSaved()
        Dim f As Form1a = StartProgram()
        ' Selecting all first makes the typed keystrokes replace the old width.
        f.txtEmpPicWidth.SelectAll()
        TypeInto(f.txtEmpPicWidth, "250")
        Same(250, f.FrontEmpPicBox.Width, "photo width")
        ' Typing shows the Save Width button; only that button writes the width to the file.
        Check(f.btnEmpWidth.Visible, "Save Width offered")
        f.btnEmpWidth.PerformClick()
        Same(250L, Scalar("SELECT FrontEmpPicWidth FROM tblCompany"), "width saved")
        Answer(DialogResult.OK)
        ' 400 is over the limit, so it is cut to 300 with a "Limited" box.
        f.txtEmpPicWidth.Text = "400"
        Same("Limited", String.Join("|", Answered), "capped with its message")
        Same(300, f.FrontEmpPicBox.Width, "width capped")
    End Sub

    Public Sub BackLogoHeightIsSaved()
        Dim f As Form1a = StartProgram()
        f.TabControlMain.SelectedTab = f.TabPageBack
        f.txtBackCompLogoHeight.Text = "100"
        Same(100, f.BackCompPicBox.Height, "back logo on the badge")
        f.btnBackCompLogoHeightSave.PerformClick()
        Same(100L, Scalar("SELECT BackLogoHeight FROM tblCompany"), "saved")
        f = StartProgram(keepData:=True)
        Same(100, f.BackCompPicBox.Height, "after a restart")
    End Sub

    ''' <summary>Rests the pointer on a label; returns how often its window is made once the program idles.</summary>
    Private Shared Function RestOn(ByVal l As Label) As Integer
        Cursor.Position = l.PointToScreen(New Point(l.Width \ 2, l.Height \ 2))
        ' The first idle lets the program react to the pointer arriving. Only the second idle is
        ' counted, when the label should be settled.
        Idle(1000)
        Dim made As Integer
        ' HandleCreated fires each time the label's window is made, so a count above 0 means it is
        ' rebuilt while the pointer rests.
        Dim count As EventHandler = Sub(sender As Object, e As EventArgs) made += 1
        AddHandler l.HandleCreated, count
        Idle(1000)
        RemoveHandler l.HandleCreated, count
        Return made
    End Function

    Public Sub RestingOnALabelOutlinesItOnceAndKeepsTheOthersInView()
        Dim f As Form1a = StartProgram()
        Dim made As Integer = RestOn(f.lblFront2)
        Check(made = 0 AndAlso f.lblFront2.BorderStyle = BorderStyle.FixedSingle, "front label outlined and idle, windows made meanwhile: " & made)
        f.TabControlMain.SelectedTab = f.TabPageBack
        made = RestOn(f.lblBack2)
        Check(made = 0 AndAlso f.lblBack2.BorderStyle = BorderStyle.FixedSingle, "back label outlined and idle, windows made meanwhile: " & made)
        ' A point at the corner of the tab page lies off every label.
        Cursor.Position = f.TabPageBack.PointToScreen(New Point(2, 2))
        Idle(1000)
        Check(f.lblBack2.BorderStyle = BorderStyle.None, "outline gone on leaving")
        ' lblBack2 lies under lblBack1, the expiry date, which overlaps it; lblBack2 shows no text there.
        Dim colours As New HashSet(Of Integer)
        Using shot As New Bitmap(f.lblBack1.Width, f.lblBack1.Height)
            ' Captures the screen where lblBack1 lies, so whatever covers the expiry date shows in
            ' the shot.
            Graphics.FromImage(shot).CopyFromScreen(f.lblBack1.PointToScreen(Point.Empty), Point.Empty, shot.Size)
            For x As Integer = 0 To shot.Width - 1
                For y As Integer = 0 To shot.Height - 1
                    colours.Add(shot.GetPixel(x, y).ToArgb())
                Next
            Next
        End Using
        ' A plain background gives one or two colours. More than two means text is drawn there.
        Check(colours.Count > 2, "the expiry date is in view")
    End Sub

    Public Sub SummaryIsTurnedOffOnAndHidden()
        Dim f As Form1a = StartProgram()
        Check(f.lblSumEmployee.Text.StartsWith("Sample"), "summary of the profile")
        f.CheckBoxSummary.Checked = False
        Check(Not f.PanelSummary.Visible, "Summary Info off")
        f.CheckBoxSummary.Checked = True
        Check(f.PanelSummary.Visible, "Summary Info on")
        f.MIHideSummary.PerformClick()
        Check(Not f.PanelSummary.Visible, "hidden from its menu")
        ' Visiting the Back tab each round shows the panel again before the next Add tab is
        ' checked.
        For Each addTab As TabPage In {f.TabPageAddCompany, f.TabPageAddEmployee}
            f.TabControlMain.SelectedTab = f.TabPageBack
            Check(f.PanelSummary.Visible, "shown on the back")
            f.TabControlMain.SelectedTab = addTab
            Check(Not f.PanelSummary.Visible, "hidden on " & addTab.Text)
        Next
    End Sub
End Class
