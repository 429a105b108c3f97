Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
