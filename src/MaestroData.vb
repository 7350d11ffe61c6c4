' Opens the local SQL Server Compact database file and keeps the connection in cnMaestro, which is
' not a member of this class and which other classes such as Ditta query directly. GetInstance
' hands out one lazily created shared object. OpenDatabase must run before Close or
' MaestroConnection, because both read cnMaestro. ShowErrors is shared, so any caller can report a
' SqlCeException without an instance. The article dataset, table and adapter are only ever set to
' Nothing here.
Imports System.Data.SqlServerCe
Imports System.Text

Public Class MaestroData

    Private local_DatabaseFile As String
    Private local_ConnString As String

    Private dsArticoli As DataSet
    Private dtArticoli As DataTable
    Private daArticolo As SqlCeDataAdapter

    ''' <summary>
    ''' Backing field for GetInstance; New is still Public, so other instances can exist, but all of
    ''' them use the same cnMaestro.
    ''' </summary>
    Private Shared Instance As MaestroData = Nothing

    '===================================================================
    ' Costructor.
    '===================================================================
    Public Sub New()
        dsArticoli = Nothing
        dtArticoli = Nothing
        daArticolo = Nothing
    End Sub

    Public Function OpenDatabase() As Boolean

        Try

            ' The directory and file name are joined with no separator added, so DIR_WORK_CE has
            ' to end with one.
            local_DatabaseFile = DIR_WORK_CE & DATABASE_NOME_CE
            local_ConnString = "Data Source= " & local_DatabaseFile

            ' Each call builds a new connection and overwrites cnMaestro, which Ditta and
            ' MaestroConnection then read.
            cnMaestro = New SqlCeConnection(local_ConnString)

            '   Database Opened Check
            If cnMaestro.State = ConnectionState.Closed Then cnMaestro.Open()

            Return True

        Catch sqlExc As SqlCeException
            ' The error is reported to the user here and False is returned, so the caller can stop
            ' instead of querying an unopened database.
            ShowErrors(sqlExc)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SqlCeData")
            Return False
        End Try

    End Function

    Public Overloads Sub Finalize()
        MyBase.Finalize()
    End Sub

    '===================================================================
    '   Close the Local SqlServerCe Database.
    '===================================================================
    Public Sub Close()
        ' Needs OpenDatabase to have run first so that cnMaestro is set; a connection in any state
        ' other than Open is left as it is.
        If cnMaestro.State = ConnectionState.Open Then cnMaestro.Close()
    End Sub

    Public Shared Function GetInstance() As MaestroData
        If Instance Is Nothing Then
            Instance = New MaestroData()
        End If
        Return Instance
    End Function

    ReadOnly Property MaestroConnection() As SqlCeConnection
        Get
            Return cnMaestro
        End Get
    End Property

    ReadOnly Property MaestroDataSet() As DataSet
        Get
            Return dsArticoli
        End Get
    End Property

    ReadOnly Property LocalDatabaseFile() As String
        Get
            Return local_DatabaseFile
        End Get
    End Property

    ReadOnly Property LocalConnString() As String
        Get
            Return local_ConnString
        End Get
    End Property

    '===================================================================
    ' Methods.
    '===================================================================
    Friend Shared Sub ShowErrors(ByVal e As SqlCeException)
        Dim errorCollection As SqlCeErrorCollection = e.Errors
        Dim bld As New StringBuilder()
        Dim sError As SqlCeError
        ' Any inner exception is shown in its own message box before the per-error details.
        Dim ex As Exception = e.InnerException
        If ex IsNot Nothing Then
            MessageBox.Show("Inner Exception: " & ex.ToString(), "SqlCeData")
        End If
        ' Shows one message box per SqlCeError, and the builder is cleared after each one so that
        ' every box holds only its own error's lines.
        For Each sError In errorCollection
            ' ToString("X") prints the HResult in hexadecimal.
            bld.Append(vbCr & " Error Code: " & sError.HResult.ToString("X"))
            bld.Append(vbCr & " Message   : " & sError.Message)
            bld.Append(vbCr & " Minor Err.: " & sError.NativeError)
            bld.Append(vbCr & " Source    : " & sError.Source)

            For Each numPar As Integer In sError.NumericErrorParameters
                ' Zero numeric parameters and empty string parameters are skipped as unused slots,
                ' so only parameters with content are listed.
                If numPar <> 0 Then
                    bld.Append(vbCr & " Num. Par. : " & numPar.ToString())
                End If
            Next

            For Each errPar As String In sError.ErrorParameters
                If errPar <> String.Empty Then
                    bld.Append(vbCr & " Err. Par. : " & errPar)
                End If
            Next

            MessageBox.Show(bld.ToString(), "SqlCeData")
            bld.Remove(0, bld.Length)
        Next
    End Sub

End Class
