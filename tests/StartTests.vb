''' <summary>
''' Checks program start-up and the INI settings it relies on. Each test prepares files or table
''' rows, runs the code through Closing, asserts on the list of texts it returns, then inspects the
''' form, the files and the tables.
''' </summary>
Public Class StartTests
    Inherits MaestroTest

    <Fact>
    Public Sub StartReadsTheSettingsWritesTheActivationFileLoadsTheListsAndEmptiesTheBackups()
        Import()
        Dim pc As String = COMPUTER_NAME
        Assert.True(UtilityFiles.WriteToFileINI(DIR_WORK_CE & FILE_INI_CE, pc, "", "", "XYZ9", "1"))
        ' Clearing the name makes start-up take the pc folder from the INI file, and the
        ' activation file path is then built from it.
        COMPUTER_NAME = ""
        ' These leftover backup rows let the test confirm that start-up empties both backup
        ' tables.
        Assert.True(mOrdini.InsertNew("ordini_bck", "8001234567890", "101", "Martello", 12.5D, 1, 7, 1, 1))
        Assert.True(mCarico.InsertNew("carico_bck", "8001234567890", 101, "Martello", 1, 7, 1, "B1"))

        Dim main As frmMain = Nothing
        Assert.Equal({"Maestro Palm ver 1.0: "}, Closing(Sub() main = New frmMain()))

        Assert.Equal(0, main.Controls.GetChildIndex(main.pnlMain))
        Assert.Equal("XYZ9", File.ReadAllLines(pc & FILE_ATTIVAZIONE)(0))
        Assert.Equal(3, main.cmbCliente.Items.Count)
        Assert.Equal(2, main.listViewArchArticoli.Items.Count)
        Assert.Empty(Rows("select * from ordini_bck"))
        Assert.Empty(Rows("select * from carico_bck"))
    End Sub

    <Fact>
    Public Sub WithoutItsDatabaseTheProgramShowsTheErrorAndEnds()
        File.Delete(DIR_WORK_CE & DATABASE_NOME_CE)
        Dim boxes As List(Of String) = Closing(AddressOf frmMain.Main)
        Assert.StartsWith("SqlCeData:", boxes.Single())
        Assert.Contains("Unable to open the database file", boxes.Single())
    End Sub

    <Fact>
    Public Sub SettingsAreWrittenAndReadBack()
        Dim ini As String = DIR_WORK_CE & FILE_INI_CE
        ' No INI file exists yet, so reading fails. The second write then replaces the first, and
        ' only its values are read back.
        Assert.False(UtilityFiles.ReadFileINI(ini))
        Assert.True(UtilityFiles.WriteToFileINI(ini, "/old/", "d", "p", "a", "1"))
        Assert.True(UtilityFiles.WriteToFileINI(ini, "/pc/", "dominio", "segreta", "XYZ9", "0"))
        Assert.True(UtilityFiles.ReadFileINI(ini))
        Assert.Equal({"/pc/", "dominio", "segreta", "XYZ9"}, {COMPUTER_NAME, DOMINIO_NAME, PASSWD, COD_ATTIVAZIONE})
        Assert.Equal(0, TIPO_RICERCA)
    End Sub

End Class
