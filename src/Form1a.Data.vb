' Moves employee and badge-style data between the form and an OleDb database through DataSets,
' adapters and command builders kept in form fields. FillDataSet loads the employee, company and
' numbered front/back tables, then FillArrays gathers the numbered objects into arrays so that a
' badge label's name can pick its table, adapter and builder. UpdateDB writes the edit boxes back
' to the employee row with a given ID, reloads DSGlobal and moves iGlobPos, the 1-based current
' row shared by these methods, to that record. The colour methods read a stored colour string,
' preload ColorDialog through ParseDialogColorFromDB, let the user choose, and save the dialog's
' ToString text back, which is the same format the parser reads.
Imports System.Data.OleDb
Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

#Region " Custom Subs and Functions "
    ''' <summary>
    ''' Rebuilds a Color from text written by ColorDialog.ToString, or from a bare Color.ToString
    ''' value, and sets it on the given dialog. The text must hold either the ARGB form with four
    ''' numbers or a bracketed colour name; in the ARGB branch, any other shape makes a CInt
    ''' conversion throw.
    ''' </summary>
    Private Sub ParseDialogColorFromDB(ByVal stColor As String, ByVal dDialog As ColorDialog)
        Dim stMiddle As String
        Dim bHasAlpha As Boolean
        Dim iRed As Integer
        Dim iGreen As Integer
        Dim iBlue As Integer
        Dim iInstrPos As Integer
        Dim stRed As String
        Dim stGreen As String
        Dim stBlue As String
        Dim stSearch As String
        ' Color.ToString prints named colours as Color [Name] and all others as Color [A=.., R=..,
        ' G=.., B=..], so the presence of A= chooses the branch.
        If InStr(stColor, "A=") > 0 Then
            bHasAlpha = True
        End If
        If InStr(stColor, "A=") = 0 Then
            bHasAlpha = False
        End If
        ' Mono's dialog ignores a Color equal to the one set before, and would keep the colour
        ' last picked in it; Empty always resets it, so the colour set below is taken.
        dDialog.Color = Color.Empty
        Dim stSearchSnglQ As String = ChrW(39)
        ' Removes at most the first two single quotes, such as a pair wrapped around the stored
        ' value.
        stColor = Replace(stColor, stSearchSnglQ, "", 1, 2, CompareMethod.Text)
        If bHasAlpha = True Then
            ' Each Replace removes only its first match. The long prefix covers dialog text; the
            ' shorter Color [A= that follows covers a bare Color.ToString value and finds nothing
            ' once the long one is gone.
            stSearch = "System.Windows.Forms.ColorDialog,  Color: Color [A="
            stColor = Replace(stColor, stSearch, "", 1, 1, CompareMethod.Text)
            stSearch = "Color [A="
            stColor = Replace(stColor, stSearch, "", 1, 1, CompareMethod.Text)
            ' Removing the labels leaves only numbers and commas: Color [A=255, R=10, G=20, B=30]
            ' becomes 255,10,20,30.
            stSearch = " R="
            stColor = Replace(stColor, stSearch, "", 1, 1, CompareMethod.Text)
            stSearch = " G="
            stColor = Replace(stColor, stSearch, "", 1, 1, CompareMethod.Text)
            stSearch = " B="
            stColor = Replace(stColor, stSearch, "", 1, 1, CompareMethod.Text)
            stSearch = "]"
            stColor = Replace(stColor, stSearch, "", 1, 1, CompareMethod.Text)
            ' The numbers are peeled off from left to right, so they arrive in A, R, G, B order:
            ' with 255,10,20,30 the first one read is 255, although its variable is named for red.
            iInstrPos = InStr(stColor, ",", CompareMethod.Text)
            stRed = Microsoft.VisualBasic.Left(stColor, iInstrPos - 1)
            iRed = CInt(stRed)
            stColor = Microsoft.VisualBasic.Right(stColor, Len(stColor) - iInstrPos)
            iInstrPos = InStr(stColor, ",", CompareMethod.Text)
            stGreen = Microsoft.VisualBasic.Left(stColor, iInstrPos - 1)
            iGreen = CInt(stGreen)
            stColor = Microsoft.VisualBasic.Right(stColor, Len(stColor) - iInstrPos)
            iInstrPos = InStr(stColor, ",", CompareMethod.Text)
            stBlue = Microsoft.VisualBasic.Left(stColor, iInstrPos - 1)
            iBlue = CInt(stBlue)
            stColor = Microsoft.VisualBasic.Right(stColor, Len(stColor) - iInstrPos)
            ' What is left after the third comma is the last number, 30 in the example.
            stMiddle = stColor
            Dim iAlpha As Integer = CInt(stMiddle)
            ' FromArgb takes alpha first, so passing the four values in the order read gives
            ' A=255, R=10, G=20, B=30.
            dDialog.Color = Color.FromArgb(iRed, iGreen, iBlue, iAlpha)
        Else
            ' A named colour such as ...Color [Red] is cut down to Red and looked up by name.
            stSearch = "System.Windows.Forms.ColorDialog,  Color: Color ["
            stColor = Replace(stColor, stSearch, "", 1, 1, CompareMethod.Text)
            stSearch = "]"
            stColor = Replace(stColor, stSearch, "", 1, 1, CompareMethod.Text)
            dDialog.Color = Color.FromName(stColor)
        End If
    End Sub
    ''' <summary>
    ''' Fills each blank edit box with the literal text null (a string, not a database null), a
    ''' blank date with today's date, and an empty picture file name with a default image, so none
    ''' of these fields stays empty.
    ''' </summary>
    Private Sub CheckForZeroLen()
        If Len(txtLastName.Text) < 1 Then
            txtLastName.Text = "null"
        End If
        If Len(txtFirstName.Text) < 1 Then
            txtFirstName.Text = "null"
        End If
        If Len(txtMI.Text) < 1 Then
            txtMI.Text = "null"
        End If
        If Len(txtCompanyNumber.Text) < 1 Then
            txtCompanyNumber.Text = "null"
        End If
        If Len(txtDL.Text) < 1 Then
            txtDL.Text = "null"
        End If
        If Len(txtPosition1.Text) < 1 Then
            txtPosition1.Text = "null"
        End If
        If Len(txtDate.Text) < 1 Then
            ' Assigning a Date to Text converts it with the current culture's short date format,
            ' which CDate in UpdateDB parses back.
            txtDate.Text = Today
        End If
        If Len(txtTitle1.Text) < 1 Then
            txtTitle1.Text = "null"
        End If
        If Len(txtTelNumber.Text) < 1 Then
            txtTelNumber.Text = "null"
        End If
        If Len(txtDivision.Text) < 1 Then
            txtDivision.Text = "null"
        End If
        If Len(stFrontEmployeePic) < 1 Then
            stFrontEmployeePic = "BadgerSystemclick.jpg"
        End If

        If Len(txtEMail.Text) < 1 Then
            txtEMail.Text = "null"
        End If
    End Sub
    ''' <summary>
    ''' Follows the same steps as UpdateDB, except that its query sorts by LastName, iHit keeps its
    ''' default of 0 before the search, and ID is compared without CInt.
    ''' </summary>
    Private Sub UpdateDBOld(ByVal iRecordID As Integer)
        Dim adaptorEdit As Object
        Dim cmdBuilder As OleDbCommandBuilder
        Dim DSEdit As New DataSet
        Cursor = Cursors.WaitCursor
        command = "SELECT * FROM tblEmployee ORDER BY LastName"
        DSEdit.Clear()
        connect.Open()
        adaptorEdit = New OleDbDataAdapter(command, connect)
        cmdBuilder = New OleDbCommandBuilder(adaptorEdit)
        adaptorEdit.Fill(DSEdit, "tblEmployee")
        connect.Close()
        Dim iCount As Integer
        Dim i As Integer
        iCount = DSEdit.Tables(0).Rows.Count
        Dim iTableRow As Integer
        Dim iHit As Integer
        If iCount > 0 Then
            For iTableRow = 0 To iCount - 1
                ' Every row is checked, so if IDs repeat, the last match wins.
                If DSEdit.Tables(0).Rows(iTableRow).Item("ID") = iRecordID Then
                    iHit = iTableRow
                End If
            Next
            DSEdit.Tables(0).Rows(iHit).Item("LastName") = txtLastName.Text
            DSEdit.Tables(0).Rows(iHit).Item("FirstName") = txtFirstName.Text
            DSEdit.Tables(0).Rows(iHit).Item("Middle") = txtMI.Text
            DSEdit.Tables(0).Rows(iHit).Item("CoIDNumber") = txtCompanyNumber.Text
            DSEdit.Tables(0).Rows(iHit).Item("DLNumber") = txtDL.Text
            DSEdit.Tables(0).Rows(iHit).Item("Position1") = txtPosition1.Text
            Try
                Dim dDate As Date = CDate(txtDate.Text)
                DSEdit.Tables(0).Rows(iHit).Item("ExpDate") = dDate
            Catch ex As Exception
                HandleDateException(ex)
            End Try

            DSEdit.Tables(0).Rows(iHit).Item("Title1") = txtTitle1.Text
            DSEdit.Tables(0).Rows(iHit).Item("TelNumber") = txtTelNumber.Text
            DSEdit.Tables(0).Rows(iHit).Item("Division") = txtDivision.Text
            DSEdit.Tables(0).Rows(iHit).Item("Email") = txtEMail.Text
            adaptorEdit.UpdateCommand = cmdBuilder.GetUpdateCommand()
            Try
                adaptorEdit.Update(DSEdit.Tables(0))
                boolHasChanges = False
                DSEdit.Dispose()
            Catch
                MsgBox("There may have been" + ControlChars.CrLf + "a problem updating the" + ControlChars.CrLf + "image for this record.", MsgBoxStyle.OKOnly, "Possible Data Error")
            End Try
            txtLastName.Enabled = False
            txtFirstName.Enabled = False
            txtMI.Enabled = False
            txtTelNumber.Enabled = False
            txtDL.Enabled = False
            txtCompanyNumber.Enabled = False
            txtDivision.Enabled = False
            txtPosition1.Enabled = False
            txtDate.Enabled = False
            txtTitle1.Enabled = False
            txtEMail.Enabled = False
            btnUpdate.Enabled = False
            BtnEditEmp.Enabled = True
            txtFind.Text = ""
            CheckForChanges()
            PreviousNextButtons()
        Else
            MsgBox("iHit = " + CStr(iHit) + ", iCount = " + CStr(iCount), MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "Trouble!")
        End If
        ' Need to refresh the DSGlobal object and set iGlobPos here!
        DSGlobal.Clear()
        adaptor.Fill(DSGlobal, "tblEmployee")
        iCount = DSGlobal.Tables(0).Rows.Count
        If iCount > 0 Then
            For iTableRow = 0 To iCount - 1
                If DSGlobal.Tables(0).Rows(iTableRow).Item("ID") = iRecordID Then
                    iHit = iTableRow
                End If
            Next
        End If
        'TELL GLOBAL WHAT NEW POSITION IN RECORDSET was moved too.
        'This is controlled by PreviousNextButtons()
        iGlobPos = iHit + 1
        PopulateTextBoxes(iGlobPos - 1)

        Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Writes the edit boxes into the employee row whose ID is iRecordID, saves it, locks the boxes
    ''' again, then reloads DSGlobal and moves iGlobPos to that record. The edit copy lives in its
    ''' own DataSet so that the command builder can generate an UPDATE from the SELECT * query.
    ''' DSGlobal is a separate DataSet whose rows don't reflect this save until it is refilled.
    ''' </summary>
    Private Sub UpdateDB(ByVal iRecordID As Integer)
        Dim adaptorEdit As Object
        Dim cmdBuilder As OleDbCommandBuilder
        Dim DSEdit As New DataSet
        Cursor = Cursors.WaitCursor
        ' command is a form-level field, so this replaces whatever query text it held.
        command = "SELECT * FROM tblEmployee"
        DSEdit.Clear()
        ' The connection is open only for the fill; Update reopens the closed connection itself,
        ' as a DataAdapter does.
        connect.Open()
        adaptorEdit = New OleDbDataAdapter(command, connect)
        cmdBuilder = New OleDbCommandBuilder(adaptorEdit)
        adaptorEdit.Fill(DSEdit, "tblEmployee")
        connect.Close()
        Dim iCount As Integer
        Dim i As Integer
        iCount = DSEdit.Tables(0).Rows.Count
        Dim iTableRow As Integer
        Dim iHit As Integer
        Dim iTry As Integer
        ' -1 marks no match. The scan checks every row, so if IDs repeat, the last one wins. An
        ' empty table takes the Else branch, whose message then reads iHit = -1, iCount = 0.
        iHit = -1
        If iCount > 0 Then
            For iTableRow = 0 To iCount - 1
                ' CInt makes the comparison numeric, whatever type the ID column returns.
                iTry = CInt(DSEdit.Tables(0).Rows(iTableRow).Item("ID"))
                If iTry = iRecordID Then
                    iHit = iTableRow
                End If
            Next

            DSEdit.Tables(0).Rows(iHit).Item("LastName") = txtLastName.Text
            DSEdit.Tables(0).Rows(iHit).Item("FirstName") = txtFirstName.Text
            DSEdit.Tables(0).Rows(iHit).Item("Middle") = txtMI.Text
            DSEdit.Tables(0).Rows(iHit).Item("CoIDNumber") = txtCompanyNumber.Text
            DSEdit.Tables(0).Rows(iHit).Item("DLNumber") = txtDL.Text
            DSEdit.Tables(0).Rows(iHit).Item("Position1") = txtPosition1.Text
            ' If CDate can't parse the date, ExpDate keeps its old value and the format message is
            ' shown; the other fields are still written and saved.
            Try
                Dim dDate As Date = CDate(txtDate.Text)
                DSEdit.Tables(0).Rows(iHit).Item("ExpDate") = dDate
            Catch ex As Exception
                HandleDateException(ex)
            End Try

            DSEdit.Tables(0).Rows(iHit).Item("Title1") = txtTitle1.Text
            DSEdit.Tables(0).Rows(iHit).Item("TelNumber") = txtTelNumber.Text
            DSEdit.Tables(0).Rows(iHit).Item("Division") = txtDivision.Text
            DSEdit.Tables(0).Rows(iHit).Item("Email") = txtEMail.Text
            ' The builder derives the UPDATE from the SELECT * command, which needs the table's
            ' key among the selected columns.
            adaptorEdit.UpdateCommand = cmdBuilder.GetUpdateCommand()
            Try
                ' boolHasChanges is cleared only on success; a failure shows the message and
                ' leaves the flag as it was.
                adaptorEdit.Update(DSEdit.Tables(0))
                boolHasChanges = False
                DSEdit.Dispose()
            Catch
                MsgBox("There may have been" + ControlChars.CrLf + "a problem updating the" + ControlChars.CrLf + "image for this record.", MsgBoxStyle.OKOnly, "Possible Data Error")
            End Try
            ' After the save attempt the form returns to browse mode: the boxes and Update are
            ' disabled, and editing is offered again.
            txtLastName.Enabled = False
            txtFirstName.Enabled = False
            txtMI.Enabled = False
            txtTelNumber.Enabled = False
            txtDL.Enabled = False
            txtCompanyNumber.Enabled = False
            txtDivision.Enabled = False
            txtPosition1.Enabled = False
            txtDate.Enabled = False
            txtTitle1.Enabled = False
            txtEMail.Enabled = False
            btnUpdate.Enabled = False
            BtnEditEmp.Enabled = True
            txtFind.Text = ""
            CheckForChanges()
            PreviousNextButtons()
        Else
            MsgBox("iHit = " + CStr(iHit) + ", iCount = " + CStr(iCount), MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "Trouble!")
        End If
        ' Need to refresh the DSGlobal object and set iGlobPos here!
        DSGlobal.Clear()
        ' The global adaptor's own query sets the order of DSGlobal, so the record's row is found
        ' again by ID instead of being taken from DSEdit. If the ID isn't found here, iHit keeps
        ' its value from the earlier search.
        adaptor.Fill(DSGlobal, "tblEmployee")
        iCount = DSGlobal.Tables(0).Rows.Count
        If iCount > 0 Then
            For iTableRow = 0 To iCount - 1
                If DSGlobal.Tables(0).Rows(iTableRow).Item("ID") = iRecordID Then
                    iHit = iTableRow
                End If
            Next
        End If

        'TELL GLOBAL WHAT NEW POSITION IN RECORDSET was moved too.
        'This is controlled by PreviousNextButtons()
        iGlobPos = iHit + 1
        ' PopulateTextBoxes takes a 0-based row index, one less than iGlobPos.
        PopulateTextBoxes(iGlobPos - 1)

        Cursor = Cursors.Arrow

    End Sub
    ''' <summary>
    ''' Shows the expected date format and an example, with the exception text placed between two
    ''' copies of the instruction.
    ''' </summary>
    Private Sub HandleDateException(ByVal a As System.Exception)
        Dim strError As String
        strError = "You must enter a date, in the '" + "mm/dd/yy" + "' format, here." + ControlChars.CrLf + ControlChars.CrLf + "EXAMPLE:'08/16/57'" + ControlChars.CrLf + ControlChars.CrLf + a.ToString + ControlChars.CrLf + "You must enter a date, in the '" + "mm/dd/yy" + "' format, here."
        MessageBox.Show(strError, "Not A Valid Date", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
    End Sub
    ''' <summary>
    ''' Shows the full exception text, including its stack trace, in a plain message box.
    ''' </summary>
    Private Sub HandleExceptions(ByVal e As System.Exception)
        MessageBox.Show(e.ToString)
    End Sub
    ''' <summary>
    ''' Reloads every table the form uses and shows the first employee. DSCompany, DSGlobal and
    ''' DSmyGrid are cleared in this method; the front/back sets are filled without being cleared
    ''' here. FillArrays runs after the fills and before the display, and iGlobPos restarts at 1,
    ''' which is row index 0.
    ''' </summary>
    Public Sub FillDataSet()
        'showing that an OleDB connection can also be used
        ClearFontTables() 'each time!
        DSCompany.Clear()
        DSGlobal.Clear()
        DSmyGrid.Clear()
        connect.Open()
        adaptor.Fill(DSGlobal, "tblEmployee")
        Dim iTotalRecords As Integer = DSGlobal.Tables(0).Rows.Count
        adaptorComp.Fill(DSCompany)
        adaptorFront1.Fill(DSFront1, "tblFront1")
        adaptorFront2.Fill(DSFront2, "tblFront2")
        adaptorFront3.Fill(DSFront3, "tblFront3")
        adaptorFront4.Fill(DSFront4, "tblFront4")
        adaptorFront5.Fill(DSFront5, "tblFront5")
        adaptorFront6.Fill(DSFront6, "tblFront6")
        adaptorFront7.Fill(DSFront7, "tblFront7")

        adaptorBack1.Fill(DSBack1, "tblBack1")
        adaptorBack2.Fill(DSBack2, "tblBack2")
        adaptorBack3.Fill(DSBack3, "tblBack3")
        adaptorBack4.Fill(DSBack4, "tblBack4")
        adaptorBack5.Fill(DSBack5, "tblBack5")
        adaptorBack6.Fill(DSBack6, "tblBack6")
        adaptorBack7.Fill(DSBack7, "tblBack7")
        adaptorBack8.Fill(DSBack8, "tblBack8")

        FillArrays()

        iGlobPos = 1
        PopulateTextBoxes(iGlobPos - 1)
        connect.Close()
    End Sub
    ''' <summary>
    ''' Gathers the numbered data sets, commands, adapters, builders and labels into arrays where
    ''' item n sits at index n-1: seven front entries (0 to 6) and eight back entries (0 to 7). The
    ''' arrays hold references to the same objects, so a later fill of a data set shows through its
    ''' array slot. UpdateBadgeFrontLabel reads these arrays, so they must be set first.
    ''' </summary>
    Public Sub FillArrays()
        'Arrays of Data Sets for the tblFrontX
        DSFrontArray(0) = DSFront1
        DSFrontArray(1) = DSFront2
        DSFrontArray(2) = DSFront3
        DSFrontArray(3) = DSFront4
        DSFrontArray(4) = DSFront5
        DSFrontArray(5) = DSFront6
        DSFrontArray(6) = DSFront7
        'Arrays of Data Sets for the tblBackX
        DSBackArray(0) = DSBack1
        DSBackArray(1) = DSBack2
        DSBackArray(2) = DSBack3
        DSBackArray(3) = DSBack4
        DSBackArray(4) = DSBack5
        DSBackArray(5) = DSBack6
        DSBackArray(6) = DSBack7
        DSBackArray(7) = DSBack8

        'Arrays of Commands for the tblFrontX
        CommandFrontArray(0) = CommandFront1
        CommandFrontArray(1) = CommandFront2
        CommandFrontArray(2) = CommandFront3
        CommandFrontArray(3) = CommandFront4
        CommandFrontArray(4) = CommandFront5
        CommandFrontArray(5) = CommandFront6
        CommandFrontArray(6) = CommandFront7
        'Arrays of Commands for the tblBackX
        CommandBackArray(0) = CommandBack1
        CommandBackArray(1) = CommandBack2
        CommandBackArray(2) = CommandBack3
        CommandBackArray(3) = CommandBack4
        CommandBackArray(4) = CommandBack5
        CommandBackArray(5) = CommandBack6
        CommandBackArray(6) = CommandBack7
        CommandBackArray(7) = CommandBack8

        'Arrays of Data Adaptors for the tblFrontX
        AdaptorFrontArray(0) = adaptorFront1
        AdaptorFrontArray(1) = adaptorFront2
        AdaptorFrontArray(2) = adaptorFront3
        AdaptorFrontArray(3) = adaptorFront4
        AdaptorFrontArray(4) = adaptorFront5
        AdaptorFrontArray(5) = adaptorFront6
        AdaptorFrontArray(6) = adaptorFront7
        'Arrays of cmdBuilders for the tblFrontX
        cmdBuilderFrontArray(0) = cmdBuilderFront1
        cmdBuilderFrontArray(1) = cmdBuilderFront2
        cmdBuilderFrontArray(2) = cmdBuilderFront3
        cmdBuilderFrontArray(3) = cmdBuilderFront4
        cmdBuilderFrontArray(4) = cmdBuilderFront5
        cmdBuilderFrontArray(5) = cmdBuilderFront6
        cmdBuilderFrontArray(6) = cmdBuilderFront7
        'Arrays of Data Adaptors for the tblBackX
        AdaptorBackArray(0) = adaptorBack1
        AdaptorBackArray(1) = adaptorBack2
        AdaptorBackArray(2) = adaptorBack3
        AdaptorBackArray(3) = adaptorBack4
        AdaptorBackArray(4) = adaptorBack5
        AdaptorBackArray(5) = adaptorBack6
        AdaptorBackArray(6) = adaptorBack7
        AdaptorBackArray(7) = adaptorBack8
        'Arrays of cmdBuilders for the tblBackX
        cmdBuilderBackArray(0) = cmdBuilderBack1
        cmdBuilderBackArray(1) = cmdBuilderBack2
        cmdBuilderBackArray(2) = cmdBuilderBack3
        cmdBuilderBackArray(3) = cmdBuilderBack4
        cmdBuilderBackArray(4) = cmdBuilderBack5
        cmdBuilderBackArray(5) = cmdBuilderBack6
        cmdBuilderBackArray(6) = cmdBuilderBack7
        cmdBuilderBackArray(7) = cmdBuilderBack8


        lblFrontArray(0) = lblFront1
        lblFrontArray(1) = lblFront2
        lblFrontArray(2) = lblFront3
        lblFrontArray(3) = lblFront4
        lblFrontArray(4) = lblFront5
        lblFrontArray(5) = lblFront6
        lblFrontArray(6) = lblFront7

        lblBackArray(0) = lblBack1
        lblBackArray(1) = lblBack2
        lblBackArray(2) = lblBack3
        lblBackArray(3) = lblBack4
        lblBackArray(4) = lblBack5
        lblBackArray(5) = lblBack6
        lblBackArray(6) = lblBack7
        lblBackArray(7) = lblBack8
    End Sub
    ''' <summary>
    ''' Lets the user pick a colour for one badge label and saves it to the matching front or back
    ''' table, in the column named by stItem. The label's name picks the table: lblFront3 loses
    ''' Front and lbl, leaving 3, so index 2 selects DSFront3, adaptorFront3 and cmdBuilderFront3;
    ''' lblBack8 gives index 7.
    ''' </summary>
    Private Sub UpdateBadgeFrontLabel(ByVal cControl As Control, ByVal stItem As String)
        Dim adaptorFront As OleDbDataAdapter
        Dim cmdBuilderFront As OleDbCommandBuilder
        Dim DSTable As DataSet
        Dim iPos As Integer
        Dim clrDefault As Color
        Dim stColor As String
        Dim stControl As String = cControl.Name
        Dim stTable As String
        ' InStr returns the match position, which If treats as true when it is nonzero. The check
        ' is case-sensitive, and Front is tested before Back.
        If InStr(stControl, "Front") Then
            Dim stTrim As String
            stTrim = Replace(stControl, "Front", "")
            stTrim = Replace(stTrim, "lbl", "")
            iPos = CInt(stTrim) - 1
            DSTable = DSFrontArray(iPos)
            adaptorFront = AdaptorFrontArray(iPos)
            cmdBuilderFront = cmdBuilderFrontArray(iPos)
        ElseIf InStr(stControl, "Back") Then
            Dim stTrim As String
            stTrim = Replace(stControl, "Back", "")
            stTrim = Replace(stTrim, "lbl", "")
            iPos = CInt(stTrim) - 1
            DSTable = DSBackArray(iPos)
            adaptorFront = AdaptorBackArray(iPos)
            cmdBuilderFront = cmdBuilderBackArray(iPos)

        Else
            MsgBox("Houston, we have a problem")
        End If
        Dim iCompPos As Integer = CInt(DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("CompanyID"))
        ' GetCompanyPosition works from the form-level iCompPos field, not from this local of the
        ' same name, and returns a 1-based row number into the chosen front or back table.
        iCompPos = Me.GetCompanyPosition
        Dim stIDBGColor As String
        ' The colour row is chosen by that position, not by CompanyID.
        stIDBGColor = DSTable.Tables(0).Rows(iCompPos - 1).Item(stItem)
        Me.ParseDialogColorFromDB(stIDBGColor, Me.ColorDialog)
        ' On Cancel the colour parsed above is loaded again, as Mono's dialog would otherwise
        ' return the colour last clicked in it, so the same colour is written back.
        If Me.ColorDialog.ShowDialog() <> DialogResult.OK Then Me.ParseDialogColorFromDB(stIDBGColor, Me.ColorDialog)
        ' The label shows the chosen colour at once, before the save.
        cControl.ForeColor = Me.ColorDialog.Color
        clrDefault = Me.ColorDialog.Color
        ' The stored text is the dialog's ToString, ending in Color [..], which is the form
        ' ParseDialogColorFromDB reads back.
        stColor = ColorDialog.ToString
        DSTable.Tables(0).Rows(iCompPos - 1).Item(stItem) = stColor
        adaptorFront.UpdateCommand = cmdBuilderFront.GetUpdateCommand()
        'Update the DataSet.
        Dim stTableUpdate As String
        ' lblFront3 becomes tblFront3, the table name FillDataSet used when filling DSFront3;
        ' Update needs that name to find the table in the DataSet.
        stTableUpdate = Replace(stControl, "lbl", "tbl")
        Try
            ' If the save fails, the error is shown, but the label and the in-memory row keep the
            ' new colour.
            adaptorFront.Update(DSTable, stTableUpdate)
        Catch Expt As Exception
            HandleExceptions(Expt)
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user pick the front background colour of the current employee's company and saves
    ''' it in the company table's IDBGColorFront column.
    ''' </summary>
    Private Sub UpdatePanelBG()
        ' Same lookup as UpdateBackPanelBG, for the front's colour.
        Dim iCompPos As Integer = CInt(DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("CompanyID"))
        Dim iDSColorID As Integer
        For Each rowCompany As DataRow In DSCompany.Tables(0).Rows
            ' IndexOf gives the row's 0-based place; the +1 makes it 1-based, and the -1 below
            ' undoes it.
            If rowCompany.Item("CompanyID") = iCompPos Then iDSColorID = DSCompany.Tables(0).Rows.IndexOf(rowCompany) + 1
        Next
        Dim stIDBGColor As String
        Dim clrDefault As Color
        Dim stColor As String
        stIDBGColor = DSCompany.Tables(0).Rows(iDSColorID - 1).Item("IDBGColorFront")
        Me.ParseDialogColorFromDB(stIDBGColor, Me.ColorDialog)
        If Me.ColorDialog.ShowDialog() <> DialogResult.OK Then Me.ParseDialogColorFromDB(stIDBGColor, Me.ColorDialog)
        clrDefault = Me.ColorDialog.Color
        stColor = Me.ColorDialog.ToString
        DSCompany.Tables(0).Rows(iDSColorID - 1).Item("IDBGColorFront") = stColor

        ' The UPDATE is regenerated from cmdBuilderComp before each save of the company table.
        adaptorComp.UpdateCommand = cmdBuilderComp.GetUpdateCommand()
        'Update the DataSet.
        Try
            ' Update sends only the rows changed since the last fill or save, here the row with
            ' the one colour cell.
            adaptorComp.Update(DSCompany.Tables(0))
        Catch Expt As Exception
            HandleExceptions(Expt)
        End Try
    End Sub
    ''' <summary>
    ''' Counterpart of UpdatePanelBG for the IDBGColorBack column.
    ''' </summary>
    Private Sub UpdateBackPanelBG()
        ' The colour is in the company row whose CompanyID matches the employee's, the row the
        ' badge is drawn from (PopulateTextBoxes); iDSColorID is that row's 1-based position.
        Dim iCompanyID As Integer = CInt(DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("CompanyID"))
        Dim iDSColorID As Integer
        For Each rowCompany As DataRow In DSCompany.Tables(0).Rows
            If rowCompany.Item("CompanyID") = iCompanyID Then iDSColorID = DSCompany.Tables(0).Rows.IndexOf(rowCompany) + 1
        Next
        Dim stIDBGColor As String
        Dim clrDefault As Color
        Dim stColor As String
        stIDBGColor = DSCompany.Tables(0).Rows(iDSColorID - 1).Item("IDBGColorBack")
        Me.ParseDialogColorFromDB(stIDBGColor, Me.ColorDialog)
        If Me.ColorDialog.ShowDialog() <> DialogResult.OK Then Me.ParseDialogColorFromDB(stIDBGColor, Me.ColorDialog)
        clrDefault = Me.ColorDialog.Color
        stColor = Me.ColorDialog.ToString
        DSCompany.Tables(0).Rows(iDSColorID - 1).Item("IDBGColorBack") = stColor

        adaptorComp.UpdateCommand = cmdBuilderComp.GetUpdateCommand()
        'Update the DataSet.
        Try
            adaptorComp.Update(DSCompany.Tables(0))
        Catch Expt As Exception
            HandleExceptions(Expt)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the form-level iCompPos, a 1-based company row, into the CompPos value stored in that
    ''' row. For example, if iCompPos is 3 and row index 2 holds CompPos 5, it returns 5, and the
    ''' caller then reads row index 4 of its table. A zero or negative iCompPos returns 1, the first
    ''' row.
    ''' </summary>
    Private Function GetCompanyPosition() As Integer
        'iGlobPos is GLOBAL 'position' in table
        'iCompPos is RECORDID of the record in company table which in turn cross references (should be )
        'THE SAME AS THE COMPANY TABLE RECORDLID OF THE COMPANY TABLE
        'iPos is just a local ARRAY position which equals iCompPos - 1
        'Get the position in the table
        If iCompPos > 0 Then
            GetCompanyPosition = CInt(DSCompany.Tables(0).Rows(iCompPos - 1).Item("CompPos"))
        Else
            GetCompanyPosition = 1
        End If
    End Function
    Private Sub RefreshPreview()
    End Sub

#End Region

End Class
