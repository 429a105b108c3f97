Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

#Region "PopulateBack"
    Private Sub PopulateBack(ByVal i As Integer)
        Dim DSCurrent As DataSet
        Dim lngImageHeight As Integer
        Dim counter As Integer = 1
        Dim iFontStyle As Int16
        Dim lblCurrent As Label
        Dim bigImage As Image
        Dim smallImage As Image
        Dim sngFontSize As Single
        Dim stFontSize As String
        Dim stFontColor As String
        Dim stFontStyle As String
        Dim stFont As String
        Dim stName As String
        Dim tblname As String

        Do
            ' Go through the name of all labels on the back and set their properties based on the values stored in the MS SQL Server table dsBack
            '========================================================================================
            ' Assign a table to be populated with the correct Template table depending on the 
            ' current company panel highlighted and selected
            Dim LabelNumberString As String = counter.ToString
            Dim PanelCount As Integer = Me.Panel3.Controls.Count
            Dim LabelCount As Integer
            Dim StringName As String
            'Find how many labels are in the panel 3 of the form
            For LabelCount = 0 To (PanelCount - 1)
                ' Each pass keeps the last control in Panel3 whose name contains both "lbl" and
                ' the pass number as text. On pass 1, any such name with a "1" anywhere in it
                ' qualifies.
                StringName = Me.Panel3.Controls.Item(LabelCount).Name

                'Check to make sure the correct control is found
                If InStr(StringName, "lbl") <> 0 Then
                    'Check to make sure the correct control is found
                    If InStr(StringName, LabelNumberString) <> 0 Then
                        ' The label's name with "lbl" turned into "tbl" is the table name used to
                        ' pick its template DataSet. For example, "lbl3" gives "tbl3".
                        lblCurrent = Me.Panel3.Controls.Item(LabelCount)

                        Try
                            lblCurrent.Cursor = New System.Windows.Forms.Cursor("rMouse5.cur")
                        Catch
                        End Try

                        '=========================================================================================
                        ' Populate the label values based off of the correct grid depending on the current panel selected
                        ' ie if the current panel is the administration panel, it will populate with values from the 
                        ' dsBackA test.mdf (SQL Server) grid
                        ' Next counter tests the current label name and populates the table name that will be used to 
                        ' populate the current label in the current grid (i.e. for Back label 8 use dsLabel9 sql 
                        ' server grid)
                        tblname = Replace(StringName, "lbl", "tbl")
                    End If
                End If
            Next

            'Font Style

            stName = lblCurrent.Name
            ' The template is the DSBack set whose first table has that name, and a later match
            ' overrides an earlier one. All eight sets must be loaded, since each one is read
            ' here.
            If Me.DSBack1.Tables(0).TableName = tblname Then
                DSCurrent = Me.DSBack1
            End If
            If Me.DSBack2.Tables(0).TableName = tblname Then
                DSCurrent = Me.DSBack2
            End If
            If Me.DSBack3.Tables(0).TableName = tblname Then
                DSCurrent = Me.DSBack3
            End If
            If Me.DSBack4.Tables(0).TableName = tblname Then
                DSCurrent = Me.DSBack4
            End If
            If Me.DSBack5.Tables(0).TableName = tblname Then
                DSCurrent = Me.DSBack5
            End If
            If Me.DSBack6.Tables(0).TableName = tblname Then
                DSCurrent = Me.DSBack6
            End If
            If Me.DSBack7.Tables(0).TableName = tblname Then
                DSCurrent = Me.DSBack7
            End If
            If Me.DSBack8.Tables(0).TableName = tblname Then
                DSCurrent = Me.DSBack8
            End If
            ' The template's CoID is compared with the company row's CompPos column, not with its
            ' CompanyID.
            Dim companyid As Integer
            Dim RowCount As Integer

            'Find the companyid of the profile you are populating based off the current company position 
            companyid = Me.DSCompany.Tables(0).Rows(iCompPos - 1).Item("CompPos")
            'The number of company positions occupied
            RowCount = DSCurrent.Tables(0).Rows.Count

            Dim j As Integer
            ' This is 1-based. It stays 1 when no template row has the CoID, so the first row is
            ' used. When several rows match, the last one wins.
            Dim correctPos As Integer = 1


            'Go through the table and compare companyid of the profile with companyid of the template
            For j = 0 To (RowCount - 1)
                If DSCurrent.Tables(0).Rows(j).Item("CoID") = companyid Then

                    'If they match, that is the template to use
                    correctPos = j + 1
                End If
            Next

            ' Column names are built from the pass number. Pass 3 reads Back3Font, Back3FontSize,
            ' Back3FontStyle, Back3FontColor, Back3DataField and Back3DataTable.
            stFont = DSCurrent.Tables(0).Rows(correctPos - 1).Item("Back" + LabelNumberString + "Font")
            stFontSize = DSCurrent.Tables(0).Rows(correctPos - 1).Item("Back" + LabelNumberString + "FontSize")
            sngFontSize = Convert.ToSingle(stFontSize)
            stFontStyle = DSCurrent.Tables(0).Rows(correctPos - 1).Item("Back" + LabelNumberString + "FontStyle")
            ' The number is taken as FontStyle flags: 0 regular, 1 bold, 2 italic, 4 underline, 8
            ' strikeout. A stored 3 gives bold italic.
            iFontStyle = Convert.ToInt16(stFontStyle)
            stFontColor = DSCurrent.Tables(0).Rows(correctPos - 1).Item("Back" + LabelNumberString + "FontColor")

            ' The size is in pixels, not points, so a stored 12 shows like a 9 point font on a 96
            ' dpi screen.
            lblCurrent.Font = New Font(stFont, sngFontSize, iFontStyle, GraphicsUnit.Pixel)
            Call ParseLabelColorFromDB(stFontColor, lblCurrent)

            Dim DataField As String

            DataField = DSCurrent.Tables(0).Rows(correctPos - 1).Item("Back" + LabelNumberString + "DataField")
            Dim DataTable As String
            DataTable = DSCurrent.Tables(0).Rows(correctPos - 1).Item("Back" + LabelNumberString + "DataTable")

            ' The combined name and address fields are tested before DataTable, so their DataTable
            ' value is not read. Profile and company rows are the 1-based positions iGlobPos and
            ' iCompPos.
            If DataField = "ExpDate" Then
                lblCurrent.Text = "Expires: " & DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("ExpDate")

            ElseIf DataField = "LastFirstMiddle" Then
                lblCurrent.Text = DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("LastName") & ", " & DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("FirstName") & " " & DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("Middle")
            ElseIf DataField = "LastFirst" Then
                lblCurrent.Text = DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("LastName") & ",  " & DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("FirstName")
            ElseIf DataField = "FirstMiddleLast" Then
                lblCurrent.Text = DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("FirstName") & " " & DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("Middle") & " " & DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("LastName")
            ElseIf DataField = "FirstLast" Then
                lblCurrent.Text = DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("FirstName") & " " & DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("LastName")
            ElseIf DataField = "AddressCityStateZip" Then
                lblCurrent.Text = DSCompany.Tables(0).Rows(iCompPos - 1).Item("AddressCity") & ", " & DSCompany.Tables(0).Rows(iCompPos - 1).Item("AddressState") & "   " & DSCompany.Tables(0).Rows(iCompPos - 1).Item("AddressZip")

            ElseIf DataField = "AddressCityState" Then
                lblCurrent.Text = DSCompany.Tables(0).Rows(iCompPos - 1).Item("AddressCity") & ", " & DSCompany.Tables(0).Rows(iCompPos - 1).Item("AddressState")
            ElseIf DataTable = "DSGlobal" Then
                ' Any failure reading a profile field leaves the label blank and the loop goes on,
                ' for example when a template names a column the profile table lacks.
                Try
                    lblCurrent.Text = DSGlobal.Tables(0).Rows(iGlobPos - 1).Item(DataField)
                Catch
                    lblCurrent.Text = ""
                End Try
            Else
                ' Company fields have no such fallback, so a missing column here stops the whole
                ' method, while a null value gives an empty line.
                lblCurrent.Text = DSCompany.Tables(0).Rows(iCompPos - 1).Item(DataField).ToString
            End If

            ' There are eight passes, one per back label numbered 1 to 8.
            counter = counter + 1
        Loop Until counter > 8
        '========================================================================================


        ' Draw Company Logo on Back and size it correctly to look good on the label
        Dim stLogo As String
        Try

            ' If reading the logo path or loading that file fails, the default picture in the
            ' Images folder is used instead. A failure loading the default is not caught.
            stLogo = Me.DSCompany.Tables(0).Rows(iCompPos - 1).Item("BackLogoFile")
            bigImage = Image.FromFile(stLogo)

            Exit Try


        Catch
            stLogo = System.Windows.Forms.Application.StartupPath & "/Images/BadgerSystemFrontCompPic.jpg"

            bigImage = Image.FromFile(stLogo)
        End Try
        smallImage = MakeThumb(bigImage, Me.BackCompPicBox)
        ' Image.FromFile keeps the file locked until the image is disposed, so only the thumbnail
        ' is kept on the form.
        bigImage.Dispose()
        Me.BackCompPicBox.Image = smallImage

        'This statement needs to come before the statement below
        lngImageHeight = Me.DSCompany.Tables(0).Rows(iCompPos - 1).Item("BackLogoHeight")

        Me.txtBackCompLogoHeight.Text = lngImageHeight

        Me.BackCompPicBox.Height = lngImageHeight
        Call SizeBackLabels()

    End Sub
