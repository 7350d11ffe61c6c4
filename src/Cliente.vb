''' <summary>
''' Holds one row of clienti, read by the Integer constructor, which copies codcliente, descrizione,
''' indirizzo_1, indirizzo_2 and piva into private fields that the read-only properties return. A
''' NULL column leaves its field Nothing, and the empty constructor leaves all of them Nothing.
''' InsertNew takes a new code from the counter in codici through GetNewCodice, inserts a clienti
''' row with it and stores it back in codici. Errors are shown to the user instead of being thrown,
''' and InsertNew reports them as -1.
''' </summary>
Public Class Cliente
    Private myCode As String
    Private myName As String
    Private myInd_1 As String
    Private myInd_2 As String
    Private myPartitaIVA As String

    Sub New()

    End Sub

    ''' <summary>
    ''' If no client has that code, Read returns False and the first column check throws. The error
    ''' is shown and every field stays Nothing. The Finally block resets the cursor on both paths.
    ''' </summary>
    Sub New(ByVal codcliente As Integer)

        Try
            Dim command As SqlServerCe.SqlCeCommand = Nothing
            Dim dr As SqlServerCe.SqlCeDataReader = Nothing
            Cursor.Current = Cursors.WaitCursor
            Dim SQl As String = "SELECT codcliente, descrizione, indirizzo_1, indirizzo_2, piva from clienti "
            SQl = SQl & "where codcliente =" & codcliente
            command = New SqlServerCe.SqlCeCommand(SQl, cnMaestro)
            dr = command.ExecuteReader()
            dr.Read()
            If dr.IsDBNull(0) = False Then
                myCode = dr.GetValue(0).ToString
            End If
            If dr.IsDBNull(1) = False Then
                myName = dr.GetValue(1).ToString
            End If
            If dr.IsDBNull(2) = False Then
                myInd_1 = dr.GetValue(2).ToString
            End If
            If dr.IsDBNull(3) = False Then
                myInd_2 = dr.GetValue(3).ToString
            End If
            If dr.IsDBNull(4) = False Then
                myPartitaIVA = dr.GetValue(4).ToString
            End If
            command.Dispose()
            dr.Dispose()
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#Region "Proprieta"
    ReadOnly Property Codice() As String
        Get
            Return myCode
        End Get
    End Property
    ReadOnly Property RagioneSociale() As String
        Get
            Return myName
        End Get
    End Property
    ReadOnly Property Indirizzo_1() As String
        Get
            Return myInd_1
        End Get
    End Property
    ReadOnly Property Indirizzo_2() As String
        Get
            Return myInd_2
        End Get
    End Property
    ReadOnly Property PartitaIVA() As String
        Get
            Return myPartitaIVA
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Returns the new code, or -1. The clienti row is written before codici is updated: when
    ''' codici holds 17, the row gets 18 and codici becomes 18. If the update fails after the
    ''' insert, codici keeps 17 and the next call picks 18 again.
    ''' </summary>
    Public Function InsertNew(ByVal descrizione As String) As Integer
        Dim command As SqlServerCe.SqlCeCommand = Nothing
        Try
            ' A failed read in GetNewCodice gives 0, and nothing is inserted.
            Dim nuovoCodice As Integer
            nuovoCodice = GetNewCodice()
            If nuovoCodice = 0 Then Return -1

            Dim SQl As String = "INSERT into clienti (codcliente,descrizione) " & _
                         " values (" & nuovoCodice & ", @descrizione)"
            command = New SqlServerCe.SqlCeCommand(SQl, cnMaestro)
            command.CommandText = sql
            command.Parameters.Add(New SqlServerCe.SqlCeParameter("@descrizione", "" & descrizione))
            command.ExecuteNonQuery()
            command.Dispose()

            ' With no WHERE clause every row of codici gets the new value, while GetNewCodice
            ' reads only the first row the query returns.
            SQl = "UPDATE CODICI" & _
            " SET codice = " & nuovoCodice
            command = New SqlServerCe.SqlCeCommand(SQl, cnMaestro)
            command.CommandText = sql
            command.ExecuteNonQuery()
            command.Dispose()
            Return nuovoCodice  'Successfully inserted new record. 
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return -1   'insert failed
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
            Return -1
        Finally
            If command IsNot Nothing Then command.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Reads codice + 1 from the first row of codici. A NULL codice gives 1, and an empty table
    ''' makes the read throw, shows the error and returns 0.
    ''' </summary>
    Private Function GetNewCodice() As Integer
        Try
            Dim command As SqlServerCe.SqlCeCommand = Nothing
            Dim drContatore As SqlServerCe.SqlCeDataReader = Nothing

            Cursor.Current = Cursors.WaitCursor
            Dim SQl As String = "SELECT codice + 1 from codici"
            command = New SqlServerCe.SqlCeCommand(SQl, cnMaestro)
            drContatore = command.ExecuteReader()
            drContatore.Read()
            If drContatore.IsDBNull(0) = True Then
                GetNewCodice = 1
            Else
                GetNewCodice = CType(drContatore.GetValue(0), Integer)
            End If
            command.Dispose()
            drContatore.Dispose()
            Cursor.Current = Cursors.Default
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
            Return 0
        End Try
    End Function

End Class
