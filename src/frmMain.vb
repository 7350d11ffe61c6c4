' Runs a data-entry session for a Windows CE device. The constructor opens the database through
' MaestroData and keeps its connection in cnMaestro. It then reads the INI settings, writes the
' activation file, builds the article, customer, supplier and category lists, and clears the
' "ordini_bck" and "carico_bck" backups before showing the form modally. The rest of the class
' declares the designer's panels, buttons, list views and column headers as WithEvents fields, so
' event handlers can attach to them through Handles clauses. Setup therefore completes before the
' user sees any panel.
Imports Microsoft.WindowsCE.Forms

''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
' Modulo : frmMain
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region " Codice Generato da Progettazione Windows Form "

    ''' <summary>
    ''' Array.CreateInstance with length 2000 gives a zero-based Int32 array, indices 0 to 1999,
    ''' with every element starting at 0. Because the field is typed as Array, elements are reached
    ''' through GetValue/SetValue or late binding. Any index of 2000 or more throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private arrayCliente As Array = Array.CreateInstance(GetType(System.Int32), 2000)

    ''' <summary>
    ''' Builds the whole session. The database is opened, settings and lists are loaded, and the
    ''' form is shown modally, so New does not return to its caller until the form is closed. When
    ''' the database fails to open, the program ends instead.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()


        'Aggiungere il codice di inizializzazione dopo la chiamata a
        'InitializeComponent
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The MaestroData object is created before OpenDatabase is tried, so myDbData is set even
        ' when opening fails. cnMaestro is only assigned on the success branch.
        myDbData = New MaestroData()
        If myDbData.OpenDatabase Then
            ' The connection is taken only after OpenDatabase returned True, so cnMaestro never
            ' holds the connection of a database that failed to open.
            cnMaestro = myDbData.MaestroConnection
            'Visualizzo la form Main 
            pnlMain.BringToFront()
            pnlMain.Focus()
            ' The version label and the window title both show NOME_APP, so changing that one
            ' value updates both.
            Me.lblVersione.Text = NOME_APP
            Me.lblVersione.Show()
            'Leggo il file di Inizializzazione
            ReadFileINI(DIR_WORK_CE + FILE_INI_CE)
            ' The file name is COMPUTER_NAME followed by FILE_ATTIVAZIONE, and its content is
            ' COD_ATTIVAZIONE.
            TextToFile(COMPUTER_NAME + FILE_ATTIVAZIONE, COD_ATTIVAZIONE)

            'Prima di chiamare la prima volta CreateListCliente 
            CreateMyListArchArticoli()
            ' The lists are built in a fixed sequence: articles first, then customers, suppliers
            ' and categories.
            CreateMyListClienti()
            CreateMyListFornitori()
            CreateMyListCategorie()

            'eLIMINO IL FILE ORDINI_BCK
            mOrdini.Delete("ordini_bck")
            ' The loads backup is removed at every successful startup, matching the orders backup
            ' on the line before.
            mCarico.Delete("carico_bck")
            Me.Text = NOME_APP
            ' LOADAPP becomes True only after every loading step above has run, and just before
            ' the form is shown. On the failure path it is never set here.
            LOADAPP = True
        Else
            ' Application.Exit does not leave this constructor, so Exit Sub does: the form is not
            ' shown, and the message loop that Main then starts ends at once.
            Application.Exit()
            Exit Sub
        End If
        ' ShowDialog blocks until the form closes, so the two lines after it run only at the end
        ' of the session. The failure branch exits before reaching them.
        Me.ShowDialog()
        ' The wait cursor set before loading is reset here only, after the dialog returns.
        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Disabling the InputPanel hides the device's soft keyboard once the session form has
        ' closed.
        InputPanel1.Enabled = False

    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the base Dispose runs; no components container is disposed in this override.
        MyBase.Dispose(disposing)
    End Sub


    ''' <summary>
    ''' Declaring the controls WithEvents lets handlers bind with Handles clauses. Assigning a new
    ''' control to one of these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents pnlTrasfDati As System.Windows.Forms.Panel
    Friend WithEvents btnUscita As System.Windows.Forms.Button
    Friend WithEvents btnOrdineCliente As System.Windows.Forms.Button
    Friend WithEvents btnArtPC_CE As System.Windows.Forms.Button
    Friend WithEvents btnCaricoCE_PC As System.Windows.Forms.Button
    Friend WithEvents btnOrdiniCE_PC As System.Windows.Forms.Button
    Friend WithEvents btnConfigurazione As System.Windows.Forms.Button
    Friend WithEvents lblQta As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents lblBarcode As System.Windows.Forms.Label
    Friend WithEvents btnAggiungi As System.Windows.Forms.Button
    Friend WithEvents LblArticolo As System.Windows.Forms.Label
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnUscitaOrdine As System.Windows.Forms.Button
    Friend WithEvents btnSalvaOrdine As System.Windows.Forms.Button
    Friend WithEvents btnCarico As System.Windows.Forms.Button
    Friend WithEvents btnUscitaArt As System.Windows.Forms.Button
    Friend WithEvents CHDescVisArt As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPrezzo1VisArt As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHBarcodeVisArt As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHCodiceVisArt As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHQtaVisArt As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDescInsOrd As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHImportoInsOrd As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCercaArticolo As System.Windows.Forms.Button
    Friend WithEvents btnDati As System.Windows.Forms.Button
    Friend WithEvents ListArticolo As System.Windows.Forms.ListView
    Friend WithEvents btnPulisci As System.Windows.Forms.Button
    Friend WithEvents CHCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHTotOrdine As System.Windows.Forms.ColumnHeader
    Friend WithEvents listViewArchOrdini As System.Windows.Forms.ListView
    Friend WithEvents btnNuovoOrd As System.Windows.Forms.Button
    Friend WithEvents pnlArchOrdini As System.Windows.Forms.Panel
    Friend WithEvents btnModificaOrd As System.Windows.Forms.Button
    Friend WithEvents CHProgOrdine As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblCliente As System.Windows.Forms.Label
    Friend WithEvents CHQtaInsOrd As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnVisArchArticoli As System.Windows.Forms.Button
    Friend WithEvents listViewOrdine As System.Windows.Forms.ListView
    Friend WithEvents btnUscitaArchOrd As System.Windows.Forms.Button
    Friend WithEvents btnModicaCarico As System.Windows.Forms.Button
    Friend WithEvents btnNuovoCarico As System.Windows.Forms.Button
    Friend WithEvents ListViewArchCarichi As System.Windows.Forms.ListView
    Friend WithEvents btnUscitaArchCar As System.Windows.Forms.Button
    Friend WithEvents CHFornitoreCar As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHBolla As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlArchCarichi As System.Windows.Forms.Panel
    Friend WithEvents btnVisArchArticoliCar As System.Windows.Forms.Button
    Friend WithEvents btnUscitaCarico As System.Windows.Forms.Button
    Friend WithEvents btnSalvaCarico As System.Windows.Forms.Button
    Friend WithEvents ListViewCarico As System.Windows.Forms.ListView
    Friend WithEvents CHQtaCarico As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDescCarico As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHProgCarico As System.Windows.Forms.ColumnHeader
    Friend WithEvents listViewArchArticoli As System.Windows.Forms.ListView
    Friend WithEvents cmbCliente As System.Windows.Forms.ComboBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents plnProgress As System.Windows.Forms.Panel
    Friend WithEvents cmbFornitore As System.Windows.Forms.ComboBox
    Friend WithEvents pnlNumDoc As System.Windows.Forms.Panel
    Friend WithEvents btnOkNumDoc As System.Windows.Forms.Button
    Friend WithEvents txtNumDoc As System.Windows.Forms.TextBox
    Friend WithEvents pnlCliente As System.Windows.Forms.Panel
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents btnOKCliente As System.Windows.Forms.Button
    Friend WithEvents CHDescArt As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPrezzo1Art As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHBarcodeArt As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHCodiceArt As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHQtaArt As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnEliminaOrd As System.Windows.Forms.Button
    Friend WithEvents lblArchCarichi As System.Windows.Forms.Label
    Friend WithEvents pictArchCarichi As System.Windows.Forms.PictureBox
    Friend WithEvents lblArchOrdini As System.Windows.Forms.Label
    Friend WithEvents pictArchOrdini As System.Windows.Forms.PictureBox

#End Region
End Class
