' Stand-in for the Jet 4.0 OLE DB provider (System.Data.OleDb), which Mono does not have.
' It is compiled into each program, where these source types win over Mono's, and hands the
' work on to SQLite through Mono.Data.Sqlite: the .mdb file named in the connection string is
' an SQLite database. It does what Jet did and SQLite does not: the Data Source keeps the
' code's backslashes, a missing file is an error, "?" markers bind by position whatever their
' names, and "Select top n" becomes LIMIT n. Only the members the programs call are here.
Imports System.Collections.Generic
Imports System.Data
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Implements IDisposable
        Public ConnectionString As String
        Friend Inner As SqliteConnection

        ''' <summary>Opens the file named by Data Source. Writers wait up to 30 s for each other,
        ''' and the rollback journal keeps the file whole for a plain copy.</summary>
        Public Sub Open()
            Dim path As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
            path = Regex.Replace(path, "[\\/]+", "/")
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Could not find file '" & path & "'.", path)
            Inner = New SqliteConnection("Data Source=" & path & ";Default Timeout=30;Journal Mode=Delete")
            Inner.Open()
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        ''' <summary>Starts a transaction; closing the connection before Commit rolls it back.</summary>
        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction With {.Inner = Inner.BeginTransaction()}
        End Function

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Friend Class OleDbTransaction
        Friend Inner As SqliteTransaction
        Public Sub Commit()
            Inner.Commit()
        End Sub
    End Class

    Friend Class OleDbParameter
        Public Value As Object
    End Class

    Friend Class OleDbParameterCollection
        Private ReadOnly list As New List(Of OleDbParameter)
        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            list.Add(p)
            Return p
        End Function
        Public Sub Clear()
            list.Clear()
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return list(index)
            End Get
        End Property
    End Class

    Friend Class OleDbCommand
        Public Connection As OleDbConnection
        Public CommandText As String
        ''' <summary>As Jet asks; SQLite runs each command of a connection in its open transaction.</summary>
        Public Transaction As OleDbTransaction
        Public ReadOnly Parameters As New OleDbParameterCollection

        ''' <summary>The command in SQLite's terms: each "?" outside quotes becomes the next
        ''' positional parameter, and a leading "Select top n" becomes a trailing LIMIT n.</summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim sql As New StringBuilder
            Dim n As Integer = 0
            Dim quoted As Boolean = False
            For Each c As Char In CommandText
                If c = "'"c Then quoted = Not quoted
                If c = "?"c And Not quoted Then
                    sql.Append("@p" & n)
                    n += 1
                Else
                    sql.Append(c)
                End If
            Next
            Dim text As String = sql.ToString()
            Dim top As Match = Regex.Match(text, "^\s*select\s+top\s+(\d+)\s", RegexOptions.IgnoreCase)
            If top.Success Then text = "Select " & text.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
            Dim cmd As New SqliteCommand(text, Connection.Inner)
            For i As Integer = 0 To n - 1
                cmd.Parameters.AddWithValue("@p" & i, Parameters(i).Value)
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function
    End Class

    Friend Class OleDbDataReader
        Private ReadOnly inner As SqliteDataReader
        Friend Sub New(ByVal reader As SqliteDataReader)
            inner = reader
        End Sub
        Public Function Read() As Boolean
            Return inner.Read()
        End Function
        ''' <summary>A column by its position or by its name in any case.</summary>
        Default Public ReadOnly Property Item(ByVal column As Object) As Object
            Get
                If TypeOf column Is String Then Return inner.GetValue(inner.GetOrdinal(column))
                Return inner.GetValue(CInt(column))
            End Get
        End Property
        Public Function GetValue(ByVal index As Integer) As Object
            Return inner.GetValue(index)
        End Function
        Public Sub Close()
            inner.Close()
        End Sub
    End Class

    Friend Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand
        ''' <summary>Fills the set's first table; an open connection stays open.</summary>
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Using adapter As New SqliteDataAdapter(SelectCommand.ToSqlite())
                Return adapter.Fill(dataSet)
            End Using
        End Function
    End Class
End Namespace
