' Fills the form's list views from the local SQL Server Compact database through the shared
' connection cnMaestro, checks typed quantities, sizes the price-list columns and prints an order
' header with PrinterCE. Each loader clears its list, switches it to detail view with full-row
' selection, runs one query and turns each row into a ListViewItem: the first field becomes the
' item text and every later field becomes a subitem. Price-column layout depends on the shared
' NUMERO_LISTINI count and on which price-list radio button is checked, so CreateMyListArticolo
' applies default widths first and then lets SetListinoArticoli override them. SqlCeException goes
' to MaestroData.ShowErrors and any other exception to a message box, after which the loaders
' return False.
Imports System.Data.SqlServerCe
Imports maestro.MaestroData
Imports FieldSoftware.PrinterCE_NetCF

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads into ListViewCarico the lines stored in carico_bck under progressive number
    ''' num_carico. It returns True and enables btnSalvaCarico only when at least one line was
    ''' found, so saving is never offered for an empty load.
    ''' </summary>
    Private Function CreateMyListCarico(ByVal num_carico As Integer) As Boolean

        Dim cmd As SqlCeCommand = Nothing
        Dim dr As SqlCeDataReader = Nothing


        ListViewCarico.Items.Clear()
        ListViewCarico.View = View.Details
        ListViewCarico.FullRowSelect = True

        Try
            Dim fldCnt As Integer
            Dim i As Integer = 0

            ' The field order quantita, descrizion, barcode, codice decides the column order in
            ' the list, because the loop below maps fields to columns by position.
            Dim sql As String = "Select quantita, descrizion, barcode, codice  from carico_bck "
            ' num_carico is an Integer, so its text is only digits and an optional sign when it is
            ' joined into the query.
            sql += "where prog = " & num_carico

            cmd = New SqlCeCommand(sql, cnMaestro)
            dr = cmd.ExecuteReader()

            ' FieldCount is read once; with this query it is 4, so the inner loop visits indexes 0
            ' to 3 for every row.
            fldCnt = dr.FieldCount

            While dr.Read
                Dim item As ListViewItem = New ListViewItem
                For i = 0 To fldCnt - 1
                    Select Case i
                        Case 0
                            ' The quantity becomes the item text, and a NULL quantity is shown as
                            ' "0" rather than left blank.
                            If dr.IsDBNull(i) = False Then
                                item.Text = dr.GetValue(i).ToString
                            Else
                                item.Text = "0"
                            End If
                        Case 1
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                item.SubItems.Add("")
                            End If

                        Case Else
                            ' Barcode and code both fall into this branch and show an empty string
                            ' when NULL, so every row keeps the same number of subitems.
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                item.SubItems.Add("")
                            End If
                    End Select

                Next
                Me.ListViewCarico.Items.Add(item)
            End While

            ' The row count is checked after the reader is drained, so the button state matches
            ' exactly what the user sees.
            If ListViewCarico.Items.Count = 0 Then
                CreateMyListCarico = False
                Me.btnSalvaCarico.Enabled = False
            Else
                Me.btnSalvaCarico.Enabled = True

                CreateMyListCarico = True
            End If

            dr.Dispose()
            cmd.Dispose()

        Catch sqlExc As SqlCeException

            MaestroData.ShowErrors(sqlExc)
            Return False

        Catch ex As Exception
            MessageBox.Show(ex.Message, "MAESTRO")
            Return False

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Checks that a typed quantity is a whole number of at most five characters, with an optional
    ''' leading sign. On failure it shows "Numero non valido" itself, so callers only need the
    ''' Boolean result.
    ''' </summary>
    Private Function ValidaNum(ByVal qta As String) As Boolean
        Dim i As Integer
        Dim cont As Char
        Dim bEsito As Boolean = True

        Try
            'Gestire se c'è un solo carattere
            If qta.Length = 1 Then
                ' A single character must be a digit, so "+" or "-" alone is rejected even though
                ' a leading sign is accepted in longer input.
                cont = qta.Chars(0)
                Select Case cont.ToString
                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"

                    Case Else
                        bEsito = False
                End Select
            Else

                'Gestire il caso che il segno è all'inizio e alla fine
                For i = 0 To qta.Length - 1
                    ' For input of two or more characters each character is examined; for example
                    ' "+42" passes, while "4-2" and "42-" fail.
                    cont = qta.Chars(i)
                    Select Case cont.ToString

                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"

                        Case "-", "+"
                            ' Only the first character may be a sign.
                            If i > 0 Then bEsito = False

                        ' Any other character, such as a decimal point or a space, rejects the
                        ' value at once, so "1.5" and "1 2" are both refused.
                        Case Else
                            bEsito = False
                            Exit For
                    End Select
                Next
            End If

            ' The length limit counts the first character, so "-1234" and "99999" pass but
            ' "123456" and an empty quantity fail.
            If bEsito And qta.Length > 0 And qta.Length <= 5 Then
                ' Only this branch reports success; an empty string skips both checks above with
                ' bEsito still True and is rejected here by the length test.
                ValidaNum = True
            Else
                MsgBox("Numero non valido")
                ValidaNum = False
            End If

        Catch ex As Exception
            ' A Nothing argument makes qta.Length throw, and after the message the function
            ' returns the default Boolean value, False.
            MessageBox.Show(ex.Message, "SDA")
        End Try
    End Function

    ''' <summary>
    ''' Lists one row per customer description and order number with the summed order amount, then
    ''' appends a blank spacer row and a "Totale Ordini" row carrying the grand total.
    ''' </summary>
    Private Function CreateMyListArchOrdini() As Boolean

        Dim cmd As SqlCeCommand = Nothing
        Dim dr As SqlCeDataReader = Nothing

        ' Running total built from the per-order sums as rows are read, so it always matches the
        ' amounts shown above it.
        Dim totaleordini As Decimal = 0

        ' The spacer and total rows are prepared here but added only when at least one order row
        ' exists.
        Dim itemtot As ListViewItem = New ListViewItem
        Dim spaziobianco As New ListViewItem

        listViewArchOrdini.Items.Clear()
        listViewArchOrdini.View = View.Details
        listViewArchOrdini.FullRowSelect = True

        Try
            Dim fldCnt As Integer, i As Integer

            Dim sql As String = "Select cl.descrizione, sum(o.prztot), o.prog "
            sql += " from ordini o, clienti cl "
            sql += " where o.codcliente = cl.codcliente "
            ' Grouping by both description and prog gives one row per order, so a customer with
            ' two orders appears twice, each with its own sum.
            sql += " group by cl.descrizione, o.prog "

            cmd = New SqlCeCommand(sql, cnMaestro)
            dr = cmd.ExecuteReader()

            fldCnt = dr.FieldCount

            While dr.Read
                Dim item As New ListViewItem
                For i = 0 To fldCnt - 1
                    Select Case i
                        Case 0
                            If dr.IsDBNull(i) = False Then
                                item.Text = dr.GetValue(i).ToString
                            Else
                                item.Text = ""
                            End If

                        Case 1
                            If dr.IsDBNull(i) = False Then
                                ' Amounts are shown with two decimals; for example sums of 12.5
                                ' and 7.25 appear as "12.50" and "7.25", and the total row then
                                ' shows "19.75".
                                item.SubItems.Add(Format(dr.GetValue(i), "0.00"))
                                totaleordini = totaleordini + CDec(dr.GetValue(i))
                            Else
                                ' A NULL sum is shown as "0" and adds nothing to the running
                                ' total.
                                item.SubItems.Add("0")
                            End If

                        Case 2
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                item.SubItems.Add("0")
                            End If

                        Case Else
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                item.SubItems.Add("")
                            End If
                    End Select

                Next
                Me.listViewArchOrdini.Items.Add(item)

            End While

            ' With no orders the list stays empty and the function returns False, so no lone total
            ' row of 0.00 is ever shown.
            If listViewArchOrdini.Items.Count <> 0 Then
                spaziobianco.Text = ""
                Me.listViewArchOrdini.Items.Add(spaziobianco)
                itemtot.Text = "Totale Ordini"
                itemtot.SubItems.Add(Format(totaleordini, "0.00"))
                Me.listViewArchOrdini.Items.Add(itemtot)

                CreateMyListArchOrdini = True
            Else
                CreateMyListArchOrdini = False
            End If


            dr.Dispose()
            cmd.Dispose()

        Catch sqlExc As SqlCeException

            MaestroData.ShowErrors(sqlExc)
            Return False

        Catch ex As Exception
            MessageBox.Show(ex.Message, "MAESTRO")
            Return False

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Lists the stored loads, one row per distinct combination of supplier description, delivery
    ''' note (bolla) and progressive number.
    ''' </summary>
    Private Function CreateMyListArchCarichi() As Boolean

        Dim cmd As SqlCeCommand = Nothing
        Dim dr As SqlCeDataReader = Nothing


        ListViewArchCarichi.Items.Clear()
        ListViewArchCarichi.View = View.Details
        ListViewArchCarichi.FullRowSelect = True

        Try
            Dim fldCnt As Integer, i As Integer

            Dim sql As String = "Select fo.descrizione, cr.bolla, cr.prog "
            sql += " from carico cr, fornitori fo "
            sql += " where cr.codfornitore = fo.codfornitore"
            ' The GROUP BY has no aggregate, so it acts as a distinct filter and yields one row
            ' per load instead of one per stored line.
            sql += " group by fo.descrizione, cr.bolla, cr.prog"

            cmd = New SqlCeCommand(sql, cnMaestro)
            dr = cmd.ExecuteReader()

            fldCnt = dr.FieldCount

            While dr.Read
                Dim item As New ListViewItem
                For i = 0 To fldCnt - 1
                    Select Case i
                        Case 0
                            If dr.IsDBNull(i) = False Then
                                item.Text = dr.GetValue(i).ToString
                            Else
                                item.Text = ""
                            End If
                        Case 1
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                item.SubItems.Add("")
                            End If

                        ' A NULL progressive number is shown as "0", in the same way the order
                        ' archive shows it.
                        Case 2
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                item.SubItems.Add("0")
                            End If

                        Case Else
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                item.SubItems.Add("")
                            End If
                    End Select

                Next
                Me.ListViewArchCarichi.Items.Add(item)

            End While


            dr.Dispose()
            cmd.Dispose()

            ' True is set once the reader is drained whatever the row count, so unlike the other
            ' loaders an empty archive still reports success.
            CreateMyListArchCarichi = True

        Catch sqlExc As SqlCeException

            MaestroData.ShowErrors(sqlExc)
            Return False

        Catch ex As Exception
            MessageBox.Show(ex.Message, "MAESTRO")
            Return False

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Runs the caller's query and lists its rows as articles. Positions 1 to 3 are read as prices
    ''' shown with two decimals and position 6 as a whole count, so the caller's SELECT must keep
    ''' that field order.
    ''' </summary>
    Private Function CreateMyListArticolo(ByVal sql As String) As Boolean

        Dim cmd As SqlCeCommand = Nothing
        Dim dr As SqlCeDataReader = Nothing

        Dim totaleordini As Decimal = 0
        Dim pzzcart As Integer = 0

        ListArticolo.Items.Clear()
        ListArticolo.View = View.Details
        ListArticolo.FullRowSelect = True

        ' Default layout, with one column per price list at a quarter of the panel width; for
        ' example a 240-pixel panel gives (240 * 25) \ 100 = 60 pixels per column. Unused price
        ' columns get width 0, and a NUMERO_LISTINI outside 1 to 3 leaves the widths as they were.
        Select Case NUMERO_LISTINI
            Case 1
                ListArticolo.Columns(1).Width = (pnlListaArticoli.Width * 25) \ 100
                ListArticolo.Columns(1).Text = "Prezzo"
                ListArticolo.Columns(2).Width = 0
                ListArticolo.Columns(3).Width = 0
            Case 2
                ListArticolo.Columns(1).Width = (pnlListaArticoli.Width * 25) \ 100
                ListArticolo.Columns(1).Text = "Prezzo1"
                ListArticolo.Columns(2).Width = (pnlListaArticoli.Width * 25) \ 100
                ListArticolo.Columns(2).Text = "Prezzo2"
                ListArticolo.Columns(3).Width = 0
            Case 3
                ListArticolo.Columns(1).Width = (pnlListaArticoli.Width * 25) \ 100
                ListArticolo.Columns(1).Text = "Prezzo1"
                ListArticolo.Columns(2).Width = (pnlListaArticoli.Width * 25) \ 100
                ListArticolo.Columns(2).Text = "Prezzo2"
                ListArticolo.Columns(3).Width = (pnlListaArticoli.Width * 25) \ 100
                ListArticolo.Columns(3).Text = "Prezzo3"
        End Select


        ' When the list is opened from the order panel only the price list chosen by the radio
        ' buttons is shown; from any other panel every configured price list stays visible.
        If PNLSENDER = "pnlOrdine" Then
            SetListinoArticoli(ListArticolo, 0)
        Else
            SetListinoArticoli(ListArticolo, 1)
        End If

        Me.ListArticolo.Visible = True

        Try
            Dim fldCnt As Integer, i As Integer

            cmd = New SqlCeCommand(sql, cnMaestro)
            dr = cmd.ExecuteReader()

            fldCnt = dr.FieldCount

            While dr.Read
                Dim item As New ListViewItem
                For i = 0 To fldCnt - 1
                    Select Case i
                        Case 0
                            If dr.IsDBNull(i) = False Then
                                item.Text = dr.GetValue(i).ToString
                            Else
                                item.Text = ""
                            End If

                        Case 1
                            If dr.IsDBNull(i) = False Then
                                ' The price fields pass through Format to get two decimals, so
                                ' they must hold numbers; a text value would be copied unchanged
                                ' by Format but then make CDec fail.
                                item.SubItems.Add(Format(dr.GetValue(i), "0.00"))
                                totaleordini = totaleordini + CDec(dr.GetValue(i))
                            Else
                                item.SubItems.Add("0")
                            End If
                        Case 2
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(Format(dr.GetValue(i), "0.00"))
                                totaleordini = totaleordini + CDec(dr.GetValue(i))
                            Else
                                item.SubItems.Add("0")
                            End If
                        Case 3
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(Format(dr.GetValue(i), "0.00"))
                                totaleordini = totaleordini + CDec(dr.GetValue(i))
                            Else
                                item.SubItems.Add("0")
                            End If

                        Case 4
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                item.SubItems.Add("")
                            End If
                        Case 5
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                item.SubItems.Add("")
                            End If
                        Case 6
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(dr.GetValue(i).ToString)
                                ' CInt needs a whole number here, so this field must hold an
                                ' integer value.
                                pzzcart = pzzcart + CInt(dr.GetValue(i))

                            Else
                                item.SubItems.Add("0")
                            End If

                        Case Else
                            If dr.IsDBNull(i) = False Then
                                item.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                item.SubItems.Add("")
                            End If
                    End Select

                Next
                Me.ListArticolo.Items.Add(item)

            End While

            If Me.ListArticolo.Items.Count = 0 Then
                CreateMyListArticolo = False
            Else
                CreateMyListArticolo = True

                ' The first article is selected and focused so that a row is already current when
                ' the list appears.
                Me.ListArticolo.Items(0).Selected = True
                Me.ListArticolo.Items(0).Focused = True
            End If

            dr.Dispose()
            cmd.Dispose()

        Catch sqlExc As SqlCeException

            MaestroData.ShowErrors(sqlExc)
            Return False

        Catch ex As Exception
            MessageBox.Show(ex.Message, "MAESTRO")
            Return False

        Finally
            ' Reader and command are disposed here on every exit path, including after an
            ' exception.
            If dr IsNot Nothing Then dr.Dispose()
            If cmd IsNot Nothing Then cmd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Sizes the order archive list to leave room for the price-list radio buttons. With one list
    ''' only the button strip is subtracted, at 97 percent; for example a 268-pixel panel and a
    ''' 30-pixel button give ((268 - 30) * 97) \ 100 = 230 pixels.
    ''' </summary>
    Private Sub ImpostaListinoArticoli()

        Select Case NUMERO_LISTINI
            Case 1
                listViewArchOrdini.Height = (((pnlArchOrdini.Height - btnNuovoOrd.Height) * 97) \ 100)

                ' With a single price list the radio buttons are not made visible here, and
                ' bringing the list to the front lets it cover that area.
                listViewArchOrdini.BringToFront()

            Case 2
                rdbListino1.Visible = True
                rdbListino2.Visible = True

                ' For two or three lists the height of one radio button is also subtracted, at 96
                ' percent, so the buttons stay visible below the list.
                listViewArchOrdini.Height = (((pnlArchOrdini.Height - (rdbListino1.Height) - btnNuovoOrd.Height) * 96) \ 100)


            Case 3
                rdbListino1.Visible = True
                rdbListino2.Visible = True
                rdbListino3.Visible = True

                listViewArchOrdini.Height = (((pnlArchOrdini.Height - (rdbListino1.Height) - btnNuovoOrd.Height) * 96) \ 100)

        End Select
    End Sub

    ''' <summary>
    ''' tipolistino 0 shows only the price column that matches the checked radio button, under the
    ''' heading "Prezzo". Any other value widens and titles the first NUMERO_LISTINI price columns
    ''' and leaves the widths of the rest unchanged, so those stay hidden only if an earlier step
    ''' set them to 0.
    ''' </summary>
    Private Sub SetListinoArticoli(ByVal mylistview As ListView, ByVal tipolistino As Integer)

        If tipolistino = 0 Then
            If rdbListino1.Checked = True Then
                mylistview.Columns(1).Width = (pnlListaArticoli.Width * 25) \ 100
                mylistview.Columns(1).Text = "Prezzo"
                mylistview.Columns(2).Width = 0
                mylistview.Columns(3).Width = 0
            ElseIf rdbListino2.Checked = True Then
                mylistview.Columns(1).Width = 0
                mylistview.Columns(2).Width = (pnlListaArticoli.Width * 25) \ 100
                mylistview.Columns(2).Text = "Prezzo"
                mylistview.Columns(3).Width = 0
            Else
                mylistview.Columns(1).Width = 0
                mylistview.Columns(2).Width = 0
                mylistview.Columns(3).Width = (pnlListaArticoli.Width * 25) \ 100
                mylistview.Columns(3).Text = "Prezzo"
            End If
        Else
            Select Case NUMERO_LISTINI
                Case 1
                    mylistview.Columns(1).Width = (pnlListaArticoli.Width * 25) \ 100
                    mylistview.Columns(1).Text = "Prezzo"
                Case 2
                    mylistview.Columns(1).Width = (pnlListaArticoli.Width * 25) \ 100
                    mylistview.Columns(1).Text = "Prezzo1"
                    mylistview.Columns(2).Width = (pnlListaArticoli.Width * 25) \ 100
                    mylistview.Columns(2).Text = "Prezzo2"
                Case 3
                    mylistview.Columns(1).Width = (pnlListaArticoli.Width * 25) \ 100
                    mylistview.Columns(1).Text = "Prezzo1"
                    mylistview.Columns(2).Width = (pnlListaArticoli.Width * 25) \ 100
                    mylistview.Columns(2).Text = "Prezzo2"
                    mylistview.Columns(3).Width = (pnlListaArticoli.Width * 25) \ 100
                    mylistview.Columns(3).Text = "Prezzo3"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Draws the order header: company details at the top, the recipient in a rounded box and then
    ''' a row of three boxes for subject, order number and date. Font size, bold and justification
    ''' stay set on prce until changed, so each block sets them again before it draws.
    ''' </summary>
    Private Sub StampaIntestazioneOrdine(ByVal prce As PrinterCE, ByVal mditta As Ditta, ByVal myCliente As Cliente)

        prce.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.JUSTIFY_HORIZ_RIGHT
        prce.FontBold = True
        ' Company name and addresses are drawn with right justification at x 1250, while the VAT
        ' number uses x 1100.
        prce.DrawText(mditta.RagioneSociale, 1250, 100)
        prce.FontBold = False

        prce.FontSize = 9

        prce.DrawText(mditta.Indirizzo_1, 1250, 300)
        prce.DrawText(mditta.Indirizzo_2, 1250, 500)
        prce.DrawText(mditta.PartitaIVA, 1100, 700)

        prce.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.JUSTIFY_HORIZ_LEFT


        'CLIENTE
        prce.DrawRoundedRect(2600, 100, 5700, 1300, 200, 200)

        prce.FontBold = True
        prce.FontSize = 8
        prce.DrawText("DESTINATARIO", 2700, 100)
        prce.FontBold = False

        prce.FontSize = 10
        prce.DrawText(myCliente.RagioneSociale, 2800, 400)

        prce.FontSize = 10
        prce.DrawText(myCliente.Indirizzo_1, 2800, 600)
        prce.DrawText(myCliente.Indirizzo_2, 2800, 800)
        prce.DrawText(myCliente.PartitaIVA, 2800, 1000)


        prce.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.JUSTIFY_HORIZ_LEFT

        'OGGETTO
        prce.DrawRoundedRect(50, 1400, 2750, 1700, 200, 200)

        prce.FontBold = True
        prce.FontSize = 8
        prce.DrawText("OGGETTO", 100, 1400)
        prce.FontBold = False


        prce.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.JUSTIFY_HORIZ_CENTER
        prce.FontSize = 8
        prce.DrawText("ORDINE DI ACQUISTO", 2650, 1500)

        prce.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.JUSTIFY_HORIZ_LEFT

        'NUMERO
        prce.DrawRoundedRect(2750, 1400, 4150, 1700, 200, 200)

        prce.FontBold = True
        prce.FontSize = 8
        prce.DrawText("NUMERO", 2800, 1400)
        prce.FontBold = False

        prce.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.JUSTIFY_HORIZ_CENTER
        prce.FontSize = 9
        ' The number comes from the shared NUMERO_ORDINE value, not from the Ditta or Cliente
        ' arguments, so it must be set before this is called.
        prce.DrawText(NUMERO_ORDINE.ToString, 4050, 1500)

        prce.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.JUSTIFY_HORIZ_LEFT

        'DATA
        prce.DrawRoundedRect(4150, 1400, 5700, 1700, 200, 200)

        prce.FontBold = True
        prce.FontSize = 8
        prce.DrawText("DATA", 4200, 1400)
        prce.FontBold = False


        prce.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.JUSTIFY_HORIZ_CENTER
        prce.FontSize = 9
        ' The date printed is today's date when the header is drawn, written day first as
        ' dd/MM/yyyy.
        prce.DrawText(Format(Today.Date, "dd/MM/yyyy"), 5600, 1500)
    End Sub

    ''' <summary>
    ''' Program entry point; Application.Run shows a new frmMain and returns only when that form
    ''' closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

End Class
