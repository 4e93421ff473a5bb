' Stand-in for Jet's OLE DB provider (System.Data.OleDb), which Mono does not have: only the members
' the lookup component and the licence manager call. The file named by "Data Source" is opened as an
' SQLite database (backslashes turned to slashes); the Jet password is not checked.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Friend Connection As SqliteConnection

        Public Sub New(ByVal ConnectionString As String)
            Dim Source As String = ""
            For Each Part As String In ConnectionString.Split(";"c)
                Dim Pair() As String = Part.Split(New Char() {"="c}, 2)
                If Pair.Length = 2 AndAlso Pair(0).Trim().ToUpperInvariant() = "DATA SOURCE" Then Source = Pair(1).Trim()
            Next
            Connection = New SqliteConnection("Data Source=" & Source.Replace("\"c, "/"c) & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Command As SqliteCommand

        Public Sub New(ByVal Sql As String, ByVal Connection As OleDbConnection)
            Command = New SqliteCommand(Sql, Connection.Connection)
            Parameters = New OleDbParameterCollection(Command)
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Command.ExecuteReader())
        End Function
    End Class

    ' OLE DB parameters are positional ("?"), as in SQLite.
    Public Class OleDbParameterCollection
        Private ReadOnly Command As SqliteCommand

        Friend Sub New(ByVal Command As SqliteCommand)
            Me.Command = Command
        End Sub

        Public Sub AddWithValue(ByVal Name As String, ByVal Value As Object)
            Command.Parameters.Add(New SqliteParameter With {.Value = Value})
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Reader As SqliteDataReader

        Friend Sub New(ByVal Reader As SqliteDataReader)
            Me.Reader = Reader
        End Sub

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return Reader(Name)
            End Get
        End Property

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class

End Namespace
