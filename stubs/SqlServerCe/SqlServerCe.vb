' Stand-in for Microsoft SQL Server Compact (System.Data.SqlServerCe), which runs only on Windows.
' It keeps the members that AutoFile calls and hands the work to SQLite through Mono.Data.Sqlite;
' the database file AutoFilePlus.sdf is an SQLite file made from src/AutoFile.sql.
Imports System.Collections.Generic
Imports System.IO
Imports Mono.Data.Sqlite

<Flags()> Public Enum ResultSetOptions
    Updatable = 1
    Scrollable = 2
    Sensitive = 4
    Insensitive = 8
End Enum

Public Class SqlCeConnection
    Friend Inner As SqliteConnection

    ' Takes "Data Source =<path>". A missing file is refused, as SQL Server CE did; no empty
    ' database is made.
    Public Sub New(ByVal connectionString As String)
        Dim path As String = connectionString.Substring(connectionString.IndexOf("="c) + 1).Trim()
        If System.IO.Path.DirectorySeparatorChar <> "\"c Then path = path.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
        Inner = New SqliteConnection("Data Source=" & path & ";FailIfMissing=True")
    End Sub

    Public Sub Open()
        Inner.Open()
    End Sub
End Class

Public Class SqlCeParameter
    Friend Name As String
    Friend Value As Object

    Public Sub New(ByVal parameterName As String, ByVal value As Object)
        Name = parameterName
        Me.Value = value
    End Sub
End Class

Public Class SqlCeParameterCollection
    Friend Items As New List(Of SqlCeParameter)

    Public Function Add(ByVal value As SqlCeParameter) As SqlCeParameter
        Items.Add(value)
        Return value
    End Function

    Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqlCeParameter
        Return Add(New SqlCeParameter(parameterName, value))
    End Function

    Public Sub Clear()
        Items.Clear()
    End Sub
End Class

Public Class SqlCeCommand
    Public Property Connection As SqlCeConnection
    Public Property CommandText As String
    Public ReadOnly Property Parameters As New SqlCeParameterCollection

    Public Sub New()
    End Sub

    Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
        Me.CommandText = commandText
        Me.Connection = connection
    End Sub

    Private Function MakeCommand() As SqliteCommand
        Dim cmd As New SqliteCommand(CommandText, Connection.Inner)
        For Each p As SqlCeParameter In Parameters.Items
            cmd.Parameters.Add(New SqliteParameter(p.Name, p.Value))
        Next
        Return cmd
    End Function

    Public Function ExecuteNonQuery() As Integer
        Using cmd As SqliteCommand = MakeCommand()
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Function ExecuteReader() As SqlCeDataReader
        Return New SqlCeDataReader(MakeCommand())
    End Function

    ''' <summary>
    ''' The options are ignored, and the result is a read-only, forward-only reader over rows
    ''' already fetched. SQL Server Compact's result sets can be scrollable and updatable.
    ''' </summary>
    Public Function ExecuteResultSet(ByVal options As ResultSetOptions) As SqlCeResultSet
        Return New SqlCeResultSet(MakeCommand())
    End Function
End Class

' Reads every row when the command runs, so the connection is free for other commands while the
' caller walks the rows.
Public Class SqlCeDataReader
    Private ReadOnly rows As New List(Of Object())
    Private position As Integer = -1

    Friend Sub New(ByVal cmd As SqliteCommand)
        Using cmd
            Using rdr As SqliteDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    Dim values(rdr.FieldCount - 1) As Object
                    rdr.GetValues(values)
                    rows.Add(values)
                End While
            End Using
        End Using
    End Sub

    Public ReadOnly Property HasRows As Boolean
        Get
            Return rows.Count > 0
        End Get
    End Property

    Public Function Read() As Boolean
        position += 1
        Return position < rows.Count
    End Function

    ''' <summary>
    ''' Close does nothing here, because the rows were copied and the SQLite reader was closed when
    ''' the command ran.
    ''' </summary>
    Public Sub Close()
    End Sub

    Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
        Get
            Return GetValue(ordinal)
        End Get
    End Property

    Public Function GetValue(ByVal ordinal As Integer) As Object
        If position < 0 OrElse position >= rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
        Return rows(position)(ordinal)
    End Function

    Public Function GetString(ByVal ordinal As Integer) As String
        Return DirectCast(GetValue(ordinal), String)
    End Function

    Public Function GetInt16(ByVal ordinal As Integer) As Short
        Return Convert.ToInt16(GetValue(ordinal))
    End Function
End Class

Public Class SqlCeResultSet
    Inherits SqlCeDataReader

    Friend Sub New(ByVal cmd As SqliteCommand)
        MyBase.New(cmd)
    End Sub
End Class
