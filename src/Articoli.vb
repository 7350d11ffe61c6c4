' Rebuilds a SQL Server Compact database from a semicolon-delimited text file, adds single
' articles with a generated code, and looks up article descriptions by barcode. LoadFileANAGS
' copies the source file to a working path, empties seven tables, then reads the copy line by
' line, passing each data line to the loader for the current bracketed section. Each loader cuts
' positional fields off the front of its line and inserts one row through parameters. On error a
' loader reports it, appends the row's key fields to a log file and returns False, which stops the
' import. All methods use the shared connection cnMaestro, and the tutteInserita flag links the
' reset in LoadFileANAGS to the one-time insert in the category loader.
Imports maestro.MaestroData
Imports System.Data.SqlServerCe
Imports System.IO
Public Class Articoli

    ''' <summary>
    ''' Holds the reader created by the last FindArticolo call, positioned on its row when one
    ''' matched; it stays Nothing until FindArticolo runs, and the next call replaces it.
    ''' </summary>
    Public drMaestro As SqlCeDataReader

    ''' <summary>
    ''' True once the import has inserted the fixed 'Tutte' category.
    ''' </summary>
    Private tutteInserita As Boolean

    ''' <summary>
    ''' Takes the next article code from the single-row counter table CODICI, inserts the article
    ''' under it, then writes the code back so the following call gets one more. Example: CODICI
    ''' holds 41, so ID is 42, article 42 is inserted and CODICI becomes 42. Returns the new code,
    ''' or -1 after showing the error.
    ''' </summary>
    Public Function InsertNew(ByVal barcode As String, _
              ByVal descrizione As String) As Integer

        Dim cmdMaestro As SqlCeCommand = Nothing
        Dim drCodici As SqlCeDataReader = Nothing
        Dim ID As Integer
        Dim sql As String

        Try
            sql = "SELECT codice + 1 FROM CODICI"
            cmdMaestro = New SqlCeCommand(sql, cnMaestro)
            drCodici = cmdMaestro.ExecuteReader()
            ' If CODICI has no row, Read finds nothing and reading the column throws, so the call
            ' ends in the general handler and returns -1.
            drCodici.Read()
            ' A NULL counter starts numbering at 1.
            If (drCodici.IsDBNull(0)) Then
                ID = 1
            Else
                ID = CInt(drCodici.GetValue(0))
            End If

            ' The code goes into the statement as a quoted literal, while barcode and description
            ' are passed as parameters.
            sql = "INSERT into articoli (codice, barcode, descrizion) values ('" _
                      & ID & "'," _
                      & "@barcode," _
                      & "@descrizione)"

            cmdMaestro = New SqlCeCommand(sql, cnMaestro)
            cmdMaestro.CommandText = sql
            ' Appending "" turns a Nothing argument into an empty string before it is bound.
            cmdMaestro.Parameters.Add(New SqlCeParameter("@barcode", barcode & ""))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@descrizione", descrizione & ""))
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            ' The reader is closed before the UPDATE runs on the same connection.
            drCodici.Dispose()

            ' Storing ID, not ID + 1, keeps the counter equal to the last code used; the SELECT
            ' above adds the 1.
            sql = "UPDATE CODICI SET codice = " & _
                ID

            cmdMaestro = New SqlCeCommand(sql, cnMaestro)
            cmdMaestro.CommandText = sql
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            drCodici.Dispose()

            Return ID

        Catch ex As SqlCeException

            ShowErrors(ex)
            Return (-1)

        Catch ex As Exception

            MessageBox.Show(ex.Message, "SqlCeData")
            Return (-1)

        Finally

            ' Runs on every path, including after the disposals above.
            If drCodici IsNot Nothing Then drCodici.Dispose()
            If cmdMaestro IsNot Nothing Then cmdMaestro.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Loads one [CATEGORIE] line of the form code;description; into categorie. Before the first
    ''' such line of each import it also inserts the fixed row -1 'Tutte'.
    ''' </summary>
    Private Function LoadSectionCategorie(ByVal line As String) As Boolean

        Dim cmdMaestro As SqlCeCommand
        Dim str As String = ""

        Dim codcat = ""
        Dim descrizione = ""
        Try

            'FASE 0 INSERIMENTO VOCE TUTTE
            ' Only the first category line of an import inserts it.
            If Not tutteInserita Then
                str = "INSERT INTO categorie (codcat, descrizione) VALUES (-1,'Tutte')"

                cmdMaestro = cnMaestro.CreateCommand()
                'definisco il comando...
                cmdMaestro.CommandText = str
                'eseguo la query
                cmdMaestro.ExecuteNonQuery()
                cmdMaestro.Dispose()
                ' Set only after the insert succeeds, so a failed insert leaves the flag False.
                tutteInserita = True
            End If


            ' Every field must end with a semicolon. Without one IndexOf returns -1, Substring
            ' throws, and the general handler logs the line and returns False.
            codcat = line.Substring(0, line.IndexOf(";"))
            ' Start is the character after the semicolon, and the length is what remains of the
            ' line. Example: "5;Bevande;" has 10 characters, codcat is "5", so 8 characters from
            ' index 2 give "Bevande;". Trim removes spaces around the remainder, so every field
            ' after the first loses its leading spaces; the first field is not trimmed.
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (codcat.Length + 1)).Trim
            descrizione = line.Substring(0, line.IndexOf(";"))
            ' Anything after the second field is ignored.
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (descrizione.Length + 1)).Trim

            str = "(@codcat,"
            str = str & "@descrizione)"

            str = "INSERT INTO categorie (codcat, descrizione) VALUES " & str

            cmdMaestro = cnMaestro.CreateCommand()
            'definisco il comando...
            cmdMaestro.CommandText = str
            cmdMaestro.Parameters.Add(New SqlCeParameter("@codcat", codcat))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@descrizione", descrizione))

            'eseguo la query
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            Return True

        Catch ex As SqlCeException
            ' Database errors go to ShowErrors. The key fields and message are then appended to
            ' the log file, which is created if it does not exist, and False tells LoadFileANAGS
            ' to stop.
            ShowErrors(ex)
            Dim objWriter As StreamWriter
            If File.Exists(DIR_WORK_CE & FILE_LOG) Then
                objWriter = File.AppendText(DIR_WORK_CE & FILE_LOG)
            Else
                objWriter = File.CreateText(DIR_WORK_CE & FILE_LOG)
            End If
            ' The log line has the form code;description:message. A field not yet parsed when the
            ' error occurred is logged as empty.
            objWriter.WriteLine(codcat & ";" & descrizione & ":" & ex.Message)
            objWriter.Close()
            Return False

        Catch ex As Exception

            ' Parse errors end up here as well and are shown in a message box instead of through
            ' ShowErrors.
            MessageBox.Show(ex.Message, "SqlCeData")
            Dim objWriter As StreamWriter
            If File.Exists(DIR_WORK_CE & FILE_LOG) Then
                objWriter = File.AppendText(DIR_WORK_CE & FILE_LOG)
            Else
                objWriter = File.CreateText(DIR_WORK_CE & FILE_LOG)
            End If
            objWriter.WriteLine(codcat & ";" & descrizione & ":" & ex.Message)
            objWriter.Close()
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Loads one [CLIENTI] line holding five semicolon-terminated fields in this order: code,
    ''' description, first and second address line, piva. The fields are cut off the front exactly
    ''' as in the category loader.
    ''' </summary>
    Private Function LoadSectionClienti(ByVal line As String) As Boolean

        Dim cmdMaestro As SqlCeCommand
        Dim str As String = ""

        Dim codice = ""
        Dim descrizione = ""
        Dim indirizzo1 = ""
        Dim indirizzo2 = ""
        Dim piva = ""

        Try

            codice = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (codice.Length + 1)).Trim
            descrizione = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (descrizione.Length + 1)).Trim
            indirizzo1 = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (indirizzo1.Length + 1)).Trim
            indirizzo2 = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (indirizzo2.Length + 1)).Trim
            piva = line.Substring(0, line.IndexOf(";"))
            ' Text after the fifth field is dropped.
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (piva.Length + 1)).Trim


            str = "(@codice,"
            str = str & "@descrizione,"
            str = str & "@indirizzo1,"
            str = str & "@indirizzo2,"
            str = str & "@piva)"

            ' The fields map to codcliente, descrizione, indirizzo_1, indirizzo_2 and piva, and
            ' the placeholders and parameters follow that same order.
            str = "INSERT INTO clienti (codcliente, descrizione, indirizzo_1, indirizzo_2, piva) VALUES " & str

            cmdMaestro = cnMaestro.CreateCommand()
            'definisco il comando...
            cmdMaestro.CommandText = str
            cmdMaestro.Parameters.Add(New SqlCeParameter("@codice", codice))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@descrizione", descrizione))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@indirizzo1", indirizzo1))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@indirizzo2", indirizzo2))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@piva", piva))

            'eseguo la query
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            Return True

        Catch ex As SqlCeException
            ShowErrors(ex)
            Dim objWriter As StreamWriter
            If File.Exists(DIR_WORK_CE & FILE_LOG) Then
                objWriter = File.AppendText(DIR_WORK_CE & FILE_LOG)
            Else
                objWriter = File.CreateText(DIR_WORK_CE & FILE_LOG)
            End If
            ' Only code and description go into the log, not the address or piva fields.
            objWriter.WriteLine(codice & ";" & descrizione & ":" & ex.Message)
            objWriter.Close()
            Return False

        Catch ex As Exception

            MessageBox.Show(ex.Message, "SqlCeData")
            Dim objWriter As StreamWriter
            If File.Exists(DIR_WORK_CE & FILE_LOG) Then
                objWriter = File.AppendText(DIR_WORK_CE & FILE_LOG)
            Else
                objWriter = File.CreateText(DIR_WORK_CE & FILE_LOG)
            End If
            objWriter.WriteLine(codice & ";" & descrizione & ":" & ex.Message)
            objWriter.Close()
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Loads one [DITTA] line into ditta, using the same five-field layout as a customer line:
    ''' code, rag_sociale, two address lines, piva.
    ''' </summary>
    Private Function LoadSectionDitta(ByVal line As String) As Boolean


        Dim cmdMaestro As SqlCeCommand
        Dim str As String = ""

        Dim codice = ""
        Dim rag_sociale = ""
        Dim indirizzo1 = ""
        Dim indirizzo2 = ""
        Dim piva = ""

        Try

            codice = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (codice.Length + 1)).Trim
            rag_sociale = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (rag_sociale.Length + 1)).Trim
            indirizzo1 = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (indirizzo1.Length + 1)).Trim
            indirizzo2 = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (indirizzo2.Length + 1)).Trim
            piva = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (piva.Length + 1)).Trim


            ' In the file piva is the fifth field, but the statement puts it third. The column
            ' list, placeholders and parameter additions all follow the statement's order, so each
            ' value still reaches its own column.
            str = "(@codice,"
            str = str & "@rag_sociale,"
            str = str & "@piva,"
            str = str & "@indirizzo1,"
            str = str & "@indirizzo2)"


            str = "INSERT INTO ditta (codice, ragione_sociale, piva, indirizzo_1, indirizzo_2) VALUES " & str

            cmdMaestro = cnMaestro.CreateCommand()
            'definisco il comando...
            cmdMaestro.CommandText = str
            cmdMaestro.Parameters.Add(New SqlCeParameter("@codice", codice))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@rag_sociale", rag_sociale))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@piva", piva))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@indirizzo1", indirizzo1))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@indirizzo2", indirizzo2))

            'eseguo la query
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            Return True

        Catch ex As SqlCeException
            ShowErrors(ex)
            Dim objWriter As StreamWriter
            If File.Exists(DIR_WORK_CE & FILE_LOG) Then
                objWriter = File.AppendText(DIR_WORK_CE & FILE_LOG)
            Else
                objWriter = File.CreateText(DIR_WORK_CE & FILE_LOG)
            End If
            ' The log line holds code and rag_sociale.
            objWriter.WriteLine(codice & ";" & rag_sociale & ":" & ex.Message)
            objWriter.Close()
            Return False

        Catch ex As Exception

            MessageBox.Show(ex.Message, "SqlCeData")
            Dim objWriter As StreamWriter
            If File.Exists(DIR_WORK_CE & FILE_LOG) Then
                objWriter = File.AppendText(DIR_WORK_CE & FILE_LOG)
            Else
                objWriter = File.CreateText(DIR_WORK_CE & FILE_LOG)
            End If
            objWriter.WriteLine(codice & ";" & rag_sociale & ":" & ex.Message)
            objWriter.Close()
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Loads one [FORNITORI] line of the form code;description; into fornitori; fields after the
    ''' second are ignored.
    ''' </summary>
    Private Function LoadSectionFornitori(ByVal line As String) As Boolean

        Dim cmdMaestro As SqlCeCommand
        Dim str As String = ""

        Dim codfornitore = ""
        Dim descrizione = ""

        Try

            codfornitore = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (codfornitore.Length + 1)).Trim
            descrizione = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (descrizione.Length + 1)).Trim

            str = "(@codfornitore,"
            str = str & "@descrizione)"

            str = "INSERT INTO fornitori (codfornitore, descrizione) VALUES " & str

            cmdMaestro = cnMaestro.CreateCommand()
            'definisco il comando...
            cmdMaestro.CommandText = str
            cmdMaestro.Parameters.Add(New SqlCeParameter("@codfornitore", codfornitore))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@descrizione", descrizione))

            'eseguo la query
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            Return True

        Catch ex As SqlCeException
            ShowErrors(ex)
            Dim objWriter As StreamWriter
            If File.Exists(DIR_WORK_CE & FILE_LOG) Then
                objWriter = File.AppendText(DIR_WORK_CE & FILE_LOG)
            Else
                objWriter = File.CreateText(DIR_WORK_CE & FILE_LOG)
            End If
            ' The log line holds supplier code and description.
            objWriter.WriteLine(codfornitore & ";" & descrizione & ":" & ex.Message)
            objWriter.Close()
            Return False

        Catch ex As Exception

            MessageBox.Show(ex.Message, "SqlCeData")
            Dim objWriter As StreamWriter
            If File.Exists(DIR_WORK_CE & FILE_LOG) Then
                objWriter = File.AppendText(DIR_WORK_CE & FILE_LOG)
            Else
                objWriter = File.CreateText(DIR_WORK_CE & FILE_LOG)
            End If
            objWriter.WriteLine(codfornitore & ";" & descrizione & ":" & ex.Message)
            objWriter.Close()
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Loads one [ARTICOLI] line whose fields are, in order: codart, description, barcode, codedue,
    ''' three prices, category, iva, quantity. Each field must end with a semicolon.
    ''' </summary>
    Private Function LoadSectionArticoli(ByVal line As String) As Boolean

        Dim cmdMaestro As SqlCeCommand
        Dim str As String = ""

        Dim codart = ""
        Dim descrizione = ""
        Dim codedue = ""
        Dim qta = ""
        Dim codcat = ""
        Dim iva = ""
        ' The file always carries three prices, whatever NUMERO_LISTINI is; only the first
        ' NUMERO_LISTINI of them are inserted.
        Dim arrPrezzi As Array = Array.CreateInstance(GetType(String), 3)

        Dim barcode = ""
        Try

            codart = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (codart.Length + 1)).Trim
            descrizione = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (descrizione.Length + 1)).Trim
            barcode = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (barcode.Length + 1)).Trim
            codedue = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (codedue.Length + 1)).Trim

            For i As Integer = 0 To 2
                ' A decimal comma becomes a dot. Example: "1,50" is stored as "1.50".
                arrPrezzi.SetValue(line.Substring(0, line.IndexOf(";")).Replace(",", "."), i)
                ' The stored price is used for the length of the cut. That works because Replace
                ' swaps one character for one, so the stored price is as long as the original
                ' field.
                line = line.Substring(line.IndexOf(";") + 1, line.Length - (arrPrezzi.GetValue(i).ToString.Length + 1)).Trim
            Next

            codcat = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (codcat.Length + 1)).Trim
            iva = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (iva.Length + 1)).Trim
            qta = line.Substring(0, line.IndexOf(";"))
            line = line.Substring(line.IndexOf(";") + 1, line.Length - (qta.Length + 1)).Trim


            str = "(@codart,"
            str = str & "@codedue,"
            str = str & "@barcode,"
            str = str & "@descrizione,"

            ' Builds placeholders @prezzo1 to @prezzoN, one per price list, to match the prezzo
            ' columns chosen below.
            For i As Integer = 0 To NUMERO_LISTINI - 1
                str = str & "@prezzo" & (i + 1).ToString & ","
            Next

            str = str & "@codcat,"
            str = str & "@iva,"
            str = str & "@qta,"
            ' The date is placed in the statement as a text literal from Today, in the string form
            ' VB gives a Date, not as a parameter.
            str = str & "'" & Today & "')"

            ' Only 1, 2 and 3 have a column list. Each list names exactly as many prezzo columns
            ' as the loop above created placeholders.
            Select Case (NUMERO_LISTINI)

                Case (1)
                    str = "INSERT INTO articoli (codice, codedue, barcode, descrizion, prezzo1, codcat, codIVA, quantita, data)VALUES " & str

                Case (2)
                    str = "INSERT INTO articoli (codice, codedue, barcode, descrizion, prezzo1, prezzo2, codcat, codIVA, quantita, data)VALUES " & str

                Case (3)
                    str = "INSERT INTO articoli (codice, codedue, barcode, descrizion, prezzo1, prezzo2, prezzo3, codcat, codIVA, quantita, data)VALUES " & str

            End Select

            cmdMaestro = cnMaestro.CreateCommand()
            'definisco il comando...
            cmdMaestro.CommandText = str
            cmdMaestro.Parameters.Add(New SqlCeParameter("@codart", codart))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@codedue", codedue))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@barcode", barcode))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@descrizione", descrizione))
            For i As Integer = 0 To NUMERO_LISTINI - 1
                ' Prices are bound as strings, with the dot decimal set above.
                cmdMaestro.Parameters.Add(New SqlCeParameter("@prezzo" & (i + 1).ToString, arrPrezzi.GetValue(i).ToString))
            Next
            ' An empty category field is stored as "0". Example: "...;;22;5;" gives codcat "" and
            ' binds "0".
            cmdMaestro.Parameters.Add(New SqlCeParameter("@codcat", IIf(codcat <> "", codcat, 0).ToString))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@iva", iva))
            cmdMaestro.Parameters.Add(New SqlCeParameter("@qta", qta))

            'eseguo la query
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            Return True

        Catch ex As SqlCeException
            ShowErrors(ex)
            Dim objWriter As StreamWriter
            If File.Exists(DIR_WORK_CE & FILE_LOG) Then
                objWriter = File.AppendText(DIR_WORK_CE & FILE_LOG)
            Else
                objWriter = File.CreateText(DIR_WORK_CE & FILE_LOG)
            End If
            ' The log line has the form barcode;codart;descrizione;codedue;:message, so a failed
            ' article can be found by barcode or code.
            objWriter.WriteLine(barcode & ";" & codart & ";" & descrizione & ";" & codedue & ";:" & ex.Message)
            objWriter.Close()
            Return False

        Catch ex As Exception

            MessageBox.Show(ex.Message, "SqlCeData")
            Dim objWriter As StreamWriter
            If File.Exists(DIR_WORK_CE & FILE_LOG) Then
                objWriter = File.AppendText(DIR_WORK_CE & FILE_LOG)
            Else
                objWriter = File.CreateText(DIR_WORK_CE & FILE_LOG)
            End If
            objWriter.WriteLine(barcode & ";" & codart & ";" & descrizione & ";" & codedue & ";:" & ex.Message)
            objWriter.Close()
            Return False

        Finally


        End Try
    End Function

    ''' <summary>
    ''' Replaces every table's contents with the data in the file named COMPUTER_NAME &amp;
    ''' FILE_ART_PC. It returns True only when every data line has loaded.
    ''' </summary>
    Public Function LoadFileANAGS() As Boolean

        Dim cmdMaestro As SqlCeCommand
        Dim fileLavoro As String
        Dim new_line = ""
        Dim section = ""
        Dim nomefile As String


        ' The working copy lives under DIR_WORK_CE. Reading the copy leaves the source file
        ' untouched.
        fileLavoro = DIR_WORK_CE & FILE_ART_PC
        Dim fileANA As StreamReader = Nothing

        Cursor.Current = Cursors.WaitCursor
        Try
            ' Without a computer name, Exit Function returns the default False, before anything is
            ' deleted.
            If (COMPUTER_NAME = "") Then
                MsgBox("E' necessario inserire in nome del computer. Trasferimento non effettuato!", MsgBoxStyle.Critical)
                Exit Function

            End If
            nomefile = COMPUTER_NAME & FILE_ART_PC

            'Controllo se il file esiste
            If Not File.Exists(nomefile) Then
                MsgBox("Il file " & nomefile & " non esiste!", MsgBoxStyle.Critical)
                Return False
            End If

            'Elimino il file di lavoro
            File.Delete(fileLavoro)

            'Copio il file
            File.Copy(nomefile, fileLavoro)


            fileANA = New StreamReader(fileLavoro)

            'CANCELLO TUTTI I DATI ESISTENTI

            'ARTICOLI
            cmdMaestro = cnMaestro.CreateCommand()
            ' The tables are emptied before the first line is read, so a file that fails partway
            ' leaves only the rows loaded before the failure.
            cmdMaestro.CommandText = "delete from articoli"
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            'CATEGORIE
            cmdMaestro = cnMaestro.CreateCommand()
            cmdMaestro.CommandText = "delete from categorie"
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()
            ' After categorie is emptied, the next category line must insert 'Tutte' again.
            tutteInserita = False

            'CLIENTI
            cmdMaestro = cnMaestro.CreateCommand()
            cmdMaestro.CommandText = "delete from clienti"
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            'FORNITORI
            cmdMaestro = cnMaestro.CreateCommand()
            cmdMaestro.CommandText = "delete from fornitori"
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            'CARICO
            cmdMaestro = cnMaestro.CreateCommand()
            ' No section of the file refills carico or ordini; after an import they stay empty.
            cmdMaestro.CommandText = "delete from carico"
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            'ORDINI
            cmdMaestro = cnMaestro.CreateCommand()
            cmdMaestro.CommandText = "delete from ordini"
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            'DITTA
            cmdMaestro = cnMaestro.CreateCommand()
            cmdMaestro.CommandText = "delete from ditta"
            cmdMaestro.ExecuteNonQuery()
            cmdMaestro.Dispose()

            new_line = fileANA.ReadLine
            ' Section headers must match exactly, brackets and case included. A header line is
            ' never passed to a loader: its case reads the next line and goes back to the top of
            ' the loop, so an empty section, or a header at the end of the file, loads nothing.
            ' Lines before the first header leave section empty and are skipped.
            While Not (new_line Is Nothing)

                ' Header lines are compared as whole lines, so a header with surrounding spaces
                ' counts as data for the current section.
                Select Case new_line

                    Case "[ARTICOLI]"

                        section = new_line
                        new_line = fileANA.ReadLine
                        Continue While

                    Case "[CATEGORIE]"

                        section = new_line
                        new_line = fileANA.ReadLine
                        Continue While

                    Case "[CLIENTI]"

                        section = new_line
                        new_line = fileANA.ReadLine
                        Continue While

                    Case "[FORNITORI]"

                        section = new_line
                        new_line = fileANA.ReadLine
                        Continue While

                    Case "[DITTA]"

                        section = new_line
                        new_line = fileANA.ReadLine
                        Continue While

                End Select

                ' A data line goes to the loader of the last header seen. Each loader returns
                ' False after logging, and that return ends the import at once.
                Select Case section

                    Case "[ARTICOLI]"

                        If Not LoadSectionArticoli(new_line) Then Return False

                    Case "[CATEGORIE]"

                        If Not LoadSectionCategorie(new_line) Then Return False
                    Case "[CLIENTI]"

                        If Not LoadSectionClienti(new_line) Then Return False

                    Case "[FORNITORI]"

                        If Not LoadSectionFornitori(new_line) Then Return False
                    Case "[DITTA]"

                        If Not LoadSectionDitta(new_line) Then Return False
                End Select



                ' Reading stops at end of file, when ReadLine returns Nothing. The first line that
                ' fails to load ends the import with False and keeps the rows inserted so far.
                new_line = fileANA.ReadLine

            End While
            ' The reader is closed here on success and again in Finally on every path.
            fileANA.Close()

            ' Assigning the function name sets the return value that End Function hands back.
            LoadFileANAGS = True
            Cursor.Current = Cursors.Default

        Catch ex As SqlCeException

            ' These handlers catch failures of the copy, the deletes or the reading itself; errors
            ' on single lines are handled inside the loaders.
            ShowErrors(ex)
            Return False

        Catch ex As Exception

            MessageBox.Show(ex.Message, "SqlCeData")
            Return False

        Finally

            If fileANA IsNot Nothing Then fileANA.Close()

        End Try

    End Function

    ''' <summary>
    ''' Returns the description of the article with the given barcode, or the text "False" when
    ''' nothing matches or an error occurs.
    ''' </summary>
    Public Function FindArticolo(ByVal barcode As String) As String

        ' Create the SQL command text
        Dim cmdMaestro As SqlCeCommand = Nothing
        Dim sql As String

        Try

            ' Four columns are selected, but only descrizion (index 1) is returned; barcode (index
            ' 0) is checked for NULL.
            sql = "SELECT barcode, descrizion, quantita, prezzo1  " _
            & "FROM articoli " _
            & "WHERE barcode = @barcode "

            cmdMaestro = New SqlCeCommand(sql, cnMaestro)
            ' Appending "" turns a Nothing barcode into an empty string before it is bound.
            cmdMaestro.Parameters.Add(New SqlCeParameter("@barcode", barcode & ""))
            ' The reader goes into the public field drMaestro, so after the call a caller can read
            ' the other selected columns of the matched row from it.
            drMaestro = cmdMaestro.ExecuteReader

            ' With no matching row, Read returns False and reading column 0 throws; the general
            ' handler then returns "False".
            drMaestro.Read()
            If (drMaestro.IsDBNull(0)) Then
                Return ("False")
            Else
                Return (drMaestro.GetValue(1).ToString)
            End If

        Catch ex As SqlCeException
            ShowErrors(ex)
            Return ("False")

        Catch ex As Exception

            ' Non-SQL errors, including a barcode that is not found, return "False" without any
            ' message.
            Return ("False")

        Finally

        End Try
    End Function


    ''' <summary>
    ''' tutteInserita keeps its default False, so the first category line of the first import
    ''' inserts 'Tutte'.
    ''' </summary>
    Sub New()

        ' Initialize starting values
        drMaestro = Nothing

    End Sub

End Class
