' Prints the current customer order and rebuilds the main form's lists (articles, order lines,
' customers, suppliers, categories) from the SQL Server CE connection cnMaestro, and the button
' handlers switch between the form's panels. CreateMyListOrdine fills listViewOrdine with one row
' per order line and then adds a blank row and a total row. StampaOrdine reads that list back,
' skipping those two trailing rows. CreateMyListClienti keeps arrayCliente in step with
' cmbCliente's indices, and both StampaOrdine and btnVisArchArticoli_Click use that pairing to
' turn the selected index into a customer code. btnArcPC_CE_Click loads the data file first and
' only then rebuilds the lists and enables the buttons that depend on them.
Imports System.Security.Cryptography
Imports System.Data.SqlServerCe
Imports System.Resources
Imports FieldSoftware.PrinterCE_NetCF
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the order in listViewOrdine to a Bluetooth printer. It draws a header, a row of boxed
    ''' column titles at a fixed y of 1800 to 2000, one printed row per order line, three total
    ''' boxes and a frame around everything. All positions are in the printer object's drawing
    ''' units.
    ''' </summary>
    Private Sub StampaOrdine()
        Dim printer As PrinterCE = Nothing
        Dim objDitta As New Ditta
        ' The customer code is taken from arrayCliente at the same index as the combo selection.
        ' Index 0 is the "NUOVO CLIENTE" entry, whose stored code is 0.
        Dim objCliente As New Cliente(CInt(arrayCliente.GetValue(cmbCliente.SelectedIndex)))
        Dim totfat As Double = 0
        Dim totiva As Double = 0
        Dim totale As Double = 0

        Try

            ' With the ABORT_JOB exception level, printing errors are raised as PrinterCEException
            ' and caught below.
            printer = New PrinterCE(PrinterCE.EXCEPTION_LEVEL.ABORT_JOB, "YOURLICENSEKEY")

            ' Configure the printer object.  Here's where you pick the specific
            ' printer model, I/O port and baud rate (if applicable).
            printer.SetupPrinter(PrinterCE.PRINTER.LR2000, _
                                    PrinterCE.PORT.BLUETOOTH, _
                                    PrinterCE.PORT_SPEED.BPS_19200, False)

            ' The header is drawn before the column titles, which sit at a fixed y of 1800, so
            ' these titles assume the header ends above that point.
            StampaIntestazioneOrdine(printer, objDitta, objCliente)
            printer.FontSize = 8
            printer.FontBold = True


            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.CENTER_JUSTIFY
            ' The six title boxes share their edges (50-700, 700-3500, 3500-4000, 4000-4650,
            ' 4650-5350, 5350-5700), and each centred title sits at the middle of its box. For
            ' example, (700 + 3500) / 2 = 2100 for the description.
            printer.DrawRoundedRect(50, 1800, 700, 2000, 100, 100)
            printer.DrawText("CODICE", 350, 1800)

            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.CENTER_JUSTIFY
            printer.DrawRoundedRect(700, 1800, 3500, 2000, 100, 100)
            printer.DrawText("DESCRZIONE DEI BENI", 2100, 1800)

            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.CENTER_JUSTIFY
            printer.DrawRoundedRect(3500, 1800, 4000, 2000, 100, 100)
            printer.DrawText("Q.TA'", 3750, 1800)

            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.CENTER_JUSTIFY
            printer.DrawRoundedRect(4000, 1800, 4650, 2000, 100, 100)
            printer.DrawText("PREZZO", 4300, 1800)

            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.CENTER_JUSTIFY
            printer.DrawRoundedRect(4650, 1800, 5350, 2000, 100, 100)
            printer.DrawText("IMPORTO", 5000, 1800)

            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.CENTER_JUSTIFY
            printer.DrawRoundedRect(5350, 1800, 5700, 2000, 100, 100)
            printer.DrawText("IVA", 5525, 1800)

            printer.FontBold = False
            printer.FontSize = 9
            ' salto_riga is the base y of the current row and starts at 2100. incremento_riga is 0
            ' for the first row and 200 afterwards. salto records that the previous row's
            ' description wrapped onto a second line.
            Dim count As Integer = 0
            Dim salto_riga As Integer = 2100
            Dim incremento_riga As Integer = 0
            Dim salto As Boolean = False

            printer.DrawLine(50, 2000, 5700, 2000)

            ' The last two list items are the blank row and the "Totale Ordine" row added by
            ' CreateMyListOrdine, so they are skipped. With 3 order lines the list holds 5 items
            ' and count runs from 0 to 2. With an empty list the bound is -2, so no rows print.
            While count < (listViewOrdine.Items.Count - 2)

                ' Row y positions trace as follows: row 0 at 2100 (base stays 2100), row 1 at
                ' 2300, row 2 at 2500. Each new row is 200 below the previous one.
                If count <> 0 Then incremento_riga = 200

                printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.LEFT_JUSTIFY
                ' The sub-item indexes follow CreateMyListOrdine's query: 0 quantity (the item
                ' Text), 1 description, 2 line amount, 3 barcode, 4 code, 5 unit price, 6 VAT
                ' code. The code is printed first, at the left edge.
                printer.DrawText(listViewOrdine.Items(count).SubItems(4).Text, 50, salto_riga + incremento_riga)

                printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.LEFT_JUSTIFY
                ' The description is drawn with a width argument of 40, which matches the
                ' 40-character split on the next lines.
                printer.DrawText(listViewOrdine.Items(count).SubItems(1).Text, 750, salto_riga + incremento_riga, 40)

                ' A description longer than 40 characters has its remainder, from character 40
                ' onward and trimmed, printed 150 lower with a width of 43. For example, a
                ' 55-character description puts characters 40 to 54 on the second line, and the
                ' next row moves down 200 + 150.
                If listViewOrdine.Items(count).SubItems(1).Text.Length > 40 Then
                    printer.DrawText(listViewOrdine.Items(count).SubItems(1).Text.Substring(40).Trim, 750, salto_riga + (incremento_riga + 150), 43)
                    salto = True
                End If

                printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.RIGHT_JUSTIFY
                ' Right-justified values are anchored at the right edge of their title box, such
                ' as 4000 for quantity.
                printer.DrawText(listViewOrdine.Items(count).SubItems(0).Text, 4000, salto_riga + incremento_riga)

                printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.RIGHT_JUSTIFY
                ' CDec parses the text with the current culture. Text it cannot convert raises an
                ' exception that this method's Catch, which only takes PrinterCEException, does
                ' not handle; the Finally block still shuts the printer down.
                printer.DrawText(Format(CDec(listViewOrdine.Items(count).SubItems(5).Text), "0.00"), 4650, salto_riga + incremento_riga)

                printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.RIGHT_JUSTIFY
                printer.DrawText(listViewOrdine.Items(count).SubItems(2).Text, 5350, salto_riga + incremento_riga)
                ' The taxable total adds up each line's amount (sub-item 2) as a Double.
                totfat += CDec(listViewOrdine.Items(count).SubItems(2).Text)

                printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.RIGHT_JUSTIFY
                printer.DrawText(listViewOrdine.Items(count).SubItems(6).Text, 5700, salto_riga + incremento_riga)
                ' The VAT code is used directly as a percentage of the line amount. For example,
                ' code 22 on an amount of 50.00 adds 11.00 to the tax total. An article with no VAT
                ' code adds nothing.
                totiva += (Val(listViewOrdine.Items(count).SubItems(6).Text) * CDec(listViewOrdine.Items(count).SubItems(2).Text)) / 100

                count += 1
                ' The base advances by the row step only after the row is drawn, which is why the
                ' first row (step 0) leaves the base at 2100.
                salto_riga = salto_riga + incremento_riga
                ' A wrapped description pushes every later row down by the 150 used for its second
                ' line. The flag is then cleared so the extra space applies only once.
                If salto Then
                    salto_riga = salto_riga + 150
                    salto = False
                End If

            End While

            ' The totals block never starts above 5350. For example, three single-line rows end
            ' with a base of 2500, which is raised to 5350. The rule line is then drawn at 5550
            ' and the boxes start at 5700.
            If salto_riga < 5350 Then salto_riga = 5350

            salto_riga = salto_riga + 200
            printer.DrawLine(50, salto_riga, 5700, salto_riga)
            salto_riga = salto_riga + 150

            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.LEFT_JUSTIFY
            ' The three total boxes are 1400 wide (1500-2900, 2900-4300, 4300-5700) and 400 tall.
            ' Each has a bold size-8 label at its top and a size-10 value 150 lower,
            ' right-justified 100 inside its right edge.
            printer.DrawRoundedRect(1500, salto_riga, 2900, salto_riga + 400, 200, 200)
            printer.FontBold = True
            printer.FontSize = 8
            printer.DrawText("IMPONIBILE", 1550, salto_riga)

            printer.FontBold = False
            printer.FontSize = 10
            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.RIGHT_JUSTIFY
            printer.DrawText(Format(totfat, "0.00"), 2800, salto_riga + 150)

            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.LEFT_JUSTIFY
            printer.DrawRoundedRect(2900, salto_riga, 4300, salto_riga + 400, 200, 200)
            printer.FontBold = True
            printer.FontSize = 8
            printer.DrawText("IMPOSTE", 2950, salto_riga)

            printer.FontBold = False
            printer.FontSize = 10
            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.RIGHT_JUSTIFY
            printer.DrawText(Format(totiva, "0.00"), 4200, salto_riga + 150)

            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.LEFT_JUSTIFY
            printer.DrawRoundedRect(4300, salto_riga, 5700, salto_riga + 400, 200, 200)
            printer.FontBold = True
            printer.FontSize = 8
            printer.DrawText("TOTALE", 4350, salto_riga)

            printer.FontBold = False
            printer.FontSize = 10
            printer.JustifyHoriz = PrinterCE.JUSTIFY_HORIZ.RIGHT_JUSTIFY
            ' The grand total is taxable plus tax. For example, 50.00 + 11.00 prints 61.00.
            printer.DrawText(Format(totiva + totfat, "0.00"), 5600, salto_riga + 150)

            ' Adding 550 puts the frame's bottom edge 150 below the 400-high total boxes.
            salto_riga = salto_riga + 550
            ' These four lines draw a frame 5750 wide from y 0 down to the computed bottom, around
            ' the header, rows and totals.
            printer.DrawLine(0, 0, 5750, 0)
            printer.DrawLine(0, 0, 0, salto_riga)
            printer.DrawLine(5750, 0, 5750, salto_riga)
            printer.DrawLine(0, salto_riga, 5750, salto_riga)

            ' EndDoc sends the composed page to the printer. Until this call nothing has been
            ' printed.
            printer.EndDoc()

        Catch ex As PrinterCEException
            ' The printer is shut down once, and only when it was made.
            If printer IsNot Nothing Then printer.ShutDown()
            ' Exit Sub does not skip Finally, so clearing the variable is what keeps the Finally
            ' block from calling ShutDown a second time.
            printer = Nothing
            Exit Sub
        Finally
            ' This runs after a successful EndDoc and after any exception other than
            ' PrinterCEException, releasing the printer connection.
            If printer IsNot Nothing Then printer.ShutDown()
        End Try
    End Sub



    ''' <summary>
    ''' Rebuilds listViewArchArticoli from every article, ordered by description. Each row holds the
    ''' description as Text, then the three prices formatted to two decimals, the barcode, the code
    ''' and the quantity. Returns True on success; on an error it shows a message and returns False.
    ''' </summary>
    Private Function CreateMyListArchArticoli() As Boolean
        ' **** implementazione per carica from listview

        Dim cmdArticoli As SqlCeCommand = Nothing
        Dim retval As Boolean
        Dim dr As SqlCeDataReader = Nothing
        Dim nroFields As Integer
        Dim i As Integer
        Dim lviOrd, lviOrd2 As ListViewItem
        Dim somma As Decimal = 0
        Dim nr As Integer = 0


        lviOrd = New ListViewItem
        lviOrd2 = New ListViewItem

        ' Clears the barcode and category filters so the full list is shown.
        txtBarcode.Text = ""
        cmbCategoria.Text = ""

        listViewArchArticoli.Items.Clear()
        listViewArchArticoli.View = Windows.Forms.View.Details
        listViewArchArticoli.FullRowSelect = True

        ' The number of price lists decides which price columns are visible. Each visible column
        ' gets a quarter of the panel width by integer division, so a 240-wide panel gives 60.
        ' Unused columns get width 0 but still hold their sub-items. A value other than 1, 2 or 3
        ' leaves the columns as they were.
        Select Case NUMERO_LISTINI
            Case 1
                listViewArchArticoli.Columns(1).Width = (pnlListaArticoli.Width * 25) \ 100
                listViewArchArticoli.Columns(1).Text = "Prezzo"
                listViewArchArticoli.Columns(2).Width = 0
                listViewArchArticoli.Columns(3).Width = 0
            Case 2
                listViewArchArticoli.Columns(1).Width = (pnlListaArticoli.Width * 25) \ 100
                listViewArchArticoli.Columns(1).Text = "Prezzo1"
                listViewArchArticoli.Columns(2).Width = (pnlListaArticoli.Width * 25) \ 100
                listViewArchArticoli.Columns(2).Text = "Prezzo2"
                listViewArchArticoli.Columns(3).Width = 0
            Case 3
                listViewArchArticoli.Columns(1).Width = (pnlListaArticoli.Width * 25) \ 100
                listViewArchArticoli.Columns(1).Text = "Prezzo1"
                listViewArchArticoli.Columns(2).Width = (pnlListaArticoli.Width * 25) \ 100
                listViewArchArticoli.Columns(2).Text = "Prezzo2"
                listViewArchArticoli.Columns(3).Width = (pnlListaArticoli.Width * 25) \ 100
                listViewArchArticoli.Columns(3).Text = "Prezzo3"
        End Select

        listViewArchArticoli.Visible = True


        Try

            Dim sqlArticoli As String = "Select descrizion, prezzo1, prezzo2, prezzo3, barcode, codice, quantita from articoli "
            sqlArticoli = sqlArticoli & " order by descrizion"

            cmdArticoli = New SqlCeCommand(sqlArticoli, cnMaestro)

            dr = cmdArticoli.ExecuteReader()
            nroFields = dr.FieldCount

            While dr.Read
                Dim lvichild1 As New ListViewItem
                ' The field index picks how each column is stored. A null description becomes "",
                ' a null price or quantity becomes "0" (not "0.00"), and a null barcode or code
                ' becomes "".
                For i = 0 To nroFields - 1
                    Select Case i
                        Case 0
                            If Not dr.IsDBNull(i) Then
                                lvichild1.Text = dr.GetValue(i).ToString
                            Else
                                lvichild1.Text = ""
                            End If
                        Case 1
                            If Not dr.IsDBNull(i) Then
                                ' Format with "0.00" rounds to two decimals, so a price of 3.456
                                ' is shown as 3.46.
                                lvichild1.SubItems.Add(Format(dr.GetValue(i), "0.00"))
                                somma += CDec(dr.GetValue(i))
                            Else
                                lvichild1.SubItems.Add("0")
                            End If
                        Case 2
                            If Not dr.IsDBNull(i) Then
                                lvichild1.SubItems.Add(Format(dr.GetValue(i), "0.00"))
                                somma += CDec(dr.GetValue(i))
                            Else
                                lvichild1.SubItems.Add("0")
                            End If
                        Case 3
                            If Not dr.IsDBNull(i) Then
                                lvichild1.SubItems.Add(Format(dr.GetValue(i), "0.00"))
                                somma += CDec(dr.GetValue(i))
                            Else
                                lvichild1.SubItems.Add("0")
                            End If
                        Case 4
                            If Not dr.IsDBNull(i) Then
                                lvichild1.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                lvichild1.SubItems.Add("")
                            End If
                        Case 5
                            If Not dr.IsDBNull(i) Then
                                lvichild1.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                lvichild1.SubItems.Add("")
                            End If
                        Case 6
                            If Not dr.IsDBNull(i) Then
                                lvichild1.SubItems.Add(dr.GetValue(i).ToString)
                                nr += CInt(dr.GetValue(i))
                            Else
                                lvichild1.SubItems.Add("0")
                            End If
                        Case Else
                            If Not dr.IsDBNull(i) Then
                                lvichild1.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                lvichild1.SubItems.Add("")
                            End If
                    End Select
                Next
                ' Each row is added as soon as it is built, so rows appear in the query's
                ' description order.
                listViewArchArticoli.Items.Add(lvichild1)
            End While

            dr.Dispose()
            cmdArticoli.Dispose()
            retval = True

        Catch SQCException As SqlCeException
            ' A SQL CE error is shown through MaestroData.ShowErrors and the method returns False.
            ' The Finally block still runs before the Return takes effect.
            MaestroData.ShowErrors(SQCException)
            retval = False
            Return retval
        Catch generalException As Exception
            MessageBox.Show(generalException.Message, "MAESTRO")
            retval = False
            Return retval
        Finally
            If dr IsNot Nothing Then dr.Dispose()
            If cmdArticoli IsNot Nothing Then cmdArticoli.Dispose()
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Loads the lines of order num_ordine into listViewOrdine. The query joins ordini_bck to
    ''' articoli on the code to fetch each line's VAT code, so a line whose code has no article is
    ''' not listed. It returns True and enables saving only when at least one line was read.
    ''' </summary>
    Private Function CreateMyListOrdine(ByVal num_ordine As Integer) As Boolean
        Dim cmdOrdine As SqlCeCommand = Nothing
        Dim retval As Boolean
        Dim dr As SqlCeDataReader = Nothing
        Dim nroFields As Integer
        Dim lviOrd, lviOrd2 As ListViewItem
        Dim nr As Integer = 0
        Dim totord As Decimal = 0

        lviOrd = New ListViewItem
        lviOrd2 = New ListViewItem

        listViewOrdine.Items.Clear()
        listViewOrdine.View = Windows.Forms.View.Details
        listViewOrdine.FullRowSelect = True

        Try

            Dim sqlOrdine As String = "Select o.quantita, o.descrizion, o.prztot, o.barcode, o.codice, o.przvend, a.codIVA "
            sqlOrdine = sqlOrdine & " from ordini_bck o, articoli a"
            ' num_ordine is an Integer, so only its digits are concatenated into the query.
            sqlOrdine = sqlOrdine & " where prog = " & num_ordine
            sqlOrdine = sqlOrdine & " and o.codice = a.codice"

            cmdOrdine = New SqlCeCommand(sqlOrdine, cnMaestro)

            dr = cmdOrdine.ExecuteReader()
            nroFields = dr.FieldCount

            While dr.Read
                Dim i As Integer
                Dim lvichild2 As New ListViewItem
                ' Column 0 (quantity) becomes the item Text, with "0" for null. Column 2 (line
                ' amount) is formatted to two decimals. Every other column is copied as text, with
                ' "" for null.
                For i = 0 To nroFields - 1
                    Select Case i
                        Case 0
                            If Not dr.IsDBNull(i) Then
                                lvichild2.Text = dr.GetValue(i).ToString
                                nr = nr + CInt(dr.GetValue(i))
                            Else
                                lvichild2.Text = "0"
                            End If
                        Case 1
                            If Not dr.IsDBNull(i) Then
                                lvichild2.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                lvichild2.SubItems.Add("")
                            End If
                        Case 2
                            If Not dr.IsDBNull(i) Then
                                lvichild2.SubItems.Add(Format(dr.GetValue(i), "0.00"))
                                ' The order total adds up the line amounts. A null amount is shown
                                ' as "0" and adds nothing.
                                totord += CDec(dr.GetValue(i))
                            Else
                                lvichild2.SubItems.Add("0")
                            End If
                        Case Else
                            If Not dr.IsDBNull(i) Then
                                lvichild2.SubItems.Add(dr.GetValue(i).ToString)
                            Else
                                lvichild2.SubItems.Add("")
                            End If

                    End Select
                Next
                listViewOrdine.Items.Add(lvichild2)
            End While
            ' With no lines, the list stays empty (no total rows are added), saving is disabled
            ' and the method returns False.
            If listViewOrdine.Items.Count = 0 Then
                btnSalvaOrdine.Enabled = False
                retval = False
            Else
                ' The blank row and the total row are always added together and always last.
                ' StampaOrdine skips exactly two trailing items on that basis.
                lviOrd.Text = ""
                listViewOrdine.Items.Add(lviOrd)
                lviOrd2.Text = ""
                ' The label and the total go into sub-items 1 and 2, the description and amount
                ' columns. For example, lines of 10.00 and 5.50 show "15.50".
                lviOrd2.SubItems.Add("Totale Ordine")
                lviOrd2.SubItems.Add(Format(totord, "0.00"))
                listViewOrdine.Items.Add(lviOrd2)
                btnSalvaOrdine.Enabled = True
                retval = True
            End If

            dr.Dispose()
            cmdOrdine.Dispose()

        Catch SQCException As SqlCeException
            MaestroData.ShowErrors(SQCException)
            retval = False
            Return retval
        Catch generalException As Exception
            MessageBox.Show(generalException.Message, "MAESTRO")
            retval = False
            Return retval
        Finally
            If dr IsNot Nothing Then dr.Dispose()
            If cmdOrdine IsNot Nothing Then cmdOrdine.Dispose()
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Fills cmbCliente and arrayCliente in parallel, sorted by description. Index 0 of both is the
    ''' "NUOVO CLIENTE" entry with code 0, and index n holds the nth customer's name and code. The
    ''' combo then starts on index 0.
    ''' </summary>
    Private Function CreateMyListClienti() As Boolean
        Dim cmdCliente As SqlCeCommand = Nothing
        Dim retval As Boolean
        Dim dr As SqlCeDataReader = Nothing
        Dim numrow_cliente As Integer = 0

        Try
            Dim sqlCliente As String = "Select codcliente, descrizione from clienti order by descrizione"

            cmdCliente = New SqlCeCommand(sqlCliente, cnMaestro)
            ' execute the command and return a data reader
            dr = cmdCliente.ExecuteReader()
            ' The array is cleared but keeps its length. If there are more customers than slots,
            ' SetValue throws, and the error is shown by the general Catch.
            Array.Clear(arrayCliente, 0, arrayCliente.Length)
            cmbCliente.Items.Clear()
            ' Slot 0 holds code 0 so that "NUOVO CLIENTE" matches combo index 0. Real customers
            ' start at index 1.
            arrayCliente.SetValue(0, 0)
            cmbCliente.Items.Add("NUOVO CLIENTE")
            While dr.Read
                numrow_cliente += 1
                arrayCliente.SetValue(dr.GetValue(0), numrow_cliente)
                cmbCliente.Items.Add(dr.GetValue(1).ToString)
            End While
            cmbCliente.SelectedIndex = 0

            dr.Dispose()
            cmdCliente.Dispose()
            retval = True

        Catch SQCException As SqlCeException
            MaestroData.ShowErrors(SQCException)
            retval = False
            Return retval
        Catch generalException As Exception
            MessageBox.Show(generalException.Message, "MAESTRO")
            retval = False
            Return retval
        Finally
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Binds cmbFornitore to a list of Fornitore objects built from each supplier's code and
    ''' description. If there are no suppliers, it disables the goods-in button and picture and
    ''' returns False. btnArcPC_CE_Click uses that result to decide whether to enable them.
    ''' </summary>
    Private Function CreateMyListFornitori() As Boolean
        Dim cmdFornitore As SqlCeCommand = Nothing
        Dim retval As Boolean
        Dim dr As SqlCeDataReader = Nothing
        Dim flag As Boolean = False

        Try
            Dim sqlFornitore As String = "Select codfornitore, descrizione from fornitori order by descrizione"

            cmdFornitore = New SqlCeCommand(sqlFornitore, cnMaestro)
            ' execute the command and return a data reader
            dr = cmdFornitore.ExecuteReader()

            Dim alf As New ArrayList

            While dr.Read
                flag = True
                ' Fornitore is built from code then description, both as strings. The binding
                ' below looks up its Descrizione and Codice properties by name.
                alf.Add(New Fornitore(dr.GetValue(0).ToString, dr.GetValue(1).ToString))
            End While
            If flag Then

                cmbFornitore.DataSource = alf
                cmbFornitore.DisplayMember = "Descrizione"
                cmbFornitore.ValueMember = "Codice"
                ' Index 0 is valid here because flag is set only after at least one row was read.
                cmbFornitore.SelectedIndex = 0
                retval = True
            Else
                btnCarico.Enabled = False
                pictArchCarichi.Enabled = False
                retval = False
            End If

            dr.Dispose()
            cmdFornitore.Dispose()

        Catch SQCException As SqlCeException
            MaestroData.ShowErrors(SQCException)
            retval = False
            Return retval
        Catch generalException As Exception
            MessageBox.Show(generalException.Message, "MAESTRO")
            retval = False
            Return retval
        Finally
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Fills a "categorie" table with every category ordered by description and binds it to
    ''' cmbCategoria, showing descrizione and returning codcat as the value.
    ''' </summary>
    Private Function CreateMyListCategorie() As Boolean
        Dim retval As Boolean
        Dim MaestroDataSet As DataSet = MaestroData.GetInstance().MaestroDataSet
        Dim MyTabcategorie As DataTable = Nothing
        Dim sqlDataAdapter As SqlCeDataAdapter = Nothing

        Try

            ' The adapter is a local that starts as Nothing, so this branch runs on every call.
            If sqlDataAdapter Is Nothing Then

                Dim sqlA As String = "Select codcat, descrizione from categorie order by descrizione"

                'Create the dataadapter object and pass it both the command and the connection object. 
                sqlDataAdapter = New SqlCeDataAdapter(sqlA, cnMaestro)
            End If

            ' Create a new dataset object
            MaestroDataSet = New DataSet("maestro")

            ' A newly created DataSet has no tables, so the lookup returns Nothing and the
            ' Fill-and-bind branch runs every time.
            MyTabcategorie = MaestroDataSet.Tables("categorie")
            ' see if there's a data table with that name in the data set
            If MyTabcategorie Is Nothing Then
                ' add the "categorie" table to the data set and get a reference 
                ' to the data table
                sqlDataAdapter.Fill(MaestroDataSet, "categorie")

                MyTabcategorie = MaestroDataSet.Tables("categorie")
                cmbCategoria.DataSource = MyTabcategorie
                cmbCategoria.DisplayMember = "descrizione"
                cmbCategoria.ValueMember = "codcat"
            End If

            MyTabcategorie.Dispose()
            sqlDataAdapter.Dispose()
            retval = True
        Catch SQCException As SqlCeException
            MaestroData.ShowErrors(SQCException)
            retval = False
            Return retval
        Catch generalException As Exception
            MessageBox.Show(generalException.Message, "MAESTRO")
            retval = False
            Return retval
        Finally
        End Try

        Return retval
    End Function

    ''' <summary>
    ''' Sets the title, rebuilds the goods-in archive list and brings its panel to the front.
    ''' </summary>
    Private Sub btnCarico_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnCarico.Click

        Me.Text = "Archivio Carichi"
        CreateMyListArchCarichi()
        pnlArchCarichi.BringToFront()
        pnlArchCarichi.Focus()

    End Sub

    ''' <summary>
    ''' Asks for confirmation before quitting. The input panel is disabled and focus returns to the
    ''' main panel whatever the answer.
    ''' </summary>
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click

        Dim result As MsgBoxResult = MsgBox("Sei sicuro di volere uscire?", MsgBoxStyle.YesNo)
        InputPanel1.Enabled = False
        pnlMain.Focus()
        If result = MsgBoxResult.Yes Then
            Me.Close()
            Application.Exit()
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' PNLSENDER is set to "pnlMain" here and to "pnlOrdine" in btnVisArchArticoli_Click, recording
    ''' which path opened the article list. From the main panel, the quantity and add controls are
    ''' hidden, so the list is only browsed.
    ''' </summary>
    Private Sub btnCercaArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCercaArticolo.Click
        PNLSENDER = "pnlMain"
        ListArticolo.Visible = False
        lblQta.Visible = False
        cntQta.Visible = False
        btnAggiungi.Visible = False
        txtBarcode.Text = ""
        cmbCategoria.Text = ""
        listViewArchArticoli.Visible = True
        listViewArchArticoli.BringToFront()
        ' TIPO_RICERCA 0 shows the search button panel over the list; any other value hides it.
        ' btnConfigurazione_Click maps 0 to an unchecked box.
        If TIPO_RICERCA = 0 Then
            pnlBtnRicerca.Visible = True
            pnlBtnRicerca.BringToFront()
        Else
            pnlBtnRicerca.Visible = False
        End If

        pnlListaArticoli.BringToFront()
        txtBarcode.Focus()
    End Sub

    Private Sub btDati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDati.Click
        pnlTrasfDati.BringToFront()
        pnlTrasfDati.Focus()
    End Sub

    Private Sub btnArcPC_CE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArtPC_CE.Click

        ' The wait cursor stays on through the file load and all list rebuilds, and is reset at
        ' the end in both branches.
        Cursor.Current = Cursors.WaitCursor

        ' LOADAPP stays False while the four lists are rebuilt and is set back to True afterwards.
        ' The buttons are enabled whenever the file load succeeds, whatever the list loads return,
        ' except the goods-in ones, which need a supplier.
        If mArticoli.LoadFileANAGS() Then
            LOADAPP = False
            CreateMyListArchArticoli()
            CreateMyListClienti()
            ' Only the supplier result is kept, because it decides whether the goods-in controls
            ' are enabled below.
            Dim fornitori As Boolean = CreateMyListFornitori()
            CreateMyListCategorie()
            MsgBox("Il Magazzino è stato caricato con successo!", MsgBoxStyle.Information)
            LOADAPP = True
            btnCercaArticolo.Enabled = True
            btnCarico.Enabled = fornitori
            btnOrdineCliente.Enabled = True
            picCercaArticolo.Enabled = True
            pictArchCarichi.Enabled = fornitori
            pictArchOrdini.Enabled = True
        Else
            MsgBox("Il Magazzino non è stato caricato!", MsgBoxStyle.Information)
        End If

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns to the main panel from whichever panel is in front.
    ''' </summary>
    Private Sub btnUscita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUscita.Click
        pnlMain.BringToFront()
        pnlMain.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the order archive list and shows its panel. The price list for articles is set
    ''' afterwards.
    ''' </summary>
    Private Sub btnOrdineCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrdineCliente.Click
        Me.Text = "Archivio Ordini"
        CreateMyListArchOrdini()
        pnlArchOrdini.BringToFront()
        pnlArchOrdini.Focus()
        ImpostaListinoArticoli()
    End Sub

    ''' <summary>
    ''' Writes the orders out through mOrdini, passing SENDNOWAIT, with the wait cursor shown during
    ''' the call.
    ''' </summary>
    Private Sub btnOrdiniCE_PC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrdiniCE_PC.Click
        Cursor.Current = Cursors.WaitCursor
        mOrdini.SaveToFile(SENDNOWAIT)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the goods-in records out through mCarico, in the same way as the order export.
    ''' </summary>
    Private Sub btnCaricoCE_PC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCaricoCE_PC.Click
        Cursor.Current = Cursors.WaitCursor
        mCarico.SaveToFile(SENDNOWAIT)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the stored connection and activation settings into the configuration fields before
    ''' showing the panel, so it opens with the current values.
    ''' </summary>
    Private Sub btnConfigurazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigurazione.Click
        txtComputer.Text = COMPUTER_NAME
        txtDominio.Text = DOMINIO_NAME
        txtPassword.Text = PASSWD
        txtCodAttivazione.Text = COD_ATTIVAZIONE
        If TIPO_RICERCA = 0 Then
            chkTipoRicerca.Checked = False
        Else
            chkTipoRicerca.Checked = True
        End If
        pnlConfigura.BringToFront()
        pnlConfigura.Focus()
        Me.Text = "Configurazione"
    End Sub

    ''' <summary>
    ''' Opens the article list for adding to an order. The price list is set first, before the
    ''' customer is checked.
    ''' </summary>
    Private Sub btnVisArchArticoli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisArchArticoli.Click
        PNLSENDER = "pnlOrdine"
        SetListinoArticoli(listViewArchArticoli, 0)
        ' Index 0 is "NUOVO CLIENTE". The order buttons are locked and pnlCliente is shown so a
        ' new customer name can be typed.
        If cmbCliente.SelectedIndex = 0 Then
            btnVisArchArticoli.Enabled = False
            btnEliminaArticoloOrd.Enabled = False
            btnSalvaOrdine.Enabled = False
            btnUscitaOrdine.Enabled = False
            pnlCliente.Visible = True
            txtCliente.Text = ""
            txtCliente.Focus()
        Else
            ' CODICE_CLIENTE takes the code from arrayCliente at the same index as the combo. The
            ' quantity and add controls are shown so articles can be added to the order.
            CODICE_CLIENTE = CInt(arrayCliente.GetValue(cmbCliente.SelectedIndex))
            ListArticolo.Visible = False
            lblQta.Visible = True
            cntQta.Visible = True
            btnAggiungi.Visible = True
            listViewArchArticoli.Visible = True
            If TIPO_RICERCA = 0 Then
                pnlBtnRicerca.Visible = True
                pnlBtnRicerca.BringToFront()
            End If
            pnlListaArticoli.BringToFront()
            pnlListaArticoli.Focus()
            listViewArchArticoli.Focus()
            ' Only the last Focus call takes effect, so input ends up in the barcode box.
            txtBarcode.Focus()
        End If
    End Sub

End Class
