' Stand-in for the Access (Jet) engine behind System.Data.OleDb, which Mono does not implement.
' These classes carry only the members the program calls and hand the work on to SQLite through
' Mono.Data.Sqlite. The connection string's Data Source names the data file; when it is absent it
' is made from the SQL script of the same name ending in .sql beside it. Jet's "DELETE * FROM" is
' taken, and "?" parameters are bound by position whatever their name, as Jet does.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim parts As New Common.DbConnectionStringBuilder()
            parts.ConnectionString = connectionString
            Dim dataFile As String = CStr(parts("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            Inner = New SqliteConnection("Data Source=" & dataFile)
            Dim script As String = IO.Path.ChangeExtension(dataFile, ".sql")
            If Not IO.File.Exists(dataFile) AndAlso IO.File.Exists(script) Then
                Inner.Open()
                Using make As New SqliteCommand(IO.File.ReadAllText(script), Inner)
                    make.ExecuteNonQuery()
                End Using
                Inner.Close()
            End If
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Friend Shared Function FromJet(ByVal sql As String) As String
            Return Regex.Replace(sql, "DELETE\s+\*\s+FROM", "DELETE FROM", RegexOptions.IgnoreCase)
        End Function
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Inner As SqliteCommand
        Public ReadOnly Parameters As OleDbParameterCollection

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.New(New SqliteCommand(OleDbConnection.FromJet(commandText), connection.Inner))
        End Sub

        Friend Sub New(ByVal command As SqliteCommand)
            Inner = command
            Parameters = New OleDbParameterCollection(command)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly owner As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            owner = command
        End Sub

        ' Jet binds "?" by position, so the name is not passed on.
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqliteParameter
            Dim p As New SqliteParameter()
            p.Value = value
            owner.Parameters.Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbDataAdapter
        Friend ReadOnly Inner As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Inner = New SqliteDataAdapter(New SqliteCommand(OleDbConnection.FromJet(selectCommandText), selectConnection.Inner))
        End Sub

        Public WriteOnly Property UpdateCommand As OleDbCommand
            Set(ByVal value As OleDbCommand)
                Inner.UpdateCommand = value.Inner
            End Set
        End Property

        Public WriteOnly Property AcceptChangesDuringFill As Boolean
            Set(ByVal value As Boolean)
                Inner.AcceptChangesDuringFill = value
            End Set
        End Property

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Inner.Fill(dataSet)
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Inner.Fill(dataSet, srcTable)
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return Inner.Update(dataTable)
        End Function

        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Inner.Update(dataSet, srcTable)
        End Function
    End Class

    Public Class OleDbCommandBuilder
        Private ReadOnly Inner As SqliteCommandBuilder

        ' Rows are matched on their key alone, as a date in the row would fail the optimistic match.
        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Inner = New SqliteCommandBuilder(adapter.Inner)
            Inner.ConflictOption = ConflictOption.OverwriteChanges
        End Sub

        Public Function GetUpdateCommand() As OleDbCommand
            Return New OleDbCommand(Inner.GetUpdateCommand())
        End Function
    End Class

End Namespace
