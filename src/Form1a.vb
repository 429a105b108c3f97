' Holds the field declarations for a Windows Forms form. The controls are declared WithEvents, so
' handlers can attach to them with Handles clauses. The data-access state centres on one OleDb
' connection and many parallel sets of DataSet, SQL command string, OleDbDataAdapter and
' OleDbCommandBuilder: seven numbered "Front" sets, eight numbered "Back" sets, and separate
' company, grid and criteria sets. Arrays are typed to hold each family of these objects, and
' Boolean flags record unsaved edits and summary preferences. A shell32 entry point is also
' declared for calling from the form.
Partial Public Class Form1a
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Friend makes each control reachable from anywhere in the assembly, and WithEvents lets
    ''' Handles clauses bind their events; reassigning a field moves those bindings to the new
    ''' control.
    ''' </summary>
    Friend WithEvents MIPurchase As System.Windows.Forms.MenuItem
    Friend WithEvents lblTrial As System.Windows.Forms.Label
    Friend WithEvents ButtonNewCompDel As System.Windows.Forms.Button
    Friend WithEvents MIBackViewBusCards As System.Windows.Forms.MenuItem
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents lblCompanyCounter As System.Windows.Forms.Label
    Friend WithEvents btnPreviousCompany As System.Windows.Forms.Button
    Friend WithEvents btnNextCompany As System.Windows.Forms.Button
    Friend WithEvents btnUpdateCompany As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyPOBox As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyState As System.Windows.Forms.TextBox
    Friend WithEvents txtCompanyCity As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddEmpExpDate As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddEmpEMail As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddEmpLastName As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddEmpTitle As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddEmpDLNum As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddEmpMI As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddEmpDivision As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddEmpPosition As System.Windows.Forms.TextBox
    Friend WithEvents LblLine As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents lblPrint8 As System.Windows.Forms.Label
    Friend WithEvents btnPrintModePrintBack As System.Windows.Forms.Button
    Friend WithEvents PictureBoxAddEmp As System.Windows.Forms.PictureBox
    Friend WithEvents BtnAddEmpDone As System.Windows.Forms.Button
    Friend WithEvents btnPrintModePrintFront As System.Windows.Forms.Button
    Friend WithEvents BtnAddEmpAbort As System.Windows.Forms.Button
    Friend WithEvents BtnPrintModeAbort As System.Windows.Forms.Button
    Friend WithEvents PanelPrintMode As System.Windows.Forms.Panel
    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents BtnBackCreditCard As System.Windows.Forms.Button
    Friend WithEvents MenuFilePrintPreviewBack As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuAddEmpPicBox As System.Windows.Forms.ContextMenu
    Friend WithEvents MIAddEmpAddPic As System.Windows.Forms.MenuItem
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents MenuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFilePrintFront As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFilePrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFilePrintBack As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFileAbortPrint As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' The designer-pattern container field; it stays Nothing unless something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#End Region

    ''' <summary>
    ''' These three counters start at 0. iGlobPos is a different field from the public GlobPos
    ''' declared further down.
    ''' </summary>
    Private iTablePos, iGlobPos, iCompPos As Integer
    ''' <summary>
    ''' In VB.NET a comma list ending in one As clause gives that type to every name, so all of
    ''' these are DataSet references, each Nothing until assigned.
    ''' </summary>
    Private DSGlobal, DSCompany, DSFront1, DSFront2, DSFront3, DSFront4, DSFront5, DSFront6, DSFront7 As DataSet
    Private DSBack1, DSBack2, DSBack3, DSBack4, DSBack5, DSBack6, DSBack7, DSBack8 As DataSet
    ''' <summary>
    ''' Arrays declared without bounds are Nothing until assigned or ReDim'd, so indexing them first
    ''' raises NullReferenceException.
    ''' </summary>
    Private DSFrontArray() As DataSet
    Private DSBackArray() As DataSet

    Private DSmyGrid As DataSet
    Private DSCriteria As DataSet


    ''' <summary>
    ''' The strings in this group start as Nothing, not empty, so string members called on them fail
    ''' until they are set.
    ''' </summary>
    Dim stPrintSide As String
    Dim stPath As String
    Dim stFrontEmployeePic As String

    Dim ConnString As String
    ''' <summary>
    ''' One shared connection; every adapter that uses it depends on its connection string being set
    ''' first.
    ''' </summary>
    Dim connect As OleDb.OleDbConnection

    ''' <summary>
    ''' The same one-As rule applies here, so every name on this line is a String.
    ''' </summary>
    Private command, CommandComp, CommandFront1, CommandFront2, CommandFront3, CommandFront4, CommandFront5, CommandFront6, CommandFront7 As String
    Private CommandBack1, CommandBack2, CommandBack3, CommandBack4, CommandBack5, CommandBack6, CommandBack7, CommandBack8 As String
    Private CommandmyGrid As String
    Dim CommandCriteria As String
    ''' <summary>
    ''' Both names carry the array parentheses, so each is a String array and starts as Nothing.
    ''' </summary>
    Private CommandFrontArray(), CommandBackArray() As String

    Dim boolHasChanges As Boolean  'this variable will serve as a flag to help us determine when the data has
    Dim boolCoHasChanges As Boolean  'been edited and ensure the changes are saved
    Dim SummaryShow As Boolean  'flag to determine if Company Summary is shown
    Dim SummarySave As Boolean  'flag to determine if preference for showing Company Summary shoud be saved

    ''' <summary>
    ''' Each command builder is paired with the adapter declared just above it. An
    ''' OleDbCommandBuilder derives the insert, update and delete commands from its adapter's
    ''' select, so that select must return a primary key or unique column for Update to work.
    ''' </summary>
    Dim adaptor As OleDb.OleDbDataAdapter
    Dim cmdBuilder As OleDb.OleDbCommandBuilder
    Dim adaptorComp As OleDb.OleDbDataAdapter
    Dim cmdBuilderComp As OleDb.OleDbCommandBuilder

    ''' <summary>
    ''' One adapter and builder pair for each of the seven Front DataSets, following the same
    ''' pairing rule.
    ''' </summary>
    Dim adaptorFront1 As OleDb.OleDbDataAdapter
    Dim cmdBuilderFront1 As OleDb.OleDbCommandBuilder
    Dim adaptorFront2 As OleDb.OleDbDataAdapter
    Dim cmdBuilderFront2 As OleDb.OleDbCommandBuilder
    Dim adaptorFront3 As OleDb.OleDbDataAdapter
    Dim cmdBuilderFront3 As OleDb.OleDbCommandBuilder
    Dim adaptorFront4 As OleDb.OleDbDataAdapter
    Dim cmdBuilderFront4 As OleDb.OleDbCommandBuilder
    Dim adaptorFront5 As OleDb.OleDbDataAdapter
    Dim cmdBuilderFront5 As OleDb.OleDbCommandBuilder
    Dim adaptorFront6 As OleDb.OleDbDataAdapter
    Dim cmdBuilderFront6 As OleDb.OleDbCommandBuilder
    Dim adaptorFront7 As OleDb.OleDbDataAdapter
    Dim cmdBuilderFront7 As OleDb.OleDbCommandBuilder

    ''' <summary>
    ''' Eight pairs for the Back side, one more than the Front side, matching the eight Back
    ''' DataSets.
    ''' </summary>
    Dim adaptorBack1 As OleDb.OleDbDataAdapter
    Dim cmdBuilderBack1 As OleDb.OleDbCommandBuilder
    Dim adaptorBack2 As OleDb.OleDbDataAdapter
    Dim cmdBuilderBack2 As OleDb.OleDbCommandBuilder
    Dim adaptorBack3 As OleDb.OleDbDataAdapter
    Dim cmdBuilderBack3 As OleDb.OleDbCommandBuilder
    Dim adaptorBack4 As OleDb.OleDbDataAdapter
    Dim cmdBuilderBack4 As OleDb.OleDbCommandBuilder
    Dim adaptorBack5 As OleDb.OleDbDataAdapter
    Dim cmdBuilderBack5 As OleDb.OleDbCommandBuilder
    Dim adaptorBack6 As OleDb.OleDbDataAdapter
    Dim cmdBuilderBack6 As OleDb.OleDbCommandBuilder
    Dim adaptorBack7 As OleDb.OleDbDataAdapter
    Dim cmdBuilderBack7 As OleDb.OleDbCommandBuilder
    Dim adaptorBack8 As OleDb.OleDbDataAdapter
    Dim cmdBuilderBack8 As OleDb.OleDbCommandBuilder

    ''' <summary>
    ''' These arrays start as Nothing. Keeping their slots aligned with the DataSet and command
    ''' arrays is what lets code use one index across all of them.
    ''' </summary>
    Private AdaptorFrontArray() As OleDb.OleDbDataAdapter
    Private AdaptorBackArray() As OleDb.OleDbDataAdapter
    Private cmdBuilderFrontArray() As OleDb.OleDbCommandBuilder
    Private cmdBuilderBackArray() As OleDb.OleDbCommandBuilder

    ''' <summary>
    ''' Label arrays, also Nothing until they are filled.
    ''' </summary>
    Private lblFrontArray() As Label
    Private lblBackArray() As Label

    ''' <summary>
    ''' The only Public field in this part. Code outside the form can read or change it.
    ''' </summary>
    Public GlobPos As Integer
    Dim Print_Image As Image


#Region " Handling Mouse wheel event "
    ''' <summary>
    ''' Both fields stay Nothing until they are created.
    ''' </summary>
    Private wheelEvents As WheelEventClass
    Private wheelHandler As MouseWheelEventHandler

    ''' <summary>
    ''' A Declare statement is implicitly Shared. With no Ansi or Unicode modifier it marshals
    ''' strFileName as an ANSI string, and the two unnamed Int32 arguments go to the export
    ''' unchanged.
    ''' </summary>
    Private Declare Function OpenWithDialog Lib "shell32.dll" Alias "OpenAs_RunDLL" (ByVal hWndOwner As IntPtr, ByVal dwUnknown1 As Int32, ByVal strFileName As String, ByVal dwUnknown2 As Int32) As Int32

#End Region

End Class
