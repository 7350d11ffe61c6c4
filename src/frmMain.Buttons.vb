' Event handlers for the main form's two editing workflows, customer orders and supplier loads,
' plus article search and the menu shortcuts. An order or a load is edited in a working table
' (ordini_bck or carico_bck), keyed by a number held in form state (NUMERO_ORDINE or
' NUMERO_CARICO). Editing ends either with SaveToDB on that number or with Delete of its working
' rows. The PNLSENDER string records which panel opened the article list, and the add and exit
' handlers branch on it to pick the target table and the panel to return to. A number must be set,
' either from GetNewCodice or from an archive row plus RestoreBCK, before articles are added. Menu
' pictures and labels only forward to the matching button handlers.
Imports Microsoft.WindowsCE.Forms
Imports System.Data.SqlServerCe
Imports System.Data.Common


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds the focused article to the current order or load, merging with a line that has the same
    ''' article code.
    ''' </summary>
    Private Sub btnAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggiungi.Click

        ' Quantity to add to the line, taken from whichever quantity box is active.
        Dim qtaInserita As Integer

        ' The quantity comes from the new-article panel while it is showing, otherwise from the
        ' list panel box. It is checked as typed, before it becomes a number, and a failing value
        ' refocuses the box it came from.
        If pnlNewArticolo.Visible = True Then

            If Not ValidaNum(cntQtaNewArt.Text) Then
                cntQtaNewArt.Focus()
                cntQtaNewArt.SelectAll()
                Exit Sub
            End If
            qtaInserita = cntQtaNewArt.Text

        Else

            If Not ValidaNum(cntQta.Text) Then
                cntQta.Focus()
                cntQta.SelectAll()
                Exit Sub
            End If
            qtaInserita = cntQta.Text


        End If

        ' Both early exits after this point reset the cursor to Default before returning, as does
        ' the normal end of the handler.
        Cursor.Current = Cursors.WaitCursor

        Dim Quantita As Integer
        Dim descrizione As String
        Dim prezzo As String
        Dim barcode As String
        Dim exist As Boolean
        Dim numlistino As Integer
        Dim codice As String

        ' PNLSENDER picks the target table. For any value other than these two cases, no row is
        ' written and only the quantity boxes are reset.
        Select Case PNLSENDER

            Case "pnlOrdine"

                ' FocusedItem is Nothing when no row is focused, so reading .Index throws, and the
                ' Catch turns that into the "select an article" message.
                Try

                    'cerco il listino
                    If rdbListino1.Checked = True Then
                        ' The listino number doubles as the price column index. SubItems 1 to 3
                        ' hold the three prices, 4 the barcode and 5 the article code, so listino
                        ' 2 reads SubItems(2).
                        numlistino = 1
                    ElseIf rdbListino2.Checked = True Then
                        numlistino = 2
                    Else : numlistino = 3
                    End If

                    'inserimento articoli in tabella ordini
                    If ListArticolo.Visible Then

                        ' While the search results list is showing, the article comes from it;
                        ' otherwise it comes from the full archive list. Both are read with the
                        ' same column layout.
                        descrizione = ListArticolo.Items(ListArticolo.FocusedItem.Index).Text
                        prezzo = ListArticolo.Items(ListArticolo.FocusedItem.Index).SubItems(numlistino).Text   'prendi dalla colonna con il numlistino
                        barcode = ListArticolo.Items(ListArticolo.FocusedItem.Index).SubItems(4).Text
                        codice = ListArticolo.Items(ListArticolo.FocusedItem.Index).SubItems(5).Text

                    Else
                        descrizione = listViewArchArticoli.Items(listViewArchArticoli.FocusedItem.Index).Text
                        prezzo = listViewArchArticoli.Items(listViewArchArticoli.FocusedItem.Index).SubItems(numlistino).Text   'prendi dalla colonna con il numlistino
                        barcode = listViewArchArticoli.Items(listViewArchArticoli.FocusedItem.Index).SubItems(4).Text
                        codice = listViewArchArticoli.Items(listViewArchArticoli.FocusedItem.Index).SubItems(5).Text
                    End If

                Catch
                    MsgBox("Selezionare un articolo!", MsgBoxStyle.Information)
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End Try

                'verifico se esiste già l'articolo
                exist = mOrdini.FindArticoloOrdini("ordini_bck", codice, NUMERO_ORDINE)

                ' An article already in this order is merged, not duplicated: 3 in the table plus 2
                ' entered saves 5, and the price is rewritten from the current listino in case it
                ' changed. After either path the customer combo is locked, so the order's lines
                ' keep one customer.
                If exist = True Then
                    'stesso articolo-->inserisci la quantita al valore numerico esitente in tabella
                    Quantita = mOrdini.GetQta("ordini_bck", codice)
                    'qui update quantita e prezzo visto che il prezzo potrebbe essere cambiato 
                    mOrdini.Update("ordini_bck", codice, CDec(prezzo), (Quantita + qtaInserita), NUMERO_ORDINE, CODICE_CLIENTE, numlistino)
                Else
                    'articolo non presente -->  inserisci il nuovo articolo in tabella
                    mOrdini.InsertNew("ordini_bck", barcode, codice, descrizione.Replace("'", ""), prezzo, qtaInserita, NUMERO_ORDINE, CODICE_CLIENTE, numlistino)
                End If

                'blocco combo cliente
                cmbCliente.Enabled = False

            ' Loads follow the same lookup as orders but read no price. The row carries the
            ' supplier code and NUMERO_DOC, which was set earlier by btnOkNumDoc_Click or
            ' btnModicaCarico_Click.
            Case "pnlCarico"

                Try
                    If ListArticolo.Visible Then
                        descrizione = ListArticolo.Items(ListArticolo.FocusedItem.Index).Text
                        barcode = ListArticolo.Items(ListArticolo.FocusedItem.Index).SubItems(4).Text
                        codice = ListArticolo.Items(ListArticolo.FocusedItem.Index).SubItems(5).Text
                    Else

                        descrizione = listViewArchArticoli.Items(listViewArchArticoli.FocusedItem.Index).Text
                        barcode = listViewArchArticoli.Items(listViewArchArticoli.FocusedItem.Index).SubItems(4).Text
                        codice = listViewArchArticoli.Items(listViewArchArticoli.FocusedItem.Index).SubItems(5).Text
                    End If
                Catch
                    MsgBox("Selezionare un articolo!", MsgBoxStyle.Information)
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End Try

                ' An article already in this load is merged the same way as in orders: 4 already
                ' in carico_bck plus 1 entered updates the row to 5.
                exist = mCarico.FindArticoloCarico("carico_bck", codice, NUMERO_CARICO)
                If exist = True Then
                    Quantita = mCarico.GetQta("carico_bck", codice)
                    mCarico.Update("carico_bck", codice, (Quantita + qtaInserita), NUMERO_CARICO, CODICE_FORNITORE)
                Else
                    'articolo non presente -->  inserisci il nuovo articolo in tabella
                    mCarico.InsertNew("carico_bck", barcode, codice, descrizione.Replace("'", ""), qtaInserita, NUMERO_CARICO, CODICE_FORNITORE, NUMERO_DOC)
                End If
                ' Locking the supplier combo after the first line keeps every line of the load on
                ' the supplier captured in CODICE_FORNITORE.
                cmbFornitore.Enabled = False

        End Select


        ' Both boxes go back to 1, so the next add defaults to one unit whichever panel supplies
        ' it.
        cntQta.Text = "1"
        cntQtaNewArt.Text = "1"
      
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Leaving the article list clears the three search filters and returns to the panel named by
    ''' PNLSENDER. For an order or a load, the line list is rebuilt from the working table first, so
    ''' rows added while browsing appear.
    ''' </summary>
    Private Sub btnUscitaArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUscitaArt.Click

        txtBarcode.Text = ""
        txtArticolo.Text = ""
        cmbCategoria.Text = ""

        Select Case PNLSENDER

            Case "pnlMain"
                pnlMain.Visible = True
                pnlMain.BringToFront()
                pnlMain.Focus()

            Case "pnlOrdine"
                Call CreateMyListOrdine(NUMERO_ORDINE)
                pnlOrdine.Visible = True
                pnlOrdine.BringToFront()
                pnlOrdine.Focus()

            Case "pnlCarico"
                Call CreateMyListCarico(NUMERO_CARICO)
                pnlCarico.Visible = True
                pnlCarico.BringToFront()
                pnlCarico.Focus()

        End Select

    End Sub


    ''' <summary>
    ''' Discarding removes only this order number's rows from ordini_bck; rows already saved
    ''' elsewhere are not touched here.
    ''' </summary>
    Private Sub btnUscitaOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUscitaOrdine.Click

        'uscita senza salvataggio

        CODICE_CLIENTE = 0
        txtCliente.Text = ""
        pnlArchOrdini.BringToFront()
        pnlArchOrdini.Focus()
        mOrdini.Delete("ordini_bck", NUMERO_ORDINE)
        Me.Text = "Archivio Ordini"
    End Sub

    ''' <summary>
    ''' With an empty line list nothing is saved and the order panel stays open.
    ''' </summary>
    Private Sub btnSalvaOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvaOrdine.Click

        'funzione che salva l'ordine del cliente + archiviare ordine inviato
        'alla fine torna sul pannello archivio ordini....

        If listViewOrdine.Items.Count <= 0 Then Exit Sub

        mOrdini.SaveToDB(NUMERO_ORDINE)
        ' The archive list is rebuilt after saving so the saved order shows when the archive panel
        ' comes to the front.
        CreateMyListArchOrdini()
        CODICE_CLIENTE = 0
        txtCliente.Text = ""
        ' Re-enabling the customer combo undoes the lock set by the first add, ready for the next
        ' order.
        cmbCliente.Enabled = True
        pnlArchOrdini.BringToFront()
        pnlArchOrdini.Focus()

    End Sub

    ''' <summary>
    ''' Returns True only for exactly 13 ASCII digits, and always sets errorMsg. "8001234567890"
    ''' passes, a 12-digit code fails on length, and "80012345A7890" fails at the A. An empty string
    ''' skips the loop and then fails on length 0.
    ''' </summary>
    Private Function ValidaBarcode(ByVal barcode As String, ByRef errorMsg As String) As Boolean

        Dim i As Integer
        Dim isNum As Boolean = True

        ' The loop stops at the first non-digit, because one bad character already decides the
        ' result.
        For i = 0 To (barcode.Length - 1)
            Dim c As Char = barcode(i)
            Select Case c.ToString

                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"


                Case Else
                    isNum = False
                    Exit For
            End Select
        Next

        If (isNum) And (barcode.Length = 13) Then
            errorMsg = ""
            Return True
        Else
            errorMsg = "Barcode non valido!"
            Return False
        End If

    End Function

    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress

        Dim exist As String
        Dim sqlString As String

        ' Only Enter starts the lookup; other keys are typed normally.
        'enter premuto nella textbox codice barcode
        If Asc(e.KeyChar) = Keys.Enter Then

            ' Blank or spaces-only input starts no lookup; focus simply returns to the box.
            If txtBarcode.Text.Trim <> "" Then

                'preparo la select per la ricerca in arch articoli
                sqlString = "Select descrizion, prezzo1, prezzo2, prezzo3, barcode, codice, quantita from articoli "
                ' Single quotes are doubled so that a quote typed in the barcode stays inside the
                ' SQL string literal.
                sqlString = sqlString & " where barcode ='" & txtBarcode.Text.Replace("'", "''") & "'"

                'cerco in archivio articoli
                exist = mArticoli.FindArticolo(txtBarcode.Text)

                'articolo non presente in archivio
                If exist = "False" Then

                    ' Not found: only during a load can an unknown barcode start a new article.
                    ' Aggiungi and exit are disabled so the user continues in the new-article
                    ' panel, and its name box is pre-filled and selected so typing replaces it. In
                    ' any other panel the user just gets a message and the barcode is selected for
                    ' a new scan.
                    If PNLSENDER = "pnlCarico" Then

                        pnlNewArticolo.Visible = True
                        pnlNewArticolo.BringToFront()

                        btnAggiungi.Enabled = False
                        btnUscitaArt.Enabled = False

                        'inserisci nome articolo
                        txtNewArticolo.Text = "Nuovo Articolo"

                        txtNewArticolo.Enabled = True
                        txtNewArticolo.Focus()
                        txtNewArticolo.SelectAll()

                    Else
                        MsgBox("Nessun articolo presente in Archivio", MsgBoxStyle.Information)
                        txtBarcode.Focus()
                        txtBarcode.SelectAll()

                    End If

                Else
                    'articolo presente in archivio
                    'inserisci la lista
                    If PNLSENDER <> "pnlMain" Then
                        ' Found, inside an order or a load: the list is rebuilt from the barcode
                        ' query, and the focused row's description is copied into the read-only
                        ' name box. The user then only confirms the quantity in the new-article
                        ' panel.
                        Call CreateMyListArticolo(sqlString)
                        'setto la textbox con il nome dell'articolo trovato dal codice a barre
                        txtNewArticolo.Text = ListArticolo.Items(ListArticolo.FocusedItem.Index).Text
                        txtNewArticolo.Enabled = False
                        pnlNewArticolo.Visible = True
                        pnlNewArticolo.BringToFront()
                        btnOkNewArticolo.Focus()
                    Else
                        ' Found from the main menu: this is a lookup only, so the results list
                        ' replaces the archive list with no quantity panel.
                        Call CreateMyListArticolo(sqlString)
                        ListArticolo.Visible = True
                        listViewArchArticoli.Visible = False
                        ListArticolo.BringToFront()
                    End If


                    ' Both found branches end with the quantity box selected, so the next typed
                    ' number replaces the default 1.
                    cntQtaNewArt.Focus()
                    cntQtaNewArt.SelectAll()

                End If

            Else
                txtBarcode.Focus()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Resets the search: hides the results, shows the full archive list again, clears all three
    ''' filters and puts focus on the barcode box for the next scan.
    ''' </summary>
    Private Sub btnPulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPulisci.Click

        ListArticolo.Visible = False
        listViewArchArticoli.Visible = True
        listViewArchArticoli.BringToFront()
        txtBarcode.Text = ""
        txtArticolo.Text = ""
        cmbCategoria.Text = ""
        txtBarcode.Focus()

    End Sub


    Private Sub txtArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArticolo.GotFocus
        ' The soft keyboard is turned on for typing a description; the new-load, new-customer and
        ' cancel handlers below turn it off again.
        InputPanel1.Enabled = True
    End Sub


    Private Sub txtArticolo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtArticolo.KeyPress

        Dim sqlString As String

        If Asc(e.KeyChar) = Keys.Enter Then

            Cursor.Current = Cursors.WaitCursor

            ' A search needs at least three non-space characters, so "ab" is rejected with a
            ' message.
            If txtArticolo.Text.Trim <> "" And txtArticolo.Text.Trim.Length >= 3 Then

                'preparo la select per la ricerca in arch articoli
                sqlString = "Select descrizion, prezzo1, prezzo2, prezzo3, barcode, codice, quantita from articoli "
                ' LIKE 'text%' is a prefix match: "vit" finds descriptions that begin with "vit".
                ' Quotes are doubled as in the barcode search.
                sqlString = sqlString & " where descrizion like'" & txtArticolo.Text.Trim.Replace("'", "''") & "%'"

                Call CreateMyListArticolo(sqlString)
                ListArticolo.BringToFront()
                ListArticolo.Visible = True
                listViewArchArticoli.Visible = False

            Else
                MsgBox("Inserire almeno tre caratteri", MsgBoxStyle.Critical)
                txtArticolo.Focus()
            End If

            Cursor.Current = Cursors.Default
        End If
    End Sub


    Private Sub btnUscitaArchOrd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUscitaArchOrd.Click
        ' Leaving the orders archive also calls SetListinoArticoli with 1 on both article lists,
        ' so they are set to the same listino.
        Me.Text = NOME_APP
        pnlMain.BringToFront()
        SetListinoArticoli(listViewArchArticoli, 1)
        SetListinoArticoli(ListArticolo, 1)
    End Sub

    Private Sub btnNuovoOrd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovoOrd.Click

        'Torno sul pannello degli articoli,inserisco reset dati precedenti, creo un nuovo ordine quindi inserirà sulla stessa lista...

        NUMERO_ORDINE = mOrdini.GetNewCodice
        ' A new order starts with customer 0 until one is chosen. PNLSENDER set to pnlOrdine sends
        ' added articles to the order branch of btnAggiungi_Click, and the line list is emptied
        ' for the new number.
        CODICE_CLIENTE = 0
        PNLSENDER = "pnlOrdine"
        cmbCliente.Enabled = True
        cmbCliente.SelectedIndex = 0
        listViewOrdine.Items.Clear()
        pnlOrdine.BringToFront()
        pnlOrdine.Focus()
        Me.Text = "Nuovo Ordine"

    End Sub

    Private Sub btnModificaOrd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificaOrd.Click

        'recupero numero ordine

        Dim numOrdine As Integer

        Try
            ' The order number is read from column 2 of the focused archive row. No focused row,
            ' or text CInt cannot convert, lands in the Catch.
            numOrdine = CInt(listViewArchOrdini.Items(listViewArchOrdini.FocusedItem.Index).SubItems(2).Text)

        Catch ex As Exception

            MsgBox("Selezionare un ordine!", MsgBoxStyle.Information)
            Exit Sub

        End Try

        NUMERO_ORDINE = numOrdine
       
        ' Editing starts only when RestoreBCK returns True and the line list is then built. A
        ' False from RestoreBCK leaves the archive panel showing with no message.
        If mOrdini.RestoreBCK(NUMERO_ORDINE) = True Then

            If CreateMyListOrdine(NUMERO_ORDINE) = True Then

                ' This value matches neither case in btnAggiungi_Click nor in btnUscitaArt_Click,
                ' so those handlers act on it only after PNLSENDER is set again.
                PNLSENDER = "pnlArchOrdini"
                ' The customer name comes from column 0 of the archive row, and the combo is
                ' locked so the edited order keeps that customer.
                cmbCliente.Text = listViewArchOrdini.Items(listViewArchOrdini.FocusedItem.Index).Text
                cmbCliente.Enabled = False
                ListArticolo.Visible = False
                listViewArchArticoli.Visible = True
                pnlOrdine.BringToFront()
                pnlOrdine.Focus()
                Me.Text = "Modifica Ordine"

            Else
                MsgBox("Ordine n. " & NUMERO_ORDINE & " non presente", MsgBoxStyle.Information)
            End If

        End If

    End Sub


    Private Sub btnUscitaArchCar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUscitaArchCar.Click
        Me.Text = NOME_APP
        pnlMain.BringToFront()
        pnlMain.Focus()
    End Sub


    Private Sub btnVisArchArticoliCar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisArchArticoliCar.Click

        'visualizzazione archivio articoli per il carico del fornitore selezionato

        PNLSENDER = "pnlCarico"
        ' The supplier is captured at the moment the article list opens; every line added
        ' afterwards carries this code.
        CODICE_FORNITORE = cmbFornitore.SelectedValue
        ListArticolo.Visible = False
        lblQta.Visible = True
        cntQta.Visible = True
        btnAggiungi.Visible = True
        listViewArchArticoli.Visible = True

        ' TIPO_RICERCA 0 shows the search button panel over the list; any other value hides it.
        If TIPO_RICERCA = 0 Then
            pnlBtnRicerca.Visible = True
            pnlBtnRicerca.BringToFront()
        Else
            pnlBtnRicerca.Visible = False
        End If

        pnlListaArticoli.BringToFront()
        txtBarcode.Focus()

    End Sub

    Private Sub btnNuovoCarico_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovoCarico.Click

        'Torno sul pannello degli articoli,inserisco reset dati precedenti, creo un nuovo carico quindi inserirà sulla stessa lista...

        btnNuovoCarico.Enabled = False
        btnModicaCarico.Enabled = False
        btnEliminaCarico.Enabled = False
        btnUscitaArchCar.Enabled = False
        cmbFornitore.Enabled = True
        pnlNumDoc.Visible = True
        txtNumDoc.Text = ""
        txtNumDoc.Focus()

        Me.Text = "Nuovo Carico"

    End Sub

    Private Sub btnModicaCarico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModicaCarico.Click

        Dim numCarico As Integer

        Try
            ' The load number comes from column 2 and the supplier name from column 0 of the same
            ' focused archive row.
            numCarico = CInt(ListViewArchCarichi.Items(ListViewArchCarichi.FocusedItem.Index).SubItems(2).Text)

        Catch ex As Exception

            MsgBox("Selezionare un carico!", MsgBoxStyle.Information)
            Exit Sub

        End Try

        NUMERO_CARICO = numCarico
        ' Lines added while editing take the load's own document number from column 1.
        NUMERO_DOC = ListViewArchCarichi.Items(ListViewArchCarichi.FocusedItem.Index).SubItems(1).Text

        ' As with orders, editing proceeds only when RestoreBCK returns True and the line list
        ' builds; otherwise only a failed build shows a message.
        If mCarico.RestoreBCK(NUMERO_CARICO) = True Then

            If CreateMyListCarico(NUMERO_CARICO) = True Then
                ListArticolo.Visible = False
                cmbFornitore.Text = ListViewArchCarichi.Items(ListViewArchCarichi.FocusedItem.Index).Text
                cmbFornitore.Enabled = False
                listViewArchArticoli.Visible = True
                ' Unlike order editing, PNLSENDER is set to pnlCarico here, so adds go straight to
                ' the load branch.
                PNLSENDER = "pnlCarico"
                pnlCarico.BringToFront()
                pnlCarico.Focus()
                Me.Text = "Modifica Carico"
            Else
                MsgBox("Carico n. " & NUMERO_CARICO & " non presente", MsgBoxStyle.Information)
            End If

        End If


    End Sub


    ''' <summary>
    ''' Discarding removes this load's rows from carico_bck and gives back the archive buttons
    ''' disabled by btnNuovoCarico_Click_1.
    ''' </summary>
    Private Sub btnUscitaCarico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUscitaCarico.Click

        'uscita senza salvataggio del pannello carico.
        CODICE_FORNITORE = 0
        btnNuovoCarico.Enabled = True
        btnModicaCarico.Enabled = True
        btnEliminaCarico.Enabled = True
        btnUscitaArchCar.Enabled = True
        pnlArchCarichi.BringToFront()
        Me.Text = "Archivio Carichi"

        mCarico.Delete("carico_bck", NUMERO_CARICO)

    End Sub

    Private Sub btnSalvaCarico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvaCarico.Click

        'funzione che salva il carico del fornitore + rende effettivo la modifica degli articoli in archivio

        If ListViewCarico.Items.Count <= 0 Then Exit Sub
        ' An empty line list returns before this point, so SaveToDB only runs when the load has at
        ' least one line.
        mCarico.SaveToDB(NUMERO_CARICO)
        CODICE_FORNITORE = 0
        ' The archive list is rebuilt so the saved load appears, and the supplier code is cleared
        ' for the next load.
        CreateMyListArchCarichi()
        btnNuovoCarico.Enabled = True
        btnModicaCarico.Enabled = True
        btnEliminaCarico.Enabled = True
        btnUscitaArchCar.Enabled = True
        cmbFornitore.Enabled = True
        pnlArchCarichi.BringToFront()
        pnlArchCarichi.Focus()

    End Sub

    Private Sub btnOkNumDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkNumDoc.Click

        ' Step two of a new load: the document number typed in the box becomes NUMERO_DOC, a fresh
        ' load number is taken from GetNewCodice, and the supplier combo goes back to its first
        ' entry.
        PNLSENDER = "pnlCarico"
        NUMERO_DOC = txtNumDoc.Text
        NUMERO_CARICO = mCarico.GetNewCodice
        pnlNumDoc.Visible = False
        txtNumDoc.Text = txtNumDoc.Text.Replace("'", "")
        cmbFornitore.Enabled = True
        cmbFornitore.SelectedIndex = 0

        ' The line list is emptied because the new load number has no lines yet in this view.
        ListViewCarico.Items.Clear()
        pnlCarico.BringToFront()
        pnlCarico.Focus()
        InputPanel1.Enabled = False

    End Sub


    Private Sub cmbCategoria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategoria.SelectedIndexChanged
        ' The category search runs only while LOADAPP is True; while it is False, selection
        ' changes do nothing.
        If LOADAPP = True Then

            'codice di ricerca
            Dim sqlString As String

            'preparo la select per la ricerca in arch articoli
            sqlString = "Select descrizion, prezzo1, prezzo2, prezzo3, barcode, codice, quantita from articoli "
            ' SelectedValue is appended to the query as is, with no quotes around it.
            sqlString = sqlString & " where codcat = " & cmbCategoria.SelectedValue.ToString

            'eseguo la ricerca
            CreateMyListArticolo(sqlString)
            ListArticolo.Visible = True
            listViewArchArticoli.Visible = False
            ListArticolo.BringToFront()
        End If

    End Sub

    Private Sub btnOKCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKCliente.Click

        Cursor.Current = Cursors.WaitCursor

        ' A blank customer name is refused. Otherwise quotes are stripped from the name and
        ' InsertNew returns the new customer's code.
        If txtCliente.Text.Trim = "" Then
            MsgBox("Inserire il nome del Cliente!", MsgBoxStyle.Information)
            txtCliente.Focus()
        Else
            txtCliente.Text = txtCliente.Text.Replace("'", "")
            CODICE_CLIENTE = mCliente.InsertNew(txtCliente.Text)
            'Aggiungi il codice del cliente alla combo...
            cmbCliente.Items.Add(txtCliente.Text)
            cmbCliente.Text = txtCliente.Text
            ' The code is stored at the combo's selected index, so combo position maps to customer
            ' code: with five names already present, the new one sits at index 5 and
            ' arrayCliente(5) gets its code. This relies on setting Text having selected the item
            ' just added.
            arrayCliente.SetValue(CODICE_CLIENTE, cmbCliente.SelectedIndex)
            txtCliente.Text = ""
            ' The order buttons are enabled again and the article list opens at once, so the new
            ' customer's first line can be scanned straight away.
            btnVisArchArticoli.Enabled = True
            btnEliminaArticoloOrd.Enabled = True
            btnSalvaOrdine.Enabled = True
            btnUscitaOrdine.Enabled = True
            pnlCliente.Visible = False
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
            txtBarcode.Focus()

        End If
        ' The soft keyboard is turned off on both paths, the refused-name path included.
        InputPanel1.Enabled = False

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub btnEliminaOrd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminaOrd.Click

        'recupero numero ordine

        Dim numOrdine As Integer

        Try
            numOrdine = CInt(listViewArchOrdini.Items(listViewArchOrdini.FocusedItem.Index).SubItems(2).Text)

        Catch ex As Exception

            MsgBox("Selezionare un ordine!", MsgBoxStyle.Information)
            Exit Sub
        End Try

        Cursor.Current = Cursors.WaitCursor

        NUMERO_ORDINE = numOrdine
        ' Deleting from the archive works on the "ordini" table, not the working table. The list
        ' row is then removed by hand instead of rebuilding the list.
        mOrdini.Delete("ordini", NUMERO_ORDINE)
        listViewArchOrdini.Items.Remove(listViewArchOrdini.FocusedItem)


        'se nessun ordine presente elimino lo stampato dalla lista
        If listViewArchOrdini.Items.Count > 0 AndAlso listViewArchOrdini.Items(0).Text = "" Then
            ' For example, a list left with just one row whose text is blank is emptied
            ' completely.
            listViewArchOrdini.Items.Clear()
        End If

        Cursor.Current = Cursors.Default


    End Sub

    Private Sub btnEliminaCarico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminaCarico.Click

        Dim numCarico As Integer

        Try
            numCarico = CInt(ListViewArchCarichi.Items(ListViewArchCarichi.FocusedItem.Index).SubItems(2).Text)

        Catch ex As Exception

            MsgBox("Selezionare un carico!", MsgBoxStyle.Information)
            Exit Sub
        End Try

        Cursor.Current = Cursors.WaitCursor

        NUMERO_CARICO = numCarico
        ' Same as order deletion but on the "carico" table; this list gets no blank-row check.
        mCarico.Delete("carico", NUMERO_CARICO)
        ListViewArchCarichi.Items.Remove(ListViewArchCarichi.FocusedItem)

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Menu pictures and labels forward to the same button handlers. Most pictures wrap the call in
    ''' a wait cursor, while picUscita and all the labels call straight through.
    ''' </summary>
    Private Sub pictArchCarichi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictArchCarichi.Click

        Cursor.Current = Cursors.WaitCursor
        btnCarico_Click(sender, e)
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblArchCarichi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblArchCarichi.Click

        btnCarico_Click(sender, e)

    End Sub

    Private Sub lblArchOrdini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblArchOrdini.Click

        btnOrdineCliente_Click(sender, e)

    End Sub

    Private Sub pictOrdini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictArchOrdini.Click
        Cursor.Current = Cursors.WaitCursor
        btnOrdineCliente_Click(sender, e)
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub lblTrasmissione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTrasmissione.Click

        ' Same target as picTrasmissione, without the wait cursor.
        btDati_Click(sender, e)

    End Sub

    Private Sub picTrasmissione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTrasmissione.Click
        Cursor.Current = Cursors.WaitCursor
        btDati_Click(sender, e)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub picConfigurazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picConfigurazione.Click
        Cursor.Current = Cursors.WaitCursor
        btnConfigurazione_Click(sender, e)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub lblConfigurazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblConfigurazione.Click
        btnConfigurazione_Click(sender, e)
    End Sub


    Private Sub lblUscita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUscita.Click
        ' Both exit shortcuts call btnEnd_Click with no cursor change.
        btnEnd_Click(sender, e)
    End Sub


    Private Sub picUscita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picUscita.Click
        btnEnd_Click(sender, e)
    End Sub

    Private Sub LblCercaArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblCercaArticolo.Click
        btnCercaArticolo_Click(sender, e)
    End Sub

    Private Sub picCercaArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCercaArticolo.Click
        Cursor.Current = Cursors.WaitCursor
        btnCercaArticolo_Click(sender, e)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub pictUscitaDati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictUscitaDati.Click
        Cursor.Current = Cursors.WaitCursor
        ' Forwards to btnUscita_Click under a wait cursor.
        btnUscita_Click(sender, e)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub picCaricoCE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCaricoCE.Click
        Cursor.Current = Cursors.WaitCursor
        ' The three transfer pictures each forward to their own button handler, wrapped in a wait
        ' cursor.
        btnCaricoCE_PC_Click(sender, e)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub picArticoliPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picArticoliPC.Click
        Cursor.Current = Cursors.WaitCursor
        btnArcPC_CE_Click(sender, e)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub pictOrdiniCE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictOrdiniCE.Click
        Cursor.Current = Cursors.WaitCursor
        btnOrdiniCE_PC_Click(sender, e)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Cancelling the new customer restores the order buttons and leaves the customer code at 0,
    ''' the same as before a customer is chosen.
    ''' </summary>
    Private Sub btnAnnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnCliente.Click
        'annullamento creazione nuovo cliente.
        CODICE_CLIENTE = 0
        txtCliente.Text = ""
        btnVisArchArticoli.Enabled = True
        btnEliminaArticoloOrd.Enabled = True
        btnSalvaOrdine.Enabled = True
        btnUscitaOrdine.Enabled = True
        pnlCliente.Visible = False
      
        InputPanel1.Enabled = False

    End Sub
  
    Private Sub btAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnnulla.Click
        'uscita da ricerca articoli
        Me.Text = NOME_APP
        pnlMain.Focus()
        pnlMain.BringToFront()
    End Sub
End Class
