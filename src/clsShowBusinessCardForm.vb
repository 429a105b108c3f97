' Shows ten copies of a panel snapshot on a separate preview form and prints the same ten-card
' layout. Margins, card size and gaps are set through the properties, and both the preview and the
' printout read them. CreateForm captures the panel with GetGraphics, which also writes
' Thumber.jpg to the startup folder. It then tiles ten picture boxes in two columns on FrmBC and
' adds menus whose clicks call the main window's PrintBusinessCards. Print either captures the
' panel again or loads Thumber.jpg, depending on the active form's name. Because of that, printing
' from any other form relies on CreateForm having run first.
Imports System.Drawing.Printing

Public Class clsShowBusinessCardForm

    Private frmBusCard As New Form
    Private PanelToShow As New Panel()
    Private Print_Image As Image
    Private BCForm As New FrmBC
    Private ConMenu As New ContextMenu
    Private BCMenu As New MainMenu
    Private MIPrint As New MenuItem
    Private MIClose As New MenuItem
    Private CMMIPrint As New MenuItem
    ''' <summary>
    ''' The main window is looked up by the name "Form1a" among the open forms when this object is
    ''' built. If that form is not open yet, the field stays Nothing.
    ''' </summary>
    Private MainForm As Form1a = CType(Application.OpenForms("Form1a"), Form1a)

    Private BottomMargin As Integer
    Private LeftMargin As Integer
    Private TopMargin As Integer
    Private iCardHeight As Integer
    Private iCardWidth As Integer
    Private iHorzGap As Integer
    Private iVertGap As Integer
    Private PrintDlg As New PrintDialog
    Private PrintDoc As New PrintDocument

    Public Property Panel() As Panel

        Get
            Return PanelToShow
        End Get

        Set(ByVal Value As Panel)
            PanelToShow = Value
            Dim PnlName As String = PanelToShow.Name
        End Set
    End Property

    Public Property Left() As Integer

        Get
            Return LeftMargin
        End Get

        Set(ByVal Value As Integer)
            LeftMargin = Value
        End Set
    End Property

    Public Property Top() As Integer

        Get
            Return TopMargin
        End Get

        Set(ByVal Value As Integer)
            TopMargin = Value
        End Set
    End Property

    Public Property Bottom() As Integer

        Get
            Return BottomMargin
        End Get

        Set(ByVal Value As Integer)
            BottomMargin = Value
        End Set
    End Property

    Public Property CardHeight() As Integer

        Get
            Return iCardHeight
        End Get

        Set(ByVal Value As Integer)
            iCardHeight = Value
        End Set
    End Property

    Public Property CardWidth() As Integer

        Get
            Return iCardWidth
        End Get

        Set(ByVal Value As Integer)
            iCardWidth = Value
        End Set
    End Property

    Public Property HorizontalGap() As Integer

        Get
            Return iHorzGap
        End Get

        Set(ByVal Value As Integer)
            iHorzGap = Value
        End Set
    End Property
    Public Property VerticalGap() As Integer

        Get
            Return iVertGap
        End Get

        Set(ByVal Value As Integer)
            iVertGap = Value
        End Set
    End Property
    ''' <summary>
    ''' Positions come from the margin, size and gap properties. Every card is stretched to
    ''' CardWidth×CardHeight whatever the captured image's size.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, _
   ByVal e As Drawing.Printing.PrintPageEventArgs)

        Dim NVertGap As Integer = iVertGap
        Dim NGap As Integer = iHorzGap 'gap horizontal btw Image
        Dim labelcount As Integer
        Dim CardLeft As Integer
        Dim CardTop As Integer
        Dim NWidth As Integer

        CardLeft = LeftMargin 'left margin.
        CardTop = TopMargin


        NWidth = Print_Image.Width
        For labelcount = 0 To 9

            e.Graphics.DrawImage(Print_Image, CardLeft, CardTop, CardWidth, CardHeight)
            CardLeft = CardLeft + CardWidth + NGap
            'Check for page width 
            If CardLeft > (LeftMargin + CardWidth + NGap) Then
                CardLeft = LeftMargin
                CardTop = CardTop + CardHeight + NVertGap
            End If

        Next
        ' A 10×10 copy of the image is drawn at y 1100. This matches the black marker label that
        ' CreateForm places at the same spot on the preview.
        e.Graphics.DrawImage(Print_Image, LeftMargin, 1100, 10, 10)
    End Sub
    ''' <summary>
    ''' Copies the control's client area from the screen and scales it to CardWidth×CardHeight. It
    ''' saves that thumbnail as Thumber.jpg, which Print later loads when the active form is not
    ''' Form1a.
    ''' </summary>
    Private Function GetGraphics(ByVal AnyControl As Control) As Image

        Dim BCImage As Image
        Dim PanelName As String = AnyControl.Name
        Dim Width As Integer = AnyControl.ClientRectangle.Width
        Dim Height As Integer = AnyControl.ClientRectangle.Height

        Dim _Graphic As Graphics = AnyControl.CreateGraphics
        Dim PanelImage As New Bitmap(Width, Height, _Graphic)
        Dim gr1 As Graphics = Graphics.FromImage(PanelImage)

        gr1.CopyFromScreen(AnyControl.PointToScreen(New Point(0, 0)), New Point(0, 0), New Size(Width, Height))

        BCImage = PanelImage.Clone
        _Graphic.Dispose()
        gr1.Dispose()
        PanelImage.Dispose()

        GetGraphics = BCImage.GetThumbnailImage(CardWidth, CardHeight, _
        New System.Drawing.Image.GetThumbnailImageAbort(AddressOf ThumbNailAbort), IntPtr.Zero)
        GetGraphics.Save(Windows.Forms.Application.StartupPath & "/Thumber.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
        BCImage.Dispose()
        Windows.Forms.Application.DoEvents()

        Return GetGraphics

    End Function
    ''' <summary>
    ''' Returns False, so thumbnail creation is never cancelled.
    ''' </summary>
    Private Function ThumbNailAbort() As Boolean

        Return False

    End Function
    Sub New()

        ' Links the print event and the three menu items to their handlers. CreateForm relies on
        ' these being in place once it attaches the menus.
        AddHandler PrintDoc.PrintPage, AddressOf Me.PrintDoc_PrintPage
        AddHandler CMMIPrint.Click, AddressOf Me.CMMIPrint_Click
        AddHandler MIPrint.Click, AddressOf Me.MIPrint_Click
        AddHandler MIClose.Click, AddressOf Me.MIClose_Click

    End Sub
    Sub Print()

        Application.DoEvents() 'refresh screem
        PanelToShow.Refresh()
        Application.DoEvents()

        Dim PnlName As String = PanelToShow.Name
        Dim gr1 As Graphics
        Dim PanelImage As Bitmap
        Dim _Graphic As Graphics
        Dim Width As Integer = PanelToShow.ClientRectangle.Width
        Dim Height As Integer = PanelToShow.ClientRectangle.Height
        'Draw a panel image on your form's graphics
        _Graphic = PanelToShow.CreateGraphics
        PanelImage = New Bitmap(Width, Height, _Graphic)
        gr1 = Graphics.FromImage(PanelImage)

        gr1.CopyFromScreen(PanelToShow.PointToScreen(New Point(0, 0)), New Point(0, 0), New Size(Width, Height))

        ' When the main window is active, the full-size screen capture is printed. Otherwise the
        ' thumbnail file saved by CreateForm is used.
        If Form.ActiveForm.Name = "Form1a" Then
            Print_Image = PanelImage.Clone
        Else
            ' The image loaded from the file keeps that file locked until it is disposed further
            ' down.
            Print_Image = Image.FromFile(Application.StartupPath & "/Thumber.jpg", True)
        End If

        _Graphic.Dispose()
        gr1.Dispose()
        PanelImage.Dispose()

        PrintDlg.Document = PrintDoc
        ' The page is always portrait here.
        PrintDoc.DefaultPageSettings.Landscape = False
        Dim result As DialogResult = PrintDlg.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then PrintDoc.Print()
        Print_Image.Dispose()

    End Sub

    ''' <summary>
    ''' Closes the preview and brings the main window back to the front.
    ''' </summary>
    Private Sub MIClose_Click(ByVal sender As Object, _
  ByVal e As System.EventArgs)

        BCForm.Close()
        MainForm.Activate()
    End Sub
    Private Sub MIPrint_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs)

        ' MainForm is the program's open main window.
        MainForm.PrintBusinessCards(MainForm.Panel2)

    End Sub
    Private Sub CMMIPrint_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs)

        MainForm.PrintBusinessCards(MainForm.Panel2)

    End Sub
    ''' <summary>
    ''' Builds the preview form and fills it with ten cards in the same grid that PrintDoc_PrintPage
    ''' prints. Card size and margins must be set before this is called.
    ''' </summary>
    Sub CreateForm()
        CMMIPrint.Text = "&Print Business Cards"
        ConMenu.MenuItems.Add(0, CMMIPrint)
        BCMenu.MenuItems.Add(0, MIPrint)
        BCMenu.MenuItems.Add(1, MIClose)
        BCMenu.MenuItems(0).Text = "&Print Form"
        BCMenu.MenuItems(1).Text = "&Close Form"
        BCForm.Name = "BCForm1"
        BCForm.Menu = BCMenu
        BCForm.ContextMenu = ConMenu
        Dim BusinessCard As Image = GetGraphics(PanelToShow)
        Dim LeftM As Integer = LeftMargin
        Dim TopM As Integer = TopMargin
        Dim cnt As Integer
        For cnt = 0 To 9

            'Here, we will place 10 images on the frmBC form.
            Dim bcpnl As New Panel
            Dim bcpic As New PictureBox
            BCForm.Controls.Add(bcpnl)
            bcpnl.Controls.Add(bcpic)
            ' All ten picture boxes share the one thumbnail image object.
            bcpic.Image = BusinessCard
            bcpnl.Visible = True

            bcpnl.Left = LeftM
            bcpnl.Top = TopM
            bcpnl.Height = iCardHeight
            bcpnl.Width = iCardWidth
            bcpnl.BackColor = Color.Beige
            bcpnl.BorderStyle = BorderStyle.None
            'place the first BusinessCard here. It will be in all positions.
            'To resize an image in a PictureBox, you have to set the
            'Width and Height properties for it after setting the image property.
            'Otherwise, the Resize seems to affect the Image (not good).

            bcpnl.Name = "BCPanel" & cnt

            bcpic.Height = bcpnl.Height
            bcpic.Width = bcpnl.Width
            LeftM = LeftM + iCardWidth + iHorzGap
            ' This wraps after the second column, using the same rule as the print layout.
            If LeftM > LeftMargin + iCardWidth + iHorzGap Then
                LeftM = LeftMargin
            End If

            ' TopM stays the same after the first card of a row and moves down only after a wrap.
            ' Starting at LeftMargin, the first card leaves LeftM at LeftMargin + iCardWidth +
            ' iHorzGap, so the row is kept. The second card pushes LeftM past that, so it resets
            ' and TopM grows by iCardHeight + iVertGap.
            If LeftM = LeftMargin + iCardWidth + iHorzGap Then
                TopM = TopM
            Else
                TopM = TopM + iCardHeight + iVertGap
            End If

        Next
        ' This black 10×10 marker at y 1100 matches the small image that the print handler draws
        ' at the same position.
        Dim LineRight As Label
        LineRight = New Label
        LineRight.BackColor = Color.Black
        LineRight.Top = 1100
        LineRight.Height = 10
        LineRight.Width = 10
        LineRight.Left = LeftMargin
        LineRight.Text = "L"
        BCForm.Controls.Add(LineRight)

        BCForm.Top = 0
        Dim w As Integer

        ' The width fits two card columns, both side margins, one gap and 30 px extra. For
        ' example, margin 50, card 300 and gap 10 give 740.
        BCForm.Width = LeftMargin + LeftMargin + iCardWidth + iCardWidth + iHorzGap + 30 'width of the form
        ' AutoScroll lets content beyond this computed height, such as the marker at y 1100, be
        ' reached by scrolling.
        BCForm.Height = 5 * (iCardHeight + TopMargin + 4 * iVertGap) + BottomMargin
        BCForm.AutoScroll = True

        w = BCForm.Width
        BCForm.Show()

    End Sub

End Class
