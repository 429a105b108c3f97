Option Explicit On 

Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1a))
        Me.MenuItem13.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem15, Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20})
        Me.MenuItem13.Text = "&File"
        Me.MenuItem15.Index = 0
        Me.MenuItem15.Text = "&Print Front"
        Me.MenuItem16.Index = 1
        Me.MenuItem16.Text = "Print &Back"
        Me.MenuItem17.Index = 2
        Me.MenuItem17.Text = "&Abort Print"
        Me.MenuItem18.Index = 3
        Me.MenuItem18.Text = "Print P&review (Front)"
        Me.MenuItem19.Index = 4
        Me.MenuItem19.Text = "Print Pre&view (Back)"
        Me.MenuItem20.Index = 5
        Me.MenuItem20.Text = "E&xit"
        Me.MenuItem21.Index = -1
        Me.MenuItem21.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem22, Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem27})
        Me.MenuItem21.Text = "&File"
        Me.MenuItem22.Index = 0
        Me.MenuItem22.Text = "&Print Front"
        Me.MenuItem23.Index = 1
        Me.MenuItem23.Text = "Print &Back"
        Me.MenuItem24.Index = 2
        Me.MenuItem24.Text = "&Abort Print"
        Me.MenuItem25.Index = 3
        Me.MenuItem25.Text = "Print P&review (Front)"
        Me.MenuItem26.Index = 4
        Me.MenuItem26.Text = "Print Pre&view (Back)"
        Me.MenuItem27.Index = 5
        Me.MenuItem27.Text = "E&xit"
        Me.lbliComp.BackColor = System.Drawing.Color.Black
        Me.lbliComp.Font = New System.Drawing.Font("Book Antiqua", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliComp.ForeColor = System.Drawing.Color.Blue
        Me.lbliComp.Location = New System.Drawing.Point(29, 442)
        Me.lbliComp.Name = "lbliComp"
        Me.lbliComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbliComp.Size = New System.Drawing.Size(387, 30)
        Me.lbliComp.TabIndex = 166
        Me.lbliComp.Text = "icomp"
        Me.txtFind.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFind.Location = New System.Drawing.Point(548, 458)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(53, 22)
        Me.txtFind.TabIndex = 200
        Me.txtFind.Text = ""
        Me.lblfind.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfind.ForeColor = System.Drawing.SystemColors.Info
        Me.lblfind.Location = New System.Drawing.Point(495, 460)
        Me.lblfind.Name = "lblfind"
        Me.lblfind.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblfind.Size = New System.Drawing.Size(41, 21)
        Me.lblfind.TabIndex = 201
        Me.lblfind.Text = "Find"
        Me.lblTest.BackColor = System.Drawing.Color.Black
        Me.lblTest.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTest.ForeColor = System.Drawing.Color.Black
        Me.lblTest.Location = New System.Drawing.Point(30, 490)
        Me.lblTest.Name = "lblTest"
        Me.lblTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTest.Size = New System.Drawing.Size(56, 24)
        Me.lblTest.TabIndex = 202
        Me.lblTest.Text = "test"
        Me.lblTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTest.Visible = False
        Me.SaveDialog.FileName = "doc1"
        Me.ContextMenuThumbs.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem5})
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Larger &Thumbs"
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "&Smaller Thumbs"
        Me.PanelSummary.AutoScroll = True
        Me.PanelSummary.BackColor = System.Drawing.Color.Black
        Me.PanelSummary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSummary.ContextMenu = Me.ContextMenuSummary
        Me.PanelSummary.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCompData, Me.lblSumEmployee, Me.lblFields, Me.lblSummary, Me.lblSumComp, Me.lblSumCompData})
        Me.PanelSummary.ForeColor = System.Drawing.Color.Lime
        Me.PanelSummary.Location = New System.Drawing.Point(166, 689)
        Me.PanelSummary.Name = "PanelSummary"
        Me.PanelSummary.Size = New System.Drawing.Size(266, 372)
        Me.PanelSummary.TabIndex = 204
        Me.ContextMenuSummary.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIHideSummary})
        Me.MIHideSummary.Index = 0
        Me.MIHideSummary.Text = "Hide"
        Me.lblCompData.BackColor = System.Drawing.Color.Black
        Me.lblCompData.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompData.ForeColor = System.Drawing.Color.Lime
        Me.lblCompData.Location = New System.Drawing.Point(38, 178)
        Me.lblCompData.Name = "lblCompData"
        Me.lblCompData.Size = New System.Drawing.Size(178, 15)
        Me.lblCompData.TabIndex = 6
        Me.lblCompData.Text = "Company Data"
        Me.lblSumEmployee.BackColor = System.Drawing.Color.Black
        Me.lblSumEmployee.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumEmployee.ForeColor = System.Drawing.Color.Lime
        Me.lblSumEmployee.Location = New System.Drawing.Point(135, 28)
        Me.lblSumEmployee.Name = "lblSumEmployee"
        Me.lblSumEmployee.Size = New System.Drawing.Size(124, 140)
        Me.lblSumEmployee.TabIndex = 4
        Me.lblSumEmployee.Text = "Employee"
        Me.lblFields.BackColor = System.Drawing.Color.Black
        Me.lblFields.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFields.ForeColor = System.Drawing.Color.Lime
        Me.lblFields.Location = New System.Drawing.Point(8, 28)
        Me.lblFields.Name = "lblFields"
        Me.lblFields.Size = New System.Drawing.Size(125, 140)
        Me.lblFields.TabIndex = 3
        Me.lblFields.Text = "fields"
        Me.lblFields.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSummary.BackColor = System.Drawing.Color.Black
        Me.lblSummary.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSummary.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSummary.ForeColor = System.Drawing.Color.Lime
        Me.lblSummary.Name = "lblSummary"
        Me.lblSummary.Size = New System.Drawing.Size(262, 20)
        Me.lblSummary.TabIndex = 0
        Me.lblSummary.Text = "Summary"
        Me.lblSummary.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblSumComp.BackColor = System.Drawing.Color.Black
        Me.lblSumComp.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumComp.ForeColor = System.Drawing.Color.Lime
        Me.lblSumComp.Location = New System.Drawing.Point(8, 196)
        Me.lblSumComp.Name = "lblSumComp"
        Me.lblSumComp.Size = New System.Drawing.Size(125, 130)
        Me.lblSumComp.TabIndex = 1
        Me.lblSumComp.Text = "Summary"
        Me.lblSumComp.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSumCompData.BackColor = System.Drawing.Color.Black
        Me.lblSumCompData.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumCompData.ForeColor = System.Drawing.Color.Lime
        Me.lblSumCompData.Location = New System.Drawing.Point(135, 196)
        Me.lblSumCompData.Name = "lblSumCompData"
        Me.lblSumCompData.Size = New System.Drawing.Size(124, 130)
        Me.lblSumCompData.TabIndex = 2
        Me.lblSumCompData.Text = "Summary"
        Me.CheckBoxSummary.Checked = True
        Me.CheckBoxSummary.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSummary.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxSummary.Location = New System.Drawing.Point(523, 430)
        Me.CheckBoxSummary.Name = "CheckBoxSummary"
        Me.CheckBoxSummary.Size = New System.Drawing.Size(144, 17)
        Me.CheckBoxSummary.TabIndex = 205
        Me.CheckBoxSummary.Text = "Summary Info On"
        Me.lblTrial.BackColor = System.Drawing.Color.Transparent
        Me.lblTrial.Font = New System.Drawing.Font("Batang", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrial.Location = New System.Drawing.Point(152, 107)
        Me.lblTrial.Name = "lblTrial"
        Me.lblTrial.Size = New System.Drawing.Size(218, 77)
        Me.lblTrial.TabIndex = 116
        Me.lblTrial.Text = "Trial Version"
        Me.lblTrial.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.MIPurchase.Index = 0
        Me.MIPurchase.Text = "Purchase CompanyFlag"
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(650, 277)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelPrint, Me.PanelSummary, Me.CheckBoxSummary, Me.lblTest, Me.TabControlMain, Me.lblfind, Me.txtFind, Me.lbliComp, Me.BtnExit, Me.PanelPrintMode})
        Me.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Lime
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(-4, 0)
        Me.Menu = Me.MainMenu
        Me.Name = "Form1a"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CompanyFlag"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControlMain.ResumeLayout(False)
        Me.TabPageFront.ResumeLayout(False)
        Me.PanelBadgeFrontTabBG.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabPageBack.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabPageAddCompany.ResumeLayout(False)
        Me.TabPageAddEmployee.ResumeLayout(False)
        Me.PanelAddEmp.ResumeLayout(False)
        Me.TabPageCompany.ResumeLayout(False)
        Me.TabPageReview.ResumeLayout(False)
        CType(Me.myGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPrint.ResumeLayout(False)
        Me.PanelPrintMode.ResumeLayout(False)
        Me.PanelSummary.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
