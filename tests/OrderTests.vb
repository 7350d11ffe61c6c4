Imports System.Reflection

Public Class OrderTests
    Inherits MaestroTest

    ''' <summary>Adds an article to the order being written as Aggiungi does.</summary>
    Private Shared Sub Add(ByVal codice As String, ByVal barcode As String, ByVal descrizione As String, ByVal prezzo As String, ByVal qta As Integer)
        ' Merges the same way the order screen does: an article already in this order's ordini_bck
        ' gets its old quantity plus qta. For example, Martello 2 then 3 gives one row of 5, and
        ' only a new article gets an insert.
        If mOrdini.FindArticoloOrdini("ordini_bck", codice, NUMERO_ORDINE) Then
            Assert.True(mOrdini.Update("ordini_bck", codice, CDec(prezzo), mOrdini.GetQta("ordini_bck", codice) + qta, NUMERO_ORDINE, CODICE_CLIENTE, 1))
        Else
            Assert.True(mOrdini.InsertNew("ordini_bck", barcode, codice, descrizione, prezzo, qta, NUMERO_ORDINE, CODICE_CLIENTE, 1))
        End If
    End Sub

    <Fact>
    Public Sub AnOrderIsMergedSavedEditedAndDeleted()
        Import()
        ' Right after Import no order exists, so the first number handed out is 1.
        NUMERO_ORDINE = mOrdini.GetNewCodice()
        CODICE_CLIENTE = 1
        Assert.Equal(1, NUMERO_ORDINE)
        Add("101", "8001234567890", "Martello", "12.50", 2)
        Add("102", "8001234567891", "Cacciavite", "3.20", 1)
        Add("101", "8001234567890", "Martello", "12.50", 3)
        ' Removes Cacciavite from the order being written before it is saved, so only article 101
        ' reaches ordini.
        Assert.True(mOrdini.Delete("ordini_bck", NUMERO_ORDINE, "102"))
        Assert.True(mOrdini.SaveToDB(NUMERO_ORDINE))

        ' prztot is quantity times price, 5 × 12.50 = 62.5. The next check shows that SaveToDB
        ' also empties ordini_bck.
        Assert.Equal({"1;101;8001234567890;5;62.5;1"}, Rows("select prog, codice, barcode, quantita, prztot, codcliente from ordini"))
        Assert.Empty(Rows("select * from ordini_bck"))

        NUMERO_ORDINE = mOrdini.GetNewCodice()
        ' Order 1 is now in ordini, so the next number is 2.
        Assert.Equal(2, NUMERO_ORDINE)
        Add("102", "8001234567891", "Cacciavite", "3.20", 1)
        Assert.True(mOrdini.SaveToDB(NUMERO_ORDINE))

        NUMERO_ORDINE = 1
        ' Copies order 1's saved rows back into ordini_bck so it can be edited, with the merged
        ' quantity 5 intact.
        Assert.True(mOrdini.RestoreBCK(1))
        Assert.Equal({"1;101;5"}, Rows("select prog, codice, quantita from ordini_bck"))
        Add("102", "8001234567891", "Cacciavite", "3.20", 4)
        ' Saving the edited order 1 again must not duplicate it: ordini ends with 101 still at 5,
        ' not 10, next to the new 102 row.
        Assert.True(mOrdini.SaveToDB(NUMERO_ORDINE))
        NUMERO_ORDINE = mOrdini.GetNewCodice()
        ' Orders 1 and 2 both exist, so the next number is 3.
        Assert.Equal(3, NUMERO_ORDINE)
        Add("101", "8001234567890", "Martello", "12.50", 1)
        Assert.True(mOrdini.SaveToDB(NUMERO_ORDINE))
        Assert.Equal({"1;101;5", "1;102;4", "2;102;1", "3;101;1"}, Rows("select prog, codice, quantita from ordini order by prog, codice"))

        ' Deleting from ordini with no article code removes every row of order 1 and leaves the
        ' other orders.
        Assert.True(mOrdini.Delete("ordini", 1))
        Assert.Equal({"2;102;1", "3;101;1"}, Rows("select prog, codice, quantita from ordini order by prog"))
    End Sub

    <Fact>
    Public Sub ANewCustomerTakesTheNextCode()
        ' codici holds a single row with the last customer code handed out.
        Dim last As Integer = CInt(Rows("select codice from codici").Single())
        Dim code As Integer = mCliente.InsertNew("Verdi Anna")
        ' The new customer takes last + 1, and that code is written back to codici for the next
        ' call.
        Assert.Equal(last + 1, code)
        Assert.Equal({code.ToString()}, Rows("select codice from codici"))
        Assert.Equal("Verdi Anna", New Cliente(code).RagioneSociale)

        Execute("delete from codici")
        ' With codici empty there is no last code, so InsertNew shows one box, returns -1 and adds
        ' no customer.
        Dim boxes As List(Of String) = Closing(Sub() Assert.Equal(-1, mCliente.InsertNew("Rossi Ugo")))
        Assert.Single(boxes)
        Assert.Empty(Rows("select * from clienti where descrizione = 'Rossi Ugo'"))
    End Sub

    <Fact>
    Public Sub AQuantityThatIsNotANumberIsRefusedByAggiungi()
        Dim main As frmMain = Nothing
        ' The main form is built inside Closing, so it and any box it raises are closed as soon as
        ' they show.
        Closing(Sub() main = New frmMain())
        PNLSENDER = "pnlOrdine"
        ' The click handler is not public, so it is reached through reflection and called with the
        ' form as sender.
        Dim aggiungi As MethodInfo = GetType(frmMain).GetMethod("btnAggiungi_Click", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim boxes As New List(Of String)
        For Each qta As String In {"abc", "", "a1", "2"}
            main.cntQta.Text = qta
            boxes.AddRange(Closing(Sub() aggiungi.Invoke(main, {main, EventArgs.Empty})))
        Next
        ' abc, the empty string and a1 are each refused as non-numbers. 2 passes that check and
        ' then fails only because no article is selected. Each caption is cut off at ": ".
        Assert.Equal({"Numero non valido", "Numero non valido", "Numero non valido", "Selezionare un articolo!"},
                     boxes.Select(Function(box) box.Substring(box.IndexOf(": ") + 2)))
    End Sub

    <Fact>
    Public Sub AnOrderAndALoadKeepAFractionalQuantityUnderADecimalComma()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' it-IT makes the comma the decimal separator. Finally puts the old culture back, so later
        ' tests still see theirs.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        NUMERO_ORDINE = 1
        NUMERO_CARICO = 1
        Try
            Assert.Empty(Closing(
                Sub()
                    Assert.True(mOrdini.InsertNew("ordini_bck", "8001234567890", "101", "Martello", 12.5D, 2.5D, 1, 1, 1))
                    Assert.True(mOrdini.Update("ordini_bck", "101", 12.5D, 1.5D, 1, 1, 1))
                    Assert.True(mCarico.InsertNew("carico_bck", "8001234567890", 101, "Martello", 2.5D, 1, 1, "B1"))
                    Assert.True(mCarico.InsertNew("carico_bck", "8001234567891", 102, "Cacciavite", 1, 1, 1, "B1"))
                    Assert.True(mCarico.Update("carico_bck", "102", 1.5D, 1, 1))
                End Sub))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' 18.75 = 1.5 × 12.5, so Update replaces the quantity rather than adding to it. The cast
        ' to real proves 1.5 was stored as a number, since SQLite would cast text 1,5 to 1.
        Assert.Equal({"101;1.5;18.75"}, Rows("select codice, cast(quantita as real), prztot from ordini_bck"))
        ' Article 102 went in with 1 and Update set it to 1.5, so carico_bck keeps the fraction as
        ' well.
        Assert.Equal({"101;2.5", "102;1.5"}, Rows("select codice, cast(quantita as real) from carico_bck order by codice"))
    End Sub

    <Fact>
    Public Sub AFailedStatementReachesTheSqlCeExceptionHandler()
        ' With the table gone, Delete's statement fails in SQLite and reaches the program as a
        ' SqlCeException.
        Execute("drop table ordini_bck")
        Dim boxes As List(Of String) = Closing(Sub() Assert.False(mOrdini.Delete("ordini_bck", 1)))
        ' The handler reports it in one box titled SqlCeData that carries SQLite's own message,
        ' and Delete returns False.
        Assert.StartsWith("SqlCeData:", boxes.Single())
        Assert.Contains("no such table: ordini_bck", boxes.Single())
    End Sub

End Class
