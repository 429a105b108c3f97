''' <summary>
''' Tests the picture features by driving the menus of the main window and the thumbnails window,
''' then checking the Images folder, the employee table and the controls on screen. Most tests make
''' a new picture and copy it straight into ImagesFolder before opening the thumbnails window, so
''' the first listing already includes it. OpenThumbs, Thumbs and Thumb are the shared path to the
''' window and its picture boxes. A thumbnail is identified by the file path kept in its PictureBox
''' Tag.
''' </summary>
Public Class ImageTests
    ''' <summary>
    ''' Pictures copied here by hand are expected to appear in the thumbnails window without any
    ''' import step.
    ''' </summary>
    Private Shared ReadOnly ImagesFolder As String = IO.Path.Combine(Application.StartupPath, "Images")

    ''' <summary>
    ''' Single makes the call fail unless exactly one thumbnails window is open once the View click
    ''' has been handled.
    ''' </summary>
    Private Shared Function OpenThumbs(ByVal f As Form1a) As frmThumbs
        f.MIView.PerformClick()
        ' The click's queued work has to run before the new window appears in OpenForms.
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of frmThumbs)().Single()
    End Function

    ''' <summary>
    ''' Each thumbnail is a visible panel named PanelPB… holding exactly one PictureBox. Hidden
    ''' panels are skipped. The order follows the form's Controls collection, which the delete test
    ''' takes as drawing order.
    ''' </summary>
    Private Shared Function Thumbs(ByVal t As frmThumbs) As List(Of PictureBox)
        Dim boxes As New List(Of PictureBox)
        For Each c As Control In t.Controls
            If c.Visible AndAlso c.Name.StartsWith("PanelPB") Then boxes.Add(c.Controls.OfType(Of PictureBox)().Single())
        Next
        Return boxes
    End Function

    Private Shared Function Thumb(ByVal t As frmThumbs, ByVal path As String) As PictureBox
        ' Matching is on the end of the Tag path, so a thumbnail for "xphoto.jpg" would also match
        ' "photo.jpg", and Single then fails.
        Return Thumbs(t).Single(Function(p) CStr(p.Tag).EndsWith(IO.Path.GetFileName(path)))
    End Function

    Public Sub ImportImagesCopiesIntoTheImagesFolder()
        Dim f As Form1a = StartProgram()
        Dim picture As String = NewPicture()
        PickFile(picture)
        Answer(DialogResult.OK)
        f.MIImport.PerformClick()
        ' The file picker comes first, then the confirmation, in that order.
        Same("Find Image Source|Import Image Files", String.Join("|", Answered), "dialogs")
        Check(IO.File.Exists(IO.Path.Combine(ImagesFolder, IO.Path.GetFileName(picture))), "copied into Images")
    End Sub

    Public Sub ViewImagesShowsThumbnailsResizesRefreshesAndDeletes()
        Dim f As Form1a = StartProgram()
        Dim picture As String = NewPicture()
        IO.File.Copy(picture, IO.Path.Combine(ImagesFolder, IO.Path.GetFileName(picture)))
        Dim t As frmThumbs = OpenThumbs(f)
        ' Files whose path contains "BadgerSystem" are left out of the expected count, matching
        ' the check that the program's own picture gets no thumbnail.
        Dim count As Integer = IO.Directory.GetFiles(ImagesFolder).Count(Function(p) Not p.Contains("BadgerSystem"))
        Same(count, Thumbs(t).Count, "a thumbnail for each picture but the program's own")
        Same(IO.Path.GetFileName(picture), Thumb(t, picture).Parent.Controls.OfType(Of Label)().Single().Text, "file name under the thumbnail")
        RightClick(t.ContextMenuThumbs, Thumb(t, picture), t.MIThumbsLarger)
        Same(126, Thumb(t, picture).Parent.Width, "larger thumbs")
        ' After the relayout the form must hold only the visible thumbnail panels, with no
        ' leftover controls.
        Same(Thumbs(t).Count, t.Controls.Count, "the old thumbnails are let go")
        RightClick(t.ContextMenuThumbs, Thumb(t, picture), t.MIThumbsSmaller)
        RightClick(t.ContextMenuThumbs, Thumb(t, picture), t.MIThumbsSmaller)
        RightClick(t.ContextMenuThumbs, Thumb(t, picture), t.MIThumbsSmaller)
        ' Three Smaller steps take the panel width from 126 to 66, which is 60 pixels in all.
        Same(66, Thumb(t, picture).Parent.Width, "smaller thumbs")
        Answer(DialogResult.OK)
        ' A fourth Smaller is refused with a message, answered by the OK queued just above.
        RightClick(t.ContextMenuThumbs, Thumb(t, picture), t.MIThumbsSmaller)
        Same("Thumbs are small enough", String.Join("|", Answered), "refused below its limit")
        Dim another As String = NewPicture()
        IO.File.Copy(another, IO.Path.Combine(ImagesFolder, IO.Path.GetFileName(another)))
        ' The same picture also goes in under its base name with .gif, so two files share a name
        ' with two types and Refresh should add two thumbnails.
        IO.File.Copy(another, IO.Path.Combine(ImagesFolder, IO.Path.GetFileNameWithoutExtension(another) & ".gif"))
        RightClick(t.ContextMenuThumbs, Thumb(t, picture), t.MIRefresh)
        Same(count + 2, Thumbs(t).Count, "refreshed")
        ' Of two pictures with one name and two types, the one drawn first is deleted.
        Dim first As String = CStr(Thumbs(t).First(Function(p) IO.Path.GetFileNameWithoutExtension(CStr(p.Tag)) = IO.Path.GetFileNameWithoutExtension(another)).Tag)
        RightClick(t.ContextMenuThumbs, Thumb(t, first), t.MIDelete)
        Check(Not IO.File.Exists(first), "deleted")
        ' The kept partner is the .jpg when the deleted file was the .gif, and the .gif otherwise.
        Check(IO.File.Exists(IO.Path.ChangeExtension(first, If(first.EndsWith(".gif"), ".jpg", ".gif"))), "the other type kept")
        Same(count + 1, Thumbs(t).Count, "its thumbnail gone")
    End Sub

    ''' <summary>
    ''' The 1.5 check accepts ratios from 1.45 to 1.55; a 300×200 photo gives exactly 1.5. It is
    ''' repeated after a keepData restart, so the photo must load again from the saved
    ''' ImageFileFront path.
    ''' </summary>
    Public Sub SelectImageMakesItTheProfilesPhoto()
        Dim f As Form1a = StartProgram()
        Dim picture As String = NewPicture()
        Dim inImages As String = IO.Path.Combine(ImagesFolder, IO.Path.GetFileName(picture))
        IO.File.Copy(picture, inImages)
        Dim t As frmThumbs = OpenThumbs(f)
        RightClick(t.ContextMenuThumbs, Thumb(t, picture), t.MISelect)
        Check(Not t.Visible, "the window closes")
        Same(inImages, Scalar("SELECT ImageFileFront FROM tblEmployee WHERE ID = 1"), "saved with the profile")
        Check(Math.Abs(f.FrontEmpPicBox.Image.Width / f.FrontEmpPicBox.Image.Height - 1.5) < 0.05, "the picture's 3:2 shape on the badge")
        f = StartProgram(keepData:=True)
        Check(Math.Abs(f.FrontEmpPicBox.Image.Width / f.FrontEmpPicBox.Image.Height - 1.5) < 0.05, "on the badge after a restart")
    End Sub

    Public Sub EditImageHandsThePictureToTheDesktopsProgram()
        Dim record As String = FakeOpener()
        Dim f As Form1a = StartProgram()
        Dim picture As String = NewPicture()
        PickFile(picture)
        f.MIEditImage.PerformClick()
        Same(picture, Handed(record), "Images > Edit Image")
        ' The record is deleted after each check, so the next Handed call sees only the next
        ' hand-off.
        IO.File.Delete(record)
        ' With no WHERE clause, every profile gets the path, so whichever profile is shown after
        ' the restart carries it.
        Sql("UPDATE tblEmployee SET ImageFileFront = '" & picture & "'")
        f = StartProgram(keepData:=True)
        RightClick(f.ContextMenuEmpPicBox, f.FrontEmpPicBox, f.MIEditEmpImage)
        Same(picture, Handed(record), "photo's Edit Image")
        IO.File.Delete(record)
        Dim t As frmThumbs = OpenThumbs(f)
        RightClick(t.ContextMenuThumbs, Thumbs(t)(0), t.MIEditThumb)
        Same(CStr(Thumbs(t)(0).Tag), Handed(record), "thumbnail's Edit Image")
    End Sub

    Public Sub ThumbsMenusImportAndClose()
        Dim f As Form1a = StartProgram()
        Dim picture As String = NewPicture()
        Dim t As frmThumbs = OpenThumbs(f)
        ' The thumbnails window must be active before its own menu items are clicked.
        t.Activate()
        Application.DoEvents()
        PickFile(picture)
        Answer(DialogResult.OK)
        t.MIImport.PerformClick()
        Check(IO.File.Exists(IO.Path.Combine(ImagesFolder, IO.Path.GetFileName(picture))), "imported from the thumbs window")
        ' Both menu items are expected to close the window. The lambda picks the item from each
        ' freshly opened window rather than from the first one.
        For Each closing As Func(Of frmThumbs, MenuItem) In {Function(w As frmThumbs) w.MenuThumbsFileBadgeDesigner, Function(w As frmThumbs) w.MenuClose}
            t = OpenThumbs(f)
            t.Activate()
            Application.DoEvents()
            closing(t).PerformClick()
            Check(Not t.Visible, "the thumbs window closes")
        Next
    End Sub
End Class
