' Holds the Form1a handlers for image files, print mode, the company menu and the summary panels
' of an employee and company profile program. Employee rows live in DSGlobal and company rows in
' DSCompany, and iGlobPos and iCompPos are one-based positions that handlers turn into row indexes
' with "- 1", as PopulateTextBoxes expects. AddMenuCompanies builds up to twelve company entries
' whose click handlers call CompanyQuery, which refills DSGlobal through OleDb with one company's
' employees and moves back to the first record. Size text boxes clamp their values and resize
' picture boxes, and save buttons write values back through the company adapter.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a dark gray, one-pixel dashed rectangle around cObject, iBuffer pixels outside its
    ''' bounds, with iDash-long dashes and iSpace-long gaps. Top and bottom edges are drawn as pairs
    ''' in the first loop, then left and right edges in the second. cObject is late bound, so any
    ''' object with Left, Top, Width and Height works. It draws through CreateGraphics, so the lines
    ''' are not part of the form's painting and vanish when that area is repainted.
    ''' </summary>
    Private Sub SurroundObject(ByVal iDash As Integer, ByVal iSpace As Integer, ByVal iBuffer As Integer, ByVal cObject As Object)
        Dim iCalcHoriz, iCalcVert, iCalcDimen, iCount, iDashCount, iEndCount As Integer
        Dim Grap As System.Drawing.Graphics
        Dim inum As Integer = 1
        Dim leftline As Integer
        Dim pen1 As New System.Drawing.Pen(Color.FromArgb(255, 64, 64, 64), inum)
        leftline = cObject.Left
        iCalcVert = cObject.height
        iCalcHoriz = cObject.width
        Dim topline As Integer = cObject.top
        Dim topoflastline = topline + iCalcVert
        Dim leftoflastline = leftline + iCalcHoriz
        ' Right edge of the frame; horizontal dashes are clipped here.
        iCalcDimen = leftline + iCalcHoriz + iBuffer
        ' Vertical dashes are clipped here, one pixel below the bottom edge.
        Dim bottomoflastline = topline + iCalcVert + iBuffer + inum
        Dim leftline2 As Integer = leftline - iBuffer
        Dim leftline2h = leftline2
        Dim bottomoftopline As Integer
        bottomoftopline = topline - iBuffer
        ' Despite the name, this is the y of the lower horizontal edge: top - buffer + height + 2
        ' * buffer, which is top + height + buffer.
        Dim topoftopline = bottomoftopline + iCalcVert + (2 * iBuffer)
        Dim iLeftDash As Integer = leftline2 + iDash
        Dim iLeftDash2 As Integer = iLeftDash
        Dim iBottomDash As Integer = bottomoftopline
        Dim iBottomDash2 As Integer = topoftopline
        Grap = Me.CreateGraphics
        ' Number of dash periods across the frame width, rounded by CInt. Example: width 50,
        ' buffer 5, dash 4, space 2 gives 60 / 6 = 10, so the loop runs 11 times.
        iDashCount = CInt((iCalcHoriz + 2 * iBuffer) / (iDash + iSpace))
        For iCount = 0 To iDashCount
            ' Using that example with Left 100, the frame runs from x 95 to 155 and dash k spans
            ' 95 + 6k to 99 + 6k, so dashes 0 to 9 end before 155 and the eleventh iteration takes
            ' the clamp branch.
            If iLeftDash < iCalcDimen Then
                Grap.DrawLine(pen1, leftline2, bottomoftopline, iLeftDash, iBottomDash)
                Grap.DrawLine(pen1, leftline2h, topoftopline, iLeftDash2, iBottomDash2)
                leftline2 = leftline2 + iDash + iSpace
                leftline2h = leftline2h + iDash + iSpace
                iLeftDash = leftline2 + iDash
                iLeftDash2 = iLeftDash
            Else
                ' The last dash is cut to end exactly at the right edge. The positions do not
                ' advance here, so any later iteration redraws the same clipped dash.
                iLeftDash = iCalcDimen
                iLeftDash2 = iLeftDash
                Grap.DrawLine(pen1, leftline2, bottomoftopline, iLeftDash, iBottomDash)
                Grap.DrawLine(pen1, leftline2h, topoftopline, iLeftDash2, iBottomDash2)

            End If
        Next
        ' Reset for the vertical edges: x is fixed at the left and right frame edges, and the y
        ' values step downward from the top edge.
        leftline2 = leftline - iBuffer
        leftline2h = iCalcDimen
        bottomoftopline = topline - iBuffer
        topoftopline = bottomoftopline
        iLeftDash = leftline2
        iLeftDash2 = leftline2h
        iBottomDash = bottomoftopline + iDash
        iBottomDash2 = iBottomDash
        ' The vertical span includes both buffers and two extra pixels. Unlike the horizontal
        ' loop, this one runs count times, not count + 1.
        iDashCount = CInt((iCalcVert + iBuffer + iBuffer + inum + inum) / (iDash + iSpace))
        For iCount = 0 To iDashCount - 1
            If iBottomDash < bottomoflastline Then
                Grap.DrawLine(pen1, leftline2, bottomoftopline, iLeftDash, iBottomDash)
                Grap.DrawLine(pen1, leftline2h, topoftopline, iLeftDash2, iBottomDash2)
                bottomoftopline = bottomoftopline + iDash + iSpace
                topoftopline = topoftopline + iDash + iSpace
                iBottomDash = bottomoftopline + iDash
                iBottomDash2 = iBottomDash
            Else
                iBottomDash = bottomoflastline
                iBottomDash2 = iBottomDash
                Grap.DrawLine(pen1, leftline2, bottomoftopline, iLeftDash, iBottomDash)
                Grap.DrawLine(pen1, leftline2h, topoftopline, iLeftDash2, iBottomDash2)

            End If
        Next
        ' The pen and graphics object are created here, so they are disposed here.
        pen1.Dispose()
        Grap.Dispose()
    End Sub

    '********************************************************************
    '*            PRINTING ROUTINES                                     *
    '********************************************************************
    Private Sub btnPrintModePrintFront_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintModePrintFront.Click

        ' Shows the print panel before printing. The two side buttons differ only in the value
        ' stored in stPrintSide.
        PanelPrint.Visible = True
        stPrintSide = "Front"
        PrintFrontNow()

    End Sub
    ''' <summary>
    ''' Same routine as the front button; only stPrintSide changes to "Back".
    ''' </summary>
    Private Sub btnPrintModePrintBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintModePrintBack.Click
        PanelPrint.Visible = True
        stPrintSide = "Back"
        PrintFrontNow()
    End Sub
    ''' <summary>
    ''' One handler for four exit controls; End stops the whole program at once, without the usual
    ''' form closing sequence.
    ''' </summary>
    Private Sub MIExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIExit.Click, BtnExit.Click, MenuExit.Click, MenuFileExit.Click
        End
    End Sub

    ''' <summary>
    ''' Prints without setting stPrintSide, so the side last chosen by a print mode button stays in
    ''' effect.
    ''' </summary>
    Private Sub MIPrContextPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIPrContextPrint.Click

        PrintFrontNow()
    End Sub

    ''' <summary>
    ''' Restores the default print size, then calls TrialLabel.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        SizePrintCreditCard()
        TrialLabel()
    End Sub

    ''' <summary>
    ''' Keeps the back logo height between numeric input and 140 pixels, resizes BackCompPicBox and
    ''' re-lays out the back labels. The save button is enabled on any change.
    ''' </summary>
    Private Sub txtBackCompLogoHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBackCompLogoHeight.TextChanged
        Dim Backheight As Integer
        btnBackCompLogoHeightSave.Enabled = True
        If Not VB.IsNumeric(txtBackCompLogoHeight.Text) Then

            ' Replacing the text raises TextChanged again, so the nested call applies the default
            ' height of 50 before this call goes on.
            txtBackCompLogoHeight.Text = 50

        End If
        ' Implicit string to Integer conversion; a numeric string with a fraction, such as "60.5",
        ' is rounded.
        BackCompPicBox.Height = txtBackCompLogoHeight.Text
        Backheight = txtBackCompLogoHeight.Text
        ' Above 140 the text is reset to 140. That nested TextChanged sets the height to 140,
        ' replacing the larger height set just above, before the message box appears.
        If Backheight > 140 Then
            txtBackCompLogoHeight.Text = 140
            VB.MsgBox("Maximum height 140 pixels.", MsgBoxStyle.MsgBoxHelp, "Limited")

        End If
        SizeBackLabels()
    End Sub

    ''' <summary>
    ''' Saves the company record, then restores both record positions and redraws the current
    ''' employee, so the display returns to the record shown before the save.
    ''' </summary>
    Private Sub btnBackCompLogoHeightSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackCompLogoHeightSave.Click
        Dim itempopcomp As Integer
        Dim itempopglob As Integer
        itempopcomp = iCompPos
        itempopglob = iGlobPos
        UpdateCompany()
        btnBackCompLogoHeightSave.Enabled = False
        iGlobPos = itempopglob
        iCompPos = itempopcomp
        PopulateTextBoxes(iGlobPos - 1)
    End Sub

    ''' <summary>
    ''' Fills every add-company and add-employee box with the txtTest text followed by the field
    ''' name, giving quickly recognizable sample data.
    ''' </summary>
    Private Sub BtnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTest.Click
        Dim sttest As String
        sttest = txtTest.Text

        txtAddCompName.Text = sttest & "Name"
        txtAddCompStreet.Text = sttest & "Street"
        txtAddCompPOBox.Text = sttest & "POBox"
        txtAddCompCity.Text = sttest & "City"
        txtAddCompState.Text = sttest & "State"
        txtAddCompZip.Text = sttest & "Zip"
        txtAddCompDivision.Text = sttest & "Division"
        txtAddCompPhone.Text = sttest & "Phone"
        txtAddCompFloor.Text = sttest & "Floor"
        txtAddCompWebSite.Text = sttest & "WebSite"
        txtAddCompEMail.Text = sttest & "EMail"
        txtAddCompImageHeight.Text = sttest & "ImageHeight"

        TxtAddEmpLastName.Text = sttest & "Last"
        TxtAddEmpMI.Text = sttest & "MI"
        TxtAddEmpTelExt.Text = sttest & "TelExt"
        TxtAddEmpDLNum.Text = sttest & "DLNum"
        TxtAddEmpCoID.Text = sttest & "CoID"
        TxtAddEmpDivision.Text = sttest & "Division"
        TxtAddEmpPosition.Text = sttest & "Position"
        ' The date field gets the prefix followed by a fixed date string, so it holds a date only
        ' when txtTest is empty.
        TxtAddEmpExpDate.Text = sttest & "2/2/02"
        TxtAddEmpTitle.Text = sttest & "Title"
        TxtAddEmpEMail.Text = sttest & "EMail"

    End Sub

    ''' <summary>
    ''' Acts only when the context menu was opened over a control whose exact type is PictureBox;
    ''' the full type name is compared, so a subclass of PictureBox counts as no picture.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim piBox As PictureBox
        Dim stPicBoxType As String
        stPicBoxType = ContextMenuEmpPicBox.SourceControl.GetType.ToString
        If stPicBoxType = "System.Windows.Forms.PictureBox" Then
            piBox = ContextMenuEmpPicBox.SourceControl
            PicBoxUpdate(piBox)
        Else
            VB.MsgBox("No Pictures Here", MsgBoxStyle.Critical)
        End If
    End Sub
    ''' <summary>
    ''' Keeps the front employee picture width between numeric input and 300 pixels, resizes
    ''' FrontEmpPicBox and, after an edit by the user, shows the save button sized to fit the
    ''' picture.
    ''' </summary>
    Private Sub txtEmpPicWidth_OnTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmpPicWidth.TextChanged
        Dim bValue As Boolean = True
        Dim iPicBoxNewWidth As Integer
        If Not VB.IsNumeric(txtEmpPicWidth.Text) Then
            ' Setting Text raises this handler again with the default width of 200.
            txtEmpPicWidth.Text = 200
        End If
        iPicBoxNewWidth = txtEmpPicWidth.Text
        ' A value over 300 is replaced, and the nested TextChanged applies 300 before the message
        ' box shows.
        If iPicBoxNewWidth > 300 Then
            txtEmpPicWidth.Text = 300
            VB.MsgBox("Maximum width 300 pixels.", MsgBoxStyle.MsgBoxHelp, "Limited")

        End If

        FrontEmpPicBox.Width = txtEmpPicWidth.Text
        If txtEmpPicWidth.Modified = bValue Then
            ' The check uses the button's current width, before it is reset below. A wide picture
            ' gets a 125-pixel button centered over it; for example, a 225-pixel picture puts it
            ' at Left = 0.5 * (225 - 125) = 50.
            If FrontEmpPicBox.Width > btnEmpWidth.Width Then
                btnEmpWidth.Width = 125
                btnEmpWidth.Text = "<< Save &Width >>"
                btnEmpWidth.Left = 0.5 * (FrontEmpPicBox.Width - btnEmpWidth.Width)
            Else
                btnEmpWidth.Width = 110
                btnEmpWidth.Text = "<< Save &Width"
                btnEmpWidth.Left = 0
            End If
            btnEmpWidth.Visible = True
        End If
        ' Labels and the previous and next buttons are laid out again for the new picture width.
        SizeFrontLabels()
        PreviousNextButtons()
    End Sub
    ''' <summary>
    ''' The button has two roles chosen by its caption: "View Images" reloads the current employee
    ''' and turns it back into the save button; any other caption saves the width.
    ''' </summary>
    Private Sub btnEmpWidth_Click(ByVal sender As System.Object, ByVal i As System.EventArgs) Handles btnEmpWidth.Click
        Dim iPicBoxNewWidth As Integer
        If btnEmpWidth.Text = "View Images" Then
            PopulateTextBoxes(iGlobPos - 1)
            btnEmpWidth.Visible = False
            btnEmpWidth.Text = "Save &Width"
        Else
            iPicBoxNewWidth = txtEmpPicWidth.Text
            ' Writes the width into the current company's row, which is one-based in iCompPos. The
            ' row keeps the new value even when the database update below fails.
            DSCompany.Tables(0).Rows(iCompPos - 1).Item("FrontEmpPicWidth") = iPicBoxNewWidth
            ' The command builder produces the UPDATE command from the adapter's select command.
            adaptorComp.UpdateCommand = cmdBuilderComp.GetUpdateCommand()
            Try
                adaptorComp.Update(DSCompany.Tables(0))
                ' The button hides only after a successful update; on failure it stays visible so
                ' the save can be tried again.
                btnEmpWidth.Visible = False
            Catch ex As Exception
                HandleExceptions(ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Hands the help page address to xdg-open, so the desktop's default handler opens it.
    ''' </summary>
    Private Sub MIMainHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIMainHelp.Click
        Process.Start("xdg-open", "http://www.vendor.example/CompanyFlaghelpmain.htm")
    End Sub

    ''' <summary>
    ''' Copies one or more chosen image files into the Images folder under the program's startup
    ''' path, keeping each file's name.
    ''' </summary>
    Private Sub MIImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIImport.Click
        Dim lstImages As New ListView
        Dim iImageCount As Integer
        Dim stNewFileProposed As String
        Dim stOrigFile As String
        Dim stImageFiles() As String
        Dim stnewname, stImagePath, ImageFolder As String
        Dim _MsgBoxResult As VB.MsgBoxResult
        Dim ifilenames, iArray As Integer
        ImageFolder = Application.StartupPath & "/Images/"
        browseDialog.Title = "Find Image Source"
        browseDialog.CheckPathExists = True
        browseDialog.CheckFileExists = True
        browseDialog.Filter = "Jpeg Files|*.jpg|Gif Files|*.gif|Windows Bitmap Files|*.bmp"
        'comment out next two lines to preserve choice
        browseDialog.InitialDirectory = "C:\"
        browseDialog.Multiselect = True
        Dim DirPath As String
        If browseDialog.ShowDialog = DialogResult.OK Then
            ifilenames = 0
            ' Counts the chosen files; FileNames holds every selected path when Multiselect is on.
            For Each DirPath In browseDialog.FileNames
                ifilenames = ifilenames + 1
            Next


            ' ReDim takes an upper bound, so the array has one slot more than the number of files;
            ' the copy loop uses only the first ifilenames slots.
            ReDim stImageFiles(ifilenames)
            _MsgBoxResult = VB.MsgBox("Copy to Image Folder?", vbOKCancel, "Import Image Files")
            If _MsgBoxResult = VB.MsgBoxResult.Ok Then
                Me.lbliComp.Visible = True
                iImageCount = 0
                If ifilenames > 0 Then
                    For Each DirPath In browseDialog.FileNames
                        stImageFiles(iImageCount) = DirPath
                        iImageCount = iImageCount + 1
                    Next
                Else
                    stImageFiles(0) = browseDialog.FileName
                End If
                Me.Cursor = Cursors.WaitCursor
                For iArray = 0 To ifilenames - 1
                    stNewFileProposed = stImageFiles(iArray)
                    ' Only the file name is kept, so two chosen files with the same name from
                    ' different folders target the same destination path.
                    stnewname = ExtractFileName(stImageFiles(iArray))
                    stImagePath = ImageFolder & stnewname
                    Try
                        lbliComp.Text = "Copying " & stNewFileProposed & vbCrLf & " to " & stImagePath
                        ' A file that fails to copy is reported and skipped, and the rest
                        ' continue.
                        FileCopy(stNewFileProposed, stImagePath)
                        ' Lets the form repaint the progress label between copies.
                        System.Windows.Forms.Application.DoEvents()
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Import Image Files")
                    End Try

                Next

            End If
            ' The wait cursor is set only inside the OK branch, so it is restored here as well,
            ' while the progress label is hidden on every path.
            Me.Cursor = Cursors.Arrow
        End If
        Me.lbliComp.Visible = False
    End Sub

    Private Sub MIEditImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEditImage.Click
        'Allows the User to call up the file open common dialog and
        'launch the registered application from the menu
        'One Word of Warning:  This could be used to launch any program 
        ' and without explicit user intervention- a talented hacker may be able to damage or
        ' corrupt the code
        Dim dlgbrowse As New OpenFileDialog
        ' Opens the file dialog in the folder of the current employee's front image and opens the
        ' chosen file with the desktop's default handler.
        Dim stImage As String
        Dim stFolder As String

        dlgbrowse.Title = "Edit Image"
        dlgbrowse.CheckPathExists = True
        dlgbrowse.CheckFileExists = True
        dlgbrowse.Filter = "Jpeg Files|*.jpg|Gif Files|*.gif|Windows Bitmap Files|*.bmp"
        ' The current employee is row iGlobPos - 1 of DSGlobal.
        stImage = CStr(DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("ImageFileFront"))
        dlgbrowse.Multiselect = False

        stFolder = getFolder(stImage)
        dlgbrowse.InitialDirectory = stFolder
        lbliComp.ForeColor = Color.Red
        If dlgbrowse.ShowDialog = DialogResult.OK Then
            stImage = dlgbrowse.FileName
            ' The path is wrapped in quotes so a path with spaces reaches xdg-open as one
            ' argument.
            Process.Start("xdg-open", """" & stImage & """")
        End If

    End Sub
    ''' <summary>
    ''' Returns the path up to and including the last directory separator. For example, with
    ''' "/img/a.jpg" the search finds 5, then 0, so Left(s, 5) gives "/img/". The search starts at
    ''' position 2, so a string with no separator after its first character returns only that first
    ''' character, and "" returns "".
    ''' </summary>
    Private Function getFolder(ByVal stFile As String) As String
        Dim iPosition, iNext, nLen As Integer
        nLen = Len(stFile)
        ' The separator is that of the running platform, so a stored path that uses the other
        ' platform's separator counts as having none.
        Dim stSearchChar As String = IO.Path.DirectorySeparatorChar
        iPosition = 1
        While iPosition > 0
            ' Start looking at the next character.
            iNext = iPosition + 1
            ' Get the next position of "\".
            iPosition = InStr(iNext, stFile, stSearchChar)
        End While
        getFolder = VB.Left(stFile, iNext - 1)

    End Function
    ''' <summary>
    ''' Shrinks the print layout by a factor of 0.9.
    ''' </summary>
    Private Sub btnSmaller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSmaller.Click
        SizePrintAdjust(0.9, 0.9)
    End Sub

    ''' <summary>
    ''' Enlarges by 1.1. The two factors multiply to 0.99, so if they are applied as multipliers,
    ''' one click each way leaves the layout at 99 percent.
    ''' </summary>
    Private Sub btnLarger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLarger.Click
        SizePrintAdjust(1.1, 1.1)
    End Sub

    ''' <summary>
    ''' Opens a thumbnail window for the current employee position and shows that position in
    ''' lbliComp.
    ''' </summary>
    Private Sub MIView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIView.Click
        Dim thumbs As New frmThumbs(iGlobPos)
        thumbs.Show()
        lbliComp.Text = iGlobPos
    End Sub

    ''' <summary>
    ''' Clearing the search text and calling HandleTextChange lifts the search filter.
    ''' </summary>
    Private Sub MIShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIShowAll.Click

        txtFind.Text = ""
        HandleTextChange()

    End Sub

    ''' <summary>
    ''' These twelve handlers have no Handles clause; AddMenuCompanies attaches them with
    ''' AddHandler. Handler n passes n, and CompanyQuery reads company row n - 1.
    ''' </summary>
    Private Sub MIFirstComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(1)
    End Sub

    Private Sub MISecondComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(2)
    End Sub

    Private Sub MIThirdComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(3)
    End Sub

    Private Sub MIFourthComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(4)
    End Sub

    Private Sub MIFifthComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(5)
    End Sub

    Private Sub MISixthComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(6)
    End Sub
    Private Sub MISeventhComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(7)
    End Sub
    Private Sub MIEighthComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(8)
    End Sub
    Private Sub MINinthComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(9)
    End Sub
    Private Sub MITenthComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(10)
    End Sub
    Private Sub MIEleventhComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(11)
    End Sub
    Private Sub MITwelthComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CompanyQuery(12)
    End Sub

    ''' <summary>
    ''' Loads into DSGlobal only the employees of one company, chosen by its one-based row in
    ''' DSCompany, then shows the first of them. Anything DSGlobal held before is discarded.
    ''' </summary>
    Private Sub CompanyQuery(ByVal iRow As Integer)
        Dim iReturn As Integer
        ' A row number past the end of the company table throws, and the first company is used
        ' instead; with an empty table the fallback throws as well.
        Try
            iReturn = DSCompany.Tables(0).Rows(iRow - 1).Item("CompanyID")
        Catch
            iReturn = DSCompany.Tables(0).Rows(0).Item("CompanyID")
        End Try

        Dim stBase As String
        Dim stWhere As String
        Dim stLast As String
        Dim stOrderBy As String
        stBase = "SELECT tblCompany.CompanyName , tblEmployee.CompanyID , tblEmployee.ID , tblEmployee.CoIDNumber, tblEmployee.LastName, tblEmployee.FirstName"
        stBase = stBase & ", tblEmployee.Middle, tblEmployee.Position1, tblEmployee.ImageFileFront, tblEmployee.DLNumber"
        stBase = stBase & ", tblEmployee.Title1, tblEmployee.EMail, tblEmployee.TelNumber, tblEmployee.ExpDate"
        stWhere = " FROM tblEmployee, tblCompany"
        ' The company ID is an Integer, so it goes into the SQL text as a plain number with no
        ' quotes.
        stLast = " WHERE tblEmployee.CompanyID=tblcompany.CompanyID AND tblEmployee.CompanyID = " & iReturn
        ' stOrderBy is never assigned here, so it is Nothing and adds nothing to the command; it
        ' is passed to FillMyGrid the same way.
        command = stBase & stWhere & stLast & stOrderBy
        DSGlobal.Clear()
        ' The connection is opened before the adapter is built and closed in Finally, so it closes
        ' even when Fill throws.
        connect.Open()
        adaptor = New OleDbDataAdapter(command, connect)
        Try
            adaptor.Fill(DSGlobal, "tblEmployee")
        Finally
            connect.Close()
        End Try
        txtFind.Text = ""
        FillMyGrid(stLast, stOrderBy)
        ' Positions are one-based, so 1 is the first employee and PopulateTextBoxes gets row 0.
        iGlobPos = 1

        PopulateTextBoxes(iGlobPos - 1)
    End Sub

    ''' <summary>
    ''' Adds up to twelve entries under Profiles, Show Company, one per company row, each captioned
    ''' with the company name and its number of employees now in DSGlobal.
    ''' </summary>
    Private Sub AddMenuCompanies()
        Dim iMenuItemsCount As Integer
        Dim lRowCount, iCompanyID, iRowCountGlobal As Integer
        Dim iBigProfile, iSmallProfiles, iCompany As Integer
        Dim mMI0, mMI1, mMI2, mMI3, mMI4, mMI5 As MenuItem
        Dim mMI6, mMI7, mMI8, mMI9, mMI10, mMI11 As MenuItem
        Dim mIArray(11) As MenuItem
        mMI0 = New MenuItem
        mMI1 = New MenuItem
        mMI2 = New MenuItem
        mMI3 = New MenuItem
        mMI4 = New MenuItem
        mMI5 = New MenuItem
        mMI6 = New MenuItem
        mMI7 = New MenuItem
        mMI8 = New MenuItem
        mMI9 = New MenuItem
        mMI10 = New MenuItem
        mMI11 = New MenuItem
        mIArray(0) = mMI0
        mIArray(1) = mMI1
        mIArray(2) = mMI2
        mIArray(3) = mMI3
        mIArray(4) = mMI4
        mIArray(5) = mMI5
        mIArray(6) = mMI6
        mIArray(7) = mMI7
        mIArray(8) = mMI8
        mIArray(9) = mMI9
        mIArray(10) = mMI10
        mIArray(11) = mMI11
        iMenuItemsCount = MainMenu.MenuItems.Count
        Dim stMenuString, stMI, stMIItemText As String

        ' Finds the menus by caption, mnemonic ampersands included. When no caption matches, the
        ' index stays 0, and when several match, the last one wins.
        For iProfile = 0 To iMenuItemsCount - 1
            stMenuString = MainMenu.MenuItems(iProfile).ToString()
            If MainMenu.MenuItems(iProfile).Text = "Pro&files" Then
                iBigProfile = iProfile
                iSmallProfiles = MainMenu.MenuItems(iProfile).MenuItems.Count
                For iSmallProfile = 0 To iSmallProfiles - 1
                    If MainMenu.MenuItems(iProfile).MenuItems(iSmallProfile).Text = "Show &Company" Then
                        iCompany = iSmallProfile

                    End If
                Next
            End If
        Next
        lRowCount = DSCompany.Tables(0).Rows.Count

        If lRowCount > 0 Then
            ' Only twelve menu items and handlers exist, so any companies after the twelfth are
            ' left out.
            If lRowCount > 12 Then lRowCount = 12
            iRowCountGlobal = DSGlobal.Tables(0).Rows.Count
            For iNewCount = 0 To lRowCount - 1
                Dim iProfileCount = 0
                iCompanyID = DSCompany.Tables(0).Rows(iNewCount).Item("CompanyID")
                ' Counts employees by scanning DSGlobal, so the counts reflect whatever it holds
                ' at the moment. Example: company IDs 3 and 7 with DSGlobal rows for 3, 3 and 7
                ' give "(2 Profiles)" and "(1 Profiles)".
                For iGlobCount = 0 To iRowCountGlobal - 1
                    If DSGlobal.Tables(0).Rows(iGlobCount).Item("CompanyID") = iCompanyID Then
                        iProfileCount = iProfileCount + 1
                    End If
                Next
                stMIItemText = DSCompany.Tables(0).Rows(iNewCount).Item("CompanyName") & " (" & CStr(iProfileCount) & " Profiles)"
                mIArray(iNewCount).Text = stMIItemText
                ' Item i shows company row i, and its handler asks CompanyQuery for row i + 1 - 1,
                ' so the label and the query match as long as DSCompany's row order stays the
                ' same. Nothing here removes earlier entries, so each call adds its items after
                ' any already there.
                MainMenu.MenuItems.Item(iBigProfile).MenuItems.Item(iCompany).MenuItems.Add(mIArray(iNewCount))
                stMI = mIArray(iNewCount).ToString()
            Next
        End If

        ' Handlers are attached to all twelve items, including those never added to the menu.
        AddHandler mMI0.Click, AddressOf MIFirstComp_Click
        AddHandler mMI1.Click, AddressOf MISecondComp_Click
        AddHandler mMI2.Click, AddressOf MIThirdComp_Click
        AddHandler mMI3.Click, AddressOf MIFourthComp_Click
        AddHandler mMI4.Click, AddressOf MIFifthComp_Click
        AddHandler mMI5.Click, AddressOf MISixthComp_Click
        AddHandler mMI6.Click, AddressOf MISeventhComp_Click
        AddHandler mMI7.Click, AddressOf MIEighthComp_Click
        AddHandler mMI8.Click, AddressOf MINinthComp_Click
        AddHandler mMI9.Click, AddressOf MITenthComp_Click
        AddHandler mMI10.Click, AddressOf MIEleventhComp_Click
        AddHandler mMI11.Click, AddressOf MITwelthComp_Click


    End Sub

    ''' <summary>
    ''' Hides the summary panel on the four data-entry tabs, matched by caption, and shows it on
    ''' every other tab, without consulting CheckBoxSummary or SummaryShow.
    ''' </summary>
    Private Sub TabControlMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlMain.SelectedIndexChanged

        ' The empty Catch also covers a SelectedTab of Nothing, which leaves the panel as it was.
        Try
            Dim stTabControlMain As String
            stTabControlMain = TabControlMain.SelectedTab.Text
            If stTabControlMain = "Review Data" Or stTabControlMain = "Edit Company Info" Or
                stTabControlMain = "Add New Company" Or stTabControlMain = "Add New Employee Profile" Then
                PanelSummary.Visible = False
            Else
                PanelSummary.Visible = True

            End If

        Catch
        End Try
    End Sub

    Private Sub MIHideSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIHideSummary.Click
        PanelSummary.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the captions into lblFields and the values into lblSumEmployee as two parallel
    ''' columns, one field per line; the two lists must stay in the same order and have the same
    ''' count, eleven, or the values fall beside the wrong captions.
    ''' </summary>
    Private Sub SummarizeProfile(ByVal stLastName As String, ByVal stFirstName As String, ByVal stMI As String,
    ByVal stTelext As String, ByVal stDLNumber As String, ByVal stCoID As String, ByVal stDivision As String,
    ByVal stPosition As String, ByVal stTitle As String, ByVal stEMail As String, ByVal stExpDate As String)
        Dim line As String
        Dim summary As String
        summary = ("Last Name:")
        summary = summary & ControlChars.NewLine & "First Name:"
        summary = summary & ControlChars.NewLine & "Middle:"
        summary = summary & ControlChars.NewLine & "Division:"
        summary = summary & ControlChars.NewLine & "Position:"
        summary = summary & ControlChars.NewLine & "Title:"
        summary = summary & ControlChars.NewLine & "Company ID #:"
        summary = summary & ControlChars.NewLine & "Tel. Ext.:"
        summary = summary & ControlChars.NewLine & "EMail Addr."
        summary = summary & ControlChars.NewLine & "Driver Lic. #:"
        summary = summary & ControlChars.NewLine & "ID Exp. Date:"
        lblFields.Text = summary

        ' Places the panel 10 pixels right of Panel2 and sizes it to end 10 pixels above the edit
        ' button.
        PanelSummary.Left = Panel2.Left + Panel2.Width + 10
        PanelSummary.Top = 30
        PanelSummary.Width = 290

        PanelSummary.Height = BtnEditEmp.Top - 10
        lblSummary.Text = "Summary Data for " & stFirstName & " " & stLastName
        line = stLastName
        line = line & ControlChars.NewLine & stFirstName
        line = line & ControlChars.NewLine & stMI
        ' Every field except the three name parts is cut to 17 characters to fit the narrow value
        ' column.
        line = line & ControlChars.NewLine & VB.Left(stDivision, 17)
        line = line & ControlChars.NewLine & VB.Left(stPosition, 17)
        line = line & ControlChars.NewLine & VB.Left(stTitle, 17)
        line = line & ControlChars.NewLine & VB.Left(stCoID, 17)
        line = line & ControlChars.NewLine & VB.Left(stTelext, 17)
        line = line & ControlChars.NewLine & VB.Left(stEMail, 17)
        line = line & ControlChars.NewLine & VB.Left(stDLNumber, 17)
        line = line & ControlChars.NewLine & VB.Left(stExpDate, 17)

        lblSumEmployee.Text = line


    End Sub

    ''' <summary>
    ''' Unchecking always hides the panel and clears SummaryShow. Checking shows it only on the
    ''' front or back tab, matched by Name rather than caption; on any other tab the panel and flag
    ''' stay as they were.
    ''' </summary>
    Private Sub CheckBoxSummary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSummary.CheckedChanged
        If Not CheckBoxSummary.Checked Then
            PanelSummary.Hide()
            SummaryShow = False
        Else
            If TabControlMain.SelectedTab.Name = "TabPageFront" Or
            TabControlMain.SelectedTab.Name = "TabPageBack" Then
                PanelSummary.Show()
                SummaryShow = True

            End If

        End If
    End Sub
    ''' <summary>
    ''' btn and BtnBackCreditCard stay enabled in both states; the seven print-mode buttons are
    ''' enabled only while PanelPrint is visible.
    ''' </summary>
    Private Sub EnableButtonBar()
        If PanelPrint.Visible = False Then
            btn.Enabled = True
            BtnBackCreditCard.Enabled = True
            BtnPrintModeAbort.Enabled = False
            btnPrintModePrintBack.Enabled = False
            btnPrintModePrintFront.Enabled = False
            btnSmaller.Enabled = False
            btnLarger.Enabled = False
            btnDefault.Enabled = False
            btnRefresh.Enabled = False
        Else
            btn.Enabled = True
            BtnBackCreditCard.Enabled = True
            BtnPrintModeAbort.Enabled = True
            btnPrintModePrintBack.Enabled = True
            btnPrintModePrintFront.Enabled = True
            btnSmaller.Enabled = True
            btnLarger.Enabled = True
            btnDefault.Enabled = True
            btnRefresh.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Fills the company summary as two parallel label columns, nine captions in lblSumComp and
    ''' nine values in lblSumCompData, which must stay in the same order.
    ''' </summary>
    Private Sub SummarizeCompanyProfile(ByVal stCompanyName As String, ByVal stCompanyStreet As String,
     ByVal stCompanyPOBox As String, ByVal stCompanyCity As String, ByVal stCompanyEMail As String,
     ByVal stCompanyDivision As String, ByVal stCompanyState As String, ByVal stCompanyZip As String,
      ByVal stCompanyFloor As String, ByVal stCompanyWebsite As String, ByVal stCompanyPhoneNumber As String)
        Dim summary As String
        Dim line As String
        summary = "Co. Name: " & ControlChars.NewLine & "Address: " & ControlChars.NewLine _
        & "City: " & ControlChars.NewLine & "Zip: " & ControlChars.NewLine & "Floor: " & ControlChars.NewLine _
        & "EMail: " & ControlChars.NewLine & "Division: " & ControlChars.NewLine _
        & "Website: " & ControlChars.NewLine & "Phone #: "
        lblSumComp.Text = summary

        line = VB.Left(stCompanyName, 17) & ControlChars.NewLine
        line = line & VB.Left(stCompanyStreet, 17) & ControlChars.NewLine
        ' City and state are joined before the 17-character cut, so a long pair loses the state's
        ' end: "Springfield" and "Illinois" become "Springfield, Illi".
        line = line & VB.Left(stCompanyCity & ", " & stCompanyState, 17) & ControlChars.NewLine
        ' Zip and floor are not truncated, unlike the other values.
        line = line & stCompanyZip & ControlChars.NewLine
        line = line & stCompanyFloor & ControlChars.NewLine
        line = line & VB.Left(stCompanyEMail, 17) & ControlChars.NewLine
        line = line & VB.Left(stCompanyDivision, 17) & ControlChars.NewLine
        line = line & VB.Left(stCompanyWebsite, 17) & ControlChars.NewLine
        line = line & VB.Left(stCompanyPhoneNumber, 17)

        lblSumComp.Text = summary
        lblSumCompData.Text = line

    End Sub

End Class
