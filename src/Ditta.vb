''' <summary>
''' Loads one company record from the ditta table when it is constructed, then exposes its fields
''' through read-only properties. The constructor runs the query on the shared connection cnMaestro,
''' so MaestroData.OpenDatabase must have opened it first. Only the first row is read, and a NULL
''' column leaves the matching field Nothing. If no row comes back, or the query fails, the error is
''' shown in a message box and the fields stay Nothing. SqlCe errors go to MaestroData.ShowErrors
''' and other errors to a plain message box, and the wait cursor is reset in Finally either way.
''' </summary>
Public Class Ditta

    Private myCode As String     'Codice Ditta
    Private myName As String     'Nome Ditta
    Private myInd_1 As String    'Indirizzo 1
    Private myInd_2 As String    'Indirizzo 2
    Private myPiva As String     'Partita IVA

    Sub New()

        Try
            Dim myCmd As SqlServerCe.SqlCeCommand = Nothing
            Dim myReader As SqlServerCe.SqlCeDataReader = Nothing

            Cursor.Current = Cursors.WaitCursor

            Dim strSql As String = "SELECT codice, ragione_sociale, indirizzo_1, indirizzo_2, piva from ditta"
            myCmd = New SqlServerCe.SqlCeCommand(strSql, cnMaestro)

            myReader = myCmd.ExecuteReader()

            myReader.Read()
            If Not myReader.IsDBNull(0) Then myCode = myReader.GetValue(0).ToString()
            If Not myReader.IsDBNull(1) Then myName = myReader.GetValue(1).ToString()
            If Not myReader.IsDBNull(2) Then myInd_1 = myReader.GetValue(2).ToString()
            If Not myReader.IsDBNull(3) Then myInd_2 = myReader.GetValue(3).ToString()
            If Not myReader.IsDBNull(4) Then myPiva = myReader.GetValue(4).ToString()

            myCmd.Dispose()
            myReader.Dispose()
            Cursor.Current = Cursors.Default

        Catch ex As SqlServerCe.SqlCeException
            MaestroData.ShowErrors(ex)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Public ReadOnly Property Codice() As String
        Get
            Return myCode
        End Get
    End Property

    Public ReadOnly Property RagioneSociale() As String
        Get
            Return myName
        End Get
    End Property

    Public ReadOnly Property Indirizzo_1() As String
        Get
            Return myInd_1
        End Get
    End Property

    Public ReadOnly Property Indirizzo_2() As String
        Get
            Return myInd_2
        End Get
    End Property

    Public ReadOnly Property PartitaIVA() As String
        Get
            Return myPiva
        End Get
    End Property

End Class
