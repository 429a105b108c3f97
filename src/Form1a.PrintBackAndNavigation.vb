' Drives the back side of a badge print layout and record navigation for companies and employees.
' SizeBackNow copies each visible back label and the back logo onto matching print controls,
' scales their fonts, then scales the whole print panel and places it. PrintDoc_PrintPage draws
' the prepared Print_Image. The company buttons move iCompPos and the employee buttons move
' iGlobPos; both positions are one-based, so every row lookup subtracts 1. SaveNewEmployee3 builds
' a new tblEmployee row from the add-employee tab, filling "unknown" for empty fields, saves it,
' reloads data and jumps to the first employee.
#Region "Imported Namespaces"

Imports System.Data.OleDb

#End Region

Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' x and y are scale factors clamped into 0.1 to 2. Each print label takes its size, top, text
    ''' and colors from its back label, and its font size is multiplied by x only. PanelPrint.Scale
    ''' then multiplies the panel and its children by x and y. For example, with x = 1.5, a 10 pt
    ''' back label gets a 15 pt print font, and a 100 pixel wide label becomes about 150 wide after
    ''' the scale.
    ''' </summary>
    Private Sub SizeBackNow(ByVal x As Single, ByVal y As Single)
        'list of all controls on Panel3 (PanelPrint) and their collections (Back captons are sometimes in clusters on Panel3)

        '(
        '        LblPrint1      lblback1           PrintCompPicBox       BackCompPicBox
        '        lblPrint2      lblback2           LblPrint7             lblBack7
        '        lblPrint3      lblback3           lblPrint8             lblBack8
        '        lblPrint4      lblback4       
        '        lblPrint5      lblback5
        '        lblPrint6      lblback6
        '                                     )
        Dim im2 As Image
        Dim img As Image
        Dim dlef As Object
        dlef = PrintEmpPicBox.Width
        ' The title shows the PrintX value of the current company; iCompPos is one-based, hence
        ' the -1 row index.
        Me.Text = ":Magnification = " & Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1).Item("PrintX")
        Me.Refresh()
        ' A zero factor would give a zero font size, which the Font constructor rejects, so it is
        ' raised to 0.1.
        If x = 0 Then
            x = 0.1!
        End If
        If y = 0 Then
            y = 0.1!
        End If
        ' Factors above 2 are cut to 2; for example, 3.5 becomes 2.
        If x > 2 Then
            x = 2
        End If
        If y > 2 Then
            y = 2
        End If
        ' The print panel takes Panel3's size and color before its children are laid out, so Scale
        ' starts from the design size.
        PanelPrint.Width = Panel3.Width
        PanelPrint.Height = Panel3.Height
        PanelPrint.BackColor = Panel3.BackColor
        PrintEmpPicBox.Visible = False
        PanelSummary.Visible = False
        ' dlef is reset to 0 so labels 1 to 6 and the company picture sit at the panel's left
        ' edge.
        dlef = 0
        'size back side for details
        PrintCompPicBox.Left = dlef
        Me.Text = ":Magnification = " & Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1).Item("PrintX") & " Generating High Quality Image Files... "
        Dim FrontLogo As String
        ' The back logo path comes from the BackLogoFile column. If it fails to load, the bundled
        ' image is tried, and after that im2 is Nothing.
        FrontLogo = Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1).Item("BackLogoFile")
        Try                                                                             'mycode workaround
            im2 = Image.FromFile(FrontLogo)
        Catch                                                                           'mycode workaround
            Try                                                                         'mycode workaround
                im2 = Image.FromFile(Application.StartupPath & "/Images/BadgerSystemFrontCompPic.jpg")
            Catch                                                                       'mycode workaround
                im2 = Nothing
            End Try                                                                     'mycode workaround
        End Try                                                                         'mycode workaround
        img = MakePrintThumb(im2, PrintCompPicBox)                                      'mycode workaround
        PrintCompPicBox.Image = img
        im2.Dispose()
        Me.Text = ":Magnification = " & Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1).Item("PrintX")
        ' The company picture keeps the back picture's height but spans the full panel width.
        PrintCompPicBox.Height = BackCompPicBox.Height
        PrintCompPicBox.Width = PanelPrint.Width
        LblPrint1.Height = lblBack1.Height
        LblPrint1.Width = lblBack1.Width                                          'keep pace with mypicbox resize
        LblPrint1.Left = dlef
        LblPrint1.Top = lblBack1.Top
        LblPrint1.Text = lblBack1.Text
        Dim NewFont1 As Font
        ' SizeInPoints is paired with GraphicsUnit.Point so the multiplied size stays in the same
        ' unit. For example, 12 pt with x = 0.5 gives 6 pt.
        NewFont1 = New Font(lblBack1.Font.FontFamily, lblBack1.Font.SizeInPoints * x, lblBack1.Font.Style, GraphicsUnit.Point, CType(0, Byte))
        LblPrint1.Font = NewFont1
        ' Label 1 uses Panel3's background, while labels 2 to 8 copy their back label's
        ' background.
        LblPrint1.BackColor = Panel3.BackColor
        Dim foreColorText As String
        foreColorText = lblFront1.ForeColor.ToString
        LblPrint1.ForeColor = lblBack1.ForeColor
        foreColorText = LblPrint1.ForeColor.ToString
        ' Labels 2 to 6 follow the same copy pattern as label 1, each left-aligned at dlef.
        lblPrint2.Height = lblBack2.Height
        lblPrint2.Width = lblBack2.Width                                          'keep pace with mypicbox resize
        lblPrint2.Left = dlef
        lblPrint2.Top = lblBack2.Top
        lblPrint2.Text = lblBack2.Text
        NewFont1 = New Font(lblBack2.Font.FontFamily, lblBack2.Font.SizeInPoints * x, lblBack2.Font.Style, GraphicsUnit.Point, CType(0, Byte))
        lblPrint2.Font = NewFont1
        lblPrint2.BackColor = lblBack2.BackColor
        lblPrint2.ForeColor = lblBack2.ForeColor
        lblPrint3.Height = lblBack3.Height
        lblPrint3.Width = lblBack3.Width                                          'keep pace with mypicbox resize
        lblPrint3.Left = dlef
        lblPrint3.Top = lblBack3.Top
        lblPrint3.Text = lblBack3.Text
        NewFont1 = New Font(lblBack3.Font.FontFamily, lblBack3.Font.SizeInPoints * x, lblBack3.Font.Style, GraphicsUnit.Point, CType(0, Byte))
        lblPrint3.Font = NewFont1
        lblPrint3.BackColor = lblBack3.BackColor
        lblPrint3.ForeColor = lblBack3.ForeColor
        lblPrint4.Height = lblBack4.Height
        lblPrint4.Width = lblBack4.Width                                          'keep pace with mypicbox resize
        lblPrint4.Left = dlef
        lblPrint4.Top = lblBack4.Top
        lblPrint4.Text = lblBack4.Text
        NewFont1 = New Font(lblBack4.Font.FontFamily, lblBack4.Font.SizeInPoints * x, lblBack4.Font.Style, GraphicsUnit.Point, CType(0, Byte))
        lblPrint4.Font = NewFont1
        lblPrint4.BackColor = lblBack4.BackColor
        lblPrint4.ForeColor = lblBack4.ForeColor
        lblPrint5.Height = lblBack5.Height
        lblPrint5.Width = lblBack5.Width                                          'keep pace with mypicbox resize
        lblPrint5.Left = dlef
        lblPrint5.Top = lblBack5.Top
        lblPrint5.Text = lblBack5.Text
        NewFont1 = New Font(lblBack5.Font.FontFamily, lblBack5.Font.SizeInPoints * x, lblBack5.Font.Style, GraphicsUnit.Point, CType(0, Byte))
        lblPrint5.Font = NewFont1
        lblPrint5.BackColor = lblBack5.BackColor
        lblPrint5.ForeColor = lblBack5.ForeColor
        lblPrint6.Height = lblBack6.Height
        lblPrint6.Width = lblBack6.Width                                          'keep pace with mypicbox resize
        lblPrint6.Left = dlef
        lblPrint6.Top = lblBack6.Top
        lblPrint6.Text = lblBack6.Text
        NewFont1 = New Font(lblBack6.Font.FontFamily, lblBack6.Font.SizeInPoints * x, lblBack6.Font.Style, GraphicsUnit.Point, CType(0, Byte))
        lblPrint6.Font = NewFont1
        lblPrint6.BackColor = lblBack6.BackColor
        lblPrint6.ForeColor = lblBack6.ForeColor
        Dim tct As Integer
        Dim Wd As Integer
        Wd = PanelPrint.Width
        tct = lblBack7.Width
        lblPrint7.Height = lblBack7.Height
        lblPrint7.Width = lblBack7.Width                                          'keep pace with mypicbox resize
        ' Labels 7 and 8 keep their back label's Left instead of dlef, and label 7 aligns its text
        ' to the bottom center.
        lblPrint7.Left = lblBack7.Left
        lblPrint7.Top = lblBack7.Top
        lblPrint7.Text = lblBack7.Text
        lblPrint7.TextAlign = ContentAlignment.BottomCenter
        NewFont1 = New Font(lblBack7.Font.FontFamily, lblBack7.Font.SizeInPoints * x, lblBack7.Font.Style, GraphicsUnit.Point, CType(0, Byte))
        lblPrint7.Font = NewFont1
        lblPrint7.BackColor = lblBack7.BackColor
        lblPrint7.ForeColor = lblBack7.ForeColor
        lblPrint8.Height = lblBack8.Height
        lblPrint8.Width = lblBack8.Width                                          'keep pace with mypicbox resize
        lblPrint8.Left = lblBack8.Left
        lblPrint8.Top = lblBack8.Top
        lblPrint8.Text = lblBack8.Text
        NewFont1 = New Font(lblBack8.Font.FontFamily, lblBack8.Font.SizeInPoints * x, lblBack8.Font.Style, GraphicsUnit.Point, CType(0, Byte))
        lblPrint8.Font = NewFont1
        lblPrint8.BackColor = lblBack8.BackColor
        lblPrint8.ForeColor = lblBack8.ForeColor


        ' PictureBox6 and the hidden PrintEmpPicBox are not copied from the badge like the
        ' children above, so they take their designed and front sizes again; else Scale would
        ' multiply them once more at every layout.
        PictureBox6.Bounds = New Rectangle(71, -62, 252, 62)
        PrintEmpPicBox.Size = FrontEmpPicBox.Size
        'size and center back
        PanelPrint.Scale(x, y)
        Me.Text = ":Magnification = " & Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1).Item("PrintX")
        ' The panel is placed at a fixed offset after scaling, so the scale does not move it.
        PanelPrint.Top = 15
        PanelPrint.Left = 20
        'tabs
        PanelPrintMode.Dock = DockStyle.Bottom
        SurroundObject(10, 5, 8, PanelPrint)
        'note: this routine is same as Preview printing for image back
    End Sub        'key routine
    ''' <summary>
    ''' Only one page is printed, because HasMorePages keeps its default of False. The image is
    ''' drawn at 20,20 in its own pixel size.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        e.Graphics.DrawImage(Print_Image, 20, 20)   'print the object created by wuRenderToBitmap() for printing
    End Sub
    ''' <summary>
    ''' The position stops at 1, so pressing Previous on the first company reloads that same
    ''' company. If the front logo path fails, the bundled image is loaded instead.
    ''' </summary>
    Private Sub MoveBackwardCompany()
        If iCompPos > 1 Then
            iCompPos -= 1
        End If
        Dim FrontLogo As String
        Dim imFront As Image
        Try
            FrontLogo = Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1).Item("FrontLogoFile")
            imFront = Image.FromFile(FrontLogo)
        Catch
            FrontLogo = Application.StartupPath & "/Images/BadgerSystemFrontCompPic.jpg"
            imFront = Image.FromFile(FrontLogo)
        End Try
        Me.EditCompPicBox.Image = imFront
        PopulateCompanyTextBoxes(iCompPos)
    End Sub
    ''' <summary>
    ''' The box height is taken from txtCompanyFrontLogoHeight, so that text must convert to a
    ''' number. The box is placed so its bottom sits 30 pixels above the text box: with the text box
    ''' at top 400 and height 120, the picture's top is 250.
    ''' </summary>
    Private Sub UpdateCompanyLogo()
        'comment the following four lines if you want to save the edited picture for the duration of the running of the mainform
        'if you leave them in, the edited front pic is lost every time you nav to another record
        Dim FrontLogo As String
        Dim imFront As Image
        Try
            FrontLogo = Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1).Item("FrontLogoFile")
            imFront = Image.FromFile(FrontLogo)
        Catch
            FrontLogo = Application.StartupPath & "/Images/BadgerSystemFrontCompPic.jpg"
            imFront = Image.FromFile(FrontLogo)
        End Try
        Me.EditCompPicBox.Image = imFront
        EditCompPicBox.Height = txtCompanyFrontLogoHeight.Text
        EditCompPicBox.Top = (txtCompanyFrontLogoHeight.Top - 30 - CInt(txtCompanyFrontLogoHeight.Text))
    End Sub
    ''' <summary>
    ''' The position from GetCompanyPosition is compared with the row count. With 5 companies and
    ''' position 3, iCompPos becomes 4; at position 5 it stays, but the logo and fields are still
    ''' reloaded.
    ''' </summary>
    Private Sub MoveForwardCompany()
        Dim CurCompCntr As String
        Dim MaxCntr As Double

        CurCompCntr = Me.GetCompanyPosition
        MaxCntr = DSCompany.Tables(0).Rows.Count
        If MaxCntr > CurCompCntr Then
            iCompPos = CInt(CurCompCntr) + 1
        Else
        End If
        UpdateCompanyLogo()
        PopulateCompanyTextBoxes(iCompPos)
    End Sub
    Private Sub btnPreviousCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousCompany.Click
        MoveBackwardCompany()
    End Sub
    Private Sub btnNextCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextCompany.Click
        MoveForwardCompany()
    End Sub
    ''' <summary>
    ''' The company position is saved before the update and reload and written back afterwards, so
    ''' the same company stays shown. The employee position returns to the first record.
    ''' </summary>
    Private Sub UpdateCompany()
        Dim CompNum As Integer
        CompNum = iCompPos
        UpdateCompanyDB(CompNum)
        FillDataSet()
        iGlobPos = 1
        iCompPos = CompNum
        PopulateCompanyTextBoxes(iCompPos)
        btnUpdateCompany.Enabled = False
    End Sub
    Private Sub btnUpdateCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateCompany.Click
        Dim YES As Boolean
        YES = True
        Dim NewCompanyName As String
        'checking to see if the company to be edited doesn't already exist (excluding CompanyName in CurRecord Position)
        NewCompanyName = txtCompanyName.Text
        ' A True result from VerifyEditCompanyName lets the update go ahead. Otherwise the name
        ' box is cleared and focused for a new entry. The company combo list is refilled in both
        ' cases.
        If Me.VerifyEditCompanyName(NewCompanyName) = YES Then
            UpdateCompany()
            btnUpdateCompany.Enabled = True
        Else
            MsgBox("Company Name '" & NewCompanyName & "' already in use. Please select a new Company Name.", MsgBoxStyle.Critical, "Redundancy")
            txtCompanyName.Text = ""
            txtCompanyName.Focus()      'set focus to CompanyName textbox
        End If
        PopulateComboBoxAddEmpCompany()
    End Sub
    Private Sub btnBackPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackPrev.Click
        Dim myNowPos As Integer
        ' Pending changes are handled before the position moves, so they apply to the record being
        ' left.
        CheckForChanges()           'src 
        ' At the first record the position stays at 1. The zero-based row index passed on is then
        ' 0.
        If (Me.iGlobPos = 1) Then
        Else
            Me.iGlobPos = Me.iGlobPos - 1
        End If
        myNowPos = Me.iGlobPos - 1
        PreviousNextButtons()       'src 
        PopulateTextBoxes(myNowPos)   'object was reduced so populate with current record
    End Sub
    Private Sub btnBackNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackNext.Click
        'take care of any changes saved or not
        Dim myNowPos As Integer
        Dim MaxCntr As Integer
        MaxCntr = DSGlobal.Tables(0).Rows.Count
        ' Nothing moves on an empty table, but the navigation buttons are still refreshed below.
        If MaxCntr > 0 Then
            CheckForChanges()          't for changes & src logic
            ' The position stops at the row count. For example, with 3 rows and position 3 it
            ' stays at 3, and row index 2 is shown again.
            If (Me.iGlobPos < MaxCntr) Then 'CurrentRec_Already Incd.
                Me.iGlobPos = (Me.iGlobPos + 1)
                Me.btnFrontPrev.Enabled = True
            End If
            myNowPos = Me.iGlobPos - 1
            PopulateTextBoxes(myNowPos)
        End If
        PreviousNextButtons()   'Bounce off ends
    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim AddressPK As Integer
        ' The ID of the current employee row, chosen through the one-based iGlobPos, picks the
        ' database record to update.
        AddressPK = Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1).Item("ID")
        UpdateDB(AddressPK)
    End Sub
    Private Sub btnAddNewEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dnow As Date
        Dim dnew As Date
        Dim dstr As String
        dnow = Today
        ' The default expiry is one year after today, turned into text in the current culture's
        ' date format.
        dnew = DateAdd(DateInterval.Year, 1, dnow)
        dstr = CDate(dnew)           'want this in ymd format
        Me.txtDate.Text = dstr
        Me.lblBind.Text = "Add New Employee Data"
        Me.txtLastName.Text = ""
        Me.txtFirstName.Text = ""
        Me.txtMI.Text = ""
        Me.txtCompanyNumber.Text = ""
        Me.txtDL.Text = ""
        Me.txtPosition1.Text = ""
        Me.txtTitle1.Text = ""
        Me.txtTelNumber.Text = ""
        Me.txtDivision.Text = ""
        ' Editing is turned off and saving on while the cleared form holds new data.
        Me.BtnEditEmp.Enabled = False
        Me.btnUpdate.Enabled = True
        PreviousNextButtons()
        ComboCompany.Enabled = True
        ComboCompany.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub
    ''' <summary>
    ''' The whole tblEmployee table is read so NewRow gets its schema. OleDbCommandBuilder derives
    ''' the insert command from the SELECT, and only the one added row is sent by Update.
    ''' </summary>
    Private Sub SaveNewEmployee3()
        Dim command = "SELECT * FROM tblEmployee"
        Dim empDataSet = New DataSet
        Dim dataAdapter = New OleDbDataAdapter(command, connect)
        Dim commandBuilder = New OleDbCommandBuilder(dataAdapter)
        Dim testdate As Date
        connect.Open()
        dataAdapter.Fill(empDataSet, "tblEmployee")

        Dim datarowv As DataRow = CType(empDataSet.Tables(0).NewRow(), DataRow)

        Dim maxcnt As Integer
        maxcnt = empDataSet.Tables(0).Rows.Count
        Dim Comname As String
        Dim Comnum As Integer
        Dim compositioner As Integer
        Dim dt As String
        Dim fil As String
        Dim Fn As String
        Dim FNext As String
        Dim Ln As String
        Dim LNew As String
        Dim myBuild As String
        Dim myloc As String
        Dim tstamp As String
        Dim myIpic As String

        Comname = Me.ComboBoxAddEmpCompany.Text
        maxcnt = DSCompany.Tables(0).Rows.Count - 1
        ' Every company row is checked, so if names repeat, the last match's CompanyID wins. If
        ' nothing matches, Comnum stays 0 and then takes maxcnt, the last row index.
        For q As Integer = 0 To maxcnt
            If DSCompany.Tables(0).Rows(q).Item("CompanyName") = Comname Then
                Comnum = Me.DSCompany.Tables(0).Rows(q).Item("CompanyID")
            End If
        Next
        If Comnum = 0 Then
            Comnum = maxcnt
        End If
        compositioner = ComboBoxAddEmpCompany.SelectedIndex
        If CInt(compositioner) < 0 Then
            compositioner = 0
        ElseIf CInt(compositioner) > maxcnt Then
            compositioner = 0
        End If
        datarowv.Item("CompanyID") = compositioner

        ' Each text field below is copied when it is not empty and otherwise stored as "unknown".
        If Len(Me.TxtAddEmpCoID.Text) > 0 Then
            datarowv.Item("CoIDNumber") = TxtAddEmpCoID.Text
        Else
            datarowv.Item("CoIDNumber") = "unknown"
        End If
        ' testdate is passed to GetDateYear and becomes the expiry when the expiry box is empty.
        ' Text that the column cannot take falls back to today.
        GetDateYear(testdate)
        If Len(Me.TxtAddEmpExpDate.Text) > 0 Then
            Try
                datarowv.Item("ExpDate") = TxtAddEmpExpDate.Text
            Catch
                datarowv.Item("ExpDate") = Today
            End Try
        Else
            datarowv.Item("ExpDate") = testdate
        End If
        datarowv.Item("CompanyID") = Comnum
        If Len(Me.TxtAddEmpLastName.Text) > 0 Then
            datarowv.Item("LastName") = TxtAddEmpLastName.Text
            Ln = TxtAddEmpLastName.Text
        Else
            datarowv.Item("LastName") = "unknown"
            Ln = "unknown"
        End If
        If Len(Me.TxtAddEmpFirstName.Text) > 0 Then
            datarowv.Item("FirstName") = TxtAddEmpFirstName.Text
        Else
            datarowv.Item("FirstName") = "unknown"
        End If
        If Len(Me.TxtAddEmpMI.Text) > 0 Then
            datarowv.Item("Middle") = TxtAddEmpMI.Text
        Else
            datarowv.Item("Middle") = "unknown"
        End If
        ' With no picture chosen, both image columns store the path of the bundled click image
        ' under the Images folder.
        myloc = Application.StartupPath & "/Images/"               'locate the image file
        myIpic = lblAddEmpPic.Text                                      'get the file for stub txtb
        tstamp = "BadgerSystemclick.jpg" 'Get file substituted
        If Len(myIpic) > 0 Then
            datarowv.Item("ImageFileFront") = myIpic                      'the entry nito the db is put in here
            datarowv.Item("ImageFileBack") = myIpic
        Else
            datarowv.Item("ImageFileFront") = myloc & tstamp              'the entry nito the db is put in here
            datarowv.Item("ImageFileBack") = myloc & tstamp
        End If

        If Len(Me.TxtAddEmpPosition.Text) > 0 Then
            datarowv.Item("Position1") = TxtAddEmpPosition.Text
        Else
            datarowv.Item("Position1") = "unknown"
        End If
        If Len(Me.TxtAddEmpDLNum.Text) > 0 Then
            datarowv.Item("DLNumber") = TxtAddEmpDLNum.Text
        Else
            datarowv.Item("DLNumber") = "unknown"
        End If
        If Len(Me.TxtAddEmpCoID.Text) > 0 Then
            datarowv.Item("CoIDNumber") = TxtAddEmpCoID.Text
        Else
            datarowv.Item("CoIDNumber") = "unknown"
        End If
        datarowv.Item("MiscNumber") = "1"
        If Len(Me.TxtAddEmpTelExt.Text) > 0 Then
            datarowv.Item("TelNumber") = TxtAddEmpTelExt.Text
        Else
            datarowv.Item("TelNumber") = "unknown"
        End If
        If Len(Me.TxtAddEmpDivision.Text) > 0 Then
            datarowv.Item("Division") = TxtAddEmpDivision.Text
        Else
            datarowv.Item("Division") = "unknown"
        End If
        If Len(Me.TxtAddEmpTitle.Text) > 0 Then
            datarowv.Item("Title1") = TxtAddEmpTitle.Text
        Else
            datarowv.Item("Title1") = "unknown"
        End If

        If Len(Me.TxtAddEmpEMail.Text) > 0 Then
            datarowv.Item("EMail") = TxtAddEmpEMail.Text
        Else
            datarowv.Item("EMail") = "unknown"
        End If
        ' The new row stays in the Added state until Update writes it. AcceptChanges then marks it
        ' unchanged.
        empDataSet.Tables(0).Rows.Add(datarowv)

        Try
            dataAdapter.Update(empDataSet, "tblEmployee")

            empDataSet.Tables(0).AcceptChanges()

            MsgBox("Employee Data Successfully Saved", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "New Employee Record")

        Catch eh As Exception
            ' On a failed save the error goes to HandleAddExceptions and the local dataset is
            ' emptied. The connection is still closed afterwards, because the exception is caught.
            HandleAddExceptions(eh)
            empDataSet.Clear()
            Me.command = "SELECT * FROM tblEmployee"
        End Try
        connect.Close()

        ClearNewEmployeeTab()
        ' The data is reloaded and the view goes to the first employee. The find box gets the new
        ' last name, or "unknown".
        FillDataSet()
        Me.iGlobPos = 1
        PopulateTextBoxes(Me.iGlobPos - 1)
        TabControlMain.SelectedTab = TabPageFront
        Me.txtFind.Text = Ln

    End Sub

End Class
