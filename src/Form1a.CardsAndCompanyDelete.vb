' Scales and captures badge images, opens images and web or mail targets through external
' programs, lays out business card sheets for viewing and printing, deletes a company with its
' employees, and drives focus highlighting and hover outlines on the badge labels. The datasets
' DSGlobal (employees) and DSCompany (companies) and the one-based cursors iGlobPos and iCompPos
' tie the handlers together: most handlers read the current row as Rows(pos - 1). Deleting a
' company runs UpdateMenuItems, DeleteEmployees, DeleteCompany, RemoveAssociatedFontRows and
' UpdateDisplay in that order, and later steps read what earlier ones left. The hover handlers
' share lblOutlined with BordersOff and KeepInPlace, and each clears all borders before outlining,
' so at most one label is outlined at a time.
Imports System.Data.OleDb

Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the employee rows and moves the employee cursor to iGlob, which is one-based: iGlob
    ''' 3 reads row index 2 and shows it through PopulateTextBoxes(2). An iGlob below 1 or above the
    ''' refilled row count makes the row access throw before iGlobPos is changed.
    ''' </summary>
    Public Sub ClearDSGlobal(ByVal iGlob As Integer)
        Dim strImageSource As String
        DSGlobal.Clear()
        Dim cl As Integer = DSGlobal.Tables(0).Rows.Count
        adaptor.Fill(DSGlobal, "tblEmployee")
        cl = DSGlobal.Tables(0).Rows.Count
        strImageSource = DSGlobal.Tables(0).Rows(iGlob - 1).Item("ImageFileFront")
        iGlobPos = iGlob
        PopulateTextBoxes(iGlob - 1)
    End Sub

    ''' <summary>
    ''' Returns a thumbnail 400 pixels wide whose height keeps the aspect ratio; both branches
    ''' compute the same pair. For 800x600, MyScale is 1.333 and the height is 400 * 0.75 = 300; for
    ''' 600x800, MyScale is 0.75 and the height is 400 / 0.75 = 533. With no As clause the result is
    ''' returned as Object.
    ''' </summary>
    Private Function MakeThumb(ByVal MyImage As System.Drawing.Image, ByVal CallingPBox As PictureBox)
        Dim MyScale As Double
        Dim intWidth, intHeight As Integer
        intWidth = 400

        intHeight = MyImage.Height
        intWidth = MyImage.Width
        ' The guards keep the division from failing and MyScale from being zero, since its inverse
        ' is taken below.
        If intWidth = 0 Then intWidth = 1
        If intHeight = 0 Then intHeight = 1
        MyScale = intWidth / intHeight
        If intWidth > intHeight Then
            intWidth = 400
            ' Assigning the Double to an Integer rounds it to the nearest whole pixel.
            intHeight = 400 * (1 / MyScale)
        Else
            intHeight = 400 * (1 / MyScale)
            intWidth = 400
        End If

        Return MyImage.GetThumbnailImage(intWidth, intHeight, AddressOf ThumbNailAbort, Nothing)

    End Function
    ''' <summary>
    ''' Scales as MakeThumb does, but the target width is 600 times the current company's PrintX,
    ''' read from the one-based iCompPos row. With PrintX 0.5 the width is 300, and an 800x600 image
    ''' becomes 300x225.
    ''' </summary>
    Private Function MakePrintThumb(ByVal MyImage As System.Drawing.Image, ByVal CallingPBox As PictureBox)
        Dim MyScale As Double
        Dim intWidth, intHeight, intThumbWidth As Integer
        Dim ThumbPrint As Double
        Dim INew As System.Drawing.Image
        ThumbPrint = DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX")
        intThumbWidth = (600 * ThumbPrint)

        intHeight = MyImage.Height
        intWidth = MyImage.Width
        If intWidth = 0 Then intWidth = 1
        If intHeight = 0 Then intHeight = 1
        MyScale = intWidth / intHeight
        If intWidth > intHeight Then
            intWidth = intThumbWidth
            intHeight = intThumbWidth * (1 / MyScale)

        Else
            intHeight = intThumbWidth * (1 / MyScale)
            intWidth = intThumbWidth
        End If
        INew = MyImage.GetThumbnailImage(intWidth, intHeight, AddressOf ThumbNailAbort, Nothing)
        Return INew

    End Function

    ''' <summary>
    ''' The abort callback GetThumbnailImage requires; with an empty body it returns False, so no
    ''' thumbnail is asked to stop.
    ''' </summary>
    Private Function ThumbNailAbort() As Boolean

    End Function

    ''' <summary>
    ''' Passes the current employee's front image path, read from the one-based iGlobPos row, to
    ''' OpenWithDialog along with this form's window handle.
    ''' </summary>
    Private Sub MIEditWith_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MIEditWith.Click
        Dim strImageFrontPath As String
        strImageFrontPath = DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("ImageFileFront")
        Dim r As Integer
        r = OpenWithDialog(Me.Handle, 0, strImageFrontPath, 0)
    End Sub


    ''' <summary>
    ''' Re-applies the current company's PrintX and PrintY factors to the side being printed. Only
    ''' the exact string "Front" selects the front, and any other value of stPrintSide resizes the
    ''' back.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim Xshrink, Yshrink As Double
        Xshrink = DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX")
        Yshrink = DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintY")
        If stPrintSide = "Front" Then
            SizeFrontNow(Xshrink, Yshrink)
        Else
            SizeBackNow(Xshrink, Yshrink)
        End If
        TrialLabel()
        ' The title shows the stored PrintX value as it stands, e.g. ":Magnification = 0.5".
        Me.Text = ":Magnification = " & DSCompany.Tables(0).Rows(iCompPos - 1).Item("PrintX")
    End Sub

    Private Sub MIEditEmpImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEditEmpImage.Click
        Dim strPath As String
        strPath = DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("ImageFileFront")
        ' The path is read before the Try, so only starting the process is caught. The quotes keep
        ' a path with spaces as one argument, and any failure to start xdg-open ends in the same
        ' message.
        Try
            Process.Start("xdg-open", """" & strPath & """")
        Catch
            MsgBox("Cannot Access image.", MsgBoxStyle.Critical, "Error")

        End Try



    End Sub

    ''' <summary>
    ''' Does the same as MIEditWith_Click: the current employee's front image path goes to
    ''' OpenWithDialog with the form's handle.
    ''' </summary>
    Private Sub MIEditEmpImageWith_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIEditEmpImageWith.Click
        Dim strImageFrontPath As String
        strImageFrontPath = DSGlobal.Tables(0).Rows(iGlobPos - 1).Item("ImageFileFront")
        Dim r As Integer
        r = OpenWithDialog(Me.Handle, 0, strImageFrontPath, 0)

    End Sub

    Private Sub MIContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIContact.Click
        ' Opens a mailto link through xdg-open. Unlike MIEditEmpImage_Click there is no Try, so a
        ' failure to start goes to the caller.
        Process.Start("xdg-open", "mailto:support@cardsoft.example")

    End Sub

    ''' <summary>
    ''' Captures what is on screen over AnyControl and returns it shrunk to 346x196, the card size
    ''' that ViewBusinessCards and PrintBusinessCards use. It always selects TabPageBack first,
    ''' whatever control is passed, and selects the previous tab again afterwards.
    ''' </summary>
    Private Function BusCardGraphics(ByVal AnyControl As Control) As Image
        Dim g As Graphics
        Dim bm As Bitmap
        Dim iHeight, iWidth As Integer
        Dim gBitmap As Graphics
        Dim IReturn, Ikeep As Image
        Dim Top1, Left1 As Integer
        Dim TabSelectNow As TabPage
        Dim TabToCopy As TabPage
        TabToCopy = TabPageBack
        TabSelectNow = TabControlMain.SelectedTab
        TabControlMain.SelectedTab = TabToCopy
        ' DoEvents lets the newly selected tab paint before its pixels are copied.
        Application.DoEvents()

        iWidth = AnyControl.ClientRectangle.Width
        iHeight = AnyControl.ClientRectangle.Height


        g = AnyControl.CreateGraphics()
        bm = New Bitmap(iWidth, iHeight, g)

        gBitmap = Graphics.FromImage(bm)
        Left1 = Panel3.Left
        Top1 = Panel3.Top

        ' CopyFromScreen reads the screen, not the control, so any window lying over the control
        ' at that moment is captured as well.
        gBitmap.CopyFromScreen(AnyControl.PointToScreen(New Point(0, 0)), New Point(0, 0), New Size(iWidth, iHeight))
        ' Cloned before the bitmap is disposed, so the returned image outlives it.
        IReturn = bm.Clone
        g.Dispose()
        gBitmap.Dispose()
        bm.Dispose()
        TabControlMain.SelectedTab = TabSelectNow
        ' GetThumbnailImage makes a new image, so IReturn can be disposed and the caller owns the
        ' returned thumbnail.
        Ikeep = IReturn.GetThumbnailImage(346, 196, AddressOf ThumbNailAbort, Nothing)
        IReturn.Dispose()
        Application.DoEvents()
        Return Ikeep

    End Function

    ''' <summary>
    ''' Selects the badge tab that matches the panel, hides the summary and lets the form repaint,
    ''' then gives the panel and a fixed card layout to clsShowBusinessCardForm and builds its form.
    ''' Panel2 means the front and any other name means the back, so the choice goes by the panel's
    ''' Name alone. The previous tab is selected again once CreateForm returns.
    ''' </summary>
    Sub ViewBusinessCards(ByVal panelChoice As Panel)
        Dim TabToCopy, TabSelectNow As TabPage
        Dim BCView01 As New clsShowBusinessCardForm
        CleanUpAfterFrontPrint()
        If panelChoice.Name = "Panel2" Then
            TabToCopy = TabPageFront
        Else
            TabToCopy = TabPageBack
        End If

        TabSelectNow = TabControlMain.SelectedTab
        TabControlMain.SelectedTab = TabToCopy
        ' The tab switch shows the summary, which lies over the back badge's right edge.
        PanelSummary.Visible = False
        ' DoEvents lets the tab switch and the hidden summary repaint before CreateForm runs.
        Application.DoEvents()

        BCView01.Panel = panelChoice

        'Set For Epson 1240
        BCView01.CardHeight = 196
        ' The 346x196 card size matches the thumbnail size in BusCardGraphics, and
        ' PrintBusinessCards repeats the same layout numbers.
        BCView01.CardWidth = 346
        BCView01.Top = 50
        BCView01.Left = 58
        BCView01.HorizontalGap = 6
        BCView01.VerticalGap = 6
        BCView01.CreateForm()
        TabControlMain.SelectedTab = TabSelectNow
    End Sub

    ''' <summary>
    ''' Shows the back panel's cards, as MIBackViewBusCards_Click does.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ViewBusinessCards(Panel3)
    End Sub

    ''' <summary>
    ''' Uses the same tab handling and card layout as ViewBusinessCards but calls Print instead of
    ''' CreateForm. PanelSummary is not hidden here.
    ''' </summary>
    Sub PrintBusinessCards(ByVal PrintPanel As Panel)
        Dim TabToCopy As TabPage
        Dim BCView01 As New clsShowBusinessCardForm
        CleanUpAfterFrontPrint()
        If PrintPanel.Name = "Panel2" Then
            TabToCopy = TabPageFront
        Else
            TabToCopy = TabPageBack
        End If
        Dim TabSelectNow As TabPage
        TabSelectNow = TabControlMain.SelectedTab
        TabControlMain.SelectedTab = TabToCopy
        Application.DoEvents()
        BCView01.Panel = PrintPanel

        'Set For Epson 1240
        BCView01.CardHeight = 196
        BCView01.CardWidth = 346
        BCView01.Top = 50
        BCView01.Left = 58
        BCView01.HorizontalGap = 6
        BCView01.VerticalGap = 6
        BCView01.Print()
        TabControlMain.SelectedTab = TabSelectNow
    End Sub

    Private Sub MIFrViewBusCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIFrViewBusCards.Click
        ViewBusinessCards(Panel2)
    End Sub

    Private Sub MIBackViewBusCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIBackViewBusCards.Click
        ViewBusinessCards(Panel3)
    End Sub

    ''' <summary>
    ''' Deletes each company row whose CompanyID matches, renumbers CompPos on the remaining rows as
    ''' 1, 2, 3 in table order, writes the changes and reloads DSCompany. With companies 5, 7 and 9
    ''' in that order, deleting 7 leaves 5 with CompPos 1 and 9 with CompPos 2. With 0 or 1 rows
    ''' only a message is shown and nothing is deleted.
    ''' </summary>
    Private Sub DeleteCompany(ByVal iCompanyID As Integer)
        Dim i, j, iRows, irow, iPos As Integer
        iRows = DSCompany.Tables(0).Rows.Count
        iPos = 1
        Select Case iRows
            Case 0
                MsgBox("There are no Companies to delete.", MsgBoxStyle.Critical, "Delete Error")
            Case 1
                MsgBox("This is the only Company in the database. Please add another Company before deleting this one.", MsgBoxStyle.Critical, "Delete Error")
                TabControlMain.SelectedTab = TabPageAddCompany
            Case Is > 1
                For i = 0 To (iRows - 1)
                    If DSCompany.Tables(0).Rows(i)("CompanyID") = iCompanyID Then
                        ' A row loaded by Fill is only marked Deleted and stays in Rows, so the
                        ' indexes in this loop do not shift.
                        DSCompany.Tables(0).Rows(i).Delete()
                    Else
                        DSCompany.Tables(0).Rows(i).Item("CompPos") = iPos
                        iPos = iPos + 1
                    End If
                Next
                ' The update command comes from the command builder so the CompPos changes can be
                ' written. Update then sends the deletes and the updates for every changed row.
                adaptorComp.UpdateCommand = cmdBuilderComp.GetUpdateCommand
                adaptorComp.Update(DSCompany.Tables(0))
                ' The rows are cleared first so the reload does not add to the rows already there.
                DSCompany.Clear()
                adaptorComp.Fill(DSCompany)
        End Select
    End Sub
    ''' <summary>
    ''' Deletes every employee of the company with one parameterized statement, then reloads
    ''' DSGlobal and moves the employee cursor to its first row. OleDb binds the ? by position, so
    ''' the parameter's name plays no part in matching. connect.Open is outside the Try: if it
    ''' throws, the exception reaches the caller with no employee deleted.
    ''' </summary>
    Private Sub DeleteEmployees(ByVal iCompanyID As Integer)
        Dim cmdDeleteEmployees As OleDbCommand
        Dim strDeleteEmployees As String
        strDeleteEmployees = "DELETE * FROM tblEmployee WHERE CompanyID = ?"
        connect.Open()
        Try
            cmdDeleteEmployees = New OleDbCommand(strDeleteEmployees, connect)
            cmdDeleteEmployees.Parameters.AddWithValue("CompanyID", iCompanyID)
            cmdDeleteEmployees.ExecuteNonQuery()
            DSGlobal.Clear()
            command = "SELECT * FROM tblEmployee"
            adaptor.Fill(DSGlobal, "tblEmployee")
        Finally
            ' Fill leaves an already open connection open, so it is closed explicitly here, also
            ' when the delete or the reload fails.
            connect.Close()
        End Try
        ' This is reached only when the delete and the reload both succeeded.
        iGlobPos = 1
    End Sub
    ''' <summary>
    ''' Points the company cursor at the company of the first remaining employee and the employee
    ''' cursor at row 1, then refreshes both sets of text boxes. If no employee is left, Rows(0)
    ''' throws. If no company matches, iCompPos keeps its old value. PopulateCompanyTextBoxes gets
    ''' the one-based position, while PopulateTextBoxes gets the zero-based index.
    ''' </summary>
    Private Sub UpdateDisplay(ByVal iCompanyID As Integer)
        Dim i, iRows, iFirstCoId As Integer
        iRows = DSCompany.Tables(0).Rows.Count
        iFirstCoId = DSGlobal.Tables(0).Rows(0).Item("CompanyID")
        For i = 0 To (iRows - 1)
            If DSCompany.Tables(0).Rows(i)("CompanyID") = iFirstCoId Then
                iCompPos = i + 1
            End If
        Next
        ' Any count of one or more sets iGlobPos to 1. With no company rows the employee cursor is
        ' left as it was.
        Select Case iRows
            Case 0
            Case 1
                iGlobPos = 1
            Case Is > 1
                iGlobPos = 1
        End Select
        PopulateCompanyTextBoxes(iCompPos)
        PopulateTextBoxes(iGlobPos - 1)

    End Sub
    ''' <summary>
    ''' Deletes the current company. Its ID and CompPos are read first because later steps remove or
    ''' renumber the row they come from. UpdateMenuItems must run while the row still exists so it
    ''' can find the name. Employees go first, so a failing employee delete leaves the company in
    ''' place.
    ''' </summary>
    Private Sub ButtonNewCompDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNewCompDel.Click
        Dim iRows, iCoId, iCoPos As Integer

        Me.Cursor = Cursors.WaitCursor

        iCoId = DSCompany.Tables(0).Rows(iCompPos - 1).Item("CompanyID")
        ' The label rows' CoID holds the company's CompPos, which DeleteCompany renumbers.
        iCoPos = DSCompany.Tables(0).Rows(iCompPos - 1).Item("CompPos")
        iRows = DSCompany.Tables(0).Rows.Count

        ' With one company or none, nothing is deleted and the add company tab is selected.
        If iRows > 1 Then
            ' Each step has its own Try. A failing employee or company delete is shown and stops
            ' the steps after it; the other steps are skipped silently and the later steps still
            ' run.
            Try
                UpdateMenuItems(iCoId)
            Catch

            End Try

            Try
                DeleteEmployees(iCoId)
            Catch Expt As Exception
                HandleExceptions(Expt)
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End Try

            Try
                DeleteCompany(iCoId)
            Catch Expt As Exception
                HandleExceptions(Expt)
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End Try

            Try
                RemoveAssociatedFontRows(iCoPos)
            Catch

            End Try

            Try
                UpdateDisplay(iCoId)
            Catch

            End Try

        Else
            MsgBox("This is the only Company in the database. Please add another Company before deleting this one.", MsgBoxStyle.Critical, "Delete Error")
            TabControlMain.SelectedTab = TabPageAddCompany
        End If

        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Finds the company's name by ID in DSCompany, then disables every item under MICompany0 whose
    ''' text contains that name and retitles it "&lt;name&gt; deleted". If no row matches, stCoName
    ''' stays Nothing, Len gives 0 and no item changes. Matching is by substring, so an item whose
    ''' text holds the name inside a longer one is marked too.
    ''' </summary>
    Private Sub UpdateMenuItems(ByVal iCoID As Integer)
        Dim i, iMenuCount, iCompCount, iLen As Integer
        Dim stCoName As String
        iMenuCount = MICompany0.MenuItems.Count
        iCompCount = DSCompany.Tables(0).Rows.Count

        For i = 0 To (iCompCount - 1)
            If DSCompany.Tables(0).Rows(i)("CompanyID") = iCoID Then
                stCoName = DSCompany.Tables(0).Rows(i).Item("CompanyName")
            End If
        Next
        iLen = Len(stCoName)
        ' A nonzero length converts to True.
        If iLen Then
            For i = 0 To (iMenuCount - 1)
                If InStr(MICompany0.MenuItems(i).Text, stCoName) > 0 Then
                    MICompany0.MenuItems(i).Text = stCoName & " deleted"
                    MICompany0.MenuItems(i).Enabled = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Marks the focused text box with a dark background; UnLightTextBox puts the system colors
    ''' back when focus leaves.
    ''' </summary>
    Private Sub HighLightTextBox(ByVal sender As System.Windows.Forms.TextBox)
        sender.BackColor = SystemColors.ControlDark
        sender.ForeColor = Color.Black
    End Sub

    Private Sub UnLightTextBox(ByVal sender As System.Windows.Forms.TextBox)

        sender.BackColor = SystemColors.Control
        sender.ForeColor = SystemColors.ControlText
    End Sub
    ''' <summary>
    ''' These Enter and Leave pairs pass sender to the helpers through an implicit conversion, so
    ''' each wired control must be a TextBox or the call throws.
    ''' </summary>
    Private Sub TxtAddEmp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAddEmpLastName.Enter, TxtAddEmpFirstName.Enter, TxtAddEmpTitle.Enter, TxtAddEmpMI.Enter, TxtAddEmpDLNum.Enter, TxtAddEmpDivision.Enter, TxtAddEmpPosition.Enter, TxtAddEmpExpDate.Enter, TxtAddEmpEMail.Enter, TxtAddEmpCoID.Enter, TxtAddEmpTelExt.Enter
        HighLightTextBox(sender)
    End Sub
    Private Sub TxtAddEmp_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAddEmpLastName.Leave, TxtAddEmpFirstName.Leave, TxtAddEmpTitle.Leave, TxtAddEmpMI.Leave, TxtAddEmpDLNum.Leave, TxtAddEmpDivision.Leave, TxtAddEmpPosition.Leave, TxtAddEmpExpDate.Leave, TxtAddEmpEMail.Leave, TxtAddEmpCoID.Leave, TxtAddEmpTelExt.Leave
        UnLightTextBox(sender)
    End Sub
    Private Sub TxtEditEmp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLastName.Enter, txtFirstName.Enter, txtTitle1.Enter, txtMI.Enter, txtDL.Enter, txtDivision.Enter, txtPosition1.Enter, txtDate.Enter, txtEMail.Enter, txtTelNumber.Enter, txtFind.Enter, txtEmpPicWidth.Enter, txtID.Enter
        HighLightTextBox(sender)
    End Sub
    Private Sub TxtEditEmp_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLastName.Leave, txtFirstName.Leave, txtTitle1.Leave, txtMI.Leave, txtDL.Leave, txtDivision.Leave, txtPosition1.Leave, txtDate.Leave, txtEMail.Leave, txtTelNumber.Leave, txtFind.Leave, txtEmpPicWidth.Leave, txtID.Leave
        UnLightTextBox(sender)
    End Sub

    Private Sub TxtAddComp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddCompPOBox.Enter, txtAddCompName.Enter, txtAddCompCity.Enter, txtAddCompState.Enter, txtAddCompZip.Enter, txtAddCompStreet.Enter, txtAddCompDivision.Enter, txtAddCompEMail.Enter, txtAddCompPhone.Enter, txtAddCompWebSite.Enter, txtAddCompFloor.Enter, txtAddCompImageHeight.Enter, txtAddCompImage.Enter
        HighLightTextBox(sender)
    End Sub
    Private Sub TxtAddComp_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddCompPOBox.Leave, txtAddCompName.Leave, txtAddCompCity.Leave, txtAddCompState.Leave, txtAddCompZip.Leave, txtAddCompStreet.Leave, txtAddCompDivision.Leave, txtAddCompEMail.Leave, txtAddCompPhone.Leave, txtAddCompWebSite.Leave, txtAddCompFloor.Leave, txtAddCompImageHeight.Leave, txtAddCompImage.Leave
        UnLightTextBox(sender)
    End Sub

    Private Sub TxtEditComp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyZip.Enter, txtCompanyWebsite.Enter, txtCompanyFloor.Enter, txtCompanyPhoneNumber.Enter, txtCompanyPOBox.Enter, txtCompanyName.Enter, txtCompanyCity.Enter, txtCompanyState.Enter, txtCompanyEMail.Enter, txtCompanyDivision.Enter, txtCompanyFrontLogoHeight.Enter, txtCompanyStreet.Enter
        HighLightTextBox(sender)
    End Sub
    Private Sub TxtEditComp_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyZip.Leave, txtCompanyWebsite.Leave, txtCompanyFloor.Leave, txtCompanyPhoneNumber.Leave, txtCompanyPOBox.Leave, txtCompanyName.Leave, txtCompanyCity.Leave, txtCompanyState.Leave, txtCompanyEMail.Leave, txtCompanyDivision.Leave, txtCompanyFrontLogoHeight.Leave, txtCompanyStreet.Leave
        UnLightTextBox(sender)
    End Sub

    ''' <summary>
    ''' Entering the company combo opens its list at once. PanelAddEmp_VisibleChanged gives the
    ''' combo focus when the panel changes visibility, so showing the add employee panel opens the
    ''' list.
    ''' </summary>
    Private Sub ComboBoxAddEmpCompany_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxAddEmpCompany.Enter
        ComboBoxAddEmpCompany.DroppedDown = True
    End Sub

    Private Sub PanelAddEmp_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelAddEmp.VisibleChanged
        ComboBoxAddEmpCompany.Focus()
    End Sub

    ''' <summary>
    ''' VisibleChanged fires on hiding as well as showing, so the name box gets focus only while the
    ''' add company tab is the selected one.
    ''' </summary>
    Private Sub TabPageAddCompany_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAddCompany.VisibleChanged
        If TabControlMain.SelectedTab Is TabPageAddCompany Then
            txtAddCompName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Any repaint of these tabs hides the summary panel that the badge label handlers show.
    ''' </summary>
    Private Sub TabPage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPageCompany.Paint, TabPageReview.Paint, TabPageAddEmployee.Paint, TabPageAddCompany.Paint
        PanelSummary.Visible = False
    End Sub

    Dim lblOutlined As Label  'the badge label last outlined by LabelBorderOn
    ''' <summary>
    ''' sender is untyped. The type check lets through only controls of lblFront1's exact type, so
    ''' Panel3, which reaches here from lblBack_MouseEnter, is ignored. A label that already has a
    ''' border is neither outlined again nor recorded.
    ''' </summary>
    Private Sub LabelBorderOn(ByVal sender)
        If sender.GetType Is lblFront1.GetType Then
            Dim l As Label
            l = sender
            If l.BorderStyle = BorderStyle.None Then
                l.BorderStyle = BorderStyle.FixedSingle
                KeepInPlace(l)
                lblOutlined = l
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the summary when SummaryShow is on. It then makes the label under the mouse the only
    ''' outlined one: BordersOff clears every badge label and LabelBorderOn outlines this one.
    ''' lblFront1 also reacts to a click.
    ''' </summary>
    Private Sub lblFront_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFront1.MouseEnter, lblFront1.Click, lblFront2.MouseEnter, lblFront3.MouseEnter, lblFront4.MouseEnter, lblFront5.MouseEnter, lblFront6.MouseEnter, lblFront7.MouseEnter,
        lblFront1.MouseMove, lblFront2.MouseMove, lblFront3.MouseMove, lblFront4.MouseMove, lblFront5.MouseMove, lblFront6.MouseMove, lblFront7.MouseMove
        If SummaryShow = True Then
            If PanelSummary.Visible = False Then
                PanelSummary.Visible = True
            End If
        End If
        ' Under Mono a new border re-creates the label's window, which raises MouseEnter again, and
        ' a MouseEnter can be lost with the old window, so moves over the label count as well: a
        ' label already outlined is left as it is.
        If sender.BorderStyle = BorderStyle.FixedSingle Then Return
        BordersOff()
        LabelBorderOn(sender)

    End Sub

    ''' <summary>
    ''' Handles entering the front pictures and background and leaving Panel2. Moving off the labels
    ''' this way hides the summary, when SummaryShow is on, and clears every outline.
    ''' </summary>
    Private Sub lblFront_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FrontCompPicBox.MouseEnter, PanelBadgeFrontTabBG.MouseEnter, FrontEmpPicBox.MouseEnter, Panel2.MouseLeave
        If SummaryShow = True Then
            PanelSummary.Visible = False
        End If

        BordersOff()
    End Sub
    ''' <summary>
    ''' The back side counterpart of lblFront_MouseEnter, with eight labels. Panel3's MouseEnter
    ''' also lands here, and for it only the summary and BordersOff take effect.
    ''' </summary>
    Private Sub lblBack_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBack1.MouseEnter, lblBack1.Click, lblBack2.MouseEnter, lblBack3.MouseEnter, lblBack4.MouseEnter, lblBack5.MouseEnter, lblBack6.MouseEnter, lblBack7.MouseEnter, lblBack8.MouseEnter, Panel3.MouseEnter,
        lblBack1.MouseMove, lblBack2.MouseMove, lblBack3.MouseMove, lblBack4.MouseMove, lblBack5.MouseMove, lblBack6.MouseMove, lblBack7.MouseMove, lblBack8.MouseMove
        If SummaryShow = True Then
            If PanelSummary.Visible = False Then
                PanelSummary.Visible = True
            End If
        End If
        ' As on the front, an outlined label is left as it is; Panel3 goes on to clear the borders.
        If TypeOf sender Is Label AndAlso sender.BorderStyle = BorderStyle.FixedSingle Then Return
        BordersOff()
        LabelBorderOn(sender)
    End Sub

    ''' <summary>
    ''' Removes the border from all fifteen badge labels. It then puts the last outlined label back
    ''' in its stacking place, since losing the border changes its window as gaining one did, and
    ''' forgets that label.
    ''' </summary>
    Private Sub BordersOff()
        lblFront1.BorderStyle = BorderStyle.None
        lblFront2.BorderStyle = BorderStyle.None
        lblFront3.BorderStyle = BorderStyle.None
        lblFront4.BorderStyle = BorderStyle.None
        lblFront5.BorderStyle = BorderStyle.None
        lblFront6.BorderStyle = BorderStyle.None
        lblFront7.BorderStyle = BorderStyle.None
        lblBack1.BorderStyle = BorderStyle.None
        lblBack2.BorderStyle = BorderStyle.None
        lblBack3.BorderStyle = BorderStyle.None
        lblBack4.BorderStyle = BorderStyle.None
        lblBack5.BorderStyle = BorderStyle.None
        lblBack6.BorderStyle = BorderStyle.None
        lblBack7.BorderStyle = BorderStyle.None
        lblBack8.BorderStyle = BorderStyle.None
        If lblOutlined IsNot Nothing Then KeepInPlace(lblOutlined) : lblOutlined = Nothing

    End Sub

    ''' <summary>
    ''' Under Mono a change of border re-creates the label's window above its siblings, where it
    ''' would hide the labels it overlaps: this puts it back in its designed place among them.
    ''' </summary>
    Private Sub KeepInPlace(ByVal l As Label)
        ' Moving the label to the front first changes its index, so setting it back to i is a real
        ' move rather than a call with the index it already holds.
        Dim i As Integer = l.Parent.Controls.GetChildIndex(l)
        l.BringToFront()
        l.Parent.Controls.SetChildIndex(l, i)
    End Sub
    ''' <summary>
    ''' Leaving Panel3, or entering the summary panel, its labels or the back tab, hides the summary
    ''' when SummaryShow is on and clears every outline.
    ''' </summary>
    Private Sub lblBack_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel3.MouseLeave, lblSummary.MouseEnter, PanelSummary.MouseEnter, lblCompData.MouseEnter, lblFields.MouseEnter, lblSumComp.MouseEnter, lblSumCompData.MouseEnter, lblSumEmployee.MouseEnter, TabPageBack.MouseEnter
        If SummaryShow = True Then
            PanelSummary.Visible = False
        End If

        BordersOff()

    End Sub

    Public Class WheelEventClass
        Public Sub ScrollThatMouse(ByVal sender As System.Object, ByVal e As System.EventArgs)
        End Sub
    End Class
    Public Delegate Sub MouseWheelEventHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Opens a purchase web page through xdg-open. A failure to start it is not caught here.
    ''' </summary>
    Private Sub MIPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIPurchase.Click

        Process.Start("xdg-open", "http://www.cardsoft.example/purchaseCompanyFlag.htm")

    End Sub
End Class