#End Region 'Populates the back of the form with data from Global table and company table

#Region "PopulateTextBoxes"

    ''' <summary>
    ''' i is a 0-based row index into the profile table, while iGlobPos shown in the counter text is
    ''' 1-based.
    ''' </summary>
    Public Sub PopulateTextBoxes(ByVal i As Integer)

        PanelPrintMode.Dock = DockStyle.Bottom
        PanelPrintMode.Visible = True

        Dim ComPos As Integer
        Dim numberofcompanies As Integer
        Dim numberofprofiles As Integer = Me.DSGlobal.Tables(0).Rows.Count
        Dim DateVar As Date
        Dim Title As String
        Dim LastName As String
        Dim FirstName As String
        Dim MIName As String
        Dim stDate As String
        Dim FullName As String
        Dim DLNum As String
        Dim EMail As String
        Dim ID As String
        Dim Number1 As String
        Dim TelNumber As String
        Dim division As String
        Dim CompanyID As Integer
        Dim k As Integer
        Dim Position1 As String
        Dim Title1 As String
        Dim stLables As String = System.Windows.Forms.Application.StartupPath & "/Images/"

        Me.lblBind.Text = "Profile # " & Me.iGlobPos & " of " & numberofprofiles & " Profiles"
        Me.lblRecCountBack.Text = Me.lblBind.Text
        'This checks for null values inserted into the DB from profiles created before some of the fields were added to the schema of the company table

        Call CheckForZeroLen()

        ' When i is past the last profile, nothing is filled in. SummarizeProfile below still
        ' runs, with unset strings and a default date.
        If numberofprofiles - 1 >= i Then
            'Do the population
            LastName = Me.DSGlobal.Tables(0).Rows(i).Item("LastName")
            FirstName = Me.DSGlobal.Tables(0).Rows(i).Item("FirstName")
            MIName = Me.DSGlobal.Tables(0).Rows(i).Item("Middle")
            DLNum = Me.DSGlobal.Tables(0).Rows(i).Item("DLNumber")
            Number1 = Me.DSGlobal.Tables(0).Rows(i).Item("CoIDNumber")
            Position1 = Me.DSGlobal.Tables(0).Rows(i).Item("Position1")
            Title1 = Me.DSGlobal.Tables(0).Rows(i).Item("Title1")
            DateVar = Me.DSGlobal.Tables(0).Rows(i).Item("ExpDate")
            DateVar.ToShortDateString()

            stDate = DateVar

            Try

                EMail = Me.DSGlobal.Tables(0).Rows(i).Item("EMail")
            Catch
                EMail = "No EMail"
            End Try

            ID = Me.DSGlobal.Tables(0).Rows(i).Item("ID")
            TelNumber = Me.DSGlobal.Tables(0).Rows(i).Item("TelNumber")
            Try
                division = Me.DSGlobal.Tables(0).Rows(i).Item("Division")
            Catch
                division = ""
            End Try
            Try

                CompanyID = Me.DSGlobal.Tables(0).Rows(i).Item("CompanyID")

            Catch
                CompanyID = Me.DSGlobal.Tables(0).Rows(i).Item("CompanyID")
            End Try

            numberofcompanies = Me.DSCompany.Tables(0).Rows.Count

            Dim CorrectCompanyVerify As Integer
            ' ComPos comes from the last company row whose CompanyID matches. With no match it
            ' stays 0, and row ComPos - 1 below throws.
            For k = 0 To numberofcompanies - 1

                CorrectCompanyVerify = Me.DSCompany.Tables(0).Rows(k).Item("CompanyID")
                If CorrectCompanyVerify = CompanyID Then
                    ComPos = Me.DSCompany.Tables(0).Rows(k).Item("CompPos")
                End If
            Next
            'Populate the textboxes with the correct values in the DSGlobal table in SQL Server
            Call PopulateCompanyTextBoxes(ComPos)

            'Change Title Bar to reflect name change based off the profile being viewed

            Dim Companyname As String
            ' ComPos is used as a 1-based index into both the company rows and the combo items, so
            ' both must be in CompPos order.
            Companyname = Me.DSCompany.Tables(0).Rows(ComPos - 1).Item("CompanyName")
            Me.Text = "Company Flag (" & Companyname & ") - " & LastName & ", " & FirstName

            'Populate the companycombobox based off the table CompanyName
            Call PopulateCompanyComboBox()
            Me.ComboCompany.Text = Me.ComboCompany.Items(ComPos - 1)
            Dim stBackGroundColor As String
            stBackGroundColor = Me.DSCompany.Tables(0).Rows(ComPos - 1).Item("IDBGColorFront")
            Call ParsePanelColorFromDB(stBackGroundColor, Me.Panel2)

            stBackGroundColor = Me.DSCompany.Tables(0).Rows(ComPos - 1).Item("IDBGColorBack")
            Call ParsePanelColorFromDB(stBackGroundColor, Me.Panel3)

            'Check for null or zero length variables and modify accordingly
            If LastName = "null" Or Len(LastName) = 0 Then
                LastName = ""
            End If
            Me.txtLastName.Text = LastName
            If FirstName = "null" Or Len(FirstName) = 0 Then
                FirstName = ""
            End If
            Me.txtFirstName.Text = FirstName
            If MIName = "null" Or Len(MIName) = 0 Then
                MIName = ""
            End If
            Me.txtMI.Text = MIName
            If DLNum = "null" Or Len(DLNum) = 0 Then
                DLNum = ""
            End If
            Me.txtDL.Text = DLNum
            ' Only this field is tested for "null" in any letter case. The others match lower-case
            ' "null" only.
            If LCase(Number1) = "null" Or Len(Number1) = 0 Then
                Number1 = ""
            End If
            Me.txtCompanyNumber.Text = Number1
            If Position1 = "null" Or Len(Position1) = 0 Then
                Position1 = ""
            End If
            Me.txtPosition1.Text = Position1
            If stDate = "null" Or Len(stDate) = 0 Then
                stDate = ""
            End If
            Me.txtDate.Text = stDate
            If Title1 = "null" Or Len(Title1) = 0 Then
                Title1 = ""
            End If
            Me.txtTitle1.Text = Title1
            If TelNumber = "null" Or Len(TelNumber) = 0 Then
                TelNumber = ""
            End If
            Me.txtTelNumber.Text = TelNumber
            If division = "null" Or Len(division) = 0 Then
                division = ""
            End If
            Me.txtDivision.Text = division
            If EMail = "null" Or Len(EMail) = 0 Then
                EMail = ""
            End If
            Me.txtEMail.Text = EMail
            If ID = "null" Or Len(ID) = 0 Then
                ID = ""
            End If
            Me.txtID.Text = ID

            ' Modify any strings that are too long
            FullName = FirstName & " " & MIName & " " & LastName
            Title = Title1 & "(" & division & " Division)"
            ' The division part is dropped when the whole title passes 27 characters. "Sales
            ' Manager" with division "Northeast" gives 13 + 20 = 33 characters, so only "Sales
            ' Manager" is kept.
            If Len(Title) > 27 Then
                Title = Title1
            End If

            ' The front and back are drawn from the positions iCompPos and iGlobPos, not from
            ' ComPos and i.
            PopulateFront(iCompPos)
            PopulateBack(iGlobPos)

            SizeFrontLogo()

            ' Activate tracking of changes to avoid unnecessary update of the table
            boolHasChanges = False
        End If
        SummarizeProfile(LastName, FirstName, MIName, TelNumber, DLNum, Number1, division, Position1, Title1, EMail, DateVar)

    End Sub

    ''' <summary>
    ''' An empty, Nothing or "null" value comes back as "". Any other text is left as it is.
    ''' </summary>
    Private Sub CheckLabelDataForNull(ByRef stName As String)
        If Len(stName) = 0 Then
            stName = "null"
        End If
        If stName = "null" Then
            stName = ""
        End If

    End Sub

    ''' <summary>
    ''' Reads a colour stored as colour dialog text and sets it as the control's BackColor. The text
    ''' is either ARGB, as in "System.Windows.Forms.ColorDialog,  Color: Color [A=255, R=10, G=20,
    ''' B=30]", or a named colour, as in "...Color [Red]".
    ''' </summary>
    Private Sub ParsePanelColorFromDB(ByVal stColor As String, ByVal cControl As Control)
        Dim bABGR As Boolean
        If InStr(stColor, "A=") > 0 Then
            bABGR = True
        End If
        If InStr(stColor, "A=") = 0 Then
            bABGR = False
        End If
        Dim lngAlpha As Integer
        Dim lngRed As Integer
        Dim lngGreen As Integer
        Dim lngBlue As Integer
        Dim pos As Integer
        Dim stABGR As String
        Dim strtemp As String
        Dim stB As String
        Dim varToReplace As String
        Dim stG As String


        'Remove quotes from color string

        varToReplace = "'"
        ' Only the first two single quotes are removed, the pair that may wrap the stored value.
        stColor = Replace(stColor, varToReplace, "", 1, 2, CompareMethod.Text)
        If bABGR = True Then
            'Remove "Color: Color [" substring from string
            varToReplace = "System.Windows.Forms.ColorDialog,  Color: Color [A="
            ' The ARGB form needs this exact prefix, two spaces included, though letter case may
            ' differ. After this removal and the next four, the example reads "255,10,20,30".
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            varToReplace = " R="
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            varToReplace = " G="
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            varToReplace = " B="
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            varToReplace = "]"
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            'Find position of first comma in the series of commas

            pos = InStr(stColor, ",", CompareMethod.Text)
            ' The text is split at each comma in turn: alpha 255, red 10, green 20, and what
            ' remains is blue 30. Each part must be a whole number from 0 to 255, or the
            ' conversion or FromArgb throws.
            stABGR = Microsoft.VisualBasic.Left(stColor, pos - 1)
            lngAlpha = CInt(stABGR)

            stColor = Microsoft.VisualBasic.Right(stColor, Len(stColor) - pos)

            'Find position of first comma in the series of commas

            pos = InStr(stColor, ",", CompareMethod.Text)
            stG = Microsoft.VisualBasic.Left(stColor, pos - 1)
            lngRed = CInt(stG)

            stColor = Microsoft.VisualBasic.Right(stColor, Len(stColor) - pos)

            'Find position of first comma in the series of commas

            pos = InStr(stColor, ",", CompareMethod.Text)

            stB = Microsoft.VisualBasic.Left(stColor, pos - 1)
            lngGreen = CInt(stB)

            stColor = Microsoft.VisualBasic.Right(stColor, Len(stColor) - pos)
            'Now evaluate the last substring and set blue color to it

            strtemp = stColor
            lngBlue = CInt(strtemp)

            'Set panel to the proper color
            cControl.BackColor = Color.FromArgb(lngAlpha, lngRed, lngGreen, lngBlue)
        Else
            'Remove "Color: Color [" substring from string
            varToReplace = "System.Windows.Forms.ColorDialog,  Color: Color ["
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            varToReplace = "]"
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)

            ' The named form "Color [Red]" is reduced to "Red" before this lookup.
            cControl.BackColor = Color.FromName(stColor)
        End If
    End Sub

    ''' <summary>
    ''' This parses the same text as ParsePanelColorFromDB but sets ForeColor. It also accepts ARGB
    ''' text stored without the dialog prefix.
    ''' </summary>
    Private Sub ParseLabelColorFromDB(ByVal stColor As String, ByVal cControl As Control)
        Dim bABGR As Boolean
        If InStr(stColor, "A=") > 0 Then
            bABGR = True
            'Add the color dialog prefix if the stored string lacks it
            If InStr(stColor, "Windows.Forms.ColorDialog,  Color: ") = 0 Then
                ' The prefix is added so that the removal below, which needs the whole prefix,
                ' strips everything in front of the alpha value.
                stColor = "System.Windows.Forms.ColorDialog,  Color: " & stColor
            End If
        End If
        If InStr(stColor, "A=") = 0 Then
            bABGR = False
        End If
        Dim lngAlpha As Integer
        Dim lngRed As Integer
        Dim lngGreen As Integer
        Dim lngBlue As Integer
        Dim pos As Integer
        Dim stABGR As String
        Dim strtemp As String
        Dim stB As String
        Dim varToReplace As String
        Dim stG As String


        'Remove quotes from color string

        varToReplace = "'"
        stColor = Replace(stColor, varToReplace, "", 1, 2, CompareMethod.Text)
        If bABGR = True Then
            'Remove "Color: Color [" substring from string
            varToReplace = "System.Windows.Forms.ColorDialog,  Color: Color [A="
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            varToReplace = " R="
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            varToReplace = " G="
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            varToReplace = " B="
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            varToReplace = "]"
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            'Find position of first comma in the series of commas

            pos = InStr(stColor, ",", CompareMethod.Text)
            stABGR = Microsoft.VisualBasic.Left(stColor, pos - 1)
            lngAlpha = CInt(stABGR)

            stColor = Microsoft.VisualBasic.Right(stColor, Len(stColor) - pos)

            'Find position of first comma in the series of commas

            pos = InStr(stColor, ",", CompareMethod.Text)
            stG = Microsoft.VisualBasic.Left(stColor, pos - 1)
            lngRed = CInt(stG)

            stColor = Microsoft.VisualBasic.Right(stColor, Len(stColor) - pos)

            'Find position of first comma in the series of commas

            pos = InStr(stColor, ",", CompareMethod.Text)

            stB = Microsoft.VisualBasic.Left(stColor, pos - 1)
            lngGreen = CInt(stB)

            stColor = Microsoft.VisualBasic.Right(stColor, Len(stColor) - pos)
            'Now evaluate the last substring and set blue color to it

            strtemp = stColor
            lngBlue = CInt(strtemp)

            'Set label text to the proper color
            cControl.ForeColor = Color.FromArgb(lngAlpha, lngRed, lngGreen, lngBlue)
        Else
            'Remove "Color: Color [" substring from string
            varToReplace = "System.Windows.Forms.ColorDialog,  Color: Color ["
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)
            varToReplace = "]"
            stColor = Replace(stColor, varToReplace, "", 1, 1, CompareMethod.Text)

            cControl.ForeColor = Color.FromName(stColor)
        End If
    End Sub

#End Region 'Populate the textboxes and back of the form with data from Global table automatically
End Class
