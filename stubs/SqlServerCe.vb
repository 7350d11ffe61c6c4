' Stand-in for System.Data.SqlServerCe (SQL Server Compact), which can't be had here: only the
' members that the program calls, each handed on to SQLite through Mono.Data.Sqlite. Every SQLite
' error reaches the caller as a SqlCeException that carries SQLite's message and code.
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Friend ReadOnly Connection As SqliteConnection

        ' "Data Source= \PROGRAMMI\MAESTRO\MAESTRO.SDF": native SQLite doesn't see MONO_IOMAP, so the
        ' path takes "/" for "\". As on the device, a database file that doesn't exist fails to open.
        Public Sub New(ByVal connectionString As String)
            Dim file As String = connectionString.Substring(connectionString.IndexOf("=") + 1).Trim().Replace("\", "/")
            Connection = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Connection.State
            End Get
        End Property

        Public Sub Open()
            SqlCeException.Run(Function()
                                   Connection.Open()
                                   Return True
                               End Function)
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub

        Public Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand("", Me)
        End Function
    End Class

    Public Class SqlCeCommand
        Private ReadOnly command As SqliteCommand

        Public Sub New(ByVal sql As String, ByVal connection As SqlCeConnection)
            command = New SqliteCommand(sql, connection.Connection)
            Parameters = New SqlCeParameterCollection(command)
        End Sub

        Public Property CommandText() As String
            Get
                Return command.CommandText
            End Get
            Set(ByVal value As String)
                command.CommandText = value
            End Set
        End Property

        Public ReadOnly Property Parameters() As SqlCeParameterCollection

        ' The rows are read at once and SQLite's statement is closed, so no statement stays open
        ' between calls (an open one would hold back the commit of later writes).
        Public Function ExecuteReader() As SqlCeDataReader
            Return SqlCeException.Run(
                Function()
                    Dim rows As New List(Of Object())
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        While reader.Read()
                            Dim row(reader.FieldCount - 1) As Object
                            reader.GetValues(row)
                            rows.Add(row)
                        End While
                        Return New SqlCeDataReader(reader.FieldCount, rows)
                    End Using
                End Function)
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return SqlCeException.Run(Function() command.ExecuteNonQuery())
        End Function

        Public Sub Dispose()
            command.Dispose()
        End Sub
    End Class

    Public Class SqlCeParameter
        Friend ReadOnly Name As String
        Friend ReadOnly Value As Object

        Public Sub New(ByVal parameterName As String, ByVal value As Object)
            Name = parameterName
            Me.Value = value
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Private ReadOnly command As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            Me.command = command
        End Sub

        Public Function Add(ByVal parameter As SqlCeParameter) As SqlCeParameter
            command.Parameters.AddWithValue(parameter.Name, parameter.Value)
            Return parameter
        End Function
    End Class

    Public Class SqlCeDataReader
        Private ReadOnly rows As List(Of Object())
        Private position As Integer = -1

        Friend Sub New(ByVal fieldCount As Integer, ByVal rows As List(Of Object()))
            Me.FieldCount = fieldCount
            Me.rows = rows
        End Sub

        Public ReadOnly Property FieldCount() As Integer

        Public Function Read() As Boolean
            position += 1
            Return position < rows.Count
        End Function

        ' With no current row, as after a Read that returned False, reading a column throws.
        Public Function GetValue(ByVal i As Integer) As Object
            If position < 0 OrElse position >= rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return rows(position)(i)
        End Function

        Public Function IsDBNull(ByVal i As Integer) As Boolean
            Return TypeOf GetValue(i) Is DBNull
        End Function

        ''' <summary>
        ''' Does nothing here, since ExecuteReader has already copied the rows and closed the SQLite
        ''' reader; the SQL Server Compact reader releases its open cursor on Dispose.
        ''' </summary>
        Public Sub Dispose()
        End Sub
    End Class

    Public Class SqlCeDataAdapter
        Private ReadOnly adapter As SqliteDataAdapter

        Public Sub New(ByVal sql As String, ByVal connection As SqlCeConnection)
            adapter = New SqliteDataAdapter(sql, connection.Connection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return SqlCeException.Run(Function() adapter.Fill(dataSet, srcTable))
        End Function

        Public Sub Dispose()
            adapter.Dispose()
        End Sub
    End Class

    Public Class SqlCeException
        Inherits Exception

        Public ReadOnly Errors As SqlCeErrorCollection

        Private Sub New(ByVal e As SqliteException)
            MyBase.New(e.Message)
            Errors = New SqlCeErrorCollection(New SqlCeError(e))
        End Sub

        Friend Shared Function Run(Of T)(ByVal work As Func(Of T)) As T
            Try
                Return work()
            Catch e As SqliteException
                Throw New SqlCeException(e)
            End Try
        End Function
    End Class

    Public Class SqlCeErrorCollection
        Inherits ObjectModel.ReadOnlyCollection(Of SqlCeError)

        ''' <summary>
        ''' Always holds exactly one error, the one built from the SQLite exception, whereas SQL
        ''' Server Compact can report several errors in one collection.
        ''' </summary>
        Friend Sub New(ByVal e As SqlCeError)
            MyBase.New({e})
        End Sub
    End Class

    Public Class SqlCeError
        ''' <summary>
        ''' Every error gets this same code, and the two parameter arrays below stay zeros and empty
        ''' strings, whereas SQL Server Compact fills all three from the error that occurred.
        ''' </summary>
        Public ReadOnly HResult As Integer = &H80004005 'E_FAIL
        Public ReadOnly Message As String
        ''' <summary>
        ''' Takes whatever ErrorCode the SqliteException holds, not a SQL Server Compact native
        ''' error number.
        ''' </summary>
        Public ReadOnly NativeError As Integer
        Public ReadOnly Source As String
        Public ReadOnly NumericErrorParameters As Integer() = {0, 0, 0}
        Public ReadOnly ErrorParameters As String() = {"", "", ""}

        Friend Sub New(ByVal e As SqliteException)
            Message = e.Message
            NativeError = e.ErrorCode
            Source = e.Source
        End Sub
    End Class

End Namespace
