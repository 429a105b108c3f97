<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MIBCBack As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuFrmBC As System.Windows.Forms.ContextMenu
    Friend WithEvents MIBCFront As System.Windows.Forms.MenuItem
    Friend WithEvents MIBCPrint As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmBC))
        Me.ContextMenuFrmBC = New System.Windows.Forms.ContextMenu
        Me.MIBCFront = New System.Windows.Forms.MenuItem
        Me.MIBCBack = New System.Windows.Forms.MenuItem
        Me.MIBCPrint = New System.Windows.Forms.MenuItem
        '
        'ContextMenuFrmBC
        '
        Me.ContextMenuFrmBC.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIBCFront, Me.MIBCBack, Me.MIBCPrint})
        '
        'MIBCFront
        '
        Me.MIBCFront.Index = 0
        Me.MIBCFront.Text = "Front"
        '
        'MIBCBack
        '
        Me.MIBCBack.Index = 1
        Me.MIBCBack.Text = "Back"
        '
        'MIBCPrint
        '
        Me.MIBCPrint.Index = 2
        Me.MIBCPrint.Text = "Print Now"
        '
        'FrmBC
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(734, 343)
        Me.ContextMenu = Me.ContextMenuFrmBC
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmBC"
        Me.Text = "Business Cards"

    End Sub

End Class
