' Stand-in for the System.Data.OleDb members that PrinoTo calls. Microsoft Jet 4.0 cannot run here,
' so the SQL is handed on to SQLite (Mono.Data.Sqlite): the file named by the connection string's
' Data Source is a SQLite database in this build.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Connection As SqliteConnection

        ' Only the Data Source of the Jet connection string is kept; a missing file is an error, as
        ' with Jet.
        Public Sub New(ByVal connectionString As String)
            Dim source As String = ""
            For Each part As String In connectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    source = pair(1).Trim()
                End If
            Next
            Connection = New SqliteConnection("Data Source=" & source & ";Version=3;FailIfMissing=True")
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New Collections.Generic.List(Of Object)

        ' Jet binds ? parameters by position, so the name is not used.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Sql As String
        Private ReadOnly Connection As OleDbConnection
        Private ReadOnly pParameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Sql = cmdText
            Me.Connection = connection
        End Sub

        Public ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return pParameters
            End Get
        End Property

        ' A bad query, such as one on a missing table, throws here.
        Public Function ExecuteReader() As OleDbDataReader
            Dim cmd As New SqliteCommand(Sql, Connection.Connection)
            For Each value As Object In pParameters.Values
                cmd.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            Return New OleDbDataReader(cmd.ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Reader As SqliteDataReader
        Private OnRow As Boolean = False

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.Reader = reader
        End Sub

        Public Function Read() As Boolean
            OnRow = Reader.Read()
            Return OnRow
        End Function

        ' As with Jet, a NULL value, a value that is not text, or no current row throws.
        Public Function GetString(ByVal ordinal As Integer) As String
            Dim value As Object = CurrentValue(ordinal)
            If TypeOf value Is String Then Return DirectCast(value, String)
            Throw New InvalidCastException("The value of column " & ordinal & " is not text.")
        End Function

        ' SQLite gives whole numbers (a count among them) as 64-bit values.
        Public Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(CurrentValue(ordinal))
        End Function

        Public Sub Close()
            Reader.Close()
        End Sub

        Private Function CurrentValue(ByVal ordinal As Integer) As Object
            If Not OnRow Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return Reader.GetValue(ordinal)
        End Function
    End Class

End Namespace
