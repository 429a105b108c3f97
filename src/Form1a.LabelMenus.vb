' Saves a new employee record from the add-employee tab, tracks unsaved edits, resizes the front
' logo, and lets the user rebind or restyle front and back layout labels through context menus.
' Every label action finds its target from the label's control name. "Front" or "Back" plus a
' number picks an entry in the parallel DSFrontArray/AdaptorFrontArray/cmdBuilderFrontArray arrays
' (or their Back counterparts). The rest of the name builds column names in that dataset's row at
' iCompPos - 1. Each change is written back at once through the matching adapter and command
' builder, then PopulateTextBoxes(iGlobPos - 1) redraws the current record. The code shares
' form-level state: connect, DSCompany, iGlobPos, iCompPos and the boolHasChanges/boolCoHasChanges
' flags.
Imports System.Data.OleDb
Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one new tblEmployee row from the add-employee controls, inserts it through a
    ''' command-builder adapter, then reloads the form's data and shows the first record. It needs
    ''' DSCompany already filled, because the company name is resolved to an ID from it.
    ''' </summary>
    Private Sub SaveNewEmployee2()
        Dim strSQL As String = "SELECT * FROM tblEmployee"
        Dim DSGlobal As New DataSet 'allows multiple tables on allowable format
        ' The SELECT * query gives the OleDbCommandBuilder the column list it needs to generate
        ' the INSERT that Update runs later.
        Dim daGlobal = New OleDbDataAdapter(strSQL, connect)        'active data set, used to save
        Dim cbDaGlobal = New OleDbCommandBuilder(daGlobal)
        ' The connection is opened by hand, and Fill and Update leave an already open connection
        ' open. It therefore stays open across both calls until the Close near the end.
        connect.Open()
        daGlobal.Fill(DSGlobal, "tblEmployee")                      '' - A collect of tables
        ' NewRow only creates a detached row with the table's columns. It is not part of the
        ' table, and not sent to the database, until Rows.Add below.
        Dim tblEmployee = DSGlobal.Tables(0)
        Dim newEmployeeRow = tblEmployee.NewRow  'a new row with the table's columns

        Dim index As Integer
        Dim dateNow As New Date

        Dim DLNum As Integer = (DSGlobal.Tables(0).Rows.Count)
        Dim strCompanyComboBoxValue = ComboBoxAddEmpCompany.Text
        Dim CompIndex, CompanyId As Integer
        Dim rowCount As Integer = 0
        ' The CompanyID is looked up from the name chosen in the company box.
        rowCount = DSCompany.Tables(0).Rows.Count - 1
        For index = 0 To rowCount '- don't need to +2 since dataset is zero based.  and .count will give the total number
            ' The loop does not stop on a match, so if two companies share a name, the CompanyID
            ' of the later row is kept. The match is a plain text comparison against the combo box
            ' text.
            If DSCompany.Tables(0).Rows(index).Item("CompanyName") = strCompanyComboBoxValue Then
                CompanyId = DSCompany.Tables(0).Rows(index).Item("CompanyID")
            End If
        Next
        ' No name match leaves CompanyId at 0, so the last index is used instead. For example,
        ' with 5 companies and no match, CompanyId becomes 4.
        If CompanyId = 0 Then CompanyId = rowCount

        CompIndex = ComboBoxAddEmpCompany.SelectedIndex 'what is selected in combobox
        ' SelectedIndex is -1 when nothing is chosen. Values outside 0..rowCount are pulled back
        ' to 0, so -1 becomes 0.
        If CompIndex < 0 Or CompIndex > rowCount Then
            CompIndex = 0
        End If
        newEmployeeRow("CompanyID") = CompIndex  ' tells datarow 2nd colume is equal to itemvalue
        'careful combobox value is text
        If Len(TxtAddEmpCoID.Text) > 0 Then
            newEmployeeRow("CoIDNumber") = TxtAddEmpCoID.Text
        Else
            newEmployeeRow("CoIDNumber") = "unknown"
        End If

        ' dateNow is handed to GetDateYear before it serves as the default ExpDate further down.
        Call GetDateYear(dateNow)  'not usefull now because no date variables
        If Len(TxtAddEmpExpDate.Text) > 0 Then
            Try
                ' If the column cannot accept the typed text, for example text that does not
                ' convert to the column's type, the assignment throws. The catch then stores
                ' today's date instead.
                newEmployeeRow("ExpDate") = TxtAddEmpExpDate.Text
            Catch
                newEmployeeRow("ExpDate") = Today
            End Try
        Else
            ' With an empty expiry box, the value in dateNow after the GetDateYear call is stored.
            newEmployeeRow("ExpDate") = dateNow 'careful when using Date.Now. Since function 3/23/2003 6:42:22
        End If
        ' This assignment runs after the CompIndex one above, so the value saved in CompanyID is
        ' the one found by the name lookup or its fallback.
        newEmployeeRow("CompanyID") = CompanyId  'new entry stores the 7th number in table
        If Len(TxtAddEmpLastName.Text) > 0 Then
            newEmployeeRow("LastName") = TxtAddEmpLastName.Text
        Else
            newEmployeeRow("LastName") = "unknown"
        End If
        If Len(TxtAddEmpFirstName.Text) > 0 Then
            newEmployeeRow("FirstName") = TxtAddEmpFirstName.Text
        Else
            newEmployeeRow("FirstName") = "unknown"
        End If



        If Len(TxtAddEmpMI.Text) > 0 Then
            newEmployeeRow("Middle") = TxtAddEmpMI.Text
        Else
            newEmployeeRow("Middle") = "unknown"
        End If

        Dim stFileName As String, stFilePath As String, PicName As String
        ' The folder path is StartupPath with "/Images/" appended. The default picture name is
        ' joined to it only when no picture was chosen.
        stFilePath = Application.StartupPath + "/Images/"
        stFileName = lblAddEmpPic.Text  'variable = object.property()
        PicName = "BadgerSystemclick.jpg"
        ' When a picture was chosen, the same file name fills both the front and back image
        ' columns.
        If Len(stFileName) > 0 Then
            newEmployeeRow("ImageFileFront") = stFileName 'if it is something it stores it
            newEmployeeRow("ImageFileBack") = stFileName
        Else
            newEmployeeRow("ImageFileFront") = stFilePath + PicName ' Images built into application
            newEmployeeRow("ImageFileBack") = stFilePath + PicName
        End If

        If Len(TxtAddEmpPosition.Text) > 0 Then
            newEmployeeRow("Position1") = TxtAddEmpPosition.Text
        Else
            newEmployeeRow("Position1") = "unknown"
        End If
        If Len(TxtAddEmpDLNum.Text) > 0 Then
            newEmployeeRow("DLNumber") = TxtAddEmpDLNum.Text
        Else
            newEmployeeRow("DLNumber") = "unknown"
        End If
        If Len(TxtAddEmpCoID.Text) > 0 Then
            newEmployeeRow("CoIDNumber") = TxtAddEmpCoID.Text
        Else
            newEmployeeRow("CoIDNumber") = "unknown"
        End If
        ' MiscNumber is always set to the string "1" for a new employee.
        newEmployeeRow("MiscNumber") = "1"

        If Len(TxtAddEmpTelExt.Text) > 0 Then
            newEmployeeRow("TelNumber") = TxtAddEmpTelExt.Text
        Else
            newEmployeeRow("TelNumber") = "unknown"
        End If

        If Len(TxtAddEmpDivision.Text) > 0 Then
            newEmployeeRow("Division") = TxtAddEmpDivision.Text
        Else
            newEmployeeRow("Division") = "unknown"
        End If

        If Len(TxtAddEmpTitle.Text) > 0 Then
            newEmployeeRow("Title1") = TxtAddEmpTitle.Text
        Else
            newEmployeeRow("Title1") = "unknown"
        End If
        If Len(TxtAddEmpEMail.Text) > 0 Then
            newEmployeeRow("EMail") = TxtAddEmpEMail.Text
        Else
            newEmployeeRow("EMail") = "unknown"
        End If

        ' Rows.Add marks the row as Added, which is what makes the adapter's Update issue an
        ' INSERT for it.
        tblEmployee.Rows.Add(newEmployeeRow) '- adds all the data in DSGlobal

        Try
            ' Update sends only the rows whose state has changed, which here is the single new
            ' row. The INSERT text comes from the command builder created above.
            daGlobal.Update(DSGlobal, "tblEmployee")
            ' AcceptChanges resets the row states after a successful insert, so the same row would
            ' not be inserted again by a later Update on this dataset.
            DSGlobal.Tables(0).AcceptChanges() 'refreshes and puts the accurate data in place of a new (changed) table
            MsgBox("Employee Data Successfully Saved", MsgBoxStyle.Exclamation, "New Employee Record")
        Catch objException As Exception
            ' On failure the exception goes to HandleAddExceptions, and the local dataset is
            ' emptied. The success message is not shown.
            HandleAddExceptions(objException)
            DSGlobal.Clear()
            command = "SELECT * FROM tblEmployee" 'command variable for the SQL string
        End Try

        ' Closing here matches the explicit Open at the start. Control reaches this point whether
        ' the save succeeded or failed.
        connect.Close()
        ClearNewEmployeeTab()
        ' After the insert, the form's main data is reloaded and the add-employee tab is cleared.
        ' Position is reset to 1, and since iGlobPos is 1-based, PopulateTextBoxes receives index
        ' 0, the first record.
        FillDataSet()
        iGlobPos = 1
        PopulateTextBoxes(iGlobPos - 1)
    End Sub

    ''' <summary>
    ''' These employee-field handlers all do one thing: they set boolHasChanges so other code can
    ''' tell that the displayed employee was edited. They carry no Handles clause in this code.
    ''' </summary>
    Private Sub txtLastName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        boolHasChanges = True
    End Sub

    Private Sub txtFirstName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        boolHasChanges = True
    End Sub

    Private Sub txtMI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        boolHasChanges = True
    End Sub

    Private Sub txtTelNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        boolHasChanges = True
    End Sub

    Private Sub txtDL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        boolHasChanges = True
    End Sub

    Private Sub txtCoID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        boolHasChanges = True
    End Sub

    Private Sub txtDivision_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        boolHasChanges = True
    End Sub

    Private Sub txtPosition1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        boolHasChanges = True
    End Sub

    Private Sub txtDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        boolHasChanges = True
    End Sub

    Private Sub txtTitle1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        boolHasChanges = True
    End Sub

    Private Sub txtEMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        boolHasChanges = True
    End Sub
    ''' <summary>
    ''' Each company-field edit marks the company as changed and enables the update button. The
    ''' button stays enabled until something else turns it off.
    ''' </summary>
    Private Sub txtCompanyName_TextChanged(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles txtCompanyName.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
    End Sub

    Private Sub txtCompanyStreet_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtCompanyStreet.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
    End Sub

    Private Sub txtCompanyPOBox_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtCompanyPOBox.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
    End Sub


    Private Sub txtCompanyCity_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtCompanyCity.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
    End Sub

    Private Sub txtCompanyState_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtCompanyState.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
    End Sub

    Private Sub txtCompanyZip_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtCompanyZip.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
    End Sub

    Private Sub txtCompanyFloor_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtCompanyFloor.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
    End Sub


    Private Sub txtCompanyWebsite_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtCompanyWebsite.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
    End Sub


    Private Sub txtCompanyPhoneNumber_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtCompanyPhoneNumber.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
    End Sub


    Private Sub txtCompanyEMail_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtCompanyEMail.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
    End Sub


    Private Sub txtCompanyDivision_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtCompanyDivision.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
    End Sub

    ''' <summary>
    ''' Any edit to the front logo height also resizes and moves EditCompPicBox, so the preview
    ''' follows the typed value.
    ''' </summary>
    Private Sub txtCompanyFrontLogoHeight_TextChanged(ByVal sender As System.Object, _
  ByVal e As System.EventArgs) Handles txtCompanyFrontLogoHeight.TextChanged
        boolCoHasChanges = True
        btnUpdateCompany.Enabled = True
        ' Empty or non-numeric text is replaced with 50. Setting Text raises this handler again,
        ' and the second pass sees a valid number, so the re-entry ends there.
        If Not IsNumeric(txtCompanyFrontLogoHeight.Text) Then
            txtCompanyFrontLogoHeight.Text = 50
        End If
        ' Heights over 140 are cut back to 140 with a notice. Values below that, including 0 or
        ' negatives, pass through unchanged.
        If CInt(txtCompanyFrontLogoHeight.Text) > 140 Then
            txtCompanyFrontLogoHeight.Text = 140
            MsgBox("Maximum height 140 pixels.", MsgBoxStyle.MsgBoxHelp, "Limited")
        End If
        EditCompPicBox.Height = CInt(txtCompanyFrontLogoHeight.Text)
        ' The picture box bottom is kept 30 pixels above the text box. For example, a text box Top
        ' of 400 and a height of 100 give Top = 400 - 30 - 100 = 270, so the box spans 270 to 370.
        EditCompPicBox.Top = txtCompanyFrontLogoHeight.Top - 30 - CInt(txtCompanyFrontLogoHeight.Text)
    End Sub

    ''' <summary>
    ''' Opens the picture update for whichever control the picture context menu was raised on.
    ''' Controls other than a PictureBox only get a message.
    ''' </summary>
    Private Sub MIChangePic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIChangePic.Click
        Dim sourcecontrol As String
        Dim PicBoxSource As PictureBox
        sourcecontrol = ContextMenuPicBox.SourceControl.GetType.ToString
        ' The comparison is on the exact runtime type name, so a class derived from PictureBox
        ' would take the "No Pictures Here" path.
        If sourcecontrol = "System.Windows.Forms.PictureBox" Then
            PicBoxSource = CType(ContextMenuPicBox.SourceControl, PictureBox)
            Call PicBoxUpdate(PicBoxSource)
        Else
            MsgBox("No Pictures Here", MsgBoxStyle.Critical)
        End If
    End Sub


    ''' <summary>
    ''' Lets the user pick a font for the label the context menu was opened on, applies it, and
    ''' saves it to that label's layout row.
    ''' </summary>
    Private Sub CMLblChFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMLblChFont.Click
        Dim stLblFontName, stStripLbl, stGetProperty As String
        Dim stFieldName As String
        Dim iLblFontStyle As Integer
        Dim dbLblFontSize As Double
        Dim objTempFont As Font

        stStripLbl = "lbl"
        stLblFontName = ContextMenuLabel.SourceControl.Font.Name   'use name of font to start with
        iLblFontStyle = ContextMenuLabel.SourceControl.Font.Style 'use style of font to start with
        dbLblFontSize = ContextMenuLabel.SourceControl.Font.Size 'use size
        stGetProperty = ContextMenuLabel.SourceControl.Name     'get control name
        ' The column prefix comes from the control name with "lbl" removed. For example,
        ' "lblFront3" gives "Front3Font", and UpdateLabelFont adds "Size", "Style" and "Color" to
        ' this prefix.
        stFieldName = Replace(stGetProperty, stStripLbl, "") + "Font" 'get name of table field
        ' The dialog is seeded with a copy of the label's current name, size and style, in points
        ' with character set 0, so it opens on the existing font.
        FontDialog.Font = New Font(stLblFontName, dbLblFontSize, iLblFontStyle, GraphicsUnit.Point, 0)
        FontDialog.ShowApply = True
        ' The dialog's result is not checked. After a cancel, FontDialog.Font still holds the
        ' seeded font, so the label is reassigned an equal font and the save below still runs.
        FontDialog.ShowDialog(ContextMenuLabel.SourceControl)
        ContextMenuLabel.SourceControl.Font = FontDialog.Font
        objTempFont = ContextMenuLabel.SourceControl.Font
        UpdateLabelFont(objTempFont, stFieldName, CType(ContextMenuLabel.SourceControl, Label))
        ' The display is refreshed from the current record after saving, so the label shows what
        ' was stored.
        PopulateTextBoxes(iGlobPos - 1)
    End Sub
    ''' <summary>
    ''' Writes a label's font, colors and background color into its layout row and saves the row at
    ''' once. The name of LabelName picks which Front or Back dataset, adapter and command builder
    ''' are used.
    ''' </summary>
    Private Sub UpdateLabelFont(ByVal newFont As System.Drawing.Font, ByVal stFieldName As String, ByVal LabelName As Label)
        Dim adaptor As OleDbDataAdapter
        Dim cmdBuilder As OleDbCommandBuilder
        Dim ds As DataSet
        Dim intFrontArrayIndex As Integer
        Dim bkcolor As String = ""
        Dim LblName As String = LabelName.Name
        Dim tblPickName, stStrip, LblLesslbl, LblLesslblLess, sign, LblLblBackLess, NamelblLess As String
        tblPickName = Replace(LblName, "lbl", "tbl")
        ' Front is checked first. For example, "lblFront3" becomes "lbl3" and then "3", giving
        ' index 2 into the three Front arrays, which must be filled in parallel.
        If InStr(LblName, "Front") Then
            stStrip = Replace(LblName, "Front", "")
            LblLesslbl = Replace(stStrip, "lbl", "")
            intFrontArrayIndex = CInt(LblLesslbl) - 1
            ds = DSFrontArray(intFrontArrayIndex)
            adaptor = AdaptorFrontArray(intFrontArrayIndex)
            cmdBuilder = cmdBuilderFrontArray(intFrontArrayIndex)
        ElseIf InStr(tblPickName, "Back") Then
            stStrip = Replace(LblName, "Back", "")
            LblLesslbl = Replace(stStrip, "lbl", "")
            intFrontArrayIndex = CInt(LblLesslbl) - 1
            ds = DSBackArray(intFrontArrayIndex)
            adaptor = AdaptorBackArray(intFrontArrayIndex)
            cmdBuilder = cmdBuilderBackArray(intFrontArrayIndex)
        Else
            ' A name with neither "Front" nor "Back" only shows this message. ds stays unassigned,
            ' so the lines below need a label whose name contains one of them.
            MsgBox("Houston, we have a problem")
        End If
        NamelblLess = "lbl"
        LblLblBackLess = Replace(LabelName.Name, NamelblLess, "")
        ' The background color column is the name minus "lbl" plus "BGColor", so "lblFront3" uses
        ' "Front3BGColor".
        sign = LblLblBackLess + "BGColor"

        LblLesslblLess = newFont.Name
        Dim LblLesslblLesslbl = newFont.Size.ToString
        Dim LblLesslblLesslblLess = CStr(newFont.Style)

        bkcolor = LabelName.ForeColor.ToString

        tblPickName = ds.Tables(0).TableName
        ' iCompPos is used as a 1-based position, so its row is at iCompPos - 1. The size is
        ' stored as text, while the style goes in as the FontStyle value.
        ds.Tables(0).Rows(iCompPos - 1).Item(stFieldName) = newFont.Name
        ds.Tables(0).Rows(iCompPos - 1).Item(stFieldName + "Size") = LblLesslblLesslbl
        ds.Tables(0).Rows(iCompPos - 1).Item(stFieldName + "Style") = newFont.Style
        ' The label's fore and back colors are stored as Color values, the fore color under
        ' "Color" and the back color under the BGColor column.
        ds.Tables(0).Rows(iCompPos - 1).Item(stFieldName + "Color") = LabelName.ForeColor
        ds.Tables(0).Rows(iCompPos - 1).Item(sign) = LabelName.BackColor
        ' The UPDATE command generated from the adapter's SELECT is set explicitly, and then
        ' Update sends the modified row.
        adaptor.UpdateCommand = cmdBuilder.GetUpdateCommand
        Try
            adaptor.Update(ds.Tables(0))
            ' The company-changed flag is cleared only when the save succeeds. Failures go to
            ' HandleExceptions and leave the flag as it was.
            boolCoHasChanges = False
        Catch objectException As Exception
            HandleExceptions(objectException)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the label's border and passes it with a column name to UpdateBadgeFrontLabel. For
    ''' example, "lblBack2" gives "Back2FontColor".
    ''' </summary>
    Private Sub MIFontColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIFontColor.Click
        Dim stLblFontName, stCntrlType As String
        Dim lblTempFont As Label
        lblTempFont = CType(ContextMenuLabel.SourceControl, Label)
        lblTempFont.BorderStyle = BorderStyle.None
        stCntrlType = lblTempFont.Name
        stLblFontName = Replace(stCntrlType, "lbl", "") + "FontColor"
        UpdateBadgeFrontLabel(lblTempFont, stLblFontName)
    End Sub

    ''' <summary>
    ''' Points the context-menu label at a company column. It records "DSCompany" as the label's
    ''' source table and stSource as its field, then saves the layout row and redraws.
    ''' </summary>
    Private Sub ChangeCompanyDataSource(ByVal stSource As String, ByVal stControl As String)

        Dim stLblDataTable, stLblDataField As String
        Dim stGetProperty, stLbl, stLblLess As String
        Dim stStrip As String, LblLesslbl As String
        Dim adaptor As OleDbDataAdapter
        Dim cmdBuilder As OleDbCommandBuilder
        Dim ds As DataSet
        Dim intFrontArrayIndex As Integer
        stGetProperty = ContextMenuLabel.SourceControl.Name  'get control name
        stLblLess = "lbl"
        stLbl = Replace(stGetProperty, stLblLess, "tbl")
        ' The Front and Back tests are separate Ifs, not ElseIf. A name containing both would end
        ' up using the Back arrays, and a name with neither leaves ds unassigned.
        If InStr(stGetProperty, "Front") Then
            stStrip = Replace(stGetProperty, "Front", "") 'Take Front out
            LblLesslbl = Replace(stStrip, "lbl", "") 'Take the lbl out of lblName
            intFrontArrayIndex = CInt(LblLesslbl) - 1 'get array from ...Array(intArrayIndex)
            ds = DSFrontArray(intFrontArrayIndex)
            adaptor = AdaptorFrontArray(intFrontArrayIndex)
            cmdBuilder = cmdBuilderFrontArray(intFrontArrayIndex)
        End If
        If InStr(stLbl, "Back") Then 'Find out if it is in DSBack Arrays
            stStrip = Replace(stGetProperty, "Back", "") 'Take Back out
            LblLesslbl = Replace(stStrip, "lbl", "") 'Take the lbl out of lblName
            intFrontArrayIndex = CInt(LblLesslbl) - 1 'get array from ...Array(intArrayIndex)
            ds = DSBackArray(intFrontArrayIndex)
            adaptor = AdaptorBackArray(intFrontArrayIndex)
            cmdBuilder = cmdBuilderBackArray(intFrontArrayIndex)
        End If
        ' Both column names come from the control name. For example, "lblBack2" gives
        ' "Back2DataTable" and "Back2DataField" in row iCompPos - 1 of DSBackArray(1).
        stLblDataTable = Replace(ContextMenuLabel.SourceControl.Name, "lbl", "") + "DataTable" 'string manipulation

        stGetProperty = ContextMenuLabel.SourceControl.Name 'reassign variable
        stLblDataField = Replace(stGetProperty, "lbl", "") + "DataField" 'reassign variable

        ' Both values are written before the single Update, so the table and field for the label
        ' are saved together in one row update.
        ds.Tables(0).Rows(iCompPos - 1).Item(stLblDataTable) = "DSCompany" 'Set table
        ds.Tables(0).Rows(iCompPos - 1).Item(stLblDataField) = stSource 'Change the Label's field datasource
        adaptor.UpdateCommand = cmdBuilder.GetUpdateCommand 'Get the updating command
        Try
            adaptor.Update(ds.Tables(0)) 'Update DSCompany with new table
            boolCoHasChanges = False
        Catch objectException As Exception
            HandleExceptions(objectException)
        End Try

        PopulateTextBoxes(iGlobPos - 1)
    End Sub

    ''' <summary>
    ''' Each company menu item passes a fixed field name and the source control's name to
    ''' ChangeCompanyDataSource. The field name chosen is the only difference between these
    ''' handlers.
    ''' </summary>
    Private Sub MIStAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIStAddress.Click
        Dim stLblField, stControl As String
        stLblField = "AddressStreet"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub

    Private Sub MICompName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICompName.Click
        Dim stLblField, stControl As String
        stLblField = "CompanyName"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub

    Private Sub MICompPOBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICompPOBox.Click
        Dim stLblField, stControl As String
        stLblField = "AddressPOBox"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub


    ''' <summary>
    ''' Combined names such as "AddressCityState" are stored as given in the label's DataField
    ''' column, just like single-column names.
    ''' </summary>
    Private Sub MICompCityState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICompCityState.Click
        Dim stLblField, stControl As String
        stLblField = "AddressCityState"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub

    Private Sub MICompCityStateZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICompCityStateZip.Click
        Dim stLblField, stControl As String
        stLblField = "AddressCityStateZip"
        stControl = ContextMenuLabel.SourceControl.Name

        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub

    Private Sub MICompCityOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICompCityOnly.Click
        Dim stLblField, stControl As String
        stLblField = "AddressCity"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub

    Private Sub MICompStateOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICompStateOnly.Click
        Dim stLblField, stControl As String
        stLblField = "AddressState"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub

    Private Sub MICompFloor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICompFloor.Click
        Dim stLblField, stControl As String
        stLblField = "AddressFloor"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub

    Private Sub MICompWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICompWebsite.Click
        Dim stLblField, stControl As String
        stLblField = "Website"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub

    Private Sub MICompPhone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICompPhone.Click
        Dim stLblField, stControl As String
        stLblField = "PhoneNumber"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub

    Private Sub MICompEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICompEMail.Click
        Dim stLblField, stControl As String
        stLblField = "Email"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub

    Private Sub MICompDivision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICompDivision.Click
        Dim stLblField, stControl As String
        stLblField = "Division"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeCompanyDataSource(stLblField, stControl)
    End Sub

    ''' <summary>
    ''' Same name parsing and save path as ChangeCompanyDataSource, but the label's table column is
    ''' set to "DSGlobal", binding it to an employee field.
    ''' </summary>
    Private Sub ChangeEmployeeDataSource(ByVal stSource As String, ByVal stControl As String)

        Dim stLblDataTable, stLblDataField As String
        Dim stGetProperty As String
        Dim stLbl As String
        Dim stStrip As String, LblLesslbl As String
        Dim adaptor As OleDbDataAdapter
        Dim cmdBuilder As OleDbCommandBuilder
        Dim ds As DataSet
        Dim intFrontArrayIndex As Integer
        stGetProperty = ContextMenuLabel.SourceControl.Name  'get control name
        stLbl = Replace(stGetProperty, "lbl", "tbl")
        If InStr(stGetProperty, "Front") Then
            stStrip = Replace(stGetProperty, "Front", "") 'Take Front out
            LblLesslbl = Replace(stStrip, "lbl", "") 'Take the lbl out of lblName
            intFrontArrayIndex = CInt(LblLesslbl) - 1 'get array from ...Array(intArrayIndex)
            ds = DSFrontArray(intFrontArrayIndex)
            adaptor = AdaptorFrontArray(intFrontArrayIndex)
            cmdBuilder = cmdBuilderFrontArray(intFrontArrayIndex)
        End If
        If InStr(stLbl, "Back") Then 'Find out if it is in DSBack Arrays
            stStrip = Replace(stGetProperty, "Back", "") 'Take Back out
            LblLesslbl = Replace(stStrip, "lbl", "") 'Take the lbl out of lblName
            intFrontArrayIndex = CInt(LblLesslbl) - 1 'get array from ...Array(intArrayIndex)
            ds = DSBackArray(intFrontArrayIndex)
            adaptor = AdaptorBackArray(intFrontArrayIndex)
            cmdBuilder = cmdBuilderBackArray(intFrontArrayIndex)
        End If
        stLblDataTable = "DSGLobal"
        stGetProperty = ContextMenuLabel.SourceControl.Name 'reassign variable
        ' The table column name is rebuilt from the control name, so the earlier "DSGLobal" value
        ' in stLblDataTable is replaced before it is used.
        stLblDataTable = Replace(stGetProperty, "lbl", "") + "DataTable"            'string manipulation
        stLblDataField = Replace(stGetProperty, "lbl", "") + "DataField"            'reassign variable
        ds.Tables(0).Rows(iCompPos - 1).Item(stLblDataField) = stSource
        ' Both the field and the table value land in the same row before one Update call, so the
        ' label's binding is saved in a single write.
        ds.Tables(0).Rows(iCompPos - 1).Item(stLblDataTable) = "DSGlobal"
        adaptor.UpdateCommand = cmdBuilder.GetUpdateCommand 'Get the updating command
        Try
            adaptor.Update(ds.Tables(0)) 'Update DSCompany with new table
            boolCoHasChanges = False
        Catch objectException As Exception
            HandleExceptions(objectException)
        End Try

        PopulateTextBoxes(iGlobPos - 1)

    End Sub

    ''' <summary>
    ''' Each employee menu item passes one field name, such as "LastName" or a combined form like
    ''' "FirstLast", to ChangeEmployeeDataSource for the label the menu was opened on.
    ''' </summary>
    Private Sub MIEmpLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpLast.Click
        Dim stLblField, stControl As String
        stLblField = "LastName"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpFirstLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpFirstLast.Click
        Dim stLblField, stControl As String
        stLblField = "FirstLast"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpTitle.Click
        Dim stLblField, stControl As String
        stLblField = "Title1"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpFirstMiLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpFirstMiLast.Click
        Dim stLblField, stControl As String
        stLblField = "FirstMiddleLast"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpLastFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpLastFirst.Click
        Dim stLblField, stControl As String
        stLblField = "LastFirst"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpLastFirstMiddle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpLastFirstMiddle.Click
        Dim stLblField, stControl As String
        stLblField = "LastFirstMiddle"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpExt.Click
        Dim stLblField, stControl As String
        stLblField = "TelNumber"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpDL.Click
        Dim stLblField, stControl As String
        stLblField = "DLNumber"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpCoID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpCoID.Click
        Dim stLblField, stControl As String
        stLblField = "CoIDNumber"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpDivision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpDivision.Click
        Dim stLblField, stControl As String
        stLblField = "Division"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpPosition.Click
        Dim stLblField, stControl As String
        stLblField = "Position1"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpExpDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpExpDate.Click
        Dim stLblField, stControl As String
        stLblField = "ExpDate"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub

    Private Sub MIEmpEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEmpEMail.Click
        Dim stLblField, stControl As String
        stLblField = "email"
        stControl = ContextMenuLabel.SourceControl.Name
        Call ChangeEmployeeDataSource(stLblField, stControl)
    End Sub


    ''' <summary>
    ''' The front Previous button runs the back Previous handler, so both buttons share one
    ''' navigation routine. The cursor shows a wait cursor during the call and is then set to Arrow.
    ''' </summary>
    Private Sub btnFrontPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFrontPrev.Click
        Me.Cursor = Cursors.WaitCursor
        Call btnBackPrev_Click(sender, e)
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' The front Next button works the same way, delegating to the back Next handler under a wait
    ''' cursor.
    ''' </summary>
    Private Sub btnFrontNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFrontNext.Click
        Me.Cursor = Cursors.WaitCursor
        Call btnBackNext_Click(sender, e)
        Me.Cursor = Cursors.Arrow
    End Sub

End Class
