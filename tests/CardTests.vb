''' <summary>
''' Checks the business card sheet opened from the main window for each badge side. OpenSheet seeds
''' both background colours in the data file, restarts the program so it loads them, and returns the
''' sheet form. CheckCards then samples each card's picture for that side's colour.
''' </summary>
Public Class CardTests
    ''' <summary>Starts with a red badge front and a blue back, and opens the sheet of one side.</summary>
    Private Shared Function OpenSheet(ByVal viewItem As Func(Of Form1a, MenuItem)) As Form
        ' This first start makes a fresh data file for the UPDATE to change. The second start
        ' keeps that file, so the program reads the new colours.
        StartProgram()
        Sql("UPDATE tblCompany SET IDBGColorFront = 'System.Windows.Forms.ColorDialog,  Color: Color [Red]', IDBGColorBack = 'System.Windows.Forms.ColorDialog,  Color: Color [Blue]'")
        Dim f As Form1a = StartProgram(keepData:=True)
        viewItem(f).PerformClick()
        Application.DoEvents()
        For Each sheet As Form In Application.OpenForms
            ' Application.OpenForms also holds the main window, so the sheet is picked out by its
            ' name.
            If sheet.Name = "BCForm1" Then Return sheet
        Next
        Throw New Exception("no business card sheet")
    End Function

    Private Shared Sub CheckCards(ByVal sheet As Form, ByVal side As Color)
        Dim cards As New List(Of PictureBox)
        For Each c As Control In sheet.Controls
            ' Each panel holds its card picture as its first child control.
            If c.Name.StartsWith("BCPanel") Then cards.Add(CType(c.Controls(0), PictureBox))
        Next
        Same(10, cards.Count, "cards on the sheet")
        For Each card As PictureBox In cards
            Dim image As Bitmap = CType(card.Image, Bitmap)
            Dim sideColoured As Integer = 0
            For x As Integer = 0 To image.Width - 1 Step 4
                For y As Integer = 0 To image.Height - 1 Step 4
                    If image.GetPixel(x, y).ToArgb() = side.ToArgb() Then sideColoured += 1
                Next
            Next
            ' Every fourth pixel across and down is sampled, and each sample stands for 16 pixels.
            ' On a 200 by 100 card that gives 1250 samples against 200*100\4 = 5000, so at least
            ' 313 samples (313*16 = 5008) must match.
            Check(sideColoured * 16 > image.Width * image.Height \ 4, "a quarter of the card shows the side's background")
            Same(side.ToArgb(), image.GetPixel(image.Width - 3, image.Height \ 2).ToArgb(), "the card's right edge")
        Next
    End Sub

    Public Sub FrontAndBackSheetsShowTenCardsOfTheirSide()
        CheckCards(OpenSheet(Function(f) f.MIFrViewBusCards), Color.Red)
        CheckCards(OpenSheet(Function(f) f.MIBackViewBusCards), Color.Blue)
    End Sub

    Public Sub SheetPrintsFromItsMenuAndRightClickAndCloses()
        Dim sheet As Form = OpenSheet(Function(f) f.MIBackViewBusCards)
        sheet.Activate()
        Application.DoEvents()
        For Each print As MenuItem In {sheet.Menu.MenuItems(0), sheet.ContextMenu.MenuItems(0)}
            Dim before As HashSet(Of String) = PrintTests.PdfsNow()
            ' Answered keeps every caption since the last start, so it is emptied each round.
            ' Otherwise the second round would read "Print|Print".
            Answered.Clear()
            Answer(DialogResult.OK)
            print.PerformClick()
            Same("Print", String.Join("|", Answered), "print dialog")
            PrintTests.NewPdf(before)
        Next
        sheet.Menu.MenuItems(1).PerformClick()
        Check(Not sheet.Visible, "Close Form closes the sheet")
    End Sub
End Class
