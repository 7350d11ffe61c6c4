''' <summary>
''' Exercises a goods receipt (load) from creation to deletion against the imported test data. Rows
''' are first gathered in carico_bck through Add, which reads the shared NUMERO_CARICO,
''' CODICE_FORNITORE and NUMERO_DOC, so these must be set first. SaveToDB then moves the backup rows
''' into carico and leaves carico_bck empty. RestoreBCK brings a saved load back into carico_bck for
''' editing. Delete removes either one article from the backup or a whole saved load.
''' </summary>
Public Class ReceiptTests
    Inherits MaestroTest

    ''' <summary>Adds an article to the load being written as Aggiungi does.</summary>
    Private Shared Sub Add(ByVal codice As String, ByVal barcode As String, ByVal descrizione As String, ByVal qta As Integer)
        ' An article already in the current load keeps its single row and gains the new quantity:
        ' two adds of 2 for code 102 end as one row with 4.
        If mCarico.FindArticoloCarico("carico_bck", codice, NUMERO_CARICO) Then
            Assert.True(mCarico.Update("carico_bck", codice, mCarico.GetQta("carico_bck", codice) + qta, NUMERO_CARICO, CODICE_FORNITORE))
        Else
            Assert.True(mCarico.InsertNew("carico_bck", barcode, codice, descrizione, qta, NUMERO_CARICO, CODICE_FORNITORE, NUMERO_DOC))
        End If
    End Sub

    <Fact>
    Public Sub ALoadWithANewArticleIsMergedSavedEditedAndDeleted()
        Import()
        ' On freshly imported data the first new load number is 1, and each later save moves it on
        ' by one.
        NUMERO_CARICO = mCarico.GetNewCodice()
        NUMERO_DOC = "B77"
        CODICE_FORNITORE = 1
        Assert.Equal(1, NUMERO_CARICO)

        Assert.Equal("False", mArticoli.FindArticolo("8009999999999"))
        Dim id As Integer = mArticoli.InsertNew("8009999999999", "Chiodi")
        Assert.Equal("Chiodi", mArticoli.FindArticolo("8009999999999"))
        Add(id.ToString(), "8009999999999", "Chiodi", 50)
        Add("102", "8001234567891", "Cacciavite", 2)
        Add("102", "8001234567891", "Cacciavite", 2)
        Add("101", "8001234567890", "Martello", 1)
        ' The article deleted here before saving must not reach carico.
        Assert.True(mCarico.Delete("carico_bck", NUMERO_CARICO, "101"))
        Assert.True(mCarico.SaveToDB(NUMERO_CARICO))

        Assert.Equal({"1;" & id & ";50;1;B77", "1;102;4;1;B77"}, Rows("select prog, codice, quantita, codfornitore, bolla from carico order by codice desc"))
        Assert.Empty(Rows("select * from carico_bck"))

        NUMERO_CARICO = mCarico.GetNewCodice()
        Assert.Equal(2, NUMERO_CARICO)
        Add("101", "8001234567890", "Martello", 1)
        Assert.True(mCarico.SaveToDB(NUMERO_CARICO))

        NUMERO_CARICO = 1
        ' Restoring load 1 copies its two saved rows back into the backup, so adding 101
        ' afterwards extends that same load.
        Assert.True(mCarico.RestoreBCK(1))
        Assert.Equal(2, Rows("select * from carico_bck").Count)
        Add("101", "8001234567890", "Martello", 3)
        Assert.True(mCarico.SaveToDB(NUMERO_CARICO))
        NUMERO_CARICO = mCarico.GetNewCodice()
        Assert.Equal(3, NUMERO_CARICO)
        Add("102", "8001234567891", "Cacciavite", 1)
        Assert.True(mCarico.SaveToDB(NUMERO_CARICO))
        Assert.Equal({"1;" & id & ";50", "1;102;4", "1;101;3", "2;101;1", "3;102;1"}, Rows("select prog, codice, quantita from carico order by prog, codice desc"))

        Assert.True(mCarico.Delete("carico", 1))
        Assert.Equal({"2;101;1", "3;102;1"}, Rows("select prog, codice, quantita from carico order by prog"))
    End Sub

End Class
