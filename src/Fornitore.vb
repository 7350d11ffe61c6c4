''' <summary>
''' Holds a supplier code and description, set once by the constructor and read back unchanged
''' through Codice and Descrizione, with no lookup or validation.
''' </summary>
Public Class Fornitore

    Private myCode As String     'Codice Fornitore
    Private myName As String     'Descrizione Fornitore

    Sub New(ByVal codfornitore As String, ByVal descrizione As String)
        myCode = codfornitore
        myName = descrizione
    End Sub

    Public ReadOnly Property Codice() As String
        Get
            Return myCode
        End Get
    End Property

    Public ReadOnly Property Descrizione() As String
        Get
            Return myName
        End Get
    End Property

End Class
