Imports System.Data.SqlServerCe
Imports System.ComponentModel


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region " Codice generato da Progettazione Windows Form "

        'Richiesto da Progettazione Windows Form.
        ' Non spostarlo o rimuoverlo con l'editor del codice.
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
            Me.pnlMain = New System.Windows.Forms.Panel
            Me.lblVersione = New System.Windows.Forms.Label
            Me.LblCercaArticolo = New System.Windows.Forms.Label
            Me.picCercaArticolo = New System.Windows.Forms.PictureBox
            Me.lblUscita = New System.Windows.Forms.Label
            Me.picUscita = New System.Windows.Forms.PictureBox
            Me.lblConfigurazione = New System.Windows.Forms.Label
            Me.picConfigurazione = New System.Windows.Forms.PictureBox
            Me.lblTrasmissione = New System.Windows.Forms.Label
            Me.picTrasmissione = New System.Windows.Forms.PictureBox
            Me.lblArchOrdini = New System.Windows.Forms.Label
            Me.pictArchOrdini = New System.Windows.Forms.PictureBox
            Me.lblArchCarichi = New System.Windows.Forms.Label
            Me.pictArchCarichi = New System.Windows.Forms.PictureBox
            Me.plnProgress = New System.Windows.Forms.Panel
            Me.lblCaricaDati = New System.Windows.Forms.Label
            Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
            Me.btnConfigurazione = New System.Windows.Forms.Button
            Me.btnDati = New System.Windows.Forms.Button
            Me.btnCercaArticolo = New System.Windows.Forms.Button
            Me.btnCarico = New System.Windows.Forms.Button
            Me.btnEnd = New System.Windows.Forms.Button
            Me.btnOrdineCliente = New System.Windows.Forms.Button
            Me.pnlTrasfDati = New System.Windows.Forms.Panel
            Me.lblArticoliPC = New System.Windows.Forms.Label
            Me.picArticoliPC = New System.Windows.Forms.PictureBox
            Me.lblCaricoCE = New System.Windows.Forms.Label
            Me.picCaricoCE = New System.Windows.Forms.PictureBox
            Me.lblOrdiniCE = New System.Windows.Forms.Label
            Me.pictOrdiniCE = New System.Windows.Forms.PictureBox
            Me.lblUscitaDati = New System.Windows.Forms.Label
            Me.pictUscitaDati = New System.Windows.Forms.PictureBox
            Me.btnCaricoCE_PC = New System.Windows.Forms.Button
            Me.btnOrdiniCE_PC = New System.Windows.Forms.Button
            Me.btnUscita = New System.Windows.Forms.Button
            Me.btnArtPC_CE = New System.Windows.Forms.Button
            Me.pnlArchCarichi = New System.Windows.Forms.Panel
            Me.pnlNumDoc = New System.Windows.Forms.Panel
            Me.btnOkNumDoc = New System.Windows.Forms.Button
            Me.lblDoc = New System.Windows.Forms.Label
            Me.txtNumDoc = New System.Windows.Forms.TextBox
            Me.btnModicaCarico = New System.Windows.Forms.Button
            Me.btnNuovoCarico = New System.Windows.Forms.Button
            Me.ListViewArchCarichi = New System.Windows.Forms.ListView
            Me.CHFornitoreCar = New System.Windows.Forms.ColumnHeader
            Me.CHBolla = New System.Windows.Forms.ColumnHeader
            Me.CHProgCarico = New System.Windows.Forms.ColumnHeader
            Me.btnUscitaArchCar = New System.Windows.Forms.Button
            Me.btnEliminaCarico = New System.Windows.Forms.Button
            Me.pnlArchOrdini = New System.Windows.Forms.Panel
            Me.listViewArchOrdini = New System.Windows.Forms.ListView
            Me.CHCliente = New System.Windows.Forms.ColumnHeader
            Me.CHTotOrdine = New System.Windows.Forms.ColumnHeader
            Me.CHProgOrdine = New System.Windows.Forms.ColumnHeader
            Me.rdbListino2 = New System.Windows.Forms.RadioButton
            Me.btnEliminaOrd = New System.Windows.Forms.Button
            Me.btnModificaOrd = New System.Windows.Forms.Button
            Me.btnNuovoOrd = New System.Windows.Forms.Button
            Me.btnUscitaArchOrd = New System.Windows.Forms.Button
            Me.rdbListino1 = New System.Windows.Forms.RadioButton
            Me.rdbListino3 = New System.Windows.Forms.RadioButton
            Me.pnlListaArticoli = New System.Windows.Forms.Panel
            Me.cntQta = New System.Windows.Forms.TextBox
            Me.pnlNewArticolo = New System.Windows.Forms.Panel
            Me.cntQtaNewArt = New System.Windows.Forms.TextBox
            Me.lblQtaNewArt = New System.Windows.Forms.Label
            Me.btnAnnNewArticolo = New System.Windows.Forms.Button
            Me.btnOkNewArticolo = New System.Windows.Forms.Button
            Me.txtNewArticolo = New System.Windows.Forms.TextBox
            Me.lblNomeArticolo = New System.Windows.Forms.Label
            Me.pnlBtnRicerca = New System.Windows.Forms.Panel
            Me.btnRicerca_7 = New System.Windows.Forms.Button
            Me.btnRicerca_6 = New System.Windows.Forms.Button
            Me.btnRicerca_5 = New System.Windows.Forms.Button
            Me.btnRicerca_4 = New System.Windows.Forms.Button
            Me.btnRicerca_3 = New System.Windows.Forms.Button
            Me.btnRicerca_2 = New System.Windows.Forms.Button
            Me.btnRicerca_1 = New System.Windows.Forms.Button
            Me.btnPulisci = New System.Windows.Forms.Button
            Me.btnAggiungi = New System.Windows.Forms.Button
            Me.lblQta = New System.Windows.Forms.Label
            Me.txtBarcode = New System.Windows.Forms.TextBox
            Me.lblBarcode = New System.Windows.Forms.Label
            Me.txtArticolo = New System.Windows.Forms.TextBox
            Me.LblArticolo = New System.Windows.Forms.Label
            Me.lblCategoria = New System.Windows.Forms.Label
            Me.cmbCategoria = New System.Windows.Forms.ComboBox
            Me.listViewArchArticoli = New System.Windows.Forms.ListView
            Me.CHDescVisArt = New System.Windows.Forms.ColumnHeader
            Me.CHPrezzo1VisArt = New System.Windows.Forms.ColumnHeader
            Me.CHPrezzo2VisArt = New System.Windows.Forms.ColumnHeader
            Me.CHPrezzo3VisArt = New System.Windows.Forms.ColumnHeader
            Me.CHBarcodeVisArt = New System.Windows.Forms.ColumnHeader
            Me.CHCodiceVisArt = New System.Windows.Forms.ColumnHeader
            Me.CHQtaVisArt = New System.Windows.Forms.ColumnHeader
            Me.btnUscitaArt = New System.Windows.Forms.Button
            Me.ListArticolo = New System.Windows.Forms.ListView
            Me.CHDescArt = New System.Windows.Forms.ColumnHeader
            Me.CHPrezzo1Art = New System.Windows.Forms.ColumnHeader
            Me.CHPrezzo2Art = New System.Windows.Forms.ColumnHeader
            Me.CHPrezzo3Art = New System.Windows.Forms.ColumnHeader
            Me.CHBarcodeArt = New System.Windows.Forms.ColumnHeader
            Me.CHCodiceArt = New System.Windows.Forms.ColumnHeader
            Me.CHQtaArt = New System.Windows.Forms.ColumnHeader
            Me.pnlOrdine = New System.Windows.Forms.Panel
            Me.btnStampaOrdine = New System.Windows.Forms.Button
            Me.btnEliminaArticoloOrd = New System.Windows.Forms.Button
            Me.pnlCliente = New System.Windows.Forms.Panel
            Me.btnAnnCliente = New System.Windows.Forms.Button
            Me.btnOKCliente = New System.Windows.Forms.Button
            Me.lblNomeCliente = New System.Windows.Forms.Label
            Me.txtCliente = New System.Windows.Forms.TextBox
            Me.btnVisArchArticoli = New System.Windows.Forms.Button
            Me.btnUscitaOrdine = New System.Windows.Forms.Button
            Me.btnSalvaOrdine = New System.Windows.Forms.Button
            Me.cmbCliente = New System.Windows.Forms.ComboBox
            Me.listViewOrdine = New System.Windows.Forms.ListView
            Me.CHQtaInsOrd = New System.Windows.Forms.ColumnHeader
            Me.CHDescInsOrd = New System.Windows.Forms.ColumnHeader
            Me.CHImportoInsOrd = New System.Windows.Forms.ColumnHeader
            Me.CHCodiceInsOrd = New System.Windows.Forms.ColumnHeader
            Me.CHPrezzoInsOrd = New System.Windows.Forms.ColumnHeader
            Me.CHIVAInsOrd = New System.Windows.Forms.ColumnHeader
            Me.LblCliente = New System.Windows.Forms.Label
            Me.pnlCarico = New System.Windows.Forms.Panel
            Me.btnEliminaArticoloCarico = New System.Windows.Forms.Button
            Me.btnVisArchArticoliCar = New System.Windows.Forms.Button
            Me.btnSalvaCarico = New System.Windows.Forms.Button
            Me.cmbFornitore = New System.Windows.Forms.ComboBox
            Me.ListViewCarico = New System.Windows.Forms.ListView
            Me.CHQtaCarico = New System.Windows.Forms.ColumnHeader
            Me.CHDescCarico = New System.Windows.Forms.ColumnHeader
            Me.lblFornitore = New System.Windows.Forms.Label
            Me.btnUscitaCarico = New System.Windows.Forms.Button
            Me.pnlConfigura = New System.Windows.Forms.Panel
            Me.chkTipoRicerca = New System.Windows.Forms.CheckBox
            Me.lblCodAttivazione = New System.Windows.Forms.Label
            Me.txtCodAttivazione = New System.Windows.Forms.TextBox
            Me.lblAnnullaConfig = New System.Windows.Forms.Label
            Me.picAnnullaConfig = New System.Windows.Forms.PictureBox
            Me.picConfermaConfig = New System.Windows.Forms.PictureBox
            Me.lblPassword = New System.Windows.Forms.Label
            Me.txtPassword = New System.Windows.Forms.TextBox
            Me.lblDominio = New System.Windows.Forms.Label
            Me.txtDominio = New System.Windows.Forms.TextBox
            Me.lblNomeComputer = New System.Windows.Forms.Label
            Me.txtComputer = New System.Windows.Forms.TextBox
            Me.lblConfermaConfig = New System.Windows.Forms.Label
            Me.btAnnulla = New System.Windows.Forms.Button
            Me.btConferma = New System.Windows.Forms.Button
            Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
            Me.pnlMain.SuspendLayout()
            Me.plnProgress.SuspendLayout()
            Me.pnlTrasfDati.SuspendLayout()
            Me.pnlArchCarichi.SuspendLayout()
            Me.pnlNumDoc.SuspendLayout()
            Me.pnlArchOrdini.SuspendLayout()
            Me.pnlListaArticoli.SuspendLayout()
            Me.pnlNewArticolo.SuspendLayout()
            Me.pnlBtnRicerca.SuspendLayout()
            Me.pnlOrdine.SuspendLayout()
            Me.pnlCliente.SuspendLayout()
            Me.pnlCarico.SuspendLayout()
            Me.pnlConfigura.SuspendLayout()
            Me.SuspendLayout()
            '
            'pnlMain
            '
            Me.pnlMain.BackColor = System.Drawing.Color.White
            Me.pnlMain.Controls.Add(Me.lblVersione)
            Me.pnlMain.Controls.Add(Me.LblCercaArticolo)
            Me.pnlMain.Controls.Add(Me.picCercaArticolo)
            Me.pnlMain.Controls.Add(Me.lblUscita)
            Me.pnlMain.Controls.Add(Me.picUscita)
            Me.pnlMain.Controls.Add(Me.lblConfigurazione)
            Me.pnlMain.Controls.Add(Me.picConfigurazione)
            Me.pnlMain.Controls.Add(Me.lblTrasmissione)
            Me.pnlMain.Controls.Add(Me.picTrasmissione)
            Me.pnlMain.Controls.Add(Me.lblArchOrdini)
            Me.pnlMain.Controls.Add(Me.pictArchOrdini)
            Me.pnlMain.Controls.Add(Me.lblArchCarichi)
            Me.pnlMain.Controls.Add(Me.pictArchCarichi)
            Me.pnlMain.Controls.Add(Me.plnProgress)
            Me.pnlMain.Controls.Add(Me.btnConfigurazione)
            Me.pnlMain.Controls.Add(Me.btnDati)
            Me.pnlMain.Controls.Add(Me.btnCercaArticolo)
            Me.pnlMain.Controls.Add(Me.btnCarico)
            Me.pnlMain.Controls.Add(Me.btnEnd)
            Me.pnlMain.Controls.Add(Me.btnOrdineCliente)
            Me.pnlMain.Location = New System.Drawing.Point(0, 0)
            Me.pnlMain.Name = "pnlMain"
            Me.pnlMain.Size = New System.Drawing.Size(240, 320)
            '
            'lblVersione
            '
            Me.lblVersione.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
            Me.lblVersione.Location = New System.Drawing.Point(4, 5)
            Me.lblVersione.Name = "lblVersione"
            Me.lblVersione.Size = New System.Drawing.Size(230, 23)
            Me.lblVersione.Text = "Maestro Palm ver 1.0"
            '
            'LblCercaArticolo
            '
            Me.LblCercaArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.LblCercaArticolo.Location = New System.Drawing.Point(5, 100)
            Me.LblCercaArticolo.Name = "LblCercaArticolo"
            Me.LblCercaArticolo.Size = New System.Drawing.Size(112, 16)
            Me.LblCercaArticolo.Text = "Archivio Articoli"
            Me.LblCercaArticolo.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'picCercaArticolo
            '
            Me.picCercaArticolo.Image = CType(resources.GetObject("picCercaArticolo.Image"), System.Drawing.Image)
            Me.picCercaArticolo.Location = New System.Drawing.Point(5, 36)
            Me.picCercaArticolo.Name = "picCercaArticolo"
            Me.picCercaArticolo.Size = New System.Drawing.Size(112, 65)
            Me.picCercaArticolo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'lblUscita
            '
            Me.lblUscita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblUscita.Location = New System.Drawing.Point(122, 273)
            Me.lblUscita.Name = "lblUscita"
            Me.lblUscita.Size = New System.Drawing.Size(112, 16)
            Me.lblUscita.Text = "Uscita"
            Me.lblUscita.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'picUscita
            '
            Me.picUscita.Image = CType(resources.GetObject("picUscita.Image"), System.Drawing.Image)
            Me.picUscita.Location = New System.Drawing.Point(122, 208)
            Me.picUscita.Name = "picUscita"
            Me.picUscita.Size = New System.Drawing.Size(112, 65)
            Me.picUscita.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'lblConfigurazione
            '
            Me.lblConfigurazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblConfigurazione.Location = New System.Drawing.Point(5, 273)
            Me.lblConfigurazione.Name = "lblConfigurazione"
            Me.lblConfigurazione.Size = New System.Drawing.Size(112, 16)
            Me.lblConfigurazione.Text = "Configurazione"
            Me.lblConfigurazione.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'picConfigurazione
            '
            Me.picConfigurazione.Image = CType(resources.GetObject("picConfigurazione.Image"), System.Drawing.Image)
            Me.picConfigurazione.Location = New System.Drawing.Point(5, 208)
            Me.picConfigurazione.Name = "picConfigurazione"
            Me.picConfigurazione.Size = New System.Drawing.Size(112, 65)
            Me.picConfigurazione.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'lblTrasmissione
            '
            Me.lblTrasmissione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblTrasmissione.Location = New System.Drawing.Point(122, 187)
            Me.lblTrasmissione.Name = "lblTrasmissione"
            Me.lblTrasmissione.Size = New System.Drawing.Size(112, 16)
            Me.lblTrasmissione.Text = "Trasmissione"
            Me.lblTrasmissione.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'picTrasmissione
            '
            Me.picTrasmissione.Image = CType(resources.GetObject("picTrasmissione.Image"), System.Drawing.Image)
            Me.picTrasmissione.Location = New System.Drawing.Point(122, 122)
            Me.picTrasmissione.Name = "picTrasmissione"
            Me.picTrasmissione.Size = New System.Drawing.Size(112, 70)
            Me.picTrasmissione.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'lblArchOrdini
            '
            Me.lblArchOrdini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblArchOrdini.Location = New System.Drawing.Point(5, 187)
            Me.lblArchOrdini.Name = "lblArchOrdini"
            Me.lblArchOrdini.Size = New System.Drawing.Size(112, 16)
            Me.lblArchOrdini.Text = "Archivio Ordini"
            Me.lblArchOrdini.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'pictArchOrdini
            '
            Me.pictArchOrdini.Image = CType(resources.GetObject("pictArchOrdini.Image"), System.Drawing.Image)
            Me.pictArchOrdini.Location = New System.Drawing.Point(5, 122)
            Me.pictArchOrdini.Name = "pictArchOrdini"
            Me.pictArchOrdini.Size = New System.Drawing.Size(112, 65)
            Me.pictArchOrdini.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'lblArchCarichi
            '
            Me.lblArchCarichi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblArchCarichi.Location = New System.Drawing.Point(122, 100)
            Me.lblArchCarichi.Name = "lblArchCarichi"
            Me.lblArchCarichi.Size = New System.Drawing.Size(112, 16)
            Me.lblArchCarichi.Text = "Archivio Carichi"
            Me.lblArchCarichi.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'pictArchCarichi
            '
            Me.pictArchCarichi.Image = CType(resources.GetObject("pictArchCarichi.Image"), System.Drawing.Image)
            Me.pictArchCarichi.Location = New System.Drawing.Point(122, 36)
            Me.pictArchCarichi.Name = "pictArchCarichi"
            Me.pictArchCarichi.Size = New System.Drawing.Size(112, 80)
            Me.pictArchCarichi.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'plnProgress
            '
            Me.plnProgress.BackColor = System.Drawing.SystemColors.Highlight
            Me.plnProgress.Controls.Add(Me.lblCaricaDati)
            Me.plnProgress.Controls.Add(Me.ProgressBar1)
            Me.plnProgress.Location = New System.Drawing.Point(16, 400)
            Me.plnProgress.Name = "plnProgress"
            Me.plnProgress.Size = New System.Drawing.Size(208, 80)
            Me.plnProgress.Visible = False
            '
            'lblCaricaDati
            '
            Me.lblCaricaDati.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
            Me.lblCaricaDati.Location = New System.Drawing.Point(16, 48)
            Me.lblCaricaDati.Name = "lblCaricaDati"
            Me.lblCaricaDati.Size = New System.Drawing.Size(176, 24)
            Me.lblCaricaDati.Text = "Caricamento dati in corso  ........."
            '
            'ProgressBar1
            '
            Me.ProgressBar1.Location = New System.Drawing.Point(16, 24)
            Me.ProgressBar1.Name = "ProgressBar1"
            Me.ProgressBar1.Size = New System.Drawing.Size(176, 8)
            '
            'btnConfigurazione
            '
            Me.btnConfigurazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
            Me.btnConfigurazione.Location = New System.Drawing.Point(3, 206)
            Me.btnConfigurazione.Name = "btnConfigurazione"
            Me.btnConfigurazione.Size = New System.Drawing.Size(115, 85)
            Me.btnConfigurazione.TabIndex = 13
            Me.btnConfigurazione.Text = "CONFIGURAZIONE"
            '
            'btnDati
            '
            Me.btnDati.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
            Me.btnDati.Location = New System.Drawing.Point(120, 120)
            Me.btnDati.Name = "btnDati"
            Me.btnDati.Size = New System.Drawing.Size(115, 85)
            Me.btnDati.TabIndex = 14
            Me.btnDati.Text = "TRASFERISCI DATI"
            '
            'btnCercaArticolo
            '
            Me.btnCercaArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
            Me.btnCercaArticolo.Location = New System.Drawing.Point(3, 34)
            Me.btnCercaArticolo.Name = "btnCercaArticolo"
            Me.btnCercaArticolo.Size = New System.Drawing.Size(115, 85)
            Me.btnCercaArticolo.TabIndex = 15
            Me.btnCercaArticolo.Text = "CERCA ARTICOLO"
            '
            'btnCarico
            '
            Me.btnCarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
            Me.btnCarico.Location = New System.Drawing.Point(120, 34)
            Me.btnCarico.Name = "btnCarico"
            Me.btnCarico.Size = New System.Drawing.Size(115, 85)
            Me.btnCarico.TabIndex = 16
            Me.btnCarico.Text = "ARCHIVIO CARICHI"
            '
            'btnEnd
            '
            Me.btnEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
            Me.btnEnd.Location = New System.Drawing.Point(120, 206)
            Me.btnEnd.Name = "btnEnd"
            Me.btnEnd.Size = New System.Drawing.Size(115, 85)
            Me.btnEnd.TabIndex = 0
            Me.btnEnd.Text = "USCITA"
            '
            'btnOrdineCliente
            '
            Me.btnOrdineCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
            Me.btnOrdineCliente.Location = New System.Drawing.Point(3, 120)
            Me.btnOrdineCliente.Name = "btnOrdineCliente"
            Me.btnOrdineCliente.Size = New System.Drawing.Size(115, 85)
            Me.btnOrdineCliente.TabIndex = 18
            Me.btnOrdineCliente.Text = "ARCHIVIO ORDINI"
            '
            'pnlTrasfDati
            '
            Me.pnlTrasfDati.BackColor = System.Drawing.Color.White
            Me.pnlTrasfDati.Controls.Add(Me.lblArticoliPC)
            Me.pnlTrasfDati.Controls.Add(Me.picArticoliPC)
            Me.pnlTrasfDati.Controls.Add(Me.lblCaricoCE)
            Me.pnlTrasfDati.Controls.Add(Me.picCaricoCE)
            Me.pnlTrasfDati.Controls.Add(Me.lblOrdiniCE)
            Me.pnlTrasfDati.Controls.Add(Me.pictOrdiniCE)
            Me.pnlTrasfDati.Controls.Add(Me.lblUscitaDati)
            Me.pnlTrasfDati.Controls.Add(Me.pictUscitaDati)
            Me.pnlTrasfDati.Controls.Add(Me.btnCaricoCE_PC)
            Me.pnlTrasfDati.Controls.Add(Me.btnOrdiniCE_PC)
            Me.pnlTrasfDati.Controls.Add(Me.btnUscita)
            Me.pnlTrasfDati.Controls.Add(Me.btnArtPC_CE)
            Me.pnlTrasfDati.Location = New System.Drawing.Point(0, 0)
            Me.pnlTrasfDati.Name = "pnlTrasfDati"
            Me.pnlTrasfDati.Size = New System.Drawing.Size(240, 320)
            '
            'lblArticoliPC
            '
            Me.lblArticoliPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblArticoliPC.Location = New System.Drawing.Point(5, 159)
            Me.lblArticoliPC.Name = "lblArticoliPC"
            Me.lblArticoliPC.Size = New System.Drawing.Size(112, 16)
            Me.lblArticoliPC.Text = "PC --> Palmare"
            Me.lblArticoliPC.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'picArticoliPC
            '
            Me.picArticoliPC.Image = CType(resources.GetObject("picArticoliPC.Image"), System.Drawing.Image)
            Me.picArticoliPC.Location = New System.Drawing.Point(5, 95)
            Me.picArticoliPC.Name = "picArticoliPC"
            Me.picArticoliPC.Size = New System.Drawing.Size(112, 65)
            Me.picArticoliPC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'lblCaricoCE
            '
            Me.lblCaricoCE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblCaricoCE.Location = New System.Drawing.Point(122, 73)
            Me.lblCaricoCE.Name = "lblCaricoCE"
            Me.lblCaricoCE.Size = New System.Drawing.Size(112, 16)
            Me.lblCaricoCE.Text = "Carichi --> PC"
            Me.lblCaricoCE.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'picCaricoCE
            '
            Me.picCaricoCE.Image = CType(resources.GetObject("picCaricoCE.Image"), System.Drawing.Image)
            Me.picCaricoCE.Location = New System.Drawing.Point(122, 8)
            Me.picCaricoCE.Name = "picCaricoCE"
            Me.picCaricoCE.Size = New System.Drawing.Size(112, 65)
            Me.picCaricoCE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'lblOrdiniCE
            '
            Me.lblOrdiniCE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblOrdiniCE.Location = New System.Drawing.Point(5, 73)
            Me.lblOrdiniCE.Name = "lblOrdiniCE"
            Me.lblOrdiniCE.Size = New System.Drawing.Size(112, 16)
            Me.lblOrdiniCE.Text = "Ordini --> PC"
            Me.lblOrdiniCE.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'pictOrdiniCE
            '
            Me.pictOrdiniCE.Image = CType(resources.GetObject("pictOrdiniCE.Image"), System.Drawing.Image)
            Me.pictOrdiniCE.Location = New System.Drawing.Point(5, 8)
            Me.pictOrdiniCE.Name = "pictOrdiniCE"
            Me.pictOrdiniCE.Size = New System.Drawing.Size(112, 65)
            Me.pictOrdiniCE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'lblUscitaDati
            '
            Me.lblUscitaDati.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblUscitaDati.Location = New System.Drawing.Point(122, 159)
            Me.lblUscitaDati.Name = "lblUscitaDati"
            Me.lblUscitaDati.Size = New System.Drawing.Size(112, 16)
            Me.lblUscitaDati.Text = "Uscita"
            Me.lblUscitaDati.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'pictUscitaDati
            '
            Me.pictUscitaDati.Image = CType(resources.GetObject("pictUscitaDati.Image"), System.Drawing.Image)
            Me.pictUscitaDati.Location = New System.Drawing.Point(122, 95)
            Me.pictUscitaDati.Name = "pictUscitaDati"
            Me.pictUscitaDati.Size = New System.Drawing.Size(112, 65)
            Me.pictUscitaDati.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'btnCaricoCE_PC
            '
            Me.btnCaricoCE_PC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
            Me.btnCaricoCE_PC.Location = New System.Drawing.Point(120, 6)
            Me.btnCaricoCE_PC.Name = "btnCaricoCE_PC"
            Me.btnCaricoCE_PC.Size = New System.Drawing.Size(115, 85)
            Me.btnCaricoCE_PC.TabIndex = 8
            Me.btnCaricoCE_PC.Text = "CARICO -->  PC"
            '
            'btnOrdiniCE_PC
            '
            Me.btnOrdiniCE_PC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
            Me.btnOrdiniCE_PC.Location = New System.Drawing.Point(3, 6)
            Me.btnOrdiniCE_PC.Name = "btnOrdiniCE_PC"
            Me.btnOrdiniCE_PC.Size = New System.Drawing.Size(115, 85)
            Me.btnOrdiniCE_PC.TabIndex = 9
            Me.btnOrdiniCE_PC.Text = "ORDINI -->  PC"
            '
            'btnUscita
            '
            Me.btnUscita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
            Me.btnUscita.Location = New System.Drawing.Point(120, 93)
            Me.btnUscita.Name = "btnUscita"
            Me.btnUscita.Size = New System.Drawing.Size(115, 85)
            Me.btnUscita.TabIndex = 0
            Me.btnUscita.Text = "USCITA"
            '
            'btnArtPC_CE
            '
            Me.btnArtPC_CE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
            Me.btnArtPC_CE.Location = New System.Drawing.Point(3, 93)
            Me.btnArtPC_CE.Name = "btnArtPC_CE"
            Me.btnArtPC_CE.Size = New System.Drawing.Size(115, 85)
            Me.btnArtPC_CE.TabIndex = 11
            Me.btnArtPC_CE.Text = "ARTICOLI <--  PC"
            '
            'pnlArchCarichi
            '
            Me.pnlArchCarichi.BackColor = System.Drawing.Color.Red
            Me.pnlArchCarichi.Controls.Add(Me.pnlNumDoc)
            Me.pnlArchCarichi.Controls.Add(Me.btnModicaCarico)
            Me.pnlArchCarichi.Controls.Add(Me.btnNuovoCarico)
            Me.pnlArchCarichi.Controls.Add(Me.ListViewArchCarichi)
            Me.pnlArchCarichi.Controls.Add(Me.btnUscitaArchCar)
            Me.pnlArchCarichi.Controls.Add(Me.btnEliminaCarico)
            Me.pnlArchCarichi.Location = New System.Drawing.Point(0, 0)
            Me.pnlArchCarichi.Name = "pnlArchCarichi"
            Me.pnlArchCarichi.Size = New System.Drawing.Size(240, 320)
            '
            'pnlNumDoc
            '
            Me.pnlNumDoc.BackColor = System.Drawing.Color.MidnightBlue
            Me.pnlNumDoc.Controls.Add(Me.btnOkNumDoc)
            Me.pnlNumDoc.Controls.Add(Me.lblDoc)
            Me.pnlNumDoc.Controls.Add(Me.txtNumDoc)
            Me.pnlNumDoc.Location = New System.Drawing.Point(40, 64)
            Me.pnlNumDoc.Name = "pnlNumDoc"
            Me.pnlNumDoc.Size = New System.Drawing.Size(160, 104)
            Me.pnlNumDoc.Visible = False
            '
            'btnOkNumDoc
            '
            Me.btnOkNumDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnOkNumDoc.Location = New System.Drawing.Point(48, 64)
            Me.btnOkNumDoc.Name = "btnOkNumDoc"
            Me.btnOkNumDoc.Size = New System.Drawing.Size(72, 24)
            Me.btnOkNumDoc.TabIndex = 0
            Me.btnOkNumDoc.Text = "OK"
            '
            'lblDoc
            '
            Me.lblDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblDoc.ForeColor = System.Drawing.Color.White
            Me.lblDoc.Location = New System.Drawing.Point(12, 8)
            Me.lblDoc.Name = "lblDoc"
            Me.lblDoc.Size = New System.Drawing.Size(144, 20)
            Me.lblDoc.Text = "Inserire il N° Documento"
            '
            'txtNumDoc
            '
            Me.txtNumDoc.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.txtNumDoc.Location = New System.Drawing.Point(19, 32)
            Me.txtNumDoc.MaxLength = 20
            Me.txtNumDoc.Name = "txtNumDoc"
            Me.txtNumDoc.Size = New System.Drawing.Size(120, 19)
            Me.txtNumDoc.TabIndex = 2
            '
            'btnModicaCarico
            '
            Me.btnModicaCarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnModicaCarico.Location = New System.Drawing.Point(63, 293)
            Me.btnModicaCarico.Name = "btnModicaCarico"
            Me.btnModicaCarico.Size = New System.Drawing.Size(54, 24)
            Me.btnModicaCarico.TabIndex = 1
            Me.btnModicaCarico.Text = "Modifica"
            '
            'btnNuovoCarico
            '
            Me.btnNuovoCarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnNuovoCarico.Location = New System.Drawing.Point(5, 293)
            Me.btnNuovoCarico.Name = "btnNuovoCarico"
            Me.btnNuovoCarico.Size = New System.Drawing.Size(54, 24)
            Me.btnNuovoCarico.TabIndex = 0
            Me.btnNuovoCarico.Text = "Nuovo"
            '
            'ListViewArchCarichi
            '
            Me.ListViewArchCarichi.Columns.Add(Me.CHFornitoreCar)
            Me.ListViewArchCarichi.Columns.Add(Me.CHBolla)
            Me.ListViewArchCarichi.Columns.Add(Me.CHProgCarico)
            Me.ListViewArchCarichi.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.ListViewArchCarichi.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.ListViewArchCarichi.Location = New System.Drawing.Point(4, 2)
            Me.ListViewArchCarichi.Name = "ListViewArchCarichi"
            Me.ListViewArchCarichi.Size = New System.Drawing.Size(230, 285)
            Me.ListViewArchCarichi.TabIndex = 3
            Me.ListViewArchCarichi.View = System.Windows.Forms.View.Details
            '
            'CHFornitoreCar
            '
            Me.CHFornitoreCar.Text = "Fornitore"
            Me.CHFornitoreCar.Width = 145
            '
            'CHBolla
            '
            Me.CHBolla.Text = "N° Doc."
            Me.CHBolla.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.CHBolla.Width = 65
            '
            'CHProgCarico
            '
            Me.CHProgCarico.Text = "prog"
            Me.CHProgCarico.Width = 0
            '
            'btnUscitaArchCar
            '
            Me.btnUscitaArchCar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnUscitaArchCar.Location = New System.Drawing.Point(179, 293)
            Me.btnUscitaArchCar.Name = "btnUscitaArchCar"
            Me.btnUscitaArchCar.Size = New System.Drawing.Size(54, 24)
            Me.btnUscitaArchCar.TabIndex = 1
            Me.btnUscitaArchCar.Text = "Uscita"
            '
            'btnEliminaCarico
            '
            Me.btnEliminaCarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnEliminaCarico.Location = New System.Drawing.Point(121, 293)
            Me.btnEliminaCarico.Name = "btnEliminaCarico"
            Me.btnEliminaCarico.Size = New System.Drawing.Size(54, 24)
            Me.btnEliminaCarico.TabIndex = 4
            Me.btnEliminaCarico.Text = "Elimina"
            '
            'pnlArchOrdini
            '
            Me.pnlArchOrdini.BackColor = System.Drawing.Color.LimeGreen
            Me.pnlArchOrdini.Controls.Add(Me.listViewArchOrdini)
            Me.pnlArchOrdini.Controls.Add(Me.rdbListino2)
            Me.pnlArchOrdini.Controls.Add(Me.btnEliminaOrd)
            Me.pnlArchOrdini.Controls.Add(Me.btnModificaOrd)
            Me.pnlArchOrdini.Controls.Add(Me.btnNuovoOrd)
            Me.pnlArchOrdini.Controls.Add(Me.btnUscitaArchOrd)
            Me.pnlArchOrdini.Controls.Add(Me.rdbListino1)
            Me.pnlArchOrdini.Controls.Add(Me.rdbListino3)
            Me.pnlArchOrdini.Location = New System.Drawing.Point(0, 0)
            Me.pnlArchOrdini.Name = "pnlArchOrdini"
            Me.pnlArchOrdini.Size = New System.Drawing.Size(240, 320)
            '
            'listViewArchOrdini
            '
            Me.listViewArchOrdini.Columns.Add(Me.CHCliente)
            Me.listViewArchOrdini.Columns.Add(Me.CHTotOrdine)
            Me.listViewArchOrdini.Columns.Add(Me.CHProgOrdine)
            Me.listViewArchOrdini.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.listViewArchOrdini.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.listViewArchOrdini.Location = New System.Drawing.Point(4, 2)
            Me.listViewArchOrdini.Name = "listViewArchOrdini"
            Me.listViewArchOrdini.Size = New System.Drawing.Size(230, 262)
            Me.listViewArchOrdini.TabIndex = 3
            Me.listViewArchOrdini.View = System.Windows.Forms.View.Details
            '
            'CHCliente
            '
            Me.CHCliente.Text = "Cliente"
            Me.CHCliente.Width = 145
            '
            'CHTotOrdine
            '
            Me.CHTotOrdine.Text = "Totale   "
            Me.CHTotOrdine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.CHTotOrdine.Width = 65
            '
            'CHProgOrdine
            '
            Me.CHProgOrdine.Text = "prog"
            Me.CHProgOrdine.Width = 0
            '
            'rdbListino2
            '
            Me.rdbListino2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.rdbListino2.Location = New System.Drawing.Point(84, 270)
            Me.rdbListino2.Name = "rdbListino2"
            Me.rdbListino2.Size = New System.Drawing.Size(79, 18)
            Me.rdbListino2.TabIndex = 5
            Me.rdbListino2.TabStop = False
            Me.rdbListino2.Text = "Listino 2"
            Me.rdbListino2.Visible = False
            '
            'btnEliminaOrd
            '
            Me.btnEliminaOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnEliminaOrd.Location = New System.Drawing.Point(121, 293)
            Me.btnEliminaOrd.Name = "btnEliminaOrd"
            Me.btnEliminaOrd.Size = New System.Drawing.Size(54, 24)
            Me.btnEliminaOrd.TabIndex = 10
            Me.btnEliminaOrd.Text = "Elimina"
            '
            'btnModificaOrd
            '
            Me.btnModificaOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnModificaOrd.Location = New System.Drawing.Point(63, 293)
            Me.btnModificaOrd.Name = "btnModificaOrd"
            Me.btnModificaOrd.Size = New System.Drawing.Size(54, 24)
            Me.btnModificaOrd.TabIndex = 1
            Me.btnModificaOrd.Text = "Modifica"
            '
            'btnNuovoOrd
            '
            Me.btnNuovoOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnNuovoOrd.Location = New System.Drawing.Point(5, 293)
            Me.btnNuovoOrd.Name = "btnNuovoOrd"
            Me.btnNuovoOrd.Size = New System.Drawing.Size(54, 24)
            Me.btnNuovoOrd.TabIndex = 0
            Me.btnNuovoOrd.Text = "Nuovo"
            '
            'btnUscitaArchOrd
            '
            Me.btnUscitaArchOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnUscitaArchOrd.Location = New System.Drawing.Point(179, 293)
            Me.btnUscitaArchOrd.Name = "btnUscitaArchOrd"
            Me.btnUscitaArchOrd.Size = New System.Drawing.Size(54, 24)
            Me.btnUscitaArchOrd.TabIndex = 1
            Me.btnUscitaArchOrd.Text = "Uscita"
            '
            'rdbListino1
            '
            Me.rdbListino1.Checked = True
            Me.rdbListino1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.rdbListino1.Location = New System.Drawing.Point(5, 270)
            Me.rdbListino1.Name = "rdbListino1"
            Me.rdbListino1.Size = New System.Drawing.Size(79, 18)
            Me.rdbListino1.TabIndex = 4
            Me.rdbListino1.Text = "Listino 1"
            Me.rdbListino1.Visible = False
            '
            'rdbListino3
            '
            Me.rdbListino3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.rdbListino3.Location = New System.Drawing.Point(165, 270)
            Me.rdbListino3.Name = "rdbListino3"
            Me.rdbListino3.Size = New System.Drawing.Size(72, 18)
            Me.rdbListino3.TabIndex = 6
            Me.rdbListino3.TabStop = False
            Me.rdbListino3.Text = "Listino 3"
            Me.rdbListino3.Visible = False
            '
            'pnlListaArticoli
            '
            Me.pnlListaArticoli.BackColor = System.Drawing.Color.SandyBrown
            Me.pnlListaArticoli.Controls.Add(Me.cntQta)
            Me.pnlListaArticoli.Controls.Add(Me.pnlNewArticolo)
            Me.pnlListaArticoli.Controls.Add(Me.pnlBtnRicerca)
            Me.pnlListaArticoli.Controls.Add(Me.btnPulisci)
            Me.pnlListaArticoli.Controls.Add(Me.btnAggiungi)
            Me.pnlListaArticoli.Controls.Add(Me.lblQta)
            Me.pnlListaArticoli.Controls.Add(Me.txtBarcode)
            Me.pnlListaArticoli.Controls.Add(Me.lblBarcode)
            Me.pnlListaArticoli.Controls.Add(Me.txtArticolo)
            Me.pnlListaArticoli.Controls.Add(Me.LblArticolo)
            Me.pnlListaArticoli.Controls.Add(Me.lblCategoria)
            Me.pnlListaArticoli.Controls.Add(Me.cmbCategoria)
            Me.pnlListaArticoli.Controls.Add(Me.listViewArchArticoli)
            Me.pnlListaArticoli.Controls.Add(Me.btnUscitaArt)
            Me.pnlListaArticoli.Controls.Add(Me.ListArticolo)
            Me.pnlListaArticoli.Location = New System.Drawing.Point(0, 0)
            Me.pnlListaArticoli.Name = "pnlListaArticoli"
            Me.pnlListaArticoli.Size = New System.Drawing.Size(240, 320)
            '
            'cntQta
            '
            Me.cntQta.Location = New System.Drawing.Point(32, 293)
            Me.cntQta.Name = "cntQta"
            Me.cntQta.Size = New System.Drawing.Size(51, 21)
            Me.cntQta.TabIndex = 15
            Me.cntQta.Text = "1"
            '
            'pnlNewArticolo
            '
            Me.pnlNewArticolo.BackColor = System.Drawing.Color.MidnightBlue
            Me.pnlNewArticolo.Controls.Add(Me.cntQtaNewArt)
            Me.pnlNewArticolo.Controls.Add(Me.lblQtaNewArt)
            Me.pnlNewArticolo.Controls.Add(Me.btnAnnNewArticolo)
            Me.pnlNewArticolo.Controls.Add(Me.btnOkNewArticolo)
            Me.pnlNewArticolo.Controls.Add(Me.txtNewArticolo)
            Me.pnlNewArticolo.Controls.Add(Me.lblNomeArticolo)
            Me.pnlNewArticolo.Location = New System.Drawing.Point(5, 73)
            Me.pnlNewArticolo.Name = "pnlNewArticolo"
            Me.pnlNewArticolo.Size = New System.Drawing.Size(230, 104)
            Me.pnlNewArticolo.Visible = False
            '
            'cntQtaNewArt
            '
            Me.cntQtaNewArt.Location = New System.Drawing.Point(36, 66)
            Me.cntQtaNewArt.Name = "cntQtaNewArt"
            Me.cntQtaNewArt.Size = New System.Drawing.Size(54, 21)
            Me.cntQtaNewArt.TabIndex = 6
            Me.cntQtaNewArt.Text = "1"
            '
            'lblQtaNewArt
            '
            Me.lblQtaNewArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblQtaNewArt.ForeColor = System.Drawing.Color.White
            Me.lblQtaNewArt.Location = New System.Drawing.Point(2, 69)
            Me.lblQtaNewArt.Name = "lblQtaNewArt"
            Me.lblQtaNewArt.Size = New System.Drawing.Size(29, 20)
            Me.lblQtaNewArt.Text = "Q.tà"
            '
            'btnAnnNewArticolo
            '
            Me.btnAnnNewArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnAnnNewArticolo.Location = New System.Drawing.Point(165, 64)
            Me.btnAnnNewArticolo.Name = "btnAnnNewArticolo"
            Me.btnAnnNewArticolo.Size = New System.Drawing.Size(58, 24)
            Me.btnAnnNewArticolo.TabIndex = 2
            Me.btnAnnNewArticolo.Text = "Annulla"
            '
            'btnOkNewArticolo
            '
            Me.btnOkNewArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnOkNewArticolo.Location = New System.Drawing.Point(100, 64)
            Me.btnOkNewArticolo.Name = "btnOkNewArticolo"
            Me.btnOkNewArticolo.Size = New System.Drawing.Size(58, 24)
            Me.btnOkNewArticolo.TabIndex = 0
            Me.btnOkNewArticolo.Text = "Aggiungi"
            '
            'txtNewArticolo
            '
            Me.txtNewArticolo.Location = New System.Drawing.Point(11, 32)
            Me.txtNewArticolo.MaxLength = 20
            Me.txtNewArticolo.Name = "txtNewArticolo"
            Me.txtNewArticolo.Size = New System.Drawing.Size(208, 21)
            Me.txtNewArticolo.TabIndex = 4
            '
            'lblNomeArticolo
            '
            Me.lblNomeArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblNomeArticolo.ForeColor = System.Drawing.Color.White
            Me.lblNomeArticolo.Location = New System.Drawing.Point(11, 16)
            Me.lblNomeArticolo.Name = "lblNomeArticolo"
            Me.lblNomeArticolo.Size = New System.Drawing.Size(208, 21)
            Me.lblNomeArticolo.Text = "Nome Articolo"
            '
            'pnlBtnRicerca
            '
            Me.pnlBtnRicerca.BackColor = System.Drawing.Color.SandyBrown
            Me.pnlBtnRicerca.Controls.Add(Me.btnRicerca_7)
            Me.pnlBtnRicerca.Controls.Add(Me.btnRicerca_6)
            Me.pnlBtnRicerca.Controls.Add(Me.btnRicerca_5)
            Me.pnlBtnRicerca.Controls.Add(Me.btnRicerca_4)
            Me.pnlBtnRicerca.Controls.Add(Me.btnRicerca_3)
            Me.pnlBtnRicerca.Controls.Add(Me.btnRicerca_2)
            Me.pnlBtnRicerca.Controls.Add(Me.btnRicerca_1)
            Me.pnlBtnRicerca.Location = New System.Drawing.Point(59, 24)
            Me.pnlBtnRicerca.Name = "pnlBtnRicerca"
            Me.pnlBtnRicerca.Size = New System.Drawing.Size(160, 19)
            Me.pnlBtnRicerca.Visible = False
            '
            'btnRicerca_7
            '
            Me.btnRicerca_7.BackColor = System.Drawing.Color.LemonChiffon
            Me.btnRicerca_7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnRicerca_7.Location = New System.Drawing.Point(138, 0)
            Me.btnRicerca_7.Name = "btnRicerca_7"
            Me.btnRicerca_7.Size = New System.Drawing.Size(25, 19)
            Me.btnRicerca_7.TabIndex = 6
            Me.btnRicerca_7.Text = "uvz"
            '
            'btnRicerca_6
            '
            Me.btnRicerca_6.BackColor = System.Drawing.Color.LemonChiffon
            Me.btnRicerca_6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnRicerca_6.Location = New System.Drawing.Point(115, 0)
            Me.btnRicerca_6.Name = "btnRicerca_6"
            Me.btnRicerca_6.Size = New System.Drawing.Size(25, 19)
            Me.btnRicerca_6.TabIndex = 5
            Me.btnRicerca_6.Text = "rst"
            '
            'btnRicerca_5
            '
            Me.btnRicerca_5.BackColor = System.Drawing.Color.LemonChiffon
            Me.btnRicerca_5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnRicerca_5.Location = New System.Drawing.Point(92, 0)
            Me.btnRicerca_5.Name = "btnRicerca_5"
            Me.btnRicerca_5.Size = New System.Drawing.Size(25, 19)
            Me.btnRicerca_5.TabIndex = 4
            Me.btnRicerca_5.Text = "opq"
            '
            'btnRicerca_4
            '
            Me.btnRicerca_4.BackColor = System.Drawing.Color.LemonChiffon
            Me.btnRicerca_4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnRicerca_4.Location = New System.Drawing.Point(69, 0)
            Me.btnRicerca_4.Name = "btnRicerca_4"
            Me.btnRicerca_4.Size = New System.Drawing.Size(25, 19)
            Me.btnRicerca_4.TabIndex = 3
            Me.btnRicerca_4.Text = "lmn"
            '
            'btnRicerca_3
            '
            Me.btnRicerca_3.BackColor = System.Drawing.Color.LemonChiffon
            Me.btnRicerca_3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnRicerca_3.Location = New System.Drawing.Point(46, 0)
            Me.btnRicerca_3.Name = "btnRicerca_3"
            Me.btnRicerca_3.Size = New System.Drawing.Size(25, 19)
            Me.btnRicerca_3.TabIndex = 2
            Me.btnRicerca_3.Text = "ghi"
            '
            'btnRicerca_2
            '
            Me.btnRicerca_2.BackColor = System.Drawing.Color.LemonChiffon
            Me.btnRicerca_2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnRicerca_2.Location = New System.Drawing.Point(23, 0)
            Me.btnRicerca_2.Name = "btnRicerca_2"
            Me.btnRicerca_2.Size = New System.Drawing.Size(25, 19)
            Me.btnRicerca_2.TabIndex = 1
            Me.btnRicerca_2.Text = "def"
            '
            'btnRicerca_1
            '
            Me.btnRicerca_1.BackColor = System.Drawing.Color.LemonChiffon
            Me.btnRicerca_1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnRicerca_1.Location = New System.Drawing.Point(0, 0)
            Me.btnRicerca_1.Name = "btnRicerca_1"
            Me.btnRicerca_1.Size = New System.Drawing.Size(25, 19)
            Me.btnRicerca_1.TabIndex = 0
            Me.btnRicerca_1.Text = "abc"
            '
            'btnPulisci
            '
            Me.btnPulisci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnPulisci.Location = New System.Drawing.Point(171, 2)
            Me.btnPulisci.Name = "btnPulisci"
            Me.btnPulisci.Size = New System.Drawing.Size(48, 20)
            Me.btnPulisci.TabIndex = 1
            Me.btnPulisci.Text = "Pulisci"
            '
            'btnAggiungi
            '
            Me.btnAggiungi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnAggiungi.Location = New System.Drawing.Point(105, 293)
            Me.btnAggiungi.Name = "btnAggiungi"
            Me.btnAggiungi.Size = New System.Drawing.Size(54, 24)
            Me.btnAggiungi.TabIndex = 0
            Me.btnAggiungi.Text = "Aggiungi"
            '
            'lblQta
            '
            Me.lblQta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.lblQta.Location = New System.Drawing.Point(2, 297)
            Me.lblQta.Name = "lblQta"
            Me.lblQta.Size = New System.Drawing.Size(29, 20)
            Me.lblQta.Text = "Q.tà"
            '
            'txtBarcode
            '
            Me.txtBarcode.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.txtBarcode.Location = New System.Drawing.Point(59, 2)
            Me.txtBarcode.MaxLength = 13
            Me.txtBarcode.Name = "txtBarcode"
            Me.txtBarcode.Size = New System.Drawing.Size(100, 19)
            Me.txtBarcode.TabIndex = 5
            '
            'lblBarcode
            '
            Me.lblBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.lblBarcode.Location = New System.Drawing.Point(2, 5)
            Me.lblBarcode.Name = "lblBarcode"
            Me.lblBarcode.Size = New System.Drawing.Size(48, 20)
            Me.lblBarcode.Text = "Barcode"
            '
            'txtArticolo
            '
            Me.txtArticolo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.txtArticolo.Location = New System.Drawing.Point(59, 24)
            Me.txtArticolo.Name = "txtArticolo"
            Me.txtArticolo.Size = New System.Drawing.Size(160, 19)
            Me.txtArticolo.TabIndex = 7
            '
            'LblArticolo
            '
            Me.LblArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.LblArticolo.Location = New System.Drawing.Point(2, 27)
            Me.LblArticolo.Name = "LblArticolo"
            Me.LblArticolo.Size = New System.Drawing.Size(49, 20)
            Me.LblArticolo.Text = "Articolo"
            '
            'lblCategoria
            '
            Me.lblCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.lblCategoria.Location = New System.Drawing.Point(2, 49)
            Me.lblCategoria.Name = "lblCategoria"
            Me.lblCategoria.Size = New System.Drawing.Size(57, 16)
            Me.lblCategoria.Text = "Categoria"
            '
            'cmbCategoria
            '
            Me.cmbCategoria.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.cmbCategoria.Location = New System.Drawing.Point(59, 46)
            Me.cmbCategoria.Name = "cmbCategoria"
            Me.cmbCategoria.Size = New System.Drawing.Size(160, 20)
            Me.cmbCategoria.TabIndex = 10
            '
            'listViewArchArticoli
            '
            Me.listViewArchArticoli.Columns.Add(Me.CHDescVisArt)
            Me.listViewArchArticoli.Columns.Add(Me.CHPrezzo1VisArt)
            Me.listViewArchArticoli.Columns.Add(Me.CHPrezzo2VisArt)
            Me.listViewArchArticoli.Columns.Add(Me.CHPrezzo3VisArt)
            Me.listViewArchArticoli.Columns.Add(Me.CHBarcodeVisArt)
            Me.listViewArchArticoli.Columns.Add(Me.CHCodiceVisArt)
            Me.listViewArchArticoli.Columns.Add(Me.CHQtaVisArt)
            Me.listViewArchArticoli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.listViewArchArticoli.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.listViewArchArticoli.Location = New System.Drawing.Point(5, 72)
            Me.listViewArchArticoli.Name = "listViewArchArticoli"
            Me.listViewArchArticoli.Size = New System.Drawing.Size(230, 215)
            Me.listViewArchArticoli.TabIndex = 11
            Me.listViewArchArticoli.View = System.Windows.Forms.View.Details
            '
            'CHDescVisArt
            '
            Me.CHDescVisArt.Text = "Descrizione"
            Me.CHDescVisArt.Width = 154
            '
            'CHPrezzo1VisArt
            '
            Me.CHPrezzo1VisArt.Text = "Prezzo"
            Me.CHPrezzo1VisArt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.CHPrezzo1VisArt.Width = 100
            '
            'CHPrezzo2VisArt
            '
            Me.CHPrezzo2VisArt.Text = "Prezzo"
            Me.CHPrezzo2VisArt.Width = 0
            '
            'CHPrezzo3VisArt
            '
            Me.CHPrezzo3VisArt.Text = "Prezzo"
            Me.CHPrezzo3VisArt.Width = 0
            '
            'CHBarcodeVisArt
            '
            Me.CHBarcodeVisArt.Text = "Barcode"
            Me.CHBarcodeVisArt.Width = 0
            '
            'CHCodiceVisArt
            '
            Me.CHCodiceVisArt.Text = "Codice"
            Me.CHCodiceVisArt.Width = 0
            '
            'CHQtaVisArt
            '
            Me.CHQtaVisArt.Text = "Quantità"
            Me.CHQtaVisArt.Width = 0
            '
            'btnUscitaArt
            '
            Me.btnUscitaArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnUscitaArt.Location = New System.Drawing.Point(175, 293)
            Me.btnUscitaArt.Name = "btnUscitaArt"
            Me.btnUscitaArt.Size = New System.Drawing.Size(54, 24)
            Me.btnUscitaArt.TabIndex = 0
            Me.btnUscitaArt.Text = "Uscita"
            '
            'ListArticolo
            '
            Me.ListArticolo.Columns.Add(Me.CHDescArt)
            Me.ListArticolo.Columns.Add(Me.CHPrezzo1Art)
            Me.ListArticolo.Columns.Add(Me.CHPrezzo2Art)
            Me.ListArticolo.Columns.Add(Me.CHPrezzo3Art)
            Me.ListArticolo.Columns.Add(Me.CHBarcodeArt)
            Me.ListArticolo.Columns.Add(Me.CHCodiceArt)
            Me.ListArticolo.Columns.Add(Me.CHQtaArt)
            Me.ListArticolo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.ListArticolo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.ListArticolo.Location = New System.Drawing.Point(5, 72)
            Me.ListArticolo.Name = "ListArticolo"
            Me.ListArticolo.Size = New System.Drawing.Size(230, 215)
            Me.ListArticolo.TabIndex = 13
            Me.ListArticolo.View = System.Windows.Forms.View.Details
            Me.ListArticolo.Visible = False
            '
            'CHDescArt
            '
            Me.CHDescArt.Text = "Descrizione"
            Me.CHDescArt.Width = 153
            '
            'CHPrezzo1Art
            '
            Me.CHPrezzo1Art.Text = "Prezzo"
            Me.CHPrezzo1Art.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.CHPrezzo1Art.Width = 55
            '
            'CHPrezzo2Art
            '
            Me.CHPrezzo2Art.Text = "Prezzo"
            Me.CHPrezzo2Art.Width = 0
            '
            'CHPrezzo3Art
            '
            Me.CHPrezzo3Art.Text = "Prezzo"
            Me.CHPrezzo3Art.Width = 0
            '
            'CHBarcodeArt
            '
            Me.CHBarcodeArt.Text = "Barcode"
            Me.CHBarcodeArt.Width = 0
            '
            'CHCodiceArt
            '
            Me.CHCodiceArt.Text = "Codice"
            Me.CHCodiceArt.Width = 0
            '
            'CHQtaArt
            '
            Me.CHQtaArt.Text = "Quantità"
            Me.CHQtaArt.Width = 0
            '
            'pnlOrdine
            '
            Me.pnlOrdine.BackColor = System.Drawing.Color.LimeGreen
            Me.pnlOrdine.Controls.Add(Me.btnStampaOrdine)
            Me.pnlOrdine.Controls.Add(Me.btnEliminaArticoloOrd)
            Me.pnlOrdine.Controls.Add(Me.pnlCliente)
            Me.pnlOrdine.Controls.Add(Me.btnVisArchArticoli)
            Me.pnlOrdine.Controls.Add(Me.btnUscitaOrdine)
            Me.pnlOrdine.Controls.Add(Me.btnSalvaOrdine)
            Me.pnlOrdine.Controls.Add(Me.cmbCliente)
            Me.pnlOrdine.Controls.Add(Me.listViewOrdine)
            Me.pnlOrdine.Controls.Add(Me.LblCliente)
            Me.pnlOrdine.Location = New System.Drawing.Point(0, 0)
            Me.pnlOrdine.Name = "pnlOrdine"
            Me.pnlOrdine.Size = New System.Drawing.Size(240, 320)
            '
            'btnStampaOrdine
            '
            Me.btnStampaOrdine.Enabled = False
            Me.btnStampaOrdine.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnStampaOrdine.Location = New System.Drawing.Point(143, 292)
            Me.btnStampaOrdine.Name = "btnStampaOrdine"
            Me.btnStampaOrdine.Size = New System.Drawing.Size(45, 24)
            Me.btnStampaOrdine.TabIndex = 10
            Me.btnStampaOrdine.Text = "Stampa"
            '
            'btnEliminaArticoloOrd
            '
            Me.btnEliminaArticoloOrd.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnEliminaArticoloOrd.Location = New System.Drawing.Point(51, 292)
            Me.btnEliminaArticoloOrd.Name = "btnEliminaArticoloOrd"
            Me.btnEliminaArticoloOrd.Size = New System.Drawing.Size(45, 24)
            Me.btnEliminaArticoloOrd.TabIndex = 7
            Me.btnEliminaArticoloOrd.Text = "Elimina"
            '
            'pnlCliente
            '
            Me.pnlCliente.BackColor = System.Drawing.Color.MidnightBlue
            Me.pnlCliente.Controls.Add(Me.btnAnnCliente)
            Me.pnlCliente.Controls.Add(Me.btnOKCliente)
            Me.pnlCliente.Controls.Add(Me.lblNomeCliente)
            Me.pnlCliente.Controls.Add(Me.txtCliente)
            Me.pnlCliente.Location = New System.Drawing.Point(5, 64)
            Me.pnlCliente.Name = "pnlCliente"
            Me.pnlCliente.Size = New System.Drawing.Size(230, 104)
            Me.pnlCliente.Visible = False
            '
            'btnAnnCliente
            '
            Me.btnAnnCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnAnnCliente.Location = New System.Drawing.Point(123, 64)
            Me.btnAnnCliente.Name = "btnAnnCliente"
            Me.btnAnnCliente.Size = New System.Drawing.Size(58, 24)
            Me.btnAnnCliente.TabIndex = 0
            Me.btnAnnCliente.Text = "Annulla"
            '
            'btnOKCliente
            '
            Me.btnOKCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnOKCliente.Location = New System.Drawing.Point(40, 64)
            Me.btnOKCliente.Name = "btnOKCliente"
            Me.btnOKCliente.Size = New System.Drawing.Size(58, 24)
            Me.btnOKCliente.TabIndex = 0
            Me.btnOKCliente.Text = "OK"
            '
            'lblNomeCliente
            '
            Me.lblNomeCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblNomeCliente.ForeColor = System.Drawing.Color.White
            Me.lblNomeCliente.Location = New System.Drawing.Point(11, 16)
            Me.lblNomeCliente.Name = "lblNomeCliente"
            Me.lblNomeCliente.Size = New System.Drawing.Size(208, 14)
            Me.lblNomeCliente.Text = "Inserire il nome del Cliente"
            '
            'txtCliente
            '
            Me.txtCliente.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.txtCliente.Location = New System.Drawing.Point(11, 32)
            Me.txtCliente.MaxLength = 20
            Me.txtCliente.Name = "txtCliente"
            Me.txtCliente.Size = New System.Drawing.Size(208, 19)
            Me.txtCliente.TabIndex = 3
            '
            'btnVisArchArticoli
            '
            Me.btnVisArchArticoli.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnVisArchArticoli.Location = New System.Drawing.Point(5, 292)
            Me.btnVisArchArticoli.Name = "btnVisArchArticoli"
            Me.btnVisArchArticoli.Size = New System.Drawing.Size(45, 24)
            Me.btnVisArchArticoli.TabIndex = 0
            Me.btnVisArchArticoli.Text = "Articoli"
            '
            'btnUscitaOrdine
            '
            Me.btnUscitaOrdine.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnUscitaOrdine.Location = New System.Drawing.Point(189, 292)
            Me.btnUscitaOrdine.Name = "btnUscitaOrdine"
            Me.btnUscitaOrdine.Size = New System.Drawing.Size(45, 24)
            Me.btnUscitaOrdine.TabIndex = 0
            Me.btnUscitaOrdine.Text = "Uscita"
            '
            'btnSalvaOrdine
            '
            Me.btnSalvaOrdine.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.btnSalvaOrdine.Location = New System.Drawing.Point(97, 292)
            Me.btnSalvaOrdine.Name = "btnSalvaOrdine"
            Me.btnSalvaOrdine.Size = New System.Drawing.Size(45, 24)
            Me.btnSalvaOrdine.TabIndex = 3
            Me.btnSalvaOrdine.Text = "Salva"
            '
            'cmbCliente
            '
            Me.cmbCliente.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.cmbCliente.Location = New System.Drawing.Point(47, 6)
            Me.cmbCliente.Name = "cmbCliente"
            Me.cmbCliente.Size = New System.Drawing.Size(184, 20)
            Me.cmbCliente.TabIndex = 4
            '
            'listViewOrdine
            '
            Me.listViewOrdine.Columns.Add(Me.CHQtaInsOrd)
            Me.listViewOrdine.Columns.Add(Me.CHDescInsOrd)
            Me.listViewOrdine.Columns.Add(Me.CHImportoInsOrd)
            Me.listViewOrdine.Columns.Add(Me.CHCodiceInsOrd)
            Me.listViewOrdine.Columns.Add(Me.CHPrezzoInsOrd)
            Me.listViewOrdine.Columns.Add(Me.CHIVAInsOrd)
            Me.listViewOrdine.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.listViewOrdine.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.listViewOrdine.Location = New System.Drawing.Point(5, 32)
            Me.listViewOrdine.Name = "listViewOrdine"
            Me.listViewOrdine.Size = New System.Drawing.Size(230, 254)
            Me.listViewOrdine.TabIndex = 5
            Me.listViewOrdine.View = System.Windows.Forms.View.Details
            '
            'CHQtaInsOrd
            '
            Me.CHQtaInsOrd.Text = "Qtà"
            Me.CHQtaInsOrd.Width = 32
            '
            'CHDescInsOrd
            '
            Me.CHDescInsOrd.Text = "Descrizione"
            Me.CHDescInsOrd.Width = 130
            '
            'CHImportoInsOrd
            '
            Me.CHImportoInsOrd.Text = "Importo"
            Me.CHImportoInsOrd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.CHImportoInsOrd.Width = 52
            '
            'CHCodiceInsOrd
            '
            Me.CHCodiceInsOrd.Text = "Codice"
            Me.CHCodiceInsOrd.Width = 0
            '
            'CHPrezzoInsOrd
            '
            Me.CHPrezzoInsOrd.Text = "Prezzo"
            Me.CHPrezzoInsOrd.Width = 0
            '
            'CHIVAInsOrd
            '
            Me.CHIVAInsOrd.Text = "codIVA"
            Me.CHIVAInsOrd.Width = 0
            '
            'LblCliente
            '
            Me.LblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.LblCliente.Location = New System.Drawing.Point(2, 9)
            Me.LblCliente.Name = "LblCliente"
            Me.LblCliente.Size = New System.Drawing.Size(58, 20)
            Me.LblCliente.Text = "Cliente"
            '
            'pnlCarico
            '
            Me.pnlCarico.BackColor = System.Drawing.Color.Red
            Me.pnlCarico.Controls.Add(Me.btnEliminaArticoloCarico)
            Me.pnlCarico.Controls.Add(Me.btnVisArchArticoliCar)
            Me.pnlCarico.Controls.Add(Me.btnSalvaCarico)
            Me.pnlCarico.Controls.Add(Me.cmbFornitore)
            Me.pnlCarico.Controls.Add(Me.ListViewCarico)
            Me.pnlCarico.Controls.Add(Me.lblFornitore)
            Me.pnlCarico.Controls.Add(Me.btnUscitaCarico)
            Me.pnlCarico.Location = New System.Drawing.Point(0, 0)
            Me.pnlCarico.Name = "pnlCarico"
            Me.pnlCarico.Size = New System.Drawing.Size(240, 320)
            '
            'btnEliminaArticoloCarico
            '
            Me.btnEliminaArticoloCarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnEliminaArticoloCarico.Location = New System.Drawing.Point(63, 292)
            Me.btnEliminaArticoloCarico.Name = "btnEliminaArticoloCarico"
            Me.btnEliminaArticoloCarico.Size = New System.Drawing.Size(54, 24)
            Me.btnEliminaArticoloCarico.TabIndex = 5
            Me.btnEliminaArticoloCarico.Text = "Elimina"
            '
            'btnVisArchArticoliCar
            '
            Me.btnVisArchArticoliCar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnVisArchArticoliCar.Location = New System.Drawing.Point(5, 292)
            Me.btnVisArchArticoliCar.Name = "btnVisArchArticoliCar"
            Me.btnVisArchArticoliCar.Size = New System.Drawing.Size(54, 24)
            Me.btnVisArchArticoliCar.TabIndex = 0
            Me.btnVisArchArticoliCar.Text = "Articoli"
            '
            'btnSalvaCarico
            '
            Me.btnSalvaCarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnSalvaCarico.Location = New System.Drawing.Point(122, 292)
            Me.btnSalvaCarico.Name = "btnSalvaCarico"
            Me.btnSalvaCarico.Size = New System.Drawing.Size(54, 24)
            Me.btnSalvaCarico.TabIndex = 1
            Me.btnSalvaCarico.Text = "Salva"
            '
            'cmbFornitore
            '
            Me.cmbFornitore.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.cmbFornitore.Location = New System.Drawing.Point(55, 6)
            Me.cmbFornitore.Name = "cmbFornitore"
            Me.cmbFornitore.Size = New System.Drawing.Size(177, 20)
            Me.cmbFornitore.TabIndex = 2
            '
            'ListViewCarico
            '
            Me.ListViewCarico.Columns.Add(Me.CHQtaCarico)
            Me.ListViewCarico.Columns.Add(Me.CHDescCarico)
            Me.ListViewCarico.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.ListViewCarico.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.ListViewCarico.Location = New System.Drawing.Point(5, 32)
            Me.ListViewCarico.Name = "ListViewCarico"
            Me.ListViewCarico.Size = New System.Drawing.Size(230, 254)
            Me.ListViewCarico.TabIndex = 3
            Me.ListViewCarico.View = System.Windows.Forms.View.Details
            '
            'CHQtaCarico
            '
            Me.CHQtaCarico.Text = "Qtà"
            Me.CHQtaCarico.Width = 32
            '
            'CHDescCarico
            '
            Me.CHDescCarico.Text = "Descrizione"
            Me.CHDescCarico.Width = 182
            '
            'lblFornitore
            '
            Me.lblFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.lblFornitore.Location = New System.Drawing.Point(2, 9)
            Me.lblFornitore.Name = "lblFornitore"
            Me.lblFornitore.Size = New System.Drawing.Size(58, 20)
            Me.lblFornitore.Text = "Fornitore"
            '
            'btnUscitaCarico
            '
            Me.btnUscitaCarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular)
            Me.btnUscitaCarico.Location = New System.Drawing.Point(181, 292)
            Me.btnUscitaCarico.Name = "btnUscitaCarico"
            Me.btnUscitaCarico.Size = New System.Drawing.Size(54, 24)
            Me.btnUscitaCarico.TabIndex = 0
            Me.btnUscitaCarico.Text = "Uscita"
            '
            'pnlConfigura
            '
            Me.pnlConfigura.BackColor = System.Drawing.Color.White
            Me.pnlConfigura.Controls.Add(Me.chkTipoRicerca)
            Me.pnlConfigura.Controls.Add(Me.lblCodAttivazione)
            Me.pnlConfigura.Controls.Add(Me.txtCodAttivazione)
            Me.pnlConfigura.Controls.Add(Me.lblAnnullaConfig)
            Me.pnlConfigura.Controls.Add(Me.picAnnullaConfig)
            Me.pnlConfigura.Controls.Add(Me.picConfermaConfig)
            Me.pnlConfigura.Controls.Add(Me.lblPassword)
            Me.pnlConfigura.Controls.Add(Me.txtPassword)
            Me.pnlConfigura.Controls.Add(Me.lblDominio)
            Me.pnlConfigura.Controls.Add(Me.txtDominio)
            Me.pnlConfigura.Controls.Add(Me.lblNomeComputer)
            Me.pnlConfigura.Controls.Add(Me.txtComputer)
            Me.pnlConfigura.Controls.Add(Me.lblConfermaConfig)
            Me.pnlConfigura.Controls.Add(Me.btAnnulla)
            Me.pnlConfigura.Controls.Add(Me.btConferma)
            Me.pnlConfigura.Location = New System.Drawing.Point(0, 0)
            Me.pnlConfigura.Name = "pnlConfigura"
            Me.pnlConfigura.Size = New System.Drawing.Size(240, 320)
            '
            'chkTipoRicerca
            '
            Me.chkTipoRicerca.Checked = True
            Me.chkTipoRicerca.CheckState = System.Windows.Forms.CheckState.Checked
            Me.chkTipoRicerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular)
            Me.chkTipoRicerca.Location = New System.Drawing.Point(7, 169)
            Me.chkTipoRicerca.Name = "chkTipoRicerca"
            Me.chkTipoRicerca.Size = New System.Drawing.Size(120, 20)
            Me.chkTipoRicerca.TabIndex = 52
            Me.chkTipoRicerca.Text = "Ricerca Libera"
            '
            'lblCodAttivazione
            '
            Me.lblCodAttivazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular)
            Me.lblCodAttivazione.Location = New System.Drawing.Point(9, 119)
            Me.lblCodAttivazione.Name = "lblCodAttivazione"
            Me.lblCodAttivazione.Size = New System.Drawing.Size(135, 14)
            Me.lblCodAttivazione.Text = "Codice di Attivazione"
            '
            'txtCodAttivazione
            '
            Me.txtCodAttivazione.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.txtCodAttivazione.Location = New System.Drawing.Point(10, 136)
            Me.txtCodAttivazione.Name = "txtCodAttivazione"
            Me.txtCodAttivazione.Size = New System.Drawing.Size(216, 19)
            Me.txtCodAttivazione.TabIndex = 44
            '
            'lblAnnullaConfig
            '
            Me.lblAnnullaConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblAnnullaConfig.Location = New System.Drawing.Point(122, 275)
            Me.lblAnnullaConfig.Name = "lblAnnullaConfig"
            Me.lblAnnullaConfig.Size = New System.Drawing.Size(112, 16)
            Me.lblAnnullaConfig.Text = "Annulla"
            Me.lblAnnullaConfig.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'picAnnullaConfig
            '
            Me.picAnnullaConfig.Image = CType(resources.GetObject("picAnnullaConfig.Image"), System.Drawing.Image)
            Me.picAnnullaConfig.Location = New System.Drawing.Point(122, 210)
            Me.picAnnullaConfig.Name = "picAnnullaConfig"
            Me.picAnnullaConfig.Size = New System.Drawing.Size(112, 65)
            Me.picAnnullaConfig.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'picConfermaConfig
            '
            Me.picConfermaConfig.Image = CType(resources.GetObject("picConfermaConfig.Image"), System.Drawing.Image)
            Me.picConfermaConfig.Location = New System.Drawing.Point(5, 210)
            Me.picConfermaConfig.Name = "picConfermaConfig"
            Me.picConfermaConfig.Size = New System.Drawing.Size(112, 65)
            Me.picConfermaConfig.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
            '
            'lblPassword
            '
            Me.lblPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular)
            Me.lblPassword.Location = New System.Drawing.Point(9, 80)
            Me.lblPassword.Name = "lblPassword"
            Me.lblPassword.Size = New System.Drawing.Size(88, 14)
            Me.lblPassword.Text = "Password"
            '
            'txtPassword
            '
            Me.txtPassword.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.txtPassword.Location = New System.Drawing.Point(9, 96)
            Me.txtPassword.Name = "txtPassword"
            Me.txtPassword.Size = New System.Drawing.Size(216, 19)
            Me.txtPassword.TabIndex = 36
            '
            'lblDominio
            '
            Me.lblDominio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular)
            Me.lblDominio.Location = New System.Drawing.Point(9, 43)
            Me.lblDominio.Name = "lblDominio"
            Me.lblDominio.Size = New System.Drawing.Size(85, 14)
            Me.lblDominio.Text = "Dominio"
            '
            'txtDominio
            '
            Me.txtDominio.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.txtDominio.Location = New System.Drawing.Point(9, 59)
            Me.txtDominio.Name = "txtDominio"
            Me.txtDominio.Size = New System.Drawing.Size(216, 19)
            Me.txtDominio.TabIndex = 25
            '
            'lblNomeComputer
            '
            Me.lblNomeComputer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular)
            Me.lblNomeComputer.Location = New System.Drawing.Point(9, 5)
            Me.lblNomeComputer.Name = "lblNomeComputer"
            Me.lblNomeComputer.Size = New System.Drawing.Size(200, 14)
            Me.lblNomeComputer.Text = "Cartella di lavoro o percorso di rete"
            '
            'txtComputer
            '
            Me.txtComputer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
            Me.txtComputer.Location = New System.Drawing.Point(9, 22)
            Me.txtComputer.Name = "txtComputer"
            Me.txtComputer.Size = New System.Drawing.Size(216, 19)
            Me.txtComputer.TabIndex = 45
            '
            'lblConfermaConfig
            '
            Me.lblConfermaConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            Me.lblConfermaConfig.Location = New System.Drawing.Point(5, 275)
            Me.lblConfermaConfig.Name = "lblConfermaConfig"
            Me.lblConfermaConfig.Size = New System.Drawing.Size(112, 16)
            Me.lblConfermaConfig.Text = "Conferma"
            Me.lblConfermaConfig.TextAlign = System.Drawing.ContentAlignment.TopCenter
            '
            'btAnnulla
            '
            Me.btAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
            Me.btAnnulla.Location = New System.Drawing.Point(120, 208)
            Me.btAnnulla.Name = "btAnnulla"
            Me.btAnnulla.Size = New System.Drawing.Size(115, 85)
            Me.btAnnulla.TabIndex = 0
            Me.btAnnulla.Text = "ANNULLA"
            '
            'btConferma
            '
            Me.btConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
            Me.btConferma.Location = New System.Drawing.Point(3, 208)
            Me.btConferma.Name = "btConferma"
            Me.btConferma.Size = New System.Drawing.Size(115, 85)
            Me.btConferma.TabIndex = 13
            Me.btConferma.Text = "CONFERMA"
            '
            'frmMain
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
            Me.BackColor = System.Drawing.SystemColors.Highlight
            Me.ClientSize = New System.Drawing.Size(240, 320)
            Me.Controls.Add(Me.pnlOrdine)
            Me.Controls.Add(Me.pnlTrasfDati)
            Me.Controls.Add(Me.pnlConfigura)
            Me.Controls.Add(Me.pnlMain)
            Me.Controls.Add(Me.pnlArchCarichi)
            Me.Controls.Add(Me.pnlArchOrdini)
            Me.Controls.Add(Me.pnlListaArticoli)
            Me.Controls.Add(Me.pnlCarico)
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Location = New System.Drawing.Point(0, 0)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmMain"
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Me.pnlMain.ResumeLayout(False)
            Me.plnProgress.ResumeLayout(False)
            Me.pnlTrasfDati.ResumeLayout(False)
            Me.pnlArchCarichi.ResumeLayout(False)
            Me.pnlNumDoc.ResumeLayout(False)
            Me.pnlArchOrdini.ResumeLayout(False)
            Me.pnlListaArticoli.ResumeLayout(False)
            Me.pnlNewArticolo.ResumeLayout(False)
            Me.pnlBtnRicerca.ResumeLayout(False)
            Me.pnlOrdine.ResumeLayout(False)
            Me.pnlCliente.ResumeLayout(False)
            Me.pnlCarico.ResumeLayout(False)
            Me.pnlConfigura.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

#End Region


End Class
