Imports System.Data.SqlServerCe
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test works in two new temporary folders: the device folder DIR_WORK_CE, with MAESTRO.SDF
''' made from the shipped schema and opened as the shared connection, and the PC's folder
''' COMPUTER_NAME.
''' </summary>
Public MustInherit Class MaestroTest
    Implements IDisposable

    Protected Const Anags As String = "[DITTA]
1;Ferramenta Rossi;Via Roma 1;20100 Milano;01234567890;
[CATEGORIE]
1;Utensili;
2;Vernici;
[CLIENTI]
1;Bianchi Mario;Via Verdi 2;20100 Milano;09876543210;
2;Neri Luca;Corso Italia 5;10100 Torino;11223344556;
[FORNITORI]
1;Utensilerie Srl;
[ARTICOLI]
101;Martello;8001234567890;M01;12,50;11,00;10,00;1;22;5;
102;Cacciavite;8001234567891;C01;3,20;3,00;2,80;1;22;20;
"

    Protected Sub New()
        Dim root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        DIR_WORK_CE = root & "/device/"
        COMPUTER_NAME = root & "/pc/"
        COD_ATTIVAZIONE = "ABC123"
        LOADAPP = False
        Directory.CreateDirectory(DIR_WORK_CE)
        Directory.CreateDirectory(COMPUTER_NAME)
        File.WriteAllBytes(DIR_WORK_CE & DATABASE_NOME_CE, New Byte() {})
        Assert.True(myDbData.OpenDatabase())
        Execute(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MAESTRO.sql")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        myDbData.Close()
        For Each window As Form In Application.OpenForms.Cast(Of Form)().ToList()
            window.Dispose()
        Next
    End Sub

    ''' <summary>Imports Anags as PC --> Palmare does.</summary>
    Protected Shared Sub Import()
        File.WriteAllText(COMPUTER_NAME & FILE_ART_PC, Anags)
        Assert.True(mArticoli.LoadFileANAGS())
    End Sub

    Protected Shared Sub Execute(ByVal sql As String)
        Call New SqlCeCommand(sql, cnMaestro).ExecuteNonQuery()
    End Sub

    ''' <summary>The rows of a query, each as its fields joined by ";".</summary>
    Protected Shared Function Rows(ByVal sql As String) As List(Of String)
        Dim reader As SqlCeDataReader = New SqlCeCommand(sql, cnMaestro).ExecuteReader()
        Dim result As New List(Of String)
        While reader.Read()
            Dim fields(reader.FieldCount - 1) As String
            For i As Integer = 0 To reader.FieldCount - 1
                fields(i) = reader.GetValue(i).ToString()
            Next
            result.Add(String.Join(";", fields))
        End While
        Return result
    End Function

    ''' <summary>
    ''' Runs work and closes each window that it shows, message boxes and the main form alike, as
    ''' soon as it shows; returns each one's caption and message.
    ''' </summary>
    Protected Shared Function Closing(ByVal work As Action) As List(Of String)
        Dim shown As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each window As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
                        Dim message As FieldInfo = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        shown.Add(window.Text & ": " & If(message Is Nothing, "", CStr(message.GetValue(window))))
                        window.Close()
                    Next
                End Sub
            timer.Start()
            work()
        End Using
        Return shown
    End Function

End Class
