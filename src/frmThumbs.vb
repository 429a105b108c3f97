Imports System.IO
Partial Public Class frmThumbs

    Dim iSize As Integer = 100
    Dim stPath As String = Application.StartupPath & "/Images"
    Dim Form1 As Form1a = CType(Application.OpenForms("Form1a"), Form1a)
    Dim picbox1 As New PictureBox
    Dim GlobPos As Integer

    Public Sub New(ByVal iglobpos As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        GlobPos = iglobpos
    End Sub

    Private Sub frmThumbs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = stPath
        ShowThumbs(stPath, iSize)
        Form1.MIView.Text = "&View Images"
    End Sub

    Private Sub ShowThumbs(ByVal stFolder As String, ByVal iSize As Integer)
        '**** Check directory to see that we are getting thumbs, just in case we are not
        Dim arrFiles() As String = Directory.GetFiles(stFolder)
        Me.Cursor = Cursors.WaitCursor
        Dim dblscale As Double
        'If the form is resized smaller we get a vertical scroll bar. In this case the form width is made smaller by this width of vertical scroll bar. 
        'The width (20) will need adjusting with different resolutions (Windows Forms Text font size) otherwise thumbs do not wrap to fit.
        Dim iwrap As Integer = Me.Width - 20
        Dim thumb As Image
        Dim arentered As System.Collections.IEnumerator
        arentered = arrFiles.GetEnumerator

        Dim ifilecount As Integer
        ifilecount = 0

        Dim iThumbHeight, iThumbWidth, Offset, iJpegWidth, iJpegHeight As Integer

        ' For example, iSize 100 gives a gap of 10; at iSize 40 the 4 is raised to the minimum of
        ' 5.
        Dim iGap As Integer = iSize / 10
        If iGap < 5 Then iGap = 5
        Dim ipictx As Integer = iGap
        Dim ipicty As Integer = iGap
        Dim stentered, filepart, filetitle As String
        Do While arentered.MoveNext
            stentered = arentered.Current
            ' InStr is case-sensitive here, so only paths containing "BadgerSystem" in exactly
            ' that case are skipped, whether it appears in the file name or in a folder name.
            If InStr(stentered, "BadgerSystem") = 0 Then

                ' The type check uses only the last three characters, so ".jpeg" files and
                ' mixed-case extensions such as "Jpg" are never shown.
                filepart = Microsoft.VisualBasic.Right(stentered, 3)
                '*****Only Get The Image Files On The List*****
                If filepart = "jpg" Or filepart = "JPG" Or filepart = "bmp" Or filepart = "BMP" Or filepart = "gif" Or filepart = "GIF" Then

                    '***** Create An Image For The Front Panel of Badger *****
                    Dim b As New Bitmap(stentered)
                    iJpegWidth = b.Size.Width
                    iJpegHeight = b.Size.Height
                    If iJpegWidth > iJpegHeight Then
                        ' For a landscape image the scale is height/width. For example, 800x600 at
                        ' iSize 100 gives 0.75, so the thumb is 100x75.
                        dblscale = 1 / (iJpegWidth / iJpegHeight)
                        iThumbWidth = (iSize)
                        iThumbHeight = iSize * dblscale
                        filetitle = Form1.ExtractFileName(stentered)
                    Else
                        dblscale = 1 / (iJpegHeight / iJpegWidth)
                        iThumbHeight = (iSize)
                        iThumbWidth = iSize * dblscale
                        filetitle = Form1.ExtractFileName(stentered)
                    End If
                    thumb = b.GetThumbnailImage(iThumbWidth, iThumbHeight, New Image.GetThumbnailImageAbort(AddressOf ThumbNailAbort), IntPtr.Zero)

                    ' Disposing the source bitmap releases its hold on the file so it can be
                    ' deleted later; the thumbnail is a separate image.
                    b.Dispose()
                    Dim fpnlThumb As New System.Windows.Forms.Panel
                    fpnlThumb.Size = New System.Drawing.Size(iSize + 6, iSize + 45)    ' This makes the over-thumb width and height. Required for the border offset below.
                    fpnlThumb.Location = New Point(ipictx, ipicty)
                    fpnlThumb.BorderStyle = BorderStyle.FixedSingle
                    Dim pictbox As New PictureBox
                    pictbox.Image = thumb
                    ' Centres the thumb in the panel. For example, (106 - 75) * 0.5 = 15.5, which
                    ' rounds to 16 when stored in the Integer.
                    Offset = (fpnlThumb.Width - iThumbWidth) * 0.5 ' This makes the thumbnail sit centrally on the input panel and then updates in the correct place on the front form.
                    pictbox.Location = New Point(Offset, 3)
                    pictbox.Size = New Size(iThumbWidth, iThumbHeight)
                    pictbox.SizeMode = PictureBoxSizeMode.StretchImage
                    pictbox.ContextMenu = Me.ContextMenuThumbs
                    pictbox.Tag = CStr(arentered.Current)

                    '****** Names For Thumb and The Panel Its Contained In ******
                    Dim sname As String
                    sname = Form1.ExtractFileName(stentered)
                    ' Prefixes "PB" to the whole file name, so "cat.jpg" gives "PBcat.jpg" and
                    ' panel "PanelPBcat.jpg", and "cat.gif" beside it gets names of its own.
                    ' MIDelete_Click rebuilds the panel name as "Panel" & picture box name, so the
                    ' two schemes must stay in step.
                    sname = "PB" & sname
                    pictbox.Name = sname
                    fpnlThumb.Name = "Panel" & sname

                    '******* Do The Label *******
                    Dim lbl As New System.Windows.Forms.Label
                    lbl.Height = 28
                    lbl.BackColor = Color.Beige
                    ' With the panel iSize + 45 tall, the label top is iSize + 7, just under the
                    ' thumb, which ends at iSize + 3.
                    lbl.Top = fpnlThumb.Height - lbl.Height - 10
                    lbl.Width = iSize - 4
                    lbl.Left = (fpnlThumb.Width - lbl.Width) * 0.5
                    lbl.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
                    lbl.Width = iSize - 4
                    lbl.Text = filetitle
                    lbl.TextAlign = ContentAlignment.MiddleCenter

                    '******* Update Pictbox Positions *******
                    ifilecount = ifilecount + 1
                    ' The panel was already placed at the old position, so this only sets where
                    ' the next one goes. A new row moves down by the panel height plus the gap.
                    If ipictx < iwrap - (2 * iSize) Then
                        ipictx = ipictx + iSize + iGap
                    Else
                        ipictx = iGap
                        ipicty = ipicty + iSize + iGap + 45
                    End If

                    '********** Add Panels and Pictureboxes To Form1 ***********
                    Me.Controls.Add(fpnlThumb)
                    ' The label must be added before the picture box so the picture box is
                    ' Controls(1) of the panel; MIDelete_Click reads it by that index.
                    fpnlThumb.Controls.Add(lbl)
                    fpnlThumb.Controls.Add(pictbox)
                End If
                Application.DoEvents()
            End If
        Loop

        '*********************************************************
        '************** End Of ShowThumbs Subroutine *************
        '*********************************************************

        Me.Text = "There are " & ifilecount & " Image Files in " & stFolder
        Me.Cursor = Cursors.Arrow
        Me.Text = GlobPos

    End Sub

    ''' <summary>
    ''' Returns False by default, so thumbnail creation is never aborted.
    ''' </summary>
    Private Function ThumbNailAbort() As Boolean
        'This is a class reaction to the GetThumbnailImageAbort event.
    End Function

    Private Sub MIThumbsLarger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MIThumbsLarger.Click
        Dim i As Integer
        ' Old panels are disposed, which takes them out of Controls, before the new set is drawn.
        For i = Me.Controls.Count - 1 To 0 Step -1
            Me.Controls(i).Dispose()
        Next
        ' Grows in steps of 20 up to 500. From 100 that is 20 steps.
        If iSize < 500 Then iSize = iSize + 20
        ShowThumbs(stPath, iSize)
    End Sub

    Private Sub MIThumbsSmaller_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MIThumbsSmaller.Click
        Dim i As Integer
        For i = Me.Controls.Count - 1 To 0 Step -1
            Me.Controls(i).Dispose()
        Next
        ' Shrinks in steps of 20 down to 60; the thumbs are redrawn even when the limit stops the
        ' change.
        If iSize > 60 Then
            iSize = iSize - 20
        Else
            MsgBox("Badger won't make your thumbs any smaller than this.", MsgBoxStyle.Critical, "Thumbs are small enough")
        End If
        ShowThumbs(stPath, iSize)
    End Sub

    Private Sub MenuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuClose.Click
        ActiveForm.Close()
    End Sub

    Private Sub MIImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MIImport.Click
        ' When its menu is used, ActiveForm is this thumbs window, so it is disposed before the
        ' import dialog opens.
        ActiveForm.Dispose()
        Dim i As Integer
        Dim ListViewInFile As New ListView
        Dim stNameEntered, stEntered As String
        Dim fileNo() As String
        Dim iIndex As Integer
        Dim myDialogResult As MsgBoxResult
        Dim stPath, stSource, stDest, stFilename As String
        ' This local path ends with a backslash, unlike the field, so a file name can be appended
        ' directly.
        stPath = Application.StartupPath & "/Images/"
        Form1.browseDialog.Title = "Find Image Source"
        Form1.browseDialog.CheckPathExists = True
        Form1.browseDialog.CheckFileExists = True
        Form1.browseDialog.Filter = "Jpeg Files|*.jpg|Gif Files|*.gif|Windows Bitmap Files|*.bmp"
        Form1.browseDialog.InitialDirectory = "C:\"
        Form1.browseDialog.Multiselect = True
        Dim iWriteFileList As Integer
        If Form1.browseDialog.ShowDialog() = DialogResult.OK Then
            iWriteFileList = 0
            For Each stEntered In Form1.browseDialog.FileNames
                iWriteFileList = iWriteFileList + 1
            Next
            ' ReDim fileNo(n) gives n + 1 slots, so index 0 exists even when the count is 0.
            ReDim fileNo(iWriteFileList)

            myDialogResult = MsgBox("Copy to Image Folder?", MsgBoxStyle.OkCancel, "Import Image Files")
            If myDialogResult = MsgBoxResult.Ok Then

                Form1.lbliComp.Visible = True
                iIndex = 0
                If iWriteFileList > 0 Then
                    For Each stNameEntered In Form1.browseDialog.FileNames
                        fileNo(iIndex) = stNameEntered
                        iIndex = iIndex + 1
                    Next
                Else
                    fileNo(0) = Form1.browseDialog.FileName
                End If

                Me.Cursor = Cursors.WaitCursor
                For i = 0 To iWriteFileList - 1
                    stSource = fileNo(i)
                    stFilename = Form1.ExtractFileName(fileNo(i))
                    stDest = stPath & stFilename
                    Try
                        Form1.lbliComp.Text = "Copying " & stSource & vbCrLf & " to " & stDest
                        ' A file that fails to copy is reported and skipped, and the loop goes on
                        ' to the next one.
                        FileCopy(stSource, stDest)
                        Application.DoEvents()
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Import Image Files")
                    End Try

                Next i
            End If
            Me.Cursor = Cursors.Arrow
        End If
        Form1.lbliComp.Visible = False
    End Sub

    Private Sub MenuThumbsFileBadgeDesigner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuThumbsFileBadgeDesigner.Click
        ActiveForm.Close()
    End Sub

    Private Sub MIEditThumb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MIEditThumb.Click
        Dim picbox As Control
        picbox = ContextMenuThumbs.SourceControl
        ' Tag holds the full path, so the image opens in the program associated with its file
        ' type.
        Process.Start("xdg-open", """" & CStr(picbox.Tag) & """")

    End Sub

    Public Sub RefreshThumbs()
        Me.Cursor = Cursors.WaitCursor
        Dim i As Integer
        For i = Me.Controls.Count - 1 To 0 Step -1
            Me.Controls(i).Dispose()
        Next
        ShowThumbs(stPath, iSize)
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub MIRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MIRefresh.Click
        RefreshThumbs()
    End Sub

    Private Sub MIDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MIDelete.Click
        Dim srcPic As Control
        Dim stItem, stPic As String
        srcPic = ContextMenuThumbs.SourceControl
        stItem = "Panel" & srcPic.Name
        Dim i As Integer
        Dim stTitle As String
        For i = 0 To Me.Controls.Count - 1
            If Me.Controls(i).Name = stItem Then
                Dim objPic As PictureBox = CType(Me.Controls(i).Controls(1), PictureBox)
                stPic = objPic.Tag
                objPic = Nothing
            End If
        Next i
        Try
            File.Delete(stPic)
            RefreshThumbs()
        Catch
            Dim stWarn As String
            stWarn = "Badger was unable to delete " & stPic & ". It may be open and in use by some other process." & vbCrLf & "Please check to see if the file is available for deletion."
            MsgBox(stWarn, MsgBoxStyle.OkOnly, stTitle)
        End Try
    End Sub

    Private Sub MISelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MISelect.Click
        Dim srcPic As Control

        srcPic = ContextMenuThumbs.SourceControl
        Dim objFrontPicBox As PictureBox = CType(srcPic, PictureBox)
        Dim stSelectedImage As String
        stSelectedImage = objFrontPicBox.Tag

        Dim objForm1PicBox As PictureBox
        objForm1PicBox = Form1.FrontEmpPicBox

        ' The picture box and the update both belong to the program's open main window, named
        ' Form1a.
        Me.Close()
        Form1.ThumbsPBUpdate(objForm1PicBox, stSelectedImage, GlobPos)

    End Sub

End Class
