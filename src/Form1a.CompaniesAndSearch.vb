' Checks company names for duplicates and handles the label rows that belong to each company. When
' a company is added, it creates one label row per front and back label table, and when a company
' is deleted, it removes that company's rows and renumbers the rest. It also searches employees by
' last name and deletes employee records. Companies are tracked by DSCompany with the 1-based
' position iCompPos, and employees by DSGlobal with the 1-based position iGlobPos. The seven front
' tables sit in DSFrontArray and AdaptorFrontArray, the eight back tables in DSBackArray and
' AdaptorBackArray, and all database work goes through the shared connection connect.
' AddNewLabelTables must run after the company row is in DSCompany, and it ends by calling
' AddNewBackLabelTables, which reloads and refreshes the form.
Imports System.Data.OleDb
Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans every row of the first DSCompany table and returns False as soon as any row's
    ''' CompanyName equals stCompany; the loop still runs to the end. If no row matches, including
    ''' when the table is empty, it returns True.
    ''' </summary>
    Private Function VerifyAddCompanyName(ByVal stCompany As String) As Boolean
        Dim iPos As Integer
        Dim iCount As Integer
        Dim iRecCount As Integer
        Dim iGridPos As Integer
        Dim boolCompNameOK As Boolean = True
        iGridPos = iCompPos - 1
        iRecCount = DSCompany.Tables(0).Rows.Count
        For iCount = 0 To iRecCount - 1
            If DSCompany.Tables(0).Rows(iCount).Item("CompanyName") = stCompany Then
                'the input company name already exists - it dosn't test if itit's the current company name !!!!
                boolCompNameOK = False
            End If
        Next
        Return boolCompNameOK
    End Function
    ''' <summary>
    ''' Same duplicate scan as VerifyEditCompanyName's add counterpart, but afterwards a match
    ''' against the current company's own name is allowed, so that name can be saved unchanged.
    ''' iCompPos is 1-based and must be between 1 and the row count, or Rows(iGridPos) throws.
    ''' </summary>
    Private Function VerifyEditCompanyName(ByVal stCompany As String) As Boolean
        Dim iPos As Integer
        Dim iCount As Integer
        Dim iRecCount As Integer
        Dim iGridPos As Integer
        Dim boolCompNameOK As Boolean = True

        iGridPos = iCompPos - 1
        iRecCount = DSCompany.Tables(0).Rows.Count

        For iCount = 0 To iRecCount - 1
            If DSCompany.Tables(0).Rows(iCount).Item("CompanyName") = stCompany Then
                boolCompNameOK = False
            End If
        Next
        ' Example: the current company is row 2, named "Acme". Saving "Acme" again makes the scan
        ' return False, and this test sets it back to True. Saving the name of row 4 leaves False,
        ' because it does not match row 2.
        If stCompany = DSCompany.Tables(0).Rows(iGridPos).Item("CompanyName") Then
            'this is a company name change of the current company
            boolCompNameOK = True
        End If
        Return boolCompNameOK
    End Function
    Private Sub AddNewLabelTables(ByVal stCompany As String)
        'This method creates the 7 new front label tables and inserts a new 
        'set of label rows for a newly created company.  It must be called by the 
        'calling procedure after the new company data has been added to table 
        'tblCompany.  It would be called when the 'Save' button is clicked in the 
        'Add Company mode.

        ' It then calls AddNewBackLabelTables to create the new company records 
        ' for the 8 back label tables. These tables are named in code down the page.
        'I think all the database rows have the same values, but that wouldn't stay
        'that way if changes were made - so they should not be understood to be universal.
        Dim stField(7) As String
        ' Element i of each per-table array goes to front table i+1. For example, index 0 holds
        ' Front1's font, size, style, colour, data field and source dataset, and index 6 holds
        ' Front7's.
        Dim stEntry(6) As String
        Dim stFontColor(6) As String
        Dim stFontSize(6) As String
        Dim stFontStyle(6) As String
        Dim stDataField(7) As String
        Dim stFocusDataSet(7) As String
        Dim stStaticFieldArray(7) As String
        Dim iCount As Integer
        Dim stEmpFieldName As String
        Dim DSRecord As New DataSet
        Dim DSNewCompLabel As DataSet
        Dim rowNewComp As DataRow
        Dim iRecCount, iGridCount, iCoCompID, iGridPos, i As Integer
        Dim dtNewCompLabel As DataTable
        Dim cmdBuilder As OleDbCommandBuilder
        Dim stFieldName As String
        Dim adaptor As OleDbDataAdapter
        Dim tblName, stCompany2 As String

        ' The suffixes in positions 1 to 7 are appended to "Front<n>" to form column names.
        ' Position 0 is skipped by the inner loop, because CoID is set directly on the row.
        stField(0) = "CoID" 'coID MUST be first array entry
        stField(1) = "Font"
        stField(2) = "FontSize"
        stField(3) = "FontStyle"
        stField(4) = "FontColor"
        stField(5) = "BGColor"
        stField(6) = "DataField"
        stField(7) = "DataTable"

        stEntry(0) = "Arial"
        stEntry(1) = "Times New Roman"
        stEntry(2) = "Times New Roman"
        stEntry(3) = "Times New Roman"
        stEntry(4) = "Times New Roman"
        stEntry(5) = "Arial"
        stEntry(6) = "Arial"

        stFontSize(0) = "20"
        stFontSize(1) = "24"
        stFontSize(2) = "22"
        stFontSize(3) = "22"
        stFontSize(4) = "18"
        stFontSize(5) = "10"
        stFontSize(6) = "10"

        stFontStyle(0) = "1"
        stFontStyle(1) = "1"
        stFontStyle(2) = "1"
        stFontStyle(3) = "1"
        stFontStyle(4) = "1"
        stFontStyle(5) = "1"
        stFontStyle(6) = "1"

        stFontColor(0) = "Color [A=100, R=20, G=100, B=20]"
        stFontColor(1) = "Color [A=100, R=20, G=20, B=100]"
        stFontColor(2) = "Color [A=100,  R=40, G=40, B=120]"
        stFontColor(3) = "Color [A=100,  R=60, G=60, B=140]"
        stFontColor(4) = "Color [A=100,  R=20, G=20, B=100]"
        stFontColor(5) = "Color [A=100, R=50, G=50, B=50]"
        stFontColor(6) = "Color [A=100, R=50, G=50, B=50]"

        stDataField(0) = "FirstMiddleLast"
        stDataField(1) = "CompanyName"
        stDataField(2) = "AddressStreet"
        stDataField(3) = "AddressCityStateZip"
        stDataField(4) = "PhoneNumber"
        stDataField(5) = "email"
        stDataField(6) = "Website"

        stFocusDataSet(0) = "DSGlobal"
        stFocusDataSet(1) = "DSCompany"
        stFocusDataSet(2) = "DSCompany"
        stFocusDataSet(3) = "DSCompany"
        stFocusDataSet(4) = "DSCompany"
        stFocusDataSet(5) = "DSGlobal"
        stFocusDataSet(6) = "DSCompany"

        ' Finds the CompPos of the company whose name matches. If several rows share the name, the
        ' last one wins. If none match, iCoCompID keeps its default of 0.
        iRecCount = DSCompany.Tables(0).Rows.Count
        For iCount = 0 To iRecCount - 1
            If DSCompany.Tables(0).Rows(iCount).Item("CompanyName") = stCompany Then
                iCoCompID = DSCompany.Tables(0).Rows(iCount).Item("CompPos")
                iGridPos = iCount
            End If
        Next

        ' Default values for suffixes 1 to 7, used before the per-table arrays overwrite them.
        ' Only suffix 5 (BGColor) is never overwritten, so every new front row gets "Color
        ' [Transparent]" as its background.
        stStaticFieldArray(1) = "Arial"
        stStaticFieldArray(2) = "15.75"
        stStaticFieldArray(3) = "2"
        stStaticFieldArray(4) = "Color [A=128, R=175, G=80, B=50]"
        stStaticFieldArray(5) = "Color [Transparent]"
        stStaticFieldArray(6) = "FirstMiddleLast"
        stStaticFieldArray(7) = "DSGlobal"

        ' One pass for each of the seven front datasets. Each pass adds one row for the new
        ' company and saves it.
        For i = 0 To 6
            DSRecord = DSFrontArray(i)
            dtNewCompLabel = DSRecord.Tables(0)
            rowNewComp = dtNewCompLabel.NewRow()

            ' CoID and CompPos both take the company's CompPos, which ties the label row to that
            ' company's position.
            rowNewComp.Item("CoID") = iCoCompID
            rowNewComp.Item("CompPos") = iCoCompID
            'front7image = logo
            For iCount = 1 To 7
                ' Example: with i = 2 and iCount = 4, the column is "Front3FontColor" and it
                ' receives stFontColor(2).
                stFieldName = "Front" & CStr(i + 1) & stField(iCount)
                rowNewComp.Item(stFieldName) = stStaticFieldArray(iCount)
                ' Suffixes 1 to 4, 6 and 7 replace the static default with table i's own value.
                If iCount = 1 Then rowNewComp.Item(stFieldName) = stEntry(i) ' only front1
                If iCount = 2 Then rowNewComp.Item(stFieldName) = stFontSize(i) ' only front1
                If iCount = 3 Then rowNewComp.Item(stFieldName) = stFontStyle(i) ' only front1
                If iCount = 4 Then rowNewComp.Item(stFieldName) = stFontColor(i) ' only front1
                If iCount = 6 Then rowNewComp.Item(stFieldName) = stDataField(i) ' only front1
                If iCount = 7 Then rowNewComp.Item(stFieldName) = stFocusDataSet(i) ' only front1
            Next 'iCount

            dtNewCompLabel.Rows.Add(rowNewComp)
            ' Update writes the added row, then AcceptChanges marks it unchanged so a later Update
            ' does not send it again. If the save fails, the error is shown and the loop goes on
            ' to the next table.
            Try
                AdaptorFrontArray(i).AcceptChangesDuringFill = True
                AdaptorFrontArray(i).Update(DSRecord.Tables(0))
                DSRecord.Tables(0).AcceptChanges()
                txtAddCompImage.Text = "Front" & CStr(i + 1) & "Label Data Successfully Saved"
            Catch Expt As Exception
                HandleExceptions(Expt)
            End Try
        Next 'i

        ' Runs after all seven front saves, whether or not any of them failed.
        AddNewBackLabelTables(stCompany)
    End Sub
    Private Sub AddNewBackLabelTables(ByVal stCompany As String)
        'This method creates the 8 new back label tables and inserts a new set of 
        'label rows for a newly created company.  It is called by AddNewLabelTables
        '- not directly by any method outside this class. FrontLabel data must be set before
        ' this procedure is executed - AddNewLabelTables executes this procedure as its last
        'step. The new company data can be added to table tblCompany by method 
        'SaveEditedLabel.  
        Dim stField(7) As String
        ' Same layout as the front arrays, but with eight entries. Element i goes to back table
        ' i+1, so index 7 belongs to Back8.
        Dim stEntry(7) As String
        Dim stFontColor(7) As String
        Dim stFontSize(7) As String
        Dim stFontStyle(7) As String
        Dim stDataField(7) As String
        Dim stFocusDataSet(7) As String
        Dim stStaticFieldArray(7) As String
        Dim stEmpFieldName, stStaticBackImageText As String
        Dim DSRecord As New DataSet
        Dim DSNewCompLabel As DataSet
        Dim rowNewComp As DataRow
        Dim iRecCount, iGridCount, iCoCompID, iGridPos, i, iCount As Integer
        Dim dtNewCompLabel As DataTable
        Dim cmdBuilder As OleDbCommandBuilder
        Dim stFieldName As String
        Dim adaptor As OleDbDataAdapter
        Dim tblName, stCompany2 As String

        ' txtAddCompImage is used below as a progress display, so its text is saved here and
        ' restored after the loop.
        stStaticBackImageText = txtAddCompImage.Text

        stField(0) = "CoID" 'CoID MUST be first array entry
        stField(1) = "Font"
        stField(2) = "FontSize"
        stField(3) = "FontStyle"
        stField(4) = "FontColor"
        stField(5) = "BGColor"
        stField(6) = "DataField"
        stField(7) = "DataTable"

        stEntry(0) = "Arial"
        stEntry(1) = "Times New Roman"
        stEntry(2) = "Times New Roman"
        stEntry(3) = "Times New Roman"
        stEntry(4) = "Times New Roman"
        stEntry(5) = "Arial"
        stEntry(6) = "Times New Roman"
        stEntry(7) = "Arial"

        stFontSize(0) = "10"
        stFontSize(1) = "24"
        stFontSize(2) = "26"
        stFontSize(3) = "26"
        stFontSize(4) = "24"
        stFontSize(5) = "10"
        stFontSize(6) = "12"
        stFontSize(7) = "10"

        stFontStyle(0) = "1"
        stFontStyle(1) = "1"
        stFontStyle(2) = "1"
        stFontStyle(3) = "1"
        stFontStyle(4) = "1"
        stFontStyle(5) = "1"
        stFontStyle(6) = "1"
        stFontStyle(7) = "1"

        stFontColor(0) = "Color [A=100, R=20, G=100, B=20]"
        stFontColor(1) = "Color [A=100, R=20, G=20, B=100]"
        stFontColor(2) = "Color [A=100,  R=40, G=40, B=120]"
        stFontColor(3) = "Color [A=100,  R=60, G=60, B=140]"
        stFontColor(4) = "Color [A=100,  R=20, G=20, B=100]"
        stFontColor(5) = "Color [A=100, R=50, G=50, B=50]"
        stFontColor(6) = "Color [A=100, R=50, G=50, B=50]"
        stFontColor(7) = "Color [A=255, R=48, G=48, B=155]"


        stDataField(0) = "ExpDate"
        stDataField(1) = "FirstMiddleLast"
        stDataField(2) = "CompanyName"
        stDataField(3) = "AddressStreet"
        stDataField(4) = "AddressCityStateZip"
        stDataField(5) = "Website"
        stDataField(6) = "DLNumber"
        stDataField(7) = "email"

        stFocusDataSet(0) = "DSGlobal"
        stFocusDataSet(1) = "DSGlobal"
        stFocusDataSet(2) = "DSCompany"
        stFocusDataSet(3) = "DSCompany"
        stFocusDataSet(4) = "DSCompany"
        stFocusDataSet(5) = "DSCompany"
        stFocusDataSet(6) = "DSGlobal"
        stFocusDataSet(7) = "DSGlobal"

        iRecCount = DSCompany.Tables(0).Rows.Count
        For iCount = 0 To iRecCount - 1
            If DSCompany.Tables(0).Rows(iCount).Item("CompanyName") = stCompany Then
                iCoCompID = DSCompany.Tables(0).Rows(iCount).Item("CompPos")
                iGridPos = iCount
            End If
        Next
        ' As with the front rows, only suffix 5 (BGColor) keeps its static value, "Color
        ' [Transparent]"; every other static entry is replaced inside the loop.
        stStaticFieldArray(1) = "Arial"
        stStaticFieldArray(2) = "15.75"
        stStaticFieldArray(3) = "1"
        stStaticFieldArray(4) = "Color [A=128, R=20, G=100, B=20]"
        stStaticFieldArray(5) = "Color [Transparent]"
        stStaticFieldArray(6) = "Website"
        stStaticFieldArray(7) = "DSCompany"

        ' One pass for each of the eight back datasets, building column names such as
        ' "Back8DataField" from the "Back<n>" prefix.
        For i = 0 To 7
            DSRecord = DSBackArray(i)
            dtNewCompLabel = DSRecord.Tables(0)
            rowNewComp = dtNewCompLabel.NewRow()

            rowNewComp.Item("CoID") = iCoCompID
            rowNewComp.Item("CompPos") = iCoCompID
            For iCount = 1 To 7
                stFieldName = "Back" & CStr(i + 1) & stField(iCount)
                rowNewComp.Item(stFieldName) = stStaticFieldArray(iCount)
                If iCount = 1 Then rowNewComp.Item(stFieldName) = stEntry(i) ' only front1
                If iCount = 2 Then rowNewComp.Item(stFieldName) = stFontSize(i) ' only front1
                If iCount = 3 Then rowNewComp.Item(stFieldName) = stFontStyle(i) ' only front1
                If iCount = 4 Then rowNewComp.Item(stFieldName) = stFontColor(i) ' only front1
                If iCount = 6 Then rowNewComp.Item(stFieldName) = stDataField(i) ' only front1
                If iCount = 7 Then rowNewComp.Item(stFieldName) = stFocusDataSet(i) ' only front1
            Next 'iCount

            dtNewCompLabel.Rows.Add(rowNewComp)
            Try
                AdaptorBackArray(i).AcceptChangesDuringFill = True
                AdaptorBackArray(i).Update(DSRecord.Tables(0))
                DSRecord.Tables(0).AcceptChanges()
                ' Refresh repaints the box immediately, so each progress message appears while the
                ' loop is still running on the UI thread.
                txtAddCompImage.Text() = "Back" & CStr(i + 1) & " Label Data Successfully Saved"
                txtAddCompImage.Refresh()
            Catch Expt As Exception
                HandleExceptions(Expt)
            End Try
        Next  'i

        ' Puts back the text the box held before the loop.
        txtAddCompImage.Text = stStaticBackImageText
        txtAddCompImage.Refresh()

        ' The reload runs only after every back row has been written, so ShowLabelStatus and
        ' PopulateBack work on data that includes the new company.
        FillDataSet()


        ShowLabelStatus()

        PopulateBack(iGlobPos)
    End Sub
    ''' <summary>
    ''' Empties every front and back dataset in memory. Clear removes the rows without marking them
    ''' deleted, so a later Update on these datasets sends no deletions to the database.
    ''' </summary>
    Private Sub ClearFontTables()
        DSFront1.Clear() 'DSFront1 dataset must be cleared
        DSFront2.Clear()
        DSFront3.Clear()
        DSFront4.Clear()
        DSFront5.Clear()
        DSFront6.Clear()
        DSFront7.Clear()

        DSBack1.Clear()
        DSBack2.Clear()
        DSBack3.Clear()
        DSBack4.Clear()
        DSBack5.Clear()
        DSBack6.Clear()
        DSBack7.Clear()
        DSBack8.Clear()
    End Sub
    ''' <summary>
    ''' Reports the last row of the first DSBack2 table in lblTest: the table name, the row count
    ''' and that row's CoID. It then sets lblTest's font to the row's Back2Font family at 16 pixels.
    ''' Example: with 5 rows it reads row 4. The table must have at least one row, or Rows(-1)
    ''' throws.
    ''' </summary>
    Private Sub ShowLabelStatus()
        Dim iRecCount As Integer
        Dim stCoID, stFont, stRecCount As String
        iRecCount = DSBack2.Tables(0).Rows.Count
        stRecCount = CStr(iRecCount)
        stCoID = DSBack2.Tables(0).Rows(iRecCount - 1).Item("CoID")
        stFont = DSBack2.Tables(0).Rows(iRecCount - 1).Item("Back2Font")
        lblTest.Text = DSBack2.Tables(0).TableName & " record count = " & stRecCount & ", CoID = " & stCoID & " "
        lblTest.Font = New Font(stFont, 16, FontStyle.Regular, GraphicsUnit.Pixel)
    End Sub
    ''' <summary>
    ''' Abandons the add: only the input fields are cleared, and nothing is written to the database.
    ''' </summary>
    Private Sub btnAddCompAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCompAbort.Click
        ClearAddCompany()
    End Sub
    ''' <summary>
    ''' Resets every add-company input, the logo preview and the progress box to empty.
    ''' </summary>
    Private Sub ClearAddCompany()
        'Add Company Code
        txtAddCompName.Text = ""
        txtAddCompStreet.Text = ""
        txtAddCompPOBox.Text = ""
        txtAddCompCity.Text = ""
        txtAddCompState.Text = ""
        txtAddCompZip.Text = ""
        txtAddCompDivision.Text = ""
        txtAddCompPhone.Text = ""
        txtAddCompFloor.Text = ""
        txtAddCompWebSite.Text = ""
        txtAddCompEMail.Text = ""
        txtAddCompImageHeight.Text = ""
        PictureBoxAddCompLogo.Image = Nothing
        txtAddCompImage.Text = ""
    End Sub
    ''' <summary>
    ''' Every edit marks the company as changed, but the height is checked and applied only when the
    ''' text is longer than two characters. Example: with the box's Top at 400 and the text "100",
    ''' the picture gets height 100 and Top 400-30-100 = 270, and the label above it gets Top 254.
    ''' </summary>
    Private Sub txtAddCompImageHeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddCompImageHeight.TextChanged
        boolCoHasChanges = True
        If Len(txtAddCompImageHeight.Text) > 2 Then
            ' Writing to Text fires this handler again. The inner call sees "50", which is only
            ' two characters, so it just sets the flag. The outer call then applies a height of
            ' 50.
            If IsNumeric(txtAddCompImageHeight.Text) = False Then
                txtAddCompImageHeight.Text = 50
            End If
            ' Writing "140" also re-enters the handler. The inner call applies 140, and the outer
            ' call then shows the message and applies 140 again.
            If CInt(txtAddCompImageHeight.Text) > 140 Then
                txtAddCompImageHeight.Text = 140
                MsgBox("Maximum height 140 pixels.", MsgBoxStyle.MsgBoxHelp, "Limited")
            End If
            PictureBoxAddCompLogo.Height = CInt(txtAddCompImageHeight.Text)
            PictureBoxAddCompLogo.Top = txtAddCompImageHeight.Top - 30 - CInt(txtAddCompImageHeight.Text)
            lblcologo.Top = PictureBoxAddCompLogo.Top - 16
        End If
    End Sub
    ''' <summary>
    ''' Shows employees joined with their company names in myGrid, using friendly column headings.
    ''' An empty stWHERE defaults to a last-name prefix filter taken from txtFind, and an empty
    ''' stORDER defaults to ordering by company name. Callers passing their own clauses must include
    ''' the leading space and keywords.
    ''' </summary>
    Private Sub FillMyGrid(ByVal stWHERE As String, ByVal stORDER As String)

        Cursor = Cursors.WaitCursor

        Dim iGridPos As Integer
        ' Doubling the quote keeps it inside the SQL string literal. Example: O'Brien becomes
        ' 'O''Brien%'.
        Dim stFind As String = Replace(txtFind.Text, "'", "''")

        Dim stField As String = "SELECT tblCompany.CompanyName AS [Company], tblEmployee.CompanyID AS [Co ID #], tblEmployee.LastName AS [Last Name], tblEmployee.FirstName AS [First Name]"
        stField = stField & ", tblEmployee.Middle AS [MI], tblEmployee.Position1 AS [Position], tblEmployee.DLNumber AS [DL #]"
        stField = stField & ", tblEmployee.Title1 AS [Title], tblEmployee.EMail AS [e-mail], tblEmployee.ExpDate AS [Expiration Date]"
        Dim stTABLES As String = " FROM tblEmployee, tblCompany"
        If stWHERE = "" Then
            ' The join is expressed in the WHERE clause, so a caller-supplied stWHERE must repeat
            ' the CompanyID match, or every employee is paired with every company.
            stWHERE = " WHERE tblEmployee.CompanyID=tblcompany.CompanyID AND tblEmployee.LastName LIKE '" & stFind & "%'"
        End If
        If stORDER = "" Then stORDER = " ORDER BY tblCompany.CompanyName"

        Dim SQLString As String = stField & stTABLES & stWHERE & stORDER

        Dim adaptor As New OleDbDataAdapter(SQLString, connect)
        Dim cmdBuilder As New OleDbCommandBuilder(adaptor)

        Dim DSEmpList As New DataSet
        Dim TableStyle As Object = New DataGridTableStyle

        ' connect must be closed on entry, or Open throws. If Fill throws, the connection is still
        ' closed, but the cursor reset is skipped.
        connect.Open()
        adaptor = New OleDbDataAdapter(SQLString, connect)
        Try
            adaptor.Fill(DSEmpList)
        Finally
            connect.Close()
        End Try
        TableStyle.MappingName = "LastName" 'sets sort sequence of DataGrid
        ' The grid binds straight to the filled table, so it shows whatever rows and aliased
        ' columns the query returned.
        myGrid.DataSource = DSEmpList.Tables(0)
        myGrid.Refresh()
        ' Expands every row of the DataGrid, one at a time, as Mono's Expand does not take -1.
        For iGridPos = 0 To DSEmpList.Tables(0).Rows.Count - 1
            myGrid.Expand(iGridPos)
        Next
        Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Reloads DSGlobal with every tblEmployee row, then fills the grid. Both clauses passed to
    ''' FillMyGrid are empty, so the grid uses its defaults: the txtFind prefix filter and
    ''' company-name order.
    ''' </summary>
    Private Sub ShowAllRecords()
        Dim stWHERE As String
        Dim stTABLES As String = "SELECT * FROM tblEmployee"
        Dim stORDER As String = ""
        stWHERE = ""
        command = stTABLES

        ' Clear stops the rows of earlier loads from piling up when Fill appends to the table.
        DSGlobal.Clear()
        connect.Open()
        adaptor = New OleDbDataAdapter(command, connect)
        adaptor.Fill(DSGlobal, "tblEmployee")

        connect.Close()
        FillMyGrid(stORDER, stWHERE)
    End Sub
    ''' <summary>
    ''' Runs on every change to txtFind. It loads DSGlobal with the employees whose last name starts
    ''' with the typed text, joined to their company, and passes the same WHERE to FillMyGrid so the
    ''' grid shows the same rows. It then resets the record position to the first match and shows
    ''' it.
    ''' </summary>
    Private Sub HandleTextChange()

        Dim DTTextCompare As New DataTable
        Dim dvTextCompare As New DataView
        Dim DRTextCompareObj As DataRowView
        Dim stTABLES, stWHERE, stORDER, SQLString, stFind As String
        Dim iRecCount, iGridPos As Integer

        Cursor = Cursors.WaitCursor

        stFind = Replace(txtFind.Text, "'", "''")

        iGlobPos = 1
        stTABLES = "SELECT tblCompany.CompanyName, tblEmployee.LastName, tblEmployee.FirstName"
        stTABLES = stTABLES & ", tblEmployee.middle, tblEmployee.DLNumber, tblEmployee.CoIDNumber, tblEmployee.Position1"
        stTABLES = stTABLES & ", tblEmployee.Title1, tblEmployee.ExpDate, tblEmployee.EMail, tblEmployee.ID, tblEmployee.TelNumber"
        stTABLES = stTABLES & ", tblEmployee.Division, tblEmployee.CompanyID, tblEmployee.ImageFileFront, tblEmployee.ImageFileBack"
        stTABLES = stTABLES & " FROM tblEmployee, tblCompany"
        ' The same prefix filter as FillMyGrid's default. An empty txtFind gives the pattern '%',
        ' which places no restriction on the last name.
        stWHERE = " WHERE tblEmployee.CompanyID=tblcompany.CompanyID AND tblEmployee.LastName LIKE '" & stFind & "%'"

        stORDER = ""
        command = stTABLES & stWHERE & stORDER

        ' Stops rows from the previous search from staying in DSGlobal alongside the new results.
        DSGlobal.Clear()


        connect.Open()
        adaptor = New OleDbDataAdapter(command, connect)
        ' Finally closes the connection even when Fill throws, so the next Open does not find it
        ' already open.
        Try
            adaptor.Fill(DSGlobal, "tblEmployee")
        Finally
            connect.Close()
        End Try
        FillMyGrid(stWHERE, stORDER)

        ' Clearing txtFind fires TextChanged again, which reruns this method with an empty prefix
        ' before this call continues.
        If DSGlobal.Tables(0).Rows.Count = 0 Then
            txtFind.Text = ""
        End If

        iGlobPos = 1
        PreviousNextButtons()

        iRecCount = DSGlobal.Tables(0).Rows.Count
        If iRecCount > 0 Then
            ' PopulateTextBoxes takes a 0-based index, while iGlobPos is 1-based.
            PopulateTextBoxes(iGlobPos - 1)
        End If
        Cursor = Cursors.Arrow
    End Sub
    Private Sub txtFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        HandleTextChange()
    End Sub
    ''' <summary>
    ''' Deletes the employee whose ID is in txtID. It reads the full tblEmployee table into a local
    ''' dataset, finds the matching row, asks for confirmation and sends the deletion through a
    ''' command builder. It then reloads, repositions and resets the navigation buttons. txtID must
    ''' hold a number, or the assignment to iEmpID throws.
    ''' </summary>
    Private Sub btnEmpDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmpDelete.Click
        'The tblEmployee table is actually readrom this routine - not DSGlobal
        Dim iRecCount, j, k, iDeletePos, iEmpID As Integer
        Dim stEmpFirstName, stEmpLastName, stEmp As String
        Dim msgboxresult As MsgBoxResult
        Dim DSTempDelete As New DataSet 'only used to get EmpPos(k) from tblEmployee
        Dim adaptor As Object
        Dim cmdBuilder As OleDbCommandBuilder
        Dim DSEmpDelete As DataSet

        Cursor = Cursors.WaitCursor
        iEmpID = txtID.Text

        ' Ordering by LastName makes the row indexes used below follow last-name order.
        command = "SELECT * FROM tblEmployee ORDER BY LastName"
        DSTempDelete.Clear()
        connect.Open()
        adaptor = New OleDbDataAdapter(command, connect)
        cmdBuilder = New OleDbCommandBuilder(adaptor)
        adaptor.Fill(DSTempDelete, "tblEmployee")
        connect.Close()

        iRecCount = DSTempDelete.Tables(0).Rows.Count

        'If more than one record ->
        If iRecCount > 1 Then
            For j = 0 To iRecCount - 1
                k = DSTempDelete.Tables(0).Rows(j).Item("ID")
                If k = iEmpID Then iDeletePos = j
            Next
            stEmp = DSTempDelete.Tables(0).Rows(iDeletePos).Item("FirstName")
            stEmp = stEmp & " " & DSTempDelete.Tables(0).Rows(iDeletePos).Item("LastName")

            msgboxresult = MsgBox("Remove " & stEmp & " from database?", MsgBoxStyle.YesNo, "Delete Record")
            If msgboxresult = MsgBoxResult.Yes Then

                DSTempDelete.Tables(0).Rows(iDeletePos).Delete()
                ' Update sends the row's deletion using the DELETE statement generated by the
                ' command builder attached to this adapter.
                adaptor.UpdateCommand = cmdBuilder.GetUpdateCommand()
                Try
                    adaptor.Update(DSTempDelete.Tables(0))
                    boolHasChanges = False
                    DSTempDelete.Dispose()
                Catch
                    MsgBox("There may have been" & vbCrLf & "a problem updating the" & vbCrLf & "image for this record.", MsgBoxStyle.OkOnly, "Possible Data Error") 'Delete Aborted
                End Try
                ' Steps back one place so iGlobPos stays within the shrunken list. Example:
                ' deleting at position 5 of 5 leaves position 4.
                If iGlobPos > 1 Then iGlobPos = iGlobPos - 1
                CheckForChanges()
                PreviousNextButtons()
            Else
                MsgBox("Delete Aborted.", MsgBoxStyle.OkOnly, "Delete Record")
            End If

            ' The reload and redisplay run whether the user confirmed or cancelled.
            FillDataSet()
            PopulateTextBoxes(iGlobPos - 1)
        Else
            stEmp = DSTempDelete.Tables(0).Rows(0).Item("FirstName")
            stEmp = stEmp & " " & DSTempDelete.Tables(0).Rows(0).Item("LastName")


            MsgBox("The employee '" & stEmp & "' is the last record in the database." + _
              " You will have to add at least one new record before this record can be deleted.", MsgBoxStyle.Critical, "Delete Aborted")
            DSTempDelete.Dispose()
        End If
        ' The profiles are counted after the deletion and reload.
        If iGlobPos = DSGlobal.Tables(0).Rows.Count Then
            btnFrontNext.Enabled = False
        Else
            btnFrontNext.Enabled = True
        End If

        Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Builds and shows a Yes/No prompt for deleting the current company (row iCompPos - 1 of
    ''' DSCompany). It reports how many employee rows DSCompDelete holds and returns the user's
    ''' answer. Example: 3 rows for "Acme" gives "'Acme' contains 3 employee records. If you want to
    ''' delete 'Acme' these records must be deleted. Proceed?".
    ''' </summary>
    Private Function SummarizeCompanyDelete(ByVal DSCompDelete As DataSet, _
        ByVal CompDelAdaptor As OleDbDataAdapter, ByVal CompDelcmdBuilder As OleDbCommandBuilder) As MsgBoxResult

        'This method is initiated from the DeleteAll routine and propts the user to 
        'confirm that all employee records associated with the Company ID should be
        'deleted as well.
        'It passes the dataset to be deleted as well as the data adaptor and command
        'builder to be used for the deletion

        Dim iDeleteEmpCount, iDeleteEmpID As Integer
        Dim stDeleteEmployeeCompany As String
        Dim stDeletionMessage As String
        Dim stDeleteAll As String = "Delete Company"
        Dim stDeleteExists As String
        Dim stDeletePlural As String

        stDeleteEmployeeCompany = DSCompany.Tables(0).Rows(iCompPos - 1).Item("CompanyName")
        iDeleteEmpID = DSCompany.Tables(0).Rows(iCompPos - 1).Item("CompanyID")

        iDeleteEmpCount = DSCompDelete.Tables(0).Rows.Count
        ' Plural wording is used only for more than one record. A count of 1 gets the singular
        ' wording, and a count of 0 picks the singular strings too, but the message below replaces
        ' them.
        If iDeleteEmpCount > 1 Then
            stDeleteExists = " employee records. If you want to delete '"
            stDeletePlural = "' these records must be deleted. Proceed?"
        Else
            stDeleteExists = " employee record. If you want to delete '"
            stDeletePlural = "' this record must be deleted. Proceed?"
        End If

        If iDeleteEmpCount > 0 Then
            stDeletionMessage = "'" & stDeleteEmployeeCompany & "' contains " _
              & iDeleteEmpCount & stDeleteExists _
              & stDeleteEmployeeCompany & stDeletePlural
        Else
            stDeletionMessage = "'" & stDeleteEmployeeCompany & "' contains no employee records. Proceed?"
        End If

        Return MsgBox(stDeletionMessage, MsgBoxStyle.YesNo, stDeleteAll)

    End Function
    ''' <summary>
    ''' For each of the 8 back and 7 front label tables, deletes the rows whose CoID equals iCompID.
    ''' It renumbers the remaining rows' CoID and CompPos as 1, 2, 3… in table order, then writes
    ''' the changes. Example: CoIDs 1, 2, 3, 4 with iCompID 2 become 1, (deleted), 2, 3.
    ''' </summary>
    Private Sub RemoveAssociatedFontRows(ByVal iCompID As Integer)
        'This method is called by the AddcompanyOnDeleteCompany method
        Dim iRecCount, iCount, iArrayCount, iTableCount, iNewCount, iDeleteCoID As Integer
        For iArrayCount = 0 To 7
            iRecCount = DSBackArray(iArrayCount).Tables(0).Rows.Count
            iNewCount = 1
            For iTableCount = 0 To iRecCount - 1
                ' For rows loaded from the database, Delete only marks the row as deleted and
                ' leaves it in Rows, so the indexes do not shift and each row is visited exactly
                ' once.
                If DSBackArray(iArrayCount).Tables(0).Rows(iTableCount).Item("CoID") = iCompID Then
                    iDeleteCoID = iTableCount
                    DSBackArray(iArrayCount).Tables(0).Rows(iDeleteCoID).Delete()
                Else
                    DSBackArray(iArrayCount).Tables(0).Rows(iTableCount).Item("CoID") = iNewCount
                    DSBackArray(iArrayCount).Tables(0).Rows(iTableCount).Item("CompPos") = iNewCount
                    iNewCount = iNewCount + 1
                End If
            Next
            ' A single Update sends both the deletions and the renumbering updates for this table.
            AdaptorBackArray(iArrayCount).UpdateCommand = cmdBuilderBackArray(iArrayCount).GetUpdateCommand()
            AdaptorBackArray(iArrayCount).Update(DSBackArray(iArrayCount).Tables(0))
            ' The loop index runs to 7 for the eight back tables, but there are only seven front
            ' tables, so the last pass skips the front work.
            If iArrayCount < 7 Then
                iRecCount = DSFrontArray(iArrayCount).Tables(0).Rows.Count
                iNewCount = 1
                For iTableCount = 0 To iRecCount - 1
                    If DSFrontArray(iArrayCount).Tables(0).Rows(iTableCount).Item("CoID") = iCompID Then
                        iDeleteCoID = iTableCount
                        DSFrontArray(iArrayCount).Tables(0).Rows(iDeleteCoID).Delete()
                    Else
                        DSFrontArray(iArrayCount).Tables(0).Rows(iTableCount).Item("CoID") = iNewCount
                        DSFrontArray(iArrayCount).Tables(0).Rows(iTableCount).Item("CompPos") = iNewCount
                        iNewCount = iNewCount + 1
                    End If
                Next
                AdaptorFrontArray(iArrayCount).UpdateCommand = cmdBuilderFrontArray(iArrayCount).GetUpdateCommand()
                AdaptorFrontArray(iArrayCount).Update(DSFrontArray(iArrayCount).Tables(0))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sets the enabled state of the company and employee navigation buttons by comparing the
    ''' 1-based positions with their dataset row counts. The first pair of tests disables at the
    ''' ends, and the second enables inside the range. Example: 5 rows at position 5 enables
    ''' Previous and disables Next. With 1 row at position 1, or with 0 rows, both are disabled.
    ''' </summary>
    Private Sub PreviousNextButtons()
        Dim iRecCount, iCompRecCount As Integer

        iRecCount = DSGlobal.Tables(0).Rows.Count
        iCompRecCount = DSCompany.Tables(0).Rows.Count

        If iCompPos < 2 Then
            btnPreviousCompany.Enabled = False
        End If
        If iCompPos > iCompRecCount - 1 Then
            btnNextCompany.Enabled = False
        End If

        If iCompPos > 1 Then
            btnPreviousCompany.Enabled = True
        End If
        If iCompPos < iCompRecCount Then
            btnNextCompany.Enabled = True
        End If

        If iGlobPos < 2 Then
            btnFrontPrev.Enabled = False
            btnBackPrev.Enabled = False
        End If
        If iGlobPos > iRecCount - 1 Then
            btnFrontNext.Enabled = False
            btnBackNext.Enabled = False
        End If

        If iGlobPos > 1 Then
            btnFrontPrev.Enabled = True
            btnBackPrev.Enabled = True
        End If
        If iGlobPos < iRecCount Then
            btnFrontNext.Enabled = True
            btnBackNext.Enabled = True
        End If

        ' The ampersand makes E the access key, and the caption is reset here on every call.
        BtnEditEmp.Text = "&Edit Profile"

    End Sub


    ''' <summary>
    ''' Turns the active form's background white, then calls SurroundObject on PanelPrint with the
    ''' values 10, 5 and 8.
    ''' </summary>
    Private Sub btnRect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form.ActiveForm.BackColor = System.Drawing.Color.White
        SurroundObject(10, 5, 8, PanelPrint)
    End Sub

End Class
