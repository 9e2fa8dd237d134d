' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which exists on Windows only and which
' Mono does not implement. It holds only the members CALENDARIO calls and hands the work to SQLite
' through Mono.Data.Sqlite: here DATI.mdb is an SQLite file. It takes the program's SQL as Jet
' takes it: "?" markers bound by position whatever the parameter's name, and DELETE * FROM.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        ''' <summary>Only Data Source is read; a Windows path's backslashes are turned into this
        ''' system's separator. Like Jet, Open fails on a file that does not exist.</summary>
        Public Sub New(connectionString As String)
            Dim builder As New SqliteConnectionStringBuilder()
            For Each part As String In connectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso String.Equals(pair(0).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    builder.DataSource = pair(1).Trim().Replace("\"c, Path.DirectorySeparatorChar)
                End If
            Next
            builder.FailIfMissing = True
            Inner = New SqliteConnection(builder.ToString())
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>The name is not used: values bind to the "?" markers in the order they are added.</summary>
        Public Sub AddWithValue(parameterName As String, value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Inner As SqliteCommand

        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(commandText As String, connection As OleDbConnection)
            Inner = New SqliteCommand(Regex.Replace(commandText, "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase), connection.Inner)
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Bind()
            Return New OleDbDataReader(Inner.ExecuteReader())
        End Function

        ''' <summary>Returns the number of rows the statement touched.</summary>
        Public Function ExecuteNonQuery() As Integer
            Bind()
            Return Inner.ExecuteNonQuery()
        End Function

        Private Sub Bind()
            Inner.Parameters.Clear()
            For Each value As Object In Parameters.Values
                Inner.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Inner As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            Inner = reader
        End Sub

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Inner.HasRows
            End Get
        End Property

        Public ReadOnly Property Item(name As String) As Object
            Get
                Return Inner(name)
            End Get
        End Property

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

End Namespace
