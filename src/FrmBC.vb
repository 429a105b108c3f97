''' <summary>
''' Prints a card panel. PrintMe searches the form's top-level controls for the one named
''' "BCPanel0", gives it to clsBusinessCardPrint in portrait and prints it; the print menu item only
''' calls PrintMe. If no top-level control has that name, the panel passed is Nothing. Each FrmBC
''' also creates its own Form1a in a field.
''' </summary>
Public Class FrmBC
    Inherits System.Windows.Forms.Form

    Private Form1 As New Form1a

    Private Sub frmBC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub PrintMe()
        Dim BCPrint01 As New clsBusinessCardPrint
        Dim strControlName, strTarget As String
        Dim iControlCount, iCount As Integer
        Dim panSource As Panel
        strTarget = "BCPanel0"
        iControlCount = Me.Controls.Count
        For iCount = 0 To (iControlCount - 1)
            strControlName = Me.Controls.Item(iCount).Name
            If Me.Controls.Item(iCount).Name = strTarget Then
                panSource = Me.Controls.Item(iCount)
            End If
        Next
        BCPrint01.Panel = panSource
        BCPrint01.Landscape = False
        BCPrint01.Print()
    End Sub

    Private Sub MIBCPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIBCPrint.Click
        PrintMe()

    End Sub
End Class
