''' <summary>
''' Runs LoadFileANAGS on files written to the PC folder and checks the tables it fills. Importing
''' the same file twice still leaves one row per record: 12,50 reads back as 12.5, categorie keeps a
''' -1 Tutte row beside the imported ones, and Ditta reads the ditta row. A later file with an empty
''' [DITTA] section shows no window, empties ditta and keeps only categories -1 and 1. A missing
''' file gives False and one box saying non esiste. A line without its closing semicolon gives False
''' and one box, keeps the earlier lines, drops the later ones and logs a line starting 2;:.
''' </summary>
Public Class ImportTests
    Inherits MaestroTest

    <Fact>
    Public Sub ImportFillsTheTablesAndTheCompanyIsReadBack()
        Import()
        Import()
        Assert.Equal({"101;Martello;8001234567890;12.5;1;22;5", "102;Cacciavite;8001234567891;3.2;1;22;20"},
                     Rows("select codice, descrizion, barcode, prezzo1, codcat, codIVA, quantita from articoli order by codice"))
        Assert.Equal({"-1;Tutte", "1;Utensili", "2;Vernici"}, Rows("select codcat, descrizione from categorie order by codcat"))
        Assert.Equal({"1;Bianchi Mario;Via Verdi 2", "2;Neri Luca;Corso Italia 5"}, Rows("select codcliente, descrizione, indirizzo_1 from clienti order by codcliente"))
        Assert.Equal({"1;Utensilerie Srl"}, Rows("select codfornitore, descrizione from fornitori"))
        Dim company As New Ditta()
        Assert.Equal({"Ferramenta Rossi", "Via Roma 1", "20100 Milano", "01234567890"},
                     {company.RagioneSociale, company.Indirizzo_1, company.Indirizzo_2, company.PartitaIVA})
        Assert.Single(Rows("select * from ditta"))

        File.WriteAllText(COMPUTER_NAME & FILE_ART_PC, "[DITTA]
[CATEGORIE]
1;Utensili;
[CLIENTI]
")
        Assert.Empty(Closing(Sub() Assert.True(mArticoli.LoadFileANAGS())))
        Assert.Empty(Rows("select * from ditta"))
        Assert.Equal({"-1;Tutte", "1;Utensili"}, Rows("select codcat, descrizione from categorie order by codcat"))
    End Sub

    <Fact>
    Public Sub ImportStopsOnAMissingFileAndOnALineWithoutItsClosingSemicolon()
        Dim boxes As List(Of String) = Closing(Sub() Assert.False(mArticoli.LoadFileANAGS()))
        Assert.Contains("non esiste", boxes.Single())

        File.WriteAllText(COMPUTER_NAME & FILE_ART_PC, "[FORNITORI]
1;Utensilerie Srl;
2;Viteria Nord
3;Ferro Sud;
")
        boxes = Closing(Sub() Assert.False(mArticoli.LoadFileANAGS()))
        Assert.Single(boxes)
        Assert.Equal({"1;Utensilerie Srl"}, Rows("select codfornitore, descrizione from fornitori"))
        Assert.StartsWith("2;:", File.ReadAllText(DIR_WORK_CE & FILE_LOG))
    End Sub

End Class
