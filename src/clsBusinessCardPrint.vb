''' <summary>
''' Takes a screenshot of an assigned panel and prints it ten times in a two-column grid on one
''' page. The constructor connects the document's PrintPage event to PrintDoc_PrintPage. Print
''' copies the panel's on-screen pixels into Print_Image, shows the print dialog, and on OK starts
''' the print job, which raises that event. Panel must be set before Print is called. Landscape is
''' read only when Print runs, and Print_Image is released once the dialog and any printing have
''' finished.
''' </summary>
Public Class clsBusinessCardPrint

    Private PanelToPrint As New Panel()
    Private Print_Image As Image
    Private ImageFitToPage As Boolean
    Private PageSetLandscape As Boolean
    Private PrintDlg As New PrintDialog
    Private PrintDoc As New Drawing.Printing.PrintDocument

    Public WriteOnly Property Panel() As Panel
        Set(ByVal Value As Panel)
            PanelToPrint = Value
        End Set
    End Property

    Public WriteOnly Property Landscape() As Boolean

        Set(ByVal Value As Boolean)
            PageSetLandscape = Value
        End Set
    End Property

    ''' <summary>
    ''' Draws all ten copies on a single page. Each copy is 4 px wider and taller than the captured
    ''' image, and the step between cards is the image width plus NGap.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, _
    ByVal e As Drawing.Printing.PrintPageEventArgs)

        Dim LeftMarg As Integer = 50
        Dim CardLeft As Integer
        Dim NWidth As Integer
        Dim NGap As Integer = 4 'gap horizontal btw Image
        Dim NVertGap As Integer = 4
        Dim labelcount As Integer
        Dim CardTop As Integer = 52

        CardLeft = LeftMarg 'left margin.
        NWidth = Print_Image.Width
        For labelcount = 0 To 9
            e.Graphics.DrawImage(Print_Image, CardLeft, CardTop, Print_Image.Width + 4, Print_Image.Height + 4)
            CardLeft = CardLeft + NWidth + NGap
            'Check for page width 
            If CardLeft > (LeftMarg + 2 * NWidth) Then
                CardLeft = LeftMarg
                CardTop = CardTop + Print_Image.Height + NVertGap
            End If
        Next
    End Sub

    Sub New()

        AddHandler PrintDoc.PrintPage, AddressOf Me.PrintDoc_PrintPage

    End Sub

    Sub Print()

        ' The panel is repainted and pending messages are processed first, because the screen copy takes
        ' the pixels currently on screen.
        Application.DoEvents()
        PanelToPrint.Refresh()
        Application.DoEvents()

        Dim _Graphic As Graphics = PanelToPrint.CreateGraphics
        'Draw a panel image on your form's graphics
        Dim PanelImage As New Bitmap(PanelToPrint.Width, PanelToPrint.Height, _Graphic)
        Dim gr1 As Graphics = Graphics.FromImage(PanelImage)
        Dim Width As Integer = PanelToPrint.ClientRectangle.Width
        Dim Height As Integer = PanelToPrint.ClientRectangle.Height

        ' The grab starts 2 px above and to the left of the panel's client origin, so a thin strip
        ' outside the panel is included.
        gr1.CopyFromScreen(PanelToPrint.PointToScreen(New Point(-2, -2)), New Point(0, 0), New Size(Width + 8, Height + 8))

        ' The clone is kept so the working bitmap and both Graphics objects can be disposed right
        ' away.
        Print_Image = PanelImage.Clone
        _Graphic.Dispose()
        gr1.Dispose()
        PanelImage.Dispose()

        PrintDlg.Document = PrintDoc
        PrintDoc.DefaultPageSettings.Landscape = PageSetLandscape
        Dim result As DialogResult = PrintDlg.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then PrintDoc.Print()
        Print_Image.Dispose()

    End Sub
End Class
