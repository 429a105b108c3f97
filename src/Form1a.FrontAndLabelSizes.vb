' Fills the front of a badge preview on Panel2 and lays out the labels on both badge faces.
' PopulateFront visits seven numbered front labels. For each, it picks the front-layout DataSet
' whose first table is named after the label, finds that DataSet's row for the current company,
' and applies the row's font, color and chosen field, taking text from the current member row
' (DSGlobal at iGlobPos) or company row (DSCompany at iCompPos). It then loads thumbnails of the
' company logo and member picture and sizes both picture boxes from text boxes. It ends by calling
' SizeFrontLabels, which stacks the labels below the logo in proportion to their font sizes;
' SizeBackLabels does the same for Panel3 and splits its bottom band among three labels.
Partial Public Class Form1a
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Expects iCompPos and iGlobPos to be 1-based positions into DSCompany and DSGlobal, and
    ''' DSFront1 to DSFront7 each to hold at least one table.
    ''' </summary>
    Private Sub PopulateFront(ByVal i As Integer)
        Dim DSWorking As DataSet      'Working DataSet -- Global or Company (depending on "DataSource")
        Dim iLabelCount As Integer
        Dim pct As Integer            'Generic variable
        Dim ftn As Integer            'Current Control Number
        Dim fts As Int16              'Iteged FontStyle
        Dim lblCurrent As Label       'lblFront1 - lblFront7
        Dim ImageSource As System.Drawing.Image
        Dim ImageTarget As System.Drawing.Image
        Dim ImageSourceEmp As System.Drawing.Image
        Dim ImageTargetEmp As System.Drawing.Image
        Dim fs As Single              'Font Size
        Dim c As String               'Control
        Dim ac As String              'Control Name
        Dim frontimagename As String  'Path for FrontLogo
        Dim frontimagenamepic As String  'Path for FrontMemberPic
        Dim ff As String              'Front Font (from dataset)
        Dim fss As String             'Front FontSize (from dataset)
        Dim fst As String             'Front FontStyle (from dataset)
        Dim fc As String              'Front FontColor (from dataset)
        Dim dft As String             'DataTable
        Dim dff As String             'DataField
        Dim dft1 As String            'Front Data Table Name
        Dim stLabelNumber As String   'Label number as text
        Dim intTable As Integer       'Counter for CoID
        Dim intRowCount As Integer    'Front Row Count of Table
        Dim intRow As Integer         'Current Cell
        Dim intCompPos As Integer     'CoID
        Dim iLabelCount1 As Integer   'Front Row Count of Table

        ' Each pass handles one label number, 1 through 7, matched as a digit inside control
        ' names.
        For iLabelCount = 1 To 7
            ftn = iLabelCount
            stLabelNumber = ftn.ToString
            iLabelCount1 = Me.Panel2.Controls.Count
            For pct = 0 To iLabelCount1 - 1
                c = Me.Panel2.Controls().Item(pct).Name
                ' A control qualifies when its name contains both "lbl" and the current digit;
                ' when several controls qualify, the last one in Panel2's collection is used.
                If InStr(c, "lbl", CompareMethod.Binary) <> 0 Then
                    If InStr(c, stLabelNumber, CompareMethod.Binary) <> 0 Then
                        lblCurrent = Me.Panel2.Controls().Item(pct)
                        Try
                            ' A missing or unreadable cursor file is ignored, and the label keeps
                            ' its current cursor.
                            lblCurrent.Cursor = New Cursor("rMouse5.cur")
                        Catch
                        End Try
                        ' The label name maps to its layout table name, for example "lblFront3"
                        ' becomes "tblFront3", which picks the DataSet below.
                        dft1 = Replace(c, "lbl", "tbl", 1, -1, CompareMethod.Binary)
                    End If
                End If
            Next pct
            ac = lblCurrent.Name
            ' Each DSFront set is tested in turn, so if two first tables share the name, the later
            ' set wins.
            If DSFront1.Tables.Item(0).TableName = dft1 Then DSWorking = DSFront1
            If DSFront2.Tables.Item(0).TableName = dft1 Then DSWorking = DSFront2
            If DSFront3.Tables.Item(0).TableName = dft1 Then DSWorking = DSFront3
            If DSFront4.Tables.Item(0).TableName = dft1 Then DSWorking = DSFront4
            If DSFront5.Tables.Item(0).TableName = dft1 Then DSWorking = DSFront5
            If DSFront6.Tables.Item(0).TableName = dft1 Then DSWorking = DSFront6
            If DSFront7.Tables.Item(0).TableName = dft1 Then DSWorking = DSFront7
            ' Layout rows are keyed by the current company's CompPos value, not by its row
            ' position.
            intCompPos = CInt(Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1)("CompPos"))
            intRowCount = DSWorking.Tables(0).Rows.Count
            ' Defaults to the first row; the scan keeps the last row whose CoID equals CompPos.
            ' For example, with CoIDs 5, 2, 7 and CompPos 7, intRow becomes 3 and Rows(2) is read.
            intRow = 1
            For intTable = 0 To intRowCount - 1
                If DSWorking.Tables(0).Rows(intTable).Item("CoID") = intCompPos Then
                    intRow = intTable + 1
                End If
            Next

            ' Column names are built from the label number, so label 3 reads Front3Font,
            ' Front3FontSize, Front3FontStyle and Front3FontColor.
            ff = DSWorking.Tables(0).Rows(intRow - 1).Item("Front" & stLabelNumber & "Font")
            fss = DSWorking.Tables(0).Rows(intRow - 1).Item("Front" & stLabelNumber & "FontSize")
            fs = Convert.ToSingle(fss)
            fst = DSWorking.Tables(0).Rows(intRow - 1).Item("Front" & stLabelNumber & "FontStyle")
            ' The stored style is the integer form of FontStyle flags (Bold 1, Italic 2, Underline
            ' 4, Strikeout 8), so "3" gives bold italic.
            fts = Convert.ToInt16(fst)
            fc = DSWorking.Tables(0).Rows(intRow - 1).Item("Front" & stLabelNumber & "FontColor")

            lblCurrent.Font = New Font(ff, fs, fts, GraphicsUnit.Point)
            ParseLabelColorFromDB(fc, lblCurrent)

            With Me.DSGlobal
                ' The named composite formats below are tested first; DataTable is only consulted
                ' when DataField matches none of them.
                dff = DSWorking.Tables(0).Rows(intRow - 1).Item("Front" & stLabelNumber & "DataField")
                dft = DSWorking.Tables(0).Rows(intRow - 1).Item("Front" & stLabelNumber & "DataTable")
                ' lbliComp carries status text: here the positions and the matched CoID; it is
                ' later overwritten by the image paths that were loaded.
                lbliComp.Text = "iCompPos = " & Me.iCompPos & " CompanyID = " & Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1)("CompanyID")
                lbliComp.Text = lbliComp.Text & " " & DSWorking.Tables(0).TableName & " = " & DSWorking.Tables(0).Rows(intRow - 1).Item("CoID")
                lbliComp.ForeColor = Drawing.Color.Green
                If dff = "ExpDate" Then
                    lblCurrent.Text = "Expires: " & Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1)("ExpDate")
                ElseIf dff = "LastFirstMiddle" Then
                    ' Produces "Last, First Middle" from the member row.
                    lblCurrent.Text = Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1)("LastName") & ", " & Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1)("FirstName") & " " & Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1)("Middle")
                ElseIf dff = "LastFirst" Then
                    ' Produces "Last,  First" with two spaces after the comma, unlike the
                    ' LastFirstMiddle format.
                    lblCurrent.Text = Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1)("LastName") & ",  " & Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1)("FirstName")
                ElseIf dff = "FirstMiddleLast" Then
                    lblCurrent.Text = Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1)("FirstName") & " " & Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1)("Middle") & " " & Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1)("LastName")
                ElseIf dff = "FirstLast" Then
                    lblCurrent.Text = Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1)("FirstName") & " " & Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1)("LastName")
                ElseIf dff = "AddressCityStateZip" Then
                    ' City, state and zip come from the company row, with three spaces before the
                    ' zip.
                    lblCurrent.Text = Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1)("AddressCity") & ", " & Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1)("AddressState") & "   " & Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1)("AddressZip")
                ElseIf dff = "AddressCityState" Then
                    lblCurrent.Text = Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1)("AddressCity") & ", " & Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1)("AddressState")
                ElseIf dft = "DSGlobal" Then
                    ' A missing member column or a null value gives an empty line. Company fields
                    ' have no such fallback, so a missing column there raises an error, while a null
                    ' value gives an empty line.
                    Try
                        lblCurrent.Text = Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1).Item(dff)
                    Catch
                        lblCurrent.Text = ""
                    End Try
                Else
                    ' Any other DataTable value, including an empty one, reads the field from the
                    ' company row.
                    lblCurrent.Text = Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1).Item(dff).ToString
                End If
            End With
        Next iLabelCount
        ' A missing or unreadable logo file falls back to the default front image under the
        ' startup folder; that fallback load is not guarded, so its failure is raised to the
        ' caller.
        frontimagename = Me.DSCompany.Tables(0).Rows(Me.iCompPos - 1)("FrontLogoFile")
        Try
            ImageSource = Bitmap.FromFile(frontimagename)
        Catch
            frontimagename = Application.StartupPath & "/Images/BadgerSystemFrontCompPic.jpg"
            ImageSource = Bitmap.FromFile(frontimagename)
        End Try
        ' The source bitmap is disposed once the thumbnail is made, which releases the file that
        ' Bitmap.FromFile keeps open.
        ImageTarget = MakeThumb(ImageSource, Me.FrontCompPicBox)
        ImageSource.Dispose()
        ' lbliComp shows the logo path actually loaded, including the fallback.
        Me.lbliComp.Text = frontimagename
        Me.FrontCompPicBox.Image = ImageTarget
        Try
            Me.FrontCompPicBox.Cursor = New Cursor("rMouse5.cur")
        Catch
        End Try
        ' The row read is inside the Try, so a bad iGlobPos, a missing ImageFileFront column, a
        ' null value or an unloadable file all fall back to the default member image.
        Try
            iLabelCount1 = DSGlobal.Tables(0).Rows.Count
            ac = Me.DSGlobal.Tables(0).Rows(Me.iGlobPos - 1).Item("ImageFileFront")
            ImageSourceEmp = Bitmap.FromFile(ac)
        Catch
            ac = Application.StartupPath & "/Images/BadgerSystemclick.jpg"
            ImageSourceEmp = System.Drawing.Bitmap.FromFile(ac)
        End Try

        ImageTargetEmp = MakeThumb(ImageSourceEmp, Me.FrontEmpPicBox)
        ImageSourceEmp.Dispose()
        Me.lbliComp.Text = ac
        Me.lbliComp.ForeColor = Drawing.Color.Blue
        Me.FrontEmpPicBox.Image = ImageTargetEmp
        Try
            Me.FrontEmpPicBox.Cursor = New Cursor("rMouse5.cur")
        Catch
        End Try

        ' Non-numeric text in these boxes raises an error. Both sizes must be set before
        ' SizeFrontLabels, which reads them.
        Me.FrontCompPicBox.Height = CInt(Me.txtCompanyFrontLogoHeight.Text)
        Me.FrontEmpPicBox.Width = CInt(Me.txtEmpPicWidth.Text)

        SizeFrontLabels()
    End Sub    'Populates Front Data


    ''' <summary>
    ''' Splits Panel2's height below the logo among front labels 0-5 in proportion to font points,
    ''' summed over all seven labels; label 6 shares label 5's row. Example: panel 300, logo 100
    ''' gives 200; sizes 12,10,10,8,8,6,6 sum to 60, so label 0 gets 12/60 of 200 = 40, plus 1.
    ''' </summary>
    Private Sub SizeFrontLabels()
        Dim intBadgeHeight As Integer
        Dim intBadgeWidth As Integer
        Dim intLogoHeight As Integer
        Dim intEmpPicWidth As Integer
        Dim intRow As Integer
        Dim intRows As Integer
        Dim intWorkHghtVert As Integer
        Dim intBlockHght As Integer
        Dim intWorkHghtHor As Integer
        Dim intBlockWidth As Integer
        Dim intFontPoints As Integer
        Dim intSumOfPoints As Integer

        intLogoHeight = Me.FrontCompPicBox.Height
        intBadgeHeight = Me.Panel2.Height
        intWorkHghtVert = intBadgeHeight - intLogoHeight
        intBlockHght = CInt(intWorkHghtVert / 6)

        intSumOfPoints = 0
        For intRow = 0 To 6
            intFontPoints = CInt(Me.lblFrontArray(intRow).Font.SizeInPoints)
            intSumOfPoints = intSumOfPoints + intFontPoints
        Next
        ' Guards the division below when every label's size rounds to 0 points.
        If intSumOfPoints = 0 Then intSumOfPoints = 1

        For intRow = 0 To 5
            Dim fHeight As Double       'Font Height Percent
            intFontPoints = CInt(Me.lblFrontArray(intRow).Font.SizeInPoints)
            fHeight = intFontPoints * (1 / intSumOfPoints)
            intBlockHght = CInt(intWorkHghtVert * fHeight)
            Me.lblFrontArray(intRow).Height = intBlockHght + 1

            ' Labels sit right of the member picture; labels 0-4 fill the remaining width, while
            ' label 5 keeps its width because it shares a row with label 6.
            Me.lblFrontArray(intRow).Left = Me.FrontEmpPicBox.Width
            If intRow < 5 Then Me.lblFrontArray(intRow).Width = Me.Panel2.Width - Me.FrontEmpPicBox.Width

            ' Each label starts 1 pixel below the previous one; label 0 starts 2 pixels below the
            ' logo.
            If intRow > 0 Then
                Me.lblFrontArray(intRow).Top = Me.lblFrontArray(intRow - 1).Top + Me.lblFrontArray(intRow - 1).Height + 1
            Else
                Me.lblFrontArray(intRow).Top = intLogoHeight + 2
            End If
        Next
        ' Label 6 takes the right half of the area beside the picture. With panel width 400 and
        ' picture width 120, that area is 280, so label 6 is 140 wide at left 260.
        Me.lblFrontArray(6).Height = Me.lblFrontArray(5).Height
        Me.lblFrontArray(6).Top = Me.lblFrontArray(5).Top

        intEmpPicWidth = Me.FrontEmpPicBox.Width
        intBadgeWidth = Me.Panel2.Width
        intWorkHghtHor = intBadgeWidth - intEmpPicWidth
        Me.lblFrontArray(6).Width = CInt(intWorkHghtHor * 0.5)
        Me.lblFrontArray(6).Left = CInt(intEmpPicWidth + (intWorkHghtHor * 0.5))
        ' The logo box overlaps the picture by 1 pixel and reaches the panel's right edge.
        Me.FrontCompPicBox.Left = Me.FrontEmpPicBox.Width - 1
        Me.FrontCompPicBox.Width = Me.Panel2.Width - Me.FrontEmpPicBox.Width + 1
    End Sub     'Front Label Sizer

    ''' <summary>
    ''' Lays out Panel3's back labels: labels 0-5 share the height below the logo by font points.
    ''' The largest-font label among 5-7 then sets a bottom band that labels 5, 6 and 7 share side
    ''' by side.
    ''' </summary>
    Private Sub SizeBackLabels()
        Dim iRow As Integer
        Dim intBadgeHeight As Integer
        Dim intBadgeWidth As Integer
        Dim intLogoHeight As Integer
        Dim intRow As Integer
        Dim intRows As Integer
        Dim intWorkHghtVert As Integer
        Dim intBlockHght As Integer

        Dim intWorkHghtHor As Integer
        Dim intBlockWidth As Integer
        Dim intFontPoints As Integer
        Dim intSumOfPoints As Integer
        Dim intRow1Height As Integer
        Dim intRow6 As Integer
        intLogoHeight = Me.BackCompPicBox.Height
        intBadgeHeight = Me.Panel3.Height
        intWorkHghtVert = intBadgeHeight - intLogoHeight
        intBlockHght = CInt(intWorkHghtVert / 6)

        Dim ibo_intCoSloganHeight As Integer
        Dim ibo_intCoSloganPoint As Integer
        intBadgeWidth = Me.Panel3.Width
        intWorkHghtHor = intBadgeWidth
        intSumOfPoints = 0
        For intRow = 0 To 5
            intFontPoints = CInt(Me.lblBackArray(intRow).Font.SizeInPoints)
            intSumOfPoints = intSumOfPoints + intFontPoints
        Next
        If intSumOfPoints = 0 Then intSumOfPoints = 1
        ' Every label first gets its share minus 3. Labels 0 and 1 both start 2 pixels below the
        ' logo, labels 2-5 follow 1 pixel apart, and labels 2-4 are then reset to 1.1 times their
        ' share.
        For intRow = 0 To 5
            Dim fHeight As Double       'Font Height Percent
            intFontPoints = CInt(Me.lblBackArray(intRow).Font.SizeInPoints)
            fHeight = intFontPoints * (1 / intSumOfPoints)
            intBlockHght = CInt(intWorkHghtVert * fHeight)
            Me.lblBackArray(intRow).Height = intBlockHght - 3
            If intRow > 1 Then
                Me.lblBackArray(intRow).Top = Me.lblBackArray(intRow - 1).Top + Me.lblBackArray(intRow - 1).Height + 1
                If intRow < 5 Then
                    Me.lblBackArray(intRow).Height = intBlockHght * 1.1
                End If
            Else
                Me.lblBackArray(intRow).Top = intLogoHeight + 2
            End If
            intRow1Height = intRow1Height + Me.lblBackArray(intRow).Height
        Next
        intRow1Height = intRow1Height + intLogoHeight

        Dim iTmp As Integer
        iTmp = 0
        Dim iFontSize As Integer
        Dim iReturn As Integer
        Dim fFsize1 As Single
        Dim fFsize2 As Single
        Dim fFsize3 As Single
        Dim iBiggestFontLoc As Integer

        intSumOfPoints = 0
        ' A strict comparison means a tie keeps the lower index. iTmp holds the rounded integer
        ' size, so sizes 10, 12, 12 select label 6.
        For iRow = 5 To 7
            If iTmp < Me.lblBackArray(iRow).Font.Size Then
                Me.lblBackArray(iRow).Tag = iBiggestFontLoc
                iTmp = Me.lblBackArray(iRow).Font.Size
                iBiggestFontLoc = iRow
                intSumOfPoints = intSumOfPoints + iTmp
                fFsize1 = Me.lblBackArray(iBiggestFontLoc).Font.Size * (1 / intSumOfPoints)
            End If
        Next iRow
        ' The band is the panel height minus the logo and labels 1-4, with its bottom aligned to
        ' the panel's bottom. Example: panel 320, logo 80, heights 40,40,44,44 give height 72 at
        ' top 248.
        Me.lblBackArray(iBiggestFontLoc).Height = Me.Panel3.Height - (Me.lblBackArray(1).Height + Me.lblBackArray(2).Height + Me.lblBackArray(3).Height + Me.lblBackArray(4).Height + intLogoHeight)
        Me.lblBackArray(iBiggestFontLoc).Top = Me.Panel3.Height - Me.lblBackArray(iBiggestFontLoc).Height

        ' Width shares come from the three font sizes, each reduced by 0.01. Sizes 8, 16, 8 sum to
        ' 32, giving shares 0.24, 0.49 and 0.24.
        intSumOfPoints = CInt(Me.lblBackArray(5).Font.Size + Me.lblBackArray(6).Font.Size + Me.lblBackArray(7).Font.Size)
        fFsize1 = (Me.lblBackArray(5).Font.Size * (1 / intSumOfPoints)) - 0.01
        fFsize2 = (Me.lblBackArray(6).Font.Size * (1 / intSumOfPoints)) - 0.01
        fFsize3 = (Me.lblBackArray(7).Font.Size * (1 / intSumOfPoints)) - 0.01

        Me.lblBackArray(5).Top = Me.lblBackArray(iBiggestFontLoc).Top
        Me.lblBackArray(5).Height = Me.lblBackArray(iBiggestFontLoc).Height
        Me.lblBackArray(5).Top = Me.lblBackArray(iBiggestFontLoc).Top
        Me.lblBackArray(5).Width = intBadgeWidth * fFsize1
        Dim iWidthTmp As Double
        iWidthTmp = Me.lblBackArray(5).Width

        Me.lblBackArray(7).Height = Me.lblBackArray(iBiggestFontLoc).Height
        Me.lblBackArray(7).Top = Me.lblBackArray(iBiggestFontLoc).Top
        Me.lblBackArray(7).Width = intBadgeWidth * fFsize3 - 2  'bottom right icon clipped off right side w/o
        iWidthTmp = Me.lblBackArray(7).Width

        ' Averaging makes labels 5 and 7 equal. With width 400, label 5 starts at 96 and label 7
        ' at 94, so both become 95, and label 7's left is 400 - 95 - 2 = 303.
        Me.lblBackArray(5).Width = (Me.lblBackArray(5).Width + Me.lblBackArray(7).Width) / 2  'align labels above Label6
        Me.lblBackArray(7).Width = Me.lblBackArray(5).Width
        Me.lblBackArray(7).Left = intBadgeWidth - Me.lblBackArray(7).Width - 2

        Me.lblBackArray(6).Height = Me.lblBackArray(iBiggestFontLoc).Height
        Me.lblBackArray(6).Top = Me.lblBackArray(iBiggestFontLoc).Top
        ' Label 6 starts at label 5's width, which is label 5's right edge when label 5 sits at
        ' the panel's left edge, and it fills the gap to label 7. In the example it is 400 - 95 -
        ' 95 = 210 wide.
        Me.lblBackArray(6).Left = Me.lblBackArray(5).Width
        Me.lblBackArray(6).Width = intBadgeWidth - Me.lblBackArray(5).Width - Me.lblBackArray(7).Width
        iWidthTmp = Me.lblBackArray(6).Width

        ' Label 0's width allows half a point per character: 20 characters at 10 points give 100.
        ' Its height is 2.5 times its font size.
        Me.lblBackArray(0).Width = ((Me.lblBackArray(0).Text.Length * Me.lblBackArray(0).Font.SizeInPoints) / 2)
        Me.lblBackArray(0).Height = Me.lblBackArray(0).Font.Size * 2.5

    End Sub     'Back Label Sizer

    ''' <summary>
    ''' i is a 0-based row index into DSGlobal. The member's CompanyID is then used as a 1-based row
    ''' position in DSCompany, so company IDs must follow row order there.
    ''' </summary>
    Private Sub PopulateReview(ByVal i As Integer)
        Dim iCompID As Integer
        Dim sCity As String             'Company City to print
        Dim sCoName As String           'a Test to see if Company Panel is working
        Dim sDivision As String         'Company Division to print
        Dim sFloor As String            'Company Floor to print
        Dim sStreet As String           'Company Street to print
        Dim sPOBox As String            'Company POBox to print
        Dim sState As String            'Company State to print
        Dim sEMail As String            'Company EMail to print
        Dim sPhone As String            'Company Phone number to print
        Dim sWeb As String              'Company Website to print
        Dim sZip As String              'Company Zipto print
        Dim iFrontLogoHeight As Integer 'Company Front Logo Height to print

        ' A null value in any string field below fails the conversion and raises an error.
        iCompID = CInt(Me.DSGlobal.Tables(0).Rows(i).Item("CompanyID"))
        sCoName = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("CompanyName")
        sStreet = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("AddressStreet")
        sPOBox = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("AddressPOBox")
        sCity = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("AddressCity")
        sState = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("AddressState")
        sZip = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("AddressZip")
        sFloor = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("AddressFloor")
        sWeb = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("Website")
        sPhone = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("PhoneNumber")
        sEMail = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("EMail")
        iFrontLogoHeight = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("FrontLogoHeight")
        sDivision = Me.DSCompany.Tables(0).Rows(iCompID - 1).Item("Division")
    End Sub

End Class
