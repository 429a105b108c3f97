Partial Class frmThumbs
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MenuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents MIThumbsLarger As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MIThumbsSmaller As System.Windows.Forms.MenuItem
    Friend WithEvents MenuThumbsFileBadgeDesigner As System.Windows.Forms.MenuItem
    Friend WithEvents MIEditThumb As System.Windows.Forms.MenuItem
    Friend WithEvents MIRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents MIDelete As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuThumbs As System.Windows.Forms.ContextMenu
    Friend WithEvents MISelect As System.Windows.Forms.MenuItem
    Friend WithEvents MIImages As System.Windows.Forms.MenuItem
    Friend WithEvents MenuClose As System.Windows.Forms.MenuItem
    Friend WithEvents MIImport As System.Windows.Forms.MenuItem
    Friend WithEvents MIView As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmThumbs))
        Me.ContextMenuThumbs = New System.Windows.Forms.ContextMenu
        Me.MIThumbsLarger = New System.Windows.Forms.MenuItem
        Me.MIThumbsSmaller = New System.Windows.Forms.MenuItem
        Me.MIEditThumb = New System.Windows.Forms.MenuItem
        Me.MIRefresh = New System.Windows.Forms.MenuItem
        Me.MIDelete = New System.Windows.Forms.MenuItem
        Me.MISelect = New System.Windows.Forms.MenuItem
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.MenuFile = New System.Windows.Forms.MenuItem
        Me.MenuThumbsFileBadgeDesigner = New System.Windows.Forms.MenuItem
        Me.MenuFileExit = New System.Windows.Forms.MenuItem
        Me.MIImages = New System.Windows.Forms.MenuItem
        Me.MIImport = New System.Windows.Forms.MenuItem
        Me.MIView = New System.Windows.Forms.MenuItem
        Me.MenuClose = New System.Windows.Forms.MenuItem
        '
        'ContextMenuThumbs
        '
        Me.ContextMenuThumbs.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIThumbsLarger, Me.MIThumbsSmaller, Me.MIEditThumb, Me.MIRefresh, Me.MIDelete, Me.MISelect})
        '
        'MIThumbsLarger
        '
        Me.MIThumbsLarger.Index = 0
        Me.MIThumbsLarger.Text = "Larger &Thumbs"
        '
        'MIThumbsSmaller
        '
        Me.MIThumbsSmaller.Index = 1
        Me.MIThumbsSmaller.Text = "&Smaller Thumbs"
        '
        'MIEditThumb
        '
        Me.MIEditThumb.Index = 2
        Me.MIEditThumb.Text = "&Edit Image"
        '
        'MIRefresh
        '
        Me.MIRefresh.Index = 3
        Me.MIRefresh.Text = "Re&fresh"
        '
        'MIDelete
        '
        Me.MIDelete.Index = 4
        Me.MIDelete.Text = "&Delete Image"
        '
        'MISelect
        '
        Me.MISelect.Index = 5
        Me.MISelect.Text = "Sele&ct Image"
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFile, Me.MIImages, Me.MenuClose})
        '
        'MenuFile
        '
        Me.MenuFile.Index = 0
        Me.MenuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuThumbsFileBadgeDesigner, Me.MenuFileExit})
        Me.MenuFile.Text = "&File"
        '
        'MenuThumbsFileBadgeDesigner
        '
        Me.MenuThumbsFileBadgeDesigner.Index = 0
        Me.MenuThumbsFileBadgeDesigner.Text = "&Badge Designer"
        '
        'MenuFileExit
        '
        Me.MenuFileExit.Index = 1
        Me.MenuFileExit.Text = "E&xit"
        '
        'MIImages
        '
        Me.MIImages.Index = 1
        Me.MIImages.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIImport, Me.MIView})
        Me.MIImages.Text = "&Images"
        '
        'MIImport
        '
        Me.MIImport.Index = 0
        Me.MIImport.Text = "Import &Images"
        '
        'MIView
        '
        Me.MIView.Index = 1
        Me.MIView.Text = "&View Images"
        '
        'MenuClose
        '
        Me.MenuClose.Index = 2
        Me.MenuClose.Text = "&Close Form"
        '
        'frmThumbs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(623, 302)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu
        Me.Name = "frmThumbs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Available Image Files"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

    End Sub

End Class
