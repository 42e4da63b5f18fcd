' A stand-in for Jet's System.Data.OleDb: Mono has no Jet provider, and its own OleDb throws on
' Open and in every connection's finalizer. These few classes do the work over SQLite through
' Mono.Data.Sqlite instead, and hold only the members the program calls.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        BSTR = 8
        Binary = 128
    End Enum

    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ' Only Data Source is used, with its "\" turned into this system's separator. Jet's other
        ' keys (Provider, password) mean nothing to SQLite.
        Public Sub Open()
            Dim file As String = ""
            For Each part As String In (ConnectionString & "").Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    file = kv(1).Trim.Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
            ' Like Jet, a missing file is an error rather than a new empty database.
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("Database not found: " & file, file)
            Sqlite = New SqliteConnection("Data Source=" & file)
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    ' Names are kept but not used: like OleDb, the values fill the "?" marks in the order added.
    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Overloads Function Add(name As String, type As OleDbType, size As Integer) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name}
            Add(p)
            Return p
        End Function

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .Value = value}
            Add(p)
            Return p
        End Function
    End Class

    ' Each execution builds its own SQLite command, so Dispose frees nothing and the same object
    ' can be set up and run again afterwards, as the program does.
    Public Class OleDbCommand
        Implements IDisposable

        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(sql As String, connection As OleDbConnection)
            CommandText = sql
            Me.Connection = connection
        End Sub

        Private Function Build() As SqliteCommand
            Dim c As New SqliteCommand(CommandText, Connection.Sqlite)
            For Each p As OleDbParameter In Parameters
                c.Parameters.Add(New SqliteParameter With {.Value = If(p.Value, DBNull.Value)})
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = Build()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Build())
        End Function

        ' SequentialAccess only saves memory with OleDb; here the whole row is read anyway.
        Public Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Return ExecuteReader()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly cmd As SqliteCommand
        Private ReadOnly rd As SqliteDataReader

        Friend Sub New(c As SqliteCommand)
            cmd = c
            rd = c.ExecuteReader()
        End Sub

        Public Function Read() As Boolean
            Return rd.Read()
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return rd(name)
            End Get
        End Property

        ' With a Nothing buffer it returns the field's whole length, as OleDb does.
        Public Function GetBytes(ordinal As Integer, fieldOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Dim data() As Byte = CType(rd.GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return data.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, data.Length - fieldOffset)))
            Array.Copy(data, fieldOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Sub Close()
            rd.Close()
            cmd.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

End Namespace
