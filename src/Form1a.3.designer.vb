Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContextMenuLabel As System.Windows.Forms.ContextMenu
    Friend WithEvents txtMI As System.Windows.Forms.TextBox
    Friend WithEvents txtDivision As System.Windows.Forms.TextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents MIChangePic As System.Windows.Forms.MenuItem
    Friend WithEvents lblDivision As System.Windows.Forms.Label
    Friend WithEvents txtPosition1 As System.Windows.Forms.TextBox
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents ContextMenuPicBox As System.Windows.Forms.ContextMenu
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents LblPrint1 As System.Windows.Forms.Label
    Friend WithEvents PrintCompPicBox As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPrint6 As System.Windows.Forms.Label
    Friend WithEvents lblPrint7 As System.Windows.Forms.Label
    Friend WithEvents TabControlMain As System.Windows.Forms.TabControl
    Friend WithEvents lblPrint5 As System.Windows.Forms.Label
    Friend WithEvents lblPrint4 As System.Windows.Forms.Label
    Friend WithEvents lblPrint3 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyWebsite As System.Windows.Forms.TextBox
    Friend WithEvents lblPrint2 As System.Windows.Forms.Label
    Friend WithEvents PrintEmpPicBox As System.Windows.Forms.PictureBox
    Friend WithEvents PanelPrint As System.Windows.Forms.Panel
    Friend WithEvents txtCompanyFloor As System.Windows.Forms.TextBox
    Friend WithEvents BtnEditEmp As System.Windows.Forms.Button
    Friend WithEvents PanelAddEmp As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyEMail As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyDivision As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyFrontLogoHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAddEmpCompany As System.Windows.Forms.ComboBox
    Friend WithEvents txtCompanyStreet As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddEmpTelExt As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddEmpCoID As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddEmpFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox

End Class
