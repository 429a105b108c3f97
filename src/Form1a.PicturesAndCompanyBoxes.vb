' Lets the user pick image files for employee and company picture boxes, shows them, and saves the
' chosen path through OleDb adapters. It also fills the company text boxes and combo boxes from
' DSCompany. The employee image routines follow the same steps: reload tblEmployee into a
' temporary DataSet, find the current employee's row by ID, and save through a command builder's
' UPDATE. They then refill DSGlobal and call PopulateTextBoxes. The positions iGlobPos and
' iCompPos are 1-based and belong to the class. The routines open connect themselves, so it must
' be closed when they start.
Imports System.Data.OleDb
Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Stores stFile as the front image of the employee at 1-based position GlobPos. The label and
    ''' the final PopulateTextBoxes call use the class-level iGlobPos, not the GlobPos parameter.
    ''' </summary>
    Sub ThumbsPBUpdate(ByVal PBox As PictureBox, ByVal stFile As String, ByVal GlobPos As Integer)
        Dim dsTemp As New DataSet
        Dim Adaptr As Object
        Dim CmdBuilder As OleDbCommandBuilder
        Dim i, c As Integer
        lbliComp.Text = iGlobPos
        Dim iRowOID As Integer = -1
        ' The employee's row in dsTemp is found by this ID, not taken as GlobPos - 1, because
        ' dsTemp is freshly loaded in LastName order.
        Dim iempid As Integer = DSGlobal.Tables(0).Rows(GlobPos - 1).Item("ID")
        command = "SELECT * FROM tblEmployee ORDER BY LastName"
        dsTemp.Clear()
        connect.Open()
        Adaptr = New OleDbDataAdapter(command, connect)
        ' The builder derives the UPDATE statement from the SELECT * schema. This needs
        ' tblEmployee to expose a primary key.
        CmdBuilder = New Data.OleDb.OleDbCommandBuilder(Adaptr)
        Adaptr.Fill(dsTemp, "tblEmployee")
        connect.Close()
        ' With an empty table, c is -1 and the loop is skipped. With duplicate IDs the last match
        ' wins. If no row matches, iRowOID stays -1 and the row assignment below raises.
        c = dsTemp.Tables(0).Rows.Count - 1
        If c >= 0 Then
            For i = 0 To c
                If dsTemp.Tables(0).Rows(i).Item("ID") = iempid Then
                    iRowOID = i
                End If
            Next
        End If


        Dim strImageLocation As String = Application.StartupPath & "/Images/"
        Dim img As Drawing.Image
        Dim strImageFileNameM As String
        ' A missing or unreadable file raises here, before anything is written to the database.
        img = Drawing.Image.FromFile(stFile)
        strImageFileNameM = ExtractFileName(stFile)
        PBox.Image = img
        dsTemp.Tables(0).Rows(iRowOID).Item("ImageFileFront") = stFile

        ' Adaptr is declared as Object, so these adapter calls are late-bound.
        Adaptr.UpdateCommand = CmdBuilder.GetUpdateCommand
        Try
            ' Only rows whose values changed are written. On failure a generic message is shown
            ' and boolHasChanges keeps its old value.
            Adaptr.Update(dsTemp.Tables(0))
            boolHasChanges = False
        Catch
            MsgBox("There may have been" & vbCrLf & "a problem updating " & vbCrLf & "this record.", , "Possible Data Error")
        End Try
        dsTemp.Dispose()
        ' Reloading DSGlobal through the class-level adaptor lets the form show the saved path.
        ' PopulateTextBoxes takes a 0-based index.
        DSGlobal.Clear()
        adaptor.Fill(DSGlobal, "tblEmployee")
        PopulateTextBoxes(iGlobPos - 1)
    End Sub

    ''' <summary>
    ''' Loads the employee table before the dialog opens and refills DSGlobal afterwards, even if
    ''' the user cancels. The chosen image is routed by PBox.Name: company logo boxes save to
    ''' DSCompany, the add-employee and add-company boxes only fill form fields, and FrontEmpPicBox
    ''' saves to tblEmployee.
    ''' </summary>
    Private Sub PicBoxUpdate(ByVal PBox As PictureBox)
        Dim dsTemp As New DataSet
        Dim Adaptr As Object
        Dim CmdBuilder As OleDbCommandBuilder
        Dim i, x, c As Integer
        Dim iRowOID As Integer = -1
        Dim iempid As Integer = DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("ID")
        command = "SELECT * FROM tblEmployee ORDER BY LastName"
        dsTemp.Clear()
        connect.Open()
        Adaptr = New OleDbDataAdapter(command, connect)
        CmdBuilder = New Data.OleDb.OleDbCommandBuilder(Adaptr)
        Adaptr.Fill(dsTemp, "tblEmployee")
        connect.Close()
        c = dsTemp.Tables(0).Rows.Count - 1
        If c >= 0 Then
            For i = 0 To c
                If dsTemp.Tables(0).Rows(i).Item("ID") = iempid Then
                    iRowOID = i
                End If
            Next
        End If

        Dim dlg As New OpenFileDialog
        Dim stFile As String
        Dim imgImage As System.Drawing.Image
        Dim strImageLocation As String = Application.StartupPath & "/Images/"
        With dlg
            .InitialDirectory = strImageLocation
            .Filter = "Jpeg Files|*.jpg|Gif Files|*.gif|Windows Bitmap Files|*.bmp"
            .FilterIndex = 1
            .RestoreDirectory = True
        End With

        If dlg.ShowDialog() = DialogResult.OK Then
            stFile = dlg.FileName
            imgImage = Drawing.Image.FromFile(stFile)
            Dim strImageFullFileName As String
            Dim strImageFileNameM As String
            strImageFullFileName = stFile
            strImageFileNameM = ExtractFileName(strImageFullFileName)
            ' The target keeps the picked file name but sits in the Images folder under the
            ' startup path.
            Dim sImageLocation As String = strImageLocation & strImageFileNameM
            ' A result of 1 or -1 means the two paths differ, so the file is copied into Images.
            ' Any copy exception is swallowed, so the image is still shown and saved.
            x = String.Compare(strImageFullFileName, sImageLocation)
            If x = 1 Or x = -1 Then
                Try
                    FileCopy(strImageFullFileName, sImageLocation)
                Catch
                End Try
            End If
            PBox.Image = imgImage
            ' InStr returns a 1-based position, or 0 when the text is absent, so these are
            ' substring tests. For example, "EditCompPicBox" contains "Comp" but neither "Front"
            ' nor "Back", so only the exact-name block further down saves for it.
            ' "PictureBoxAddCompLogo" enters this block too, but matches no inner branch.
            If InStr(PBox.Name, "Comp") <> 0 Then
                If InStr(PBox.Name, "Front") <> 0 Then
                    FrontCompPicBox.Image = imgImage
                    EditCompPicBox.Image = imgImage
                    ' The full picked path is stored, not the copy in Images. iCompPos is 1-based,
                    ' hence the row index iCompPos - 1.
                    DSCompany.Tables(0).Rows(iCompPos - 1).Item("FrontLogoFile") = stFile
                    adaptorComp.UpdateCommand = cmdBuilderComp.GetUpdateCommand
                    Try
                        adaptorComp.Update(DSCompany.Tables(0))
                    Catch ex As Exception
                        HandleExceptions(ex)
                    End Try
                ElseIf InStr(PBox.Name, "Back") <> 0 Then
                    BackCompPicBox.Image = imgImage
                    DSCompany.Tables(0).Rows(iCompPos - 1).Item("BackLogoFile") = stFile
                    adaptorComp.UpdateCommand = cmdBuilderComp.GetUpdateCommand
                    Try
                        adaptorComp.Update(DSCompany.Tables(0))
                    Catch ex As Exception
                        HandleExceptions(ex)
                    End Try
                End If
            End If
            If InStr(PBox.Name, "AddEmp") <> 0 Then
                PictureBoxAddEmp.Image = imgImage
                lblAddEmpPic.Text = stFile
                lblAddEmpRtClick.Visible = False
            End If
            If InStr(PBox.Name, "AddComp") <> 0 Then
                PictureBoxAddCompLogo.Image = imgImage
                txtAddCompImage.Text = stFile
            End If
            ' Pending employee or company edits are offered for saving first, because the update
            ' below writes the whole DSCompany table. This box then sets the front and back logo
            ' to the same file.
            If PBox.Name = "EditCompPicBox" Then
                CheckForChanges()
                DSCompany.Tables(0).Rows(iCompPos - 1).Item("FrontLogoFile") = stFile
                DSCompany.Tables(0).Rows(iCompPos - 1).Item("BackLogoFile") = stFile
                adaptorComp.UpdateCommand = cmdBuilderComp.GetUpdateCommand
                Try
                    adaptorComp.Update(DSCompany.Tables(0))
                    boolCoHasChanges = False
                Catch ex As Exception
                    HandleExceptions(ex)
                End Try
            End If

            ' This is the only branch that writes to tblEmployee. It uses the row index found
            ' before the dialog opened.
            If PBox.Name = "FrontEmpPicBox" Then
                dsTemp.Tables(0).Rows(iRowOID).Item("ImageFileFront") = stFile
                Adaptr.UpdateCommand = CmdBuilder.GetUpdateCommand
                Try
                    Adaptr.Update(dsTemp.Tables(0))
                    boolHasChanges = False
                Catch
                    MsgBox("There may have been" & vbCrLf & "a problem updating " & vbCrLf & "this record.", , "Possible Data Error")
                End Try
            End If
        End If
        dsTemp.Dispose()
        DSGlobal.Clear()
        adaptor.Fill(DSGlobal, "tblEmployee")
        PopulateTextBoxes(iGlobPos - 1)
    End Sub

    ''' <summary>
    ''' Returns the text after the last directory separator, e.g. "/pics/a.jpg" gives "a.jpg". With no
    ''' separator the loop never runs and Nothing is returned.
    ''' </summary>
    Function ExtractFileName(ByVal stF As String) As String
        Dim stT As String
        Dim i, L As Integer
        Dim stFil As String
        Dim stS As String = IO.Path.DirectorySeparatorChar
        ' Each pass drops everything up to and including the first separator. On Windows that is a
        ' backslash, so "C:\a\b.jpg" becomes "a\b.jpg" and then "b.jpg".
        Do While InStr(stF, stS) > 0
            i = InStr(stF, stS)
            L = Len(stF)
            stT = Microsoft.VisualBasic.Right(stF, L - i)
            stF = stT
            stFil = stT
        Loop
        Return stFil
    End Function


    ''' <summary>
    ''' Asks about employee and company changes separately. Yes saves through UpdateDB with the
    ''' employee ID, or through UpdateCompanyDB with iCompPos. No leaves the flag set. The ID is
    ''' read even when no employee change is pending, so an empty DSGlobal or an out-of-range
    ''' iGlobPos raises.
    ''' </summary>
    Private Sub CheckForChanges()
        Dim boolYes As Boolean = True
        Dim dlgResult As MsgBoxResult
        Dim iempid As Integer = DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("ID")
        If boolHasChanges = boolYes Then
            dlgResult = MsgBox("There have been changes made to the current record. Do you wish to save these changes?", MsgBoxStyle.YesNo, "Save Employee Changes?")
            If dlgResult = MsgBoxResult.Yes Then
                UpdateDB(iempid)
            End If
        End If
        If boolCoHasChanges = boolYes Then
            dlgResult = MsgBox("There have been changes made to the current record. Do you wish to save these changes?", MsgBoxStyle.YesNo, "Save Company Changes?")
            If dlgResult = MsgBoxResult.Yes Then
                UpdateCompanyDB(iCompPos)
            End If
        End If
    End Sub

    ''' <summary>
    ''' iCompanyRow is 1-based. An empty text field shows as "", and FrontEmpPicWidth has a
    ''' fallback; a missing value in any other field raises.
    ''' </summary>
    Private Sub PopulateCompanyTextBoxes(ByVal iCompanyRow As Integer)
        Dim iFrontLogoHeight, iFrontEmpPicWidth As Integer
        Dim strCompanyName, strAddressStreet, strAddressCity, strAddressState As String
        Dim strAddressZip, strAddressFloor, strWebsite, strPhoneNumber, strEMail As String
        Dim strAddressPOBox, strCompanyDivision As String
        strCompanyName = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("CompanyName").ToString
        strAddressStreet = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressStreet").ToString
        strAddressPOBox = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressPOBox").ToString
        strAddressCity = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressCity").ToString
        strAddressState = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressState").ToString
        strAddressZip = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressZip").ToString
        strAddressFloor = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("AddressFloor").ToString
        strWebsite = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("Website").ToString
        strPhoneNumber = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("PhoneNumber").ToString
        strEMail = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("EMail").ToString
        ' The implicit conversion to Integer raises when the field is DBNull.
        iFrontLogoHeight = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("FrontLogoHeight")
        Try
            ' A DBNull or a missing column falls back to a width of 200.
            iFrontEmpPicWidth = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("FrontEmpPicWidth")
        Catch
            iFrontEmpPicWidth = 200
        End Try
        strCompanyDivision = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("Division").ToString
        SummarizeCompanyProfile(strCompanyName, strAddressStreet, strAddressPOBox, strAddressCity, strEMail, strCompanyDivision, strAddressState, strAddressZip, strAddressFloor, strWebsite, strPhoneNumber)
        txtCompanyName.Text = strCompanyName
        txtCompanyStreet.Text = strAddressStreet
        txtCompanyPOBox.Text = strAddressPOBox
        txtCompanyCity.Text = strAddressCity
        txtCompanyState.Text = strAddressState
        txtCompanyZip.Text = strAddressZip
        txtCompanyFloor.Text = strAddressFloor
        txtCompanyWebsite.Text = strWebsite
        txtCompanyPhoneNumber.Text = strPhoneNumber
        txtCompanyEMail.Text = strEMail
        txtCompanyFrontLogoHeight.Text = iFrontLogoHeight
        txtEmpPicWidth.Text = iFrontEmpPicWidth
        txtCompanyDivision.Text = strCompanyDivision
        ' iCompPos comes from the row's CompPos column, not from iCompanyRow, so later lookups by
        ' iCompPos - 1 depend on that column's value.
        iCompPos = DSCompany.Tables(0).Rows(iCompanyRow - 1).Item("CompPos")
        Dim sr As String
        ' More than one row gives the plural form, for example "Company # 2 of 3 companies."
        If DSCompany.Tables(0).Rows.Count > 1 Then
            sr = " companies."
        Else
            sr = " company."
        End If
        lbliComp.Width = 400
        lblCompanyCounter.Text = "Company # " & iCompPos & vbCrLf & " of " & DSCompany.Tables(0).Rows.Count & sr
        PreviousNextButtons()
        ' The flag is cleared after the boxes are set, so a freshly loaded company counts as
        ' unchanged.
        boolCoHasChanges = False
        UpdateCompanyLogo()
        SummarizeCompanyProfile(strCompanyName, strAddressStreet, strAddressPOBox, strAddressCity, strEMail, strCompanyDivision, strAddressState, strAddressZip, strAddressFloor, strWebsite, strPhoneNumber)

    End Sub

    Private Sub PopulateCompanyComboBox()
        Dim iCountCompany As Integer
        Dim stCoName As String
        ' Each item is added as its index and then replaced by the name, so item i matches
        ' DSCompany row i. A DBNull CompanyName raises on the string conversion.
        iCountCompany = DSCompany.Tables(0).Rows.Count
        ComboCompany.Items.Clear()
        For i As Integer = 0 To iCountCompany - 1
            stCoName = DSCompany.Tables(0).Rows(i).Item("CompanyName")
            ComboCompany.Items.Add(i)
            ComboCompany.Items(i) = stCoName
        Next
    End Sub

    Private Sub PopulateComboBoxAddEmpCompany()
        Dim iCountCompanyX As Integer
        Dim stCoName, Current_Co As String
        iCountCompanyX = DSCompany.Tables(0).Rows.Count
        ComboBoxAddEmpCompany.Items.Clear()
        ' The first company is preselected. With an empty DSCompany, Rows(0) raises before the
        ' list is built.
        Current_Co = DSCompany.Tables(0).Rows(0).Item("CompanyName")
        For i As Integer = 0 To iCountCompanyX - 1
            stCoName = DSCompany.Tables(0).Rows(i).Item("CompanyName")
            ComboBoxAddEmpCompany.Items.Add(i)
            ComboBoxAddEmpCompany.Items(i) = stCoName
        Next
        ComboBoxAddEmpCompany.Text = Current_Co

    End Sub

End Class
