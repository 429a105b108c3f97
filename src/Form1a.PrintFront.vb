' Prepares the badge for printing and saves company details. PrintFrontNow hides the working
' controls and has SizeFrontNow (front) or SizeBackNow (back) lay out PanelPrint, scaled by the
' company row's PrintX and PrintY. It then copies the form's client area from the screen into
' Print_Image and prints PrintDoc if the user accepts the print dialog. CleanUpAfterFrontPrint
' brings the hidden controls back. UpdateCompanyDB writes the company text boxes into DSCompany
' and pushes them through adaptorComp; company rows are addressed by a one-based position, so each
' lookup subtracts 1.
Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

#Region "Start of Company Data "
    ' ----------------------------
    'Global Company Data 
    ' ----------------------------


    Private Sub SizeFrontLogo()
        ' The logo box fills the panel width left over by the employee picture and starts where
        ' the picture ends. For example, Panel2 is 400 wide and the picture 120, so the logo is
        ' 280 wide at Left 120.
        Dim i As Integer
        i = GetCompanyPosition()

        Dim iTempFrontLogoHeight As Integer

        iTempFrontLogoHeight = CInt(DSCompany.Tables(0).Rows(i - 1).Item("FrontLogoHeight"))
        Dim iEmpPicWidth As Integer
        Dim iPanelWidth As Integer
        iEmpPicWidth = FrontEmpPicBox.Width
        iPanelWidth = Panel2.Width
        Dim iLogoWidth As Integer
        iLogoWidth = iPanelWidth - iEmpPicWidth
        FrontCompPicBox.Width = iLogoWidth
        FrontCompPicBox.Left = iEmpPicWidth


    End Sub

    ''' <summary>
    ''' Shows the full exception text, stack trace included, in a message box with OK only, so the
    ''' user can report it.
    ''' </summary>
    Private Sub HandleAddExceptions(ByVal add As Exception)
        MessageBox.Show("Unable to Add Employee Data Successfully" & vbCrLf & vbCrLf & add.ToString, "Possible data Problem", MessageBoxButtons.OK, MessageBoxIcon.Question)
    End Sub

    ''' <summary>
    ''' iCompanyRow is one-based: the row written is Rows(iCompanyRow - 1), so 0 or a value above
    ''' the row count throws before anything is saved.
    ''' </summary>
    Private Sub UpdateCompanyDB(ByVal iCompanyRow As Integer)
        ' Updates a Company row in the database
        Dim compname As String
        Dim addstreet As String
        Dim addpobox As String
        Dim addcity As String
        Dim addstate As String
        Dim addzip As String
        Dim addfloor As String
        Dim website As String
        Dim phonenum As String
        Dim email As String
        Dim iFrontLogoHeight As Integer
        Dim iBackLogoHeight As Integer

        Dim strDivision As String

        ' Only a zero-length field becomes "Unknown"; a field of spaces passes Len > 0 and is
        ' stored unchanged.
        If Len(txtCompanyName.Text) > 0 Then compname = txtCompanyName.Text Else compname = "Unknown"
        If Len(txtCompanyStreet.Text) > 0 Then addstreet = txtCompanyStreet.Text Else addstreet = "Unknown"
        If Len(txtCompanyPOBox.Text) > 0 Then addpobox = txtCompanyPOBox.Text Else addpobox = "Unknown"
        If Len(txtCompanyCity.Text) > 0 Then addcity = txtCompanyCity.Text Else addcity = "Unknown"
        If Len(txtCompanyState.Text) > 0 Then addstate = txtCompanyState.Text Else addstate = "Unknown"
        If Len(txtCompanyZip.Text) > 0 Then addzip = txtCompanyZip.Text Else addzip = "Unknown"
        If Len(txtCompanyFloor.Text) > 0 Then addfloor = txtCompanyFloor.Text Else addfloor = "Unknown"
        If Len(txtCompanyWebsite.Text) > 0 Then website = txtCompanyWebsite.Text Else website = "Unknown"
        If Len(txtCompanyPhoneNumber.Text) > 0 Then phonenum = txtCompanyPhoneNumber.Text Else phonenum = "Unknown"
        If Len(txtCompanyEMail.Text) > 0 Then email = txtCompanyEMail.Text Else email = "Unknown"
        ' A height that fails to parse is reset to 50; the other keeps its value. CInt on text
        ' rounds to the nearest even number, so "12.5" gives 12.
        Try
            iFrontLogoHeight = CInt(txtCompanyFrontLogoHeight.Text)
        Catch
            txtCompanyFrontLogoHeight.Text = 50
            iFrontLogoHeight = CInt(txtCompanyFrontLogoHeight.Text)
        End Try
        Try
            iBackLogoHeight = CInt(txtBackCompLogoHeight.Text)
        Catch
            txtBackCompLogoHeight.Text = 50
            iBackLogoHeight = CInt(txtBackCompLogoHeight.Text)
        End Try

        ' Division is copied as is, so unlike the fields above an empty box stores an empty
        ' string.
        strDivision = txtCompanyDivision.Text

        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("CompanyName") = compname
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressStreet") = addstreet
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressPOBox") = addpobox
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressCity") = addcity
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressState") = addstate
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressZip") = addzip
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressFloor") = addfloor
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("Website") = website
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("PhoneNumber") = phonenum
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("EMail") = email
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("FrontLogoHeight") = iFrontLogoHeight
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("BackLogoHeight") = iBackLogoHeight
        DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("Division") = strDivision
        'Updata information into database
        adaptorComp.UpdateCommand = cmdBuilderComp.GetUpdateCommand
        ' boolCoHasChanges is cleared only when Update succeeds. On failure the edited row stays
        ' modified in DSCompany and HandleExceptions reports the error.
        Try
            adaptorComp.Update(DSCompany.Tables(0))
            boolCoHasChanges = False
        Catch ex As Exception
            HandleExceptions(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Hides the controls around the badge, lays out PanelPrint, captures the screen and prints;
    ''' cleanup runs whether or not the dialog was accepted.
    ''' </summary>
    Private Sub PrintFrontNow()
        Dim bGradient As Boolean = True
        Dim CGradFirst As System.Drawing.Color = Color.White
        Dim CGradEnd As System.Drawing.Color = Color.Black
        ' Hide Cmd buttons
        btn.Visible = False
        BtnExit.Visible = False
        ' Display the panel
        PanelPrint.Top = 15
        ' The tab control and the window's control box are hidden only when the front tab page is
        ' showing.
        If TabPageFront.Visible = True Then
            TabControlMain.Visible = False
            ControlBox = False
            lbliComp.Visible = False
        End If
        Dim g As Graphics
        Dim nWidth As Integer
        Dim nHeight As Integer
        Dim destImage As Bitmap

        ' Fixed form width used to right-align the back panel with a 20 pixel margin. For example,
        ' a panel 400 wide gets Left = 730 - 400 - 20 = 310.
        Dim iMainFormWidth As Integer = 730
        Dim iPrintLeft As Integer

        PanelPrintMode.Visible = False
        txtFind.Visible = False
        lblfind.Visible = False

        Dim iHeight As Integer
        Dim iWidth As Integer
        Dim iSourceY As Integer
        Dim iSourceX As Integer

        Dim g2 As Graphics
        Dim s As System.Windows.Forms.DialogResult
        Dim x, y As Single
        ' PrintX and PrintY are the magnification factors. SizeFrontNow clamps them to 0.01..2
        ' before scaling.
        x = CSng(DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX"))
        y = CSng(DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintY"))
        Me.Refresh()
        ' Any value of stPrintSide other than "Front" or "Back" skips all sizing, so the capture
        ' shows the panel as it already is.
        If stPrintSide = "Front" Then
            ' Size Front of Forms
            PanelPrint.Left = 20
            SizeFrontNow(CSng(x), CSng(y))
        End If
        If stPrintSide = "Back" Then

            SizeBackNow(x, y)
            iPrintLeft = iMainFormWidth - PanelPrint.Width - 20
            PanelPrint.Left = iPrintLeft
            Me.Refresh()
            SurroundObject(10, 5, 8, PanelPrint)
        End If
        TrialLabel()

        ' DoEvents lets pending paint messages run, so the screen shows the hidden controls and
        ' the resized panel before the screen copy reads it.
        Application.DoEvents()
        ' The capture covers the whole client area, not just PanelPrint, so the bitmap is exactly
        ' the client size.
        nWidth = Me.ClientRectangle.Width
        nHeight = Me.ClientRectangle.Height
        g = Me.CreateGraphics()

        ' The bitmap that will hold our screen shot....
        destImage = New Bitmap(nWidth, nHeight, g)

        ' Create a graphics from the bitmap
        g2 = Graphics.FromImage(destImage)

        ' Now copy the area where the panel is from the screen 
        ' to the target bitmap
        iSourceX = 0
        iWidth = Me.ClientRectangle.Width
        iHeight = Me.ClientRectangle.Height

        iSourceY = 0
        iSourceX = 0

        ' PointToScreen turns the client origin into screen coordinates. CopyFromScreen reads the
        ' pixels really on screen, so anything covering the form at that moment ends up in the
        ' image.
        g2.CopyFromScreen(Me.PointToScreen(New Point(0, 0)), New Point(iSourceX, iSourceY), New Size(iWidth, iHeight))

        ' Clone the image
        Print_Image = destImage.Clone()

        ' Print_Image is a clone, so it stays usable after the source bitmap and both Graphics
        ' objects are disposed here.
        g.Dispose()
        g2.Dispose()
        destImage.Dispose()

        ' Setup the print dialog
        PrintDialog = New System.Windows.Forms.PrintDialog
        ' Binding PrintDoc to the dialog makes the printer and settings chosen there apply to the
        ' Print call below.
        PrintDialog.Document = PrintDoc

        ' Show the dialog and allow printing from the PrintPage 
        ' event of the doc

        s = PrintDialog.ShowDialog()

        ' On Cancel nothing is printed, but the cleanup call after this block still restores the
        ' screen.
        If s = DialogResult.OK Then
            PrintDoc.Print()
        End If
        CleanUpAfterFrontPrint()
    End Sub
    ''' <summary>
    ''' Restores the controls PrintFrontNow hid and hides PanelPrint again. It puts the summary
    ''' checkbox back to SummarySave and resets the title to a fixed text followed by today's date.
    ''' </summary>
    Private Sub CleanUpAfterFrontPrint()
        TabControlMain.Visible = True

        PanelPrint.Visible = False
        Me.BackColor = Color.Black
        BtnExit.Visible = True
        btn.Visible = True
        PanelPrintMode.Visible = True
        lblfind.Visible = True
        txtFind.Visible = True
        PanelPrint.Left = 20
        ' PanelPrintMode is docked to the bottom again, in case the print layout moved it.
        PanelPrintMode.Dock = DockStyle.Bottom
        lbliComp.Visible = True
        SummaryShow = SummarySave
        CheckBoxSummary.Checked = SummarySave
        CheckBoxSummary.Visible = True
        EnableButtonBar()
        'Back ground color already black
        Dim Today As Date
        Today = Microsoft.VisualBasic.Today
        Me.Text = "Dorvanex Software " & CStr(Today)

    End Sub

#End Region

    ''' <summary>
    ''' Copies the on-screen badge (Panel2, its picture boxes and lblFront1..7) into PanelPrint,
    ''' then scales the whole panel by x and y.
    ''' </summary>
    Private Sub SizeFrontNow(ByVal x As Single, ByVal y As Single)
        ' Takes the values of the settings panel and sizes the picbox -taken from Front to back but will work 
        ' variable declarations
        Dim ItemWidth As Integer
        Dim PanelX As Integer
        ' Panel Heigth 
        Dim iPanelHeight As Integer

        Me.Cursor = Cursors.WaitCursor

        iPanelHeight = PanelPrint.Height
        ' The title shows the stored PrintX as it is, not the clamped x used below.
        Me.Text = CStr(":Magnification = " & (DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX")) & " Generating High Quality Image Files... ")

        ItemWidth = PrintEmpPicBox.Width
        PanelX = Me.Height - 200
        PanelPrint.Top = 15
        PanelPrint.Left = 20
        ' Clamps both factors to 0.01..2. For example, a stored 3 becomes 2 and a stored 0 becomes
        ' 0.01.
        If x < 0.01 Then x = 0.01
        If y < 0.01 Then y = 0.01
        If x > 2 Then x = 2
        If y > 2 Then y = 2

        ' PanelPrint starts at Panel2's size, so after Scale it is Panel2 times the factors. For
        ' example, 400×250 at x = y = 1.5 gives 600×375.
        PanelPrint.Width = Panel2.Width
        PanelPrint.Height = Panel2.Height
        PanelPrint.BackColor = Panel2.BackColor

        ' Size Emp PictureBox

        PrintEmpPicBox.Visible = True
        PrintEmpPicBox.Height = FrontEmpPicBox.Height
        PrintEmpPicBox.Width = FrontEmpPicBox.Width
        ItemWidth = PrintEmpPicBox.Width

        ' Size Emp PictureBox (done now) If EmpPicBox is 100% then Print also
        ' Set Image for Emp 

        Dim sTemp As String
        Dim ImageEmp As Image
        Dim ThumbImage As Image

        ' The employee image path comes from the global row at iGlobPos - 1. If the file can't be
        ' loaded, an image under the startup folder is used; if that also fails, the exception
        ' propagates.
        sTemp = CStr(DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("ImageFileFront"))
        Try
            ImageEmp = System.Drawing.Image.FromFile(sTemp)
        Catch
            ImageEmp = System.Drawing.Image.FromFile(Application.StartupPath & "/Images/BadgerSystemclick.jpg")
        End Try
        sTemp = ""

        ThumbImage = MakePrintThumb(ImageEmp, PrintEmpPicBox)
        PrintEmpPicBox.Image = ThumbImage
        ImageEmp.Dispose()

        Me.Text = CStr(":Magnification = " & (DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX")) & " Generating High Quality Image Files... ")
        ' Size Comp PictureBox
        PrintCompPicBox.Left = ItemWidth

        ' The front logo path comes from the company row, with the same fallback pattern as the
        ' employee image.
        sTemp = CStr(DSCompany.Tables(0).Rows(iCompPos - 1).Item("FrontLogoFile"))

        Dim ImageComp As Image
        Dim ImageCompThumb As Image
        Try
            ImageComp = System.Drawing.Image.FromFile(sTemp)
        Catch
            ImageComp = System.Drawing.Image.FromFile(Application.StartupPath & "/Images/BadgerSystemFrontCompPic.jpg")
        End Try
        ImageCompThumb = MakePrintThumb(ImageComp, PrintCompPicBox)
        PrintCompPicBox.Image = ImageCompThumb
        ImageComp.Dispose()

        PrintCompPicBox.Height = FrontCompPicBox.Height
        PrintCompPicBox.Width = FrontCompPicBox.Width

        ' Size All of the labels in the picbox
        Me.Text = CStr(":Magnification = " & (DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX")))

        ' Update the printing system with the company information

        LblPrint1.Height = lblFront1.Height
        LblPrint1.Width = lblFront1.Width
        ' Labels 1 to 6 sit at ItemWidth, the employee picture's width, which places them just
        ' right of the picture. Their Top, size and text copy the matching front label.
        LblPrint1.Left = ItemWidth
        LblPrint1.Top = lblFront1.Top
        LblPrint1.Text = lblFront1.Text

        ' Size of font
        Dim fam As FontFamily
        Dim sizeFnt As Single
        Dim styFnt As Integer
        Dim Int32 As Integer
        Dim fntNew As Font


        fam = lblFront1.Font.FontFamily
        ' Scale later changes only bounds, not fonts, so each font size is multiplied here by x
        ' alone. For example, 12 pt at x = 1.5 gives 18 pt; y never affects text size.
        sizeFnt = lblFront1.Font.SizeInPoints * x
        Int32 = lblFront1.Font.Style
        styFnt = CInt(Int32)

        fntNew = New Font(fam, sizeFnt, styFnt, GraphicsUnit.Point, CType(0, Byte))
        LblPrint1.Font = fntNew
        LblPrint1.BackColor = Panel2.BackColor
        Dim Color As String
        Color = lblFront1.ForeColor.ToString()
        LblPrint1.ForeColor = lblFront1.ForeColor
        Color = LblPrint1.ForeColor.ToString


        lblPrint2.Height = lblFront2.Height
        lblPrint2.Width = lblFront2.Width
        lblPrint2.Left = ItemWidth
        lblPrint2.Top = lblFront2.Top
        lblPrint2.Text = lblFront2.Text
        fam = lblFront2.Font.FontFamily
        sizeFnt = lblFront2.Font.SizeInPoints * x
        Int32 = lblFront2.Font.Style
        styFnt = CInt(Int32)

        fntNew = New Font(fam, sizeFnt, styFnt, GraphicsUnit.Point, CType(0, Byte))
        lblPrint2.Font = fntNew

        lblPrint2.BackColor = lblFront2.BackColor
        lblPrint2.ForeColor = lblFront2.ForeColor

        lblPrint3.Height = lblFront3.Height
        lblPrint3.Width = lblFront3.Width
        lblPrint3.Left = ItemWidth
        lblPrint3.Top = lblFront3.Top
        lblPrint3.Text = lblFront3.Text
        fam = lblFront3.Font.FontFamily
        sizeFnt = lblFront3.Font.SizeInPoints * x
        Int32 = lblFront3.Font.Style
        styFnt = CInt(Int32)

        fntNew = New Font(fam, sizeFnt, styFnt, GraphicsUnit.Point, CType(0, Byte))
        lblPrint3.Font = fntNew

        lblPrint3.BackColor = lblFront3.BackColor
        lblPrint3.ForeColor = lblFront3.ForeColor

        lblPrint4.Height = lblFront4.Height
        lblPrint4.Width = lblFront4.Width
        lblPrint4.Left = ItemWidth
        lblPrint4.Top = lblFront4.Top
        lblPrint4.Text = lblFront4.Text
        fam = lblFront4.Font.FontFamily
        sizeFnt = lblFront4.Font.SizeInPoints * x
        Int32 = lblFront4.Font.Style
        styFnt = CInt(Int32)

        fntNew = New Font(fam, sizeFnt, styFnt, GraphicsUnit.Point, CType(0, Byte))
        lblPrint4.Font = fntNew

        lblPrint4.BackColor = lblFront4.BackColor
        lblPrint4.ForeColor = lblFront4.ForeColor

        lblPrint5.Height = lblFront5.Height
        lblPrint5.Width = lblFront5.Width
        lblPrint5.Left = ItemWidth
        lblPrint5.Top = lblFront5.Top
        lblPrint5.Text = lblFront5.Text
        fam = lblFront5.Font.FontFamily
        sizeFnt = lblFront5.Font.SizeInPoints * x
        Int32 = lblFront5.Font.Style
        styFnt = CInt(Int32)

        fntNew = New Font(fam, sizeFnt, styFnt, GraphicsUnit.Point, CType(0, Byte))
        lblPrint5.Font = fntNew

        lblPrint5.BackColor = lblFront5.BackColor
        lblPrint5.ForeColor = lblFront5.ForeColor

        lblPrint6.Height = lblFront6.Height
        lblPrint6.Width = lblFront6.Width
        lblPrint6.Left = ItemWidth
        lblPrint6.Top = lblFront6.Top
        lblPrint6.Text = lblFront6.Text
        fam = lblFront6.Font.FontFamily
        sizeFnt = lblFront6.Font.SizeInPoints * x
        Int32 = lblFront6.Font.Style
        styFnt = CInt(Int32)

        fntNew = New Font(fam, sizeFnt, styFnt, GraphicsUnit.Point, CType(0, Byte))
        lblPrint6.Font = fntNew

        lblPrint6.BackColor = lblFront6.BackColor
        lblPrint6.ForeColor = lblFront6.ForeColor

        ' Label 7 differs from the others: it keeps lblFront7's own Left instead of ItemWidth, and
        ' its text is anchored bottom-right.
        PanelX = PanelPrint.Width
        ItemWidth = lblFront7.Width
        lblPrint7.Height = lblFront7.Height
        lblPrint7.Width = lblFront7.Width
        lblPrint7.Left = lblFront7.Left
        lblPrint7.Top = lblFront7.Top

        lblPrint7.Text = lblFront7.Text
        lblPrint7.TextAlign = ContentAlignment.BottomRight
        fam = lblFront7.Font.FontFamily
        sizeFnt = lblFront7.Font.SizeInPoints * x
        Int32 = lblFront7.Font.Style
        styFnt = CInt(Int32)

        fntNew = New Font(fam, sizeFnt, styFnt, GraphicsUnit.Point, CType(0, Byte))
        lblPrint7.Font = fntNew

        lblPrint7.BackColor = lblFront7.BackColor
        lblPrint7.ForeColor = lblFront7.ForeColor
        ' PictureBox6, and on the front lblPrint8, are not copied from the badge like the children
        ' above, so they take their designed bounds again; else Scale would multiply them once
        ' more at every layout.
        PictureBox6.Bounds = New Rectangle(71, -62, 252, 62)
        lblPrint8.Bounds = New Rectangle(268, 222, 125, 24)
        ' Scale multiplies the panel's own location as well as its children's bounds by x and y,
        ' so the position is set again below.
        PanelPrint.Scale(x, y)

        Me.Text = CStr(":Magnification = " & (DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX")))

        ' Puts the scaled panel back at its fixed screen spot, 20 from the left and 15 from the
        ' top.
        PanelPrint.Top = 15
        PanelPrint.Left = 20

        PanelPrintMode.Dock = DockStyle.Bottom
        ' The wait cursor set at the start is cleared only here, after all the layout work.
        Me.Cursor = Cursors.Arrow
        Me.Refresh()
        SurroundObject(10, 5, 8, PanelPrint)
    End Sub

End Class
