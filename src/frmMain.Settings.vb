' Handles the settings panel and several other screens of the main form: saving the connection
' settings, toggling the soft keyboard, deleting lines from the order and delivery lists,
' searching articles by letter group, and adding a new article to a delivery. Entered values are
' copied into the shared ModVar module. The handlers read ModVar's globals (current order and
' delivery numbers, supplier, document number) to know which records to touch. Deletions go
' through mOrdini and mCarico to the backup tables, then the visible list is rebuilt from the
' stored rows so screen and data agree. ModVar, at the end, holds the setting defaults, file names
' and the shared data-access objects.
Imports System
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Data.SqlServerCe
Imports Microsoft.WindowsCE.Forms

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region " Codice generato da Progettazione Windows Form "

#End Region

    ''' <summary>
    ''' Saves the settings panel: it checks one field, copies the text boxes into the ModVar
    ''' globals, writes the same values to the ini file and returns to the main panel.
    ''' </summary>
    Private Sub btConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConferma.Click
        ' Trim makes a name of only spaces count as empty; only this field is required, so domain,
        ' password and activation code may be saved blank. On failure nothing is stored and the
        ' panel stays open.
        If Trim(txtComputer.Text) = "" Then
            MsgBox("Inserrire il nome della cartella di lavoro")
            txtComputer.Focus()
            Exit Sub
        End If
        Dim COMPUTER_NAME As String = txtComputer.Text
        Dim DOMINIO_NAME As String = txtDominio.Text
        Dim PASSWD As String = txtPassword.Text
        Dim COD_ATTIVAZIONE As String = txtCodAttivazione.Text
        ' IIf returns Object, hence ToString; a checked box gives "1", an unchecked one "0".
        Dim TIPO_RICERCA As String = IIf(chkTipoRicerca.Checked = True, "1", "0").ToString
        ' aggiorno le Variabili-------------------------------------------------------------
        ModVar.COMPUTER_NAME = COMPUTER_NAME
        ModVar.DOMINIO_NAME = DOMINIO_NAME
        ModVar.PASSWD = PASSWD
        ModVar.COD_ATTIVAZIONE = COD_ATTIVAZIONE
        ' The search type is kept as an integer in memory but written to the ini file as the
        ' string; for example a checked box stores 1 here and "1" in the file.
        ModVar.TIPO_RICERCA = CInt(TIPO_RICERCA)
        ' scrivo File ini
        UtilityFiles.WriteToFileINI(ModVar.DIR_WORK_CE & ModVar.FILE_INI_CE, _
        COMPUTER_NAME, DOMINIO_NAME, PASSWD, COD_ATTIVAZIONE, TIPO_RICERCA)

        ' Restores the normal window title before leaving the settings panel.
        Me.Text = ModVar.NOME_APP

        ' Bringing the main panel to the front is what closes the settings view; nothing is hidden
        ' explicitly.
        pnlMain.BringToFront()

    End Sub


    ''' <summary>
    ''' The image buttons reuse the text buttons' handlers and add a wait cursor. The cursor is
    ''' reset even when the handler exits early, such as on an empty computer name, because Exit Sub
    ''' returns normally.
    ''' </summary>
    Private Sub picAnnullaConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAnnullaConfig.Click
        Cursor.Current = Cursors.WaitCursor
        btAnnulla_Click(sender, e)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub picConfermaConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picConfermaConfig.Click
        Cursor.Current = Cursors.WaitCursor
        btConferma_Click(sender, e)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub txtArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArticolo.LostFocus
        InputPanel1.Enabled = False
    End Sub

    ''' <summary>
    ''' Each of these text boxes enables the soft input panel on focus and disables it on leaving,
    ''' so the keyboard covers the screen while typing.
    ''' </summary>
    Private Sub txtCliente_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCliente.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub txtCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCliente.LostFocus
        InputPanel1.Enabled = False
    End Sub

    Private Sub txtCodAttivazione_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodAttivazione.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub txtCodAttivazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodAttivazione.LostFocus
        InputPanel1.Enabled = False
    End Sub

    Private Sub txtComputer_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtComputer.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub txtComputer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComputer.LostFocus
        InputPanel1.Enabled = False
    End Sub

    Private Sub txtDominio_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDominio.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub txtDominio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDominio.LostFocus
        InputPanel1.Enabled = False
    End Sub

    Private Sub txtNumDoc_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtNumDoc.GotFocus
        InputPanel1.Enabled = True
    End Sub


    Private Sub txtNumDoc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumDoc.LostFocus

    End Sub

    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtPassword.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub txtPassword_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.LostFocus

    End Sub


    ''' <summary>
    ''' Deletes the focused line of the current order, first from the stored order lines and then
    ''' from the screen.
    ''' </summary>
    Private Sub btnEliminaArticoloOrd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminaArticoloOrd.Click

        Dim codice As String
        Try
            ' With no focused row, FocusedItem is Nothing and the access throws. The catch turns
            ' that into the "select an article" message. Column 4 holds the article code in the
            ' order list.
            codice = listViewOrdine.Items(listViewOrdine.FocusedItem.Index).SubItems(4).Text
        Catch ex As Exception
            MsgBox("Selezionare un articolo!", MsgBoxStyle.Information)
            Exit Sub
        End Try
        Cursor.Current = Cursors.WaitCursor

        ' The row to delete is found by the current order number plus the article code, not by the
        ' list position.
        ModVar.mOrdini.Delete("ordini_bck", ModVar.NUMERO_ORDINE, codice)

        ' This must run before the list is rebuilt, while FocusedItem still points at the deleted
        ' row.
        listViewOrdine.Items.Remove(listViewOrdine.FocusedItem)

        ' Rebuilding from the stored lines of the same order number makes the list match the data
        ' after the delete.
        CreateMyListOrdine(ModVar.NUMERO_ORDINE)
        Cursor.Current = Cursors.Default


    End Sub


    ''' <summary>
    ''' Same flow as the order delete, applied to the lines of the current delivery.
    ''' </summary>
    Private Sub btnEliminaArticoloCarico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminaArticoloCarico.Click

        Dim codice As String
        Try
            ' In the delivery list the article code is in column 3, not 4 as in the order list.
            codice = ListViewCarico.Items(ListViewCarico.FocusedItem.Index).SubItems(3).Text
        Catch ex As Exception
            MsgBox("Selezionare un articolo!", MsgBoxStyle.Information)
            Exit Sub
        End Try
        Cursor.Current = Cursors.WaitCursor

        ' The delivery line is found by the current delivery number plus the article code.
        ModVar.mCarico.Delete("carico_bck", ModVar.NUMERO_CARICO, codice)

        ListViewCarico.Items.Remove(ListViewCarico.FocusedItem)

        ' Rebuilt from the stored delivery lines so the view reflects the deletion.
        CreateMyListCarico(ModVar.NUMERO_CARICO)
        Cursor.Current = Cursors.Default


    End Sub

    Private Sub pnlListaArticoli_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlListaArticoli.GotFocus

    End Sub

    ''' <summary>
    ''' Each search button lists the articles whose description starts with one of three letters.
    ''' The seven buttons share the same query shape and differ only in the prefixes.
    ''' </summary>
    Private Sub btnRicerca_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicerca_1.Click
        Cursor.Current = Cursors.WaitCursor

        Dim sql As String
        ' These seven columns are what CreateMyListArticolo receives to fill the article list.
        sql = "Select descrizion, prezzo1, prezzo2, prezzo3, barcode, codice, quantita from articoli "
        ' The prefixes are joined with OR, so a description starting with any one of a, b or c
        ' matches; "Burro", for example, falls under this button.
        sql = sql & " where descrizion like 'a%'"
        sql = sql & " or descrizion like 'b%'"
        sql = sql & " or descrizion like 'c%'"
        sql = sql & " order by descrizion"

        CreateMyListArticolo(sql)

        ' The result list is brought forward and the archive list is hidden, so only one of the
        ' two is visible after a search.
        ListArticolo.BringToFront()
        ListArticolo.Visible = True
        listViewArchArticoli.Visible = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnRicerca_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicerca_2.Click
        Cursor.Current = Cursors.WaitCursor

        Dim sql As String
        sql = "Select descrizion, prezzo1, prezzo2, prezzo3, barcode, codice, quantita from articoli "
        sql = sql & " where descrizion like 'd%'"
        sql = sql & " or descrizion like 'e%'"
        sql = sql & " or descrizion like 'f%'"
        sql = sql & " order by descrizion"

        CreateMyListArticolo(sql)

        ListArticolo.BringToFront()
        ListArticolo.Visible = True
        listViewArchArticoli.Visible = False
        Cursor.Current = Cursors.Default
    End Sub


    Private Sub btnRicerca_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicerca_3.Click
        Cursor.Current = Cursors.WaitCursor

        Dim sql As String
        sql = "Select descrizion, prezzo1, prezzo2, prezzo3, barcode, codice, quantita from articoli "
        sql = sql & " where descrizion like 'g%'"
        sql = sql & " or descrizion like 'h%'"
        sql = sql & " or descrizion like 'i%'"
        sql = sql & " order by descrizion"

        CreateMyListArticolo(sql)

        ListArticolo.BringToFront()
        ListArticolo.Visible = True
        listViewArchArticoli.Visible = False
        Cursor.Current = Cursors.Default
    End Sub


    Private Sub btnRicerca_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicerca_4.Click

        Cursor.Current = Cursors.WaitCursor

        Dim sql As String
        sql = "Select descrizion, prezzo1, prezzo2, prezzo3, barcode, codice, quantita from articoli "
        sql = sql & " where descrizion like 'l%'"
        sql = sql & " or descrizion like 'm%'"
        sql = sql & " or descrizion like 'n%'"
        sql = sql & " order by descrizion"

        CreateMyListArticolo(sql)

        ListArticolo.BringToFront()
        ListArticolo.Visible = True
        listViewArchArticoli.Visible = False
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Matches descriptions beginning with o, p or q.
    ''' </summary>
    Private Sub btnRicerca_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicerca_5.Click

        Cursor.Current = Cursors.WaitCursor

        Dim sql As String
        sql = "Select descrizion, prezzo1, prezzo2, prezzo3, barcode, codice, quantita from articoli "
        sql = sql & " where descrizion like 'o%'"
        sql = sql & " or descrizion like 'p%'"
        sql = sql & " or descrizion like 'q%'"
        sql = sql & " order by descrizion"

        CreateMyListArticolo(sql)

        ListArticolo.BringToFront()
        ListArticolo.Visible = True
        listViewArchArticoli.Visible = False
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub btnRicerca_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicerca_6.Click
        Cursor.Current = Cursors.WaitCursor

        Dim sql As String
        sql = "Select descrizion, prezzo1, prezzo2, prezzo3, barcode, codice, quantita from articoli "
        sql = sql & " where descrizion like 'r%'"
        sql = sql & " or descrizion like 's%'"
        sql = sql & " or descrizion like 't%'"
        sql = sql & " order by descrizion"

        CreateMyListArticolo(sql)

        ListArticolo.BringToFront()
        ListArticolo.Visible = True
        listViewArchArticoli.Visible = False
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Matches descriptions beginning with u, v or z.
    ''' </summary>
    Private Sub btnRicerca_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicerca_7.Click

        Cursor.Current = Cursors.WaitCursor

        Dim sql As String
        sql = "Select descrizion, prezzo1, prezzo2, prezzo3, barcode, codice, quantita from articoli "
        sql = sql & " where descrizion like 'u%'"
        sql = sql & " or descrizion like 'v%'"
        sql = sql & " or descrizion like 'z%'"
        sql = sql & " order by descrizion"

        CreateMyListArticolo(sql)

        ListArticolo.BringToFront()
        ListArticolo.Visible = True
        listViewArchArticoli.Visible = False
        Cursor.Current = Cursors.Default


    End Sub

    ''' <summary>
    ''' Closes the new-article panel without saving, re-enables the controls and puts focus back on
    ''' the barcode, ready for the next scan.
    ''' </summary>
    Private Sub btnAnnNewArticolo_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnNewArticolo.Click
        pnlNewArticolo.Visible = False
        txtNewArticolo.Enabled = True
        btnAggiungi.Enabled = True
        btnUscitaArt.Enabled = True
        txtBarcode.Focus()
        txtBarcode.SelectAll()

    End Sub

    ''' <summary>
    ''' Confirms the new-article panel. A disabled description box means an existing article is
    ''' being added, and the normal add path is used. Otherwise a new article is created and a
    ''' delivery line is written for it.
    ''' </summary>
    Private Sub btnOkNewArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkNewArticolo.Click
        Dim idArt As Integer
        Dim IdRec As Integer

        ' An invalid quantity keeps the panel open with the text selected, so the user can retype
        ' it.
        If ValidaNum(cntQtaNewArt.Text) = False Then
            cntQtaNewArt.Focus() : cntQtaNewArt.SelectAll() : Exit Sub
        End If

        If txtNewArticolo.Enabled = False Then

            ' The article list is made visible only for the call to btnAggiungi_Click and hidden
            ' again right after.
            ListArticolo.Visible = True
            btnAggiungi_Click(sender, e)
            ListArticolo.Visible = False
            pnlNewArticolo.Visible = False
            btnAggiungi.Enabled = False
            btnUscitaArt.Enabled = False

        Else
            ' InsertNew returns the new article id; a result of -1 is treated as failure, and then
            ' no delivery line is written.
            idArt = ModVar.mArticoli.InsertNew(txtBarcode.Text, txtNewArticolo.Text)
            IdRec = 0
            If idArt <> -1 Then
                ' The line is tied to the current delivery, supplier and document number from
                ' ModVar. Apostrophes are stripped from the description, and the quantity is
                ' converted with CDec after ValidaNum has accepted it.
                ModVar.mCarico.InsertNew("carico_bck", txtBarcode.Text, idArt, _
            txtNewArticolo.Text.Replace("'", ""), CDec(cntQtaNewArt.Text), ModVar.NUMERO_CARICO, ModVar.CODICE_FORNITORE, ModVar.NUMERO_DOC)
            End If

            ' Clearing the barcode readies the field for the next scan.
            txtBarcode.Text = ""
            txtBarcode.Focus()

            btnAggiungi.Enabled = True
            btnUscitaArt.Enabled = True
            pnlNewArticolo.Hide()
            listViewArchArticoli.BringToFront()

            InputPanel1.Enabled = False
        End If

        ' Both branches end with focus on the selected barcode text and the add and exit buttons
        ' enabled.
        txtBarcode.Focus()
        txtBarcode.SelectAll()
        btnAggiungi.Enabled = True
        btnUscitaArt.Enabled = True

    End Sub

    Private Sub txtNewArticolo_GotFocus1(ByVal sender As Object, ByVal e As EventArgs) Handles txtNewArticolo.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub txtNewArticolo_KeyPress1(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtNewArticolo.KeyPress
        ' Enter in the description confirms the entry, the same as the OK button.
        If Asc(e.KeyChar) = Keys.Enter Then
            btnOkNewArticolo_Click(sender, e)
        End If
    End Sub


    Private Sub txtNewArticolo_LostFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewArticolo.LostFocus
        InputPanel1.Enabled = False
    End Sub

    Private Sub cntQtaNewArt_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cntQtaNewArt.GotFocus
        InputPanel1.Enabled = True
    End Sub


    ''' <summary>
    ''' Enter in the quantity field confirms the entry, as it does in the description field.
    ''' </summary>
    Private Sub cntQtaNewArt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cntQtaNewArt.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            btnOkNewArticolo_Click(sender, e)
        End If
    End Sub

    Private Sub cntQtaNewArt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntQtaNewArt.LostFocus
        InputPanel1.Enabled = False
    End Sub

    Private Sub cntQtaNewArt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntQtaNewArt.TextChanged

    End Sub

    ''' <summary>
    ''' Printing starts only when the order list has at least one row.
    ''' </summary>
    Private Sub btnStampaOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampaOrdine.Click
        If listViewOrdine.Items.Count > 0 Then
            StampaOrdine()
        End If
    End Sub

    Private Sub cntQta_GotFocus1(ByVal sender As Object, ByVal e As EventArgs) Handles cntQta.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub cntQta_LostFocus1(ByVal sender As Object, ByVal e As EventArgs) Handles cntQta.LostFocus
        InputPanel1.Enabled = False
    End Sub

End Class

''' <summary>
''' Module-wide state shared by all forms: constants, settings read from or written to the ini file,
''' working file names, the current document context and one instance of each data class.
''' </summary>
Module ModVar
    ''' <summary>
    ''' The window title of the main panel, and the version shown on it.
    ''' </summary>
    Public Const NOME_APP As String = "Maestro Palm ver 1.0"

    ' Dichiarazione Costanti 
    Public Const SENDWAIT As Integer = 0
    Public Const SENDNOWAIT As Integer = 1

    Public Const SINGOLO As Integer = 0
    Public Const MULTIPLO As Integer = 1

    ' Variabili 
    Public cnMaestro As SqlCeConnection

    ''' <summary>
    ''' Filled from the settings panel by btConferma_Click and written to the ini file together with
    ''' the values below.
    ''' </summary>
    Public COMPUTER_NAME As String = ""
    Public DOMINIO_NAME As String = ""
    Public PASSWD As String = ""
    Public COD_ATTIVAZIONE As String = ""
    ''' <summary>
    ''' Holds 1 or 0 after a save, taken from the search-type check box.
    ''' </summary>
    Public TIPO_RICERCA As Integer = 1

    ''' <summary>
    ''' Directories end with a backslash because file names are appended directly; DIR_WORK_CE &amp;
    ''' FILE_INI_CE gives "\PROGRAMMI\MAESTRO\PALM.ini".
    ''' </summary>
    Public DIR_WORK_CE As String = "\PROGRAMMI\MAESTRO\"
    Public DIR_WORK_PC As String = "\PALM\"

    Public DATABASE_NOME_CE As String = "MAESTRO.SDF"
    Public FILE_INI_CE As String = "PALM.ini"
    Public FILE_ART_PC As String = "ANAGS.TXT"
    Public FILE_LOG As String = "LOG.txt"
    Public FILE_ATTIVAZIONE As String = "CONFIG.FCT"

    'Variabili di lavoro
    Public NUMERO_ORDINE As Integer = 0
    ''' <summary>
    ''' The current delivery number. Deleting and rebuilding delivery lines use it to pick the rows,
    ''' as NUMERO_ORDINE does for order lines.
    ''' </summary>
    Public NUMERO_CARICO As Integer = 0
    ''' <summary>
    ''' Document number stored with each new delivery line.
    ''' </summary>
    Public NUMERO_DOC As String = ""
    Public NUMERO_LISTINI As Integer = 1
    Public CODICE_CLIENTE As Integer = 0
    Public CODICE_FORNITORE As Integer = 0
    Public PNLSENDER As String = ""

    Public COPYFILE As Boolean = False
    Public LOADAPP As Boolean = False

    ' Classi 
    Public mOrdini As New Ordini()
    ''' <summary>
    ''' A single instance of each data class is created when the module is first used and is shared
    ''' by every caller.
    ''' </summary>
    Public mCarico As New Carico()
    Public mArticoli As New Articoli()
    Public mCliente As New Cliente()
    Public myDbData As New MaestroData()

End Module
