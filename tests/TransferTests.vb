''' <summary>
''' Checks that saved orders and loads are exported as text files into the folder named by
''' COMPUTER_NAME. AddAnOrderAndALoad writes two orders and one load straight into the ordini and
''' carico tables, setting NUMERO_ORDINE or NUMERO_CARICO before each insert. Each SaveToFile call
''' then produces exactly one entry in Closing's list, whether it succeeds or fails.
''' </summary>
Public Class TransferTests
    Inherits MaestroTest

    Private Shared Sub AddAnOrderAndALoad()
        Import()
        NUMERO_ORDINE = 1
        Assert.True(mOrdini.InsertNew("ordini", "8001234567890", "101", "Martello", 12.5D, 2, 1, 1, 1))
        NUMERO_ORDINE = 2
        Assert.True(mOrdini.InsertNew("ordini", "8001234567891", "102", "Cacciavite", 3.2D, 1, 2, 9, 1))
        NUMERO_CARICO = 1
        Assert.True(mCarico.InsertNew("carico", "8001234567891", 102, "Cacciavite", 3, 1, 1, "B77"))
    End Sub

    <Fact>
    Public Sub OrdersAndLoadsAreSentToThePcFolderAndEmptied()
        AddAnOrderAndALoad()
        Dim boxes As List(Of String) = Closing(Sub()
                                                   Assert.True(mOrdini.SaveToFile(SENDNOWAIT))
                                                   Assert.True(mCarico.SaveToFile(SENDNOWAIT))
                                               End Sub)
        Assert.Equal(2, boxes.Count)
        ' The orders file holds a bracketed header line, then one semicolon-separated line per
        ' order. Customer 9 gets an empty name field where customer 1 shows its name.
        Assert.Equal({"[ABC123]", "1;8001234567890;2;1;Bianchi Mario;1;", "2;8001234567891;1;9;;1;"},
                     File.ReadAllLines(Directory.GetFiles(COMPUTER_NAME, "OR*.txt").Single()))
        Assert.Equal({"[ABC123]", "1;102;Cacciavite;8001234567891;3;1;B77;"},
                     File.ReadAllLines(Directory.GetFiles(COMPUTER_NAME, "CR*.txt").Single()))
        Assert.Empty(Rows("select * from ordini"))
        Assert.Empty(Rows("select * from carico"))
    End Sub

    <Fact>
    Public Sub WithoutAPcFolderNothingIsSentAndTheRowsStay()
        AddAnOrderAndALoad()
        ' With no folder, both exports return False and both tables keep their rows.
        COMPUTER_NAME = ""
        Dim boxes As List(Of String) = Closing(Sub()
                                                   Assert.False(mOrdini.SaveToFile(SENDNOWAIT))
                                                   Assert.False(mCarico.SaveToFile(SENDNOWAIT))
                                               End Sub)
        Assert.Equal(2, boxes.Count)
        Assert.Equal(2, Rows("select * from ordini").Count)
        Assert.Single(Rows("select * from carico"))
    End Sub

End Class
