' Keeps orders on the device in a SQL Server Compact database, reached through the shared
' connection cnMaestro, with one row per article per order in ordini and the running order number
' in the one-row table prog_ordini. InsertNew adds lines under NUMERO_ORDINE and pushes the stored
' number up through GetNewCodice and SetMaxCode. Update, the Delete overloads and the Find methods
' act on lines picked by prog and codice. RestoreBCK copies an order's lines into ordini_bck, and
' SaveToDB puts rows from ordini_bck back into ordini and then clears them from ordini_bck.
' SaveToFile writes all of ordini to a semicolon-separated text file, hands it to CopyCEPC and, on
' success, empties ordini.
Imports System.Data.SqlServerCe

Public Class Ordini
    ''' <summary>
    ''' Reader over the export query, assigned and disposed within SaveToFile, and reassigned there
    ''' by the final delete.
    ''' </summary>
    Dim drOrdini As SqlCeDataReader = Nothing
    ''' <summary>
    ''' Set by FindArticoloOrdini and left open on the first matching row, so after a True result
    ''' the caller can read barcode, descrizion, quantita and przvend from it.
    ''' </summary>
    Public drMaestroOrdini As SqlCeDataReader = Nothing
    ''' <summary>
    ''' Replaces the content of prog_ordini with a single row holding num_ordine by deleting every
    ''' row and then inserting one, and GetNewCodice reads it back as MAX. The two statements run
    ''' separately, so if the insert fails the table stays empty and the next GetNewCodice returns
    ''' 1.
    ''' </summary>
    Private Function SetMaxCode(ByVal num_ordine As Integer) As Boolean
        Dim cmd As SqlCeCommand = Nothing
        Try
            Dim SQLStatement As String = "delete from prog_ordini"
            cmd = New SqlCeCommand(SQLStatement, cnMaestro)
            cmd.CommandText = SQLStatement
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            SQLStatement = "INSERT into prog_ordini (max_ordini) values (" & num_ordine & ")"
            cmd = New SqlCeCommand(SQLStatement, cnMaestro)
            cmd.CommandText = SQLStatement
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Return True
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return False
        Catch exc As Exception
            MessageBox.Show(exc.Message, "MaestroData")
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the export was copied, or when there was nothing to send and flag_mod is
    ''' not SENDWAIT. flag_mod goes on to CopyCEPC, where SENDWAIT makes it wait for the destination
    ''' file.
    ''' </summary>
    Public Function SaveToFile(ByVal flag_mod As Integer) As Boolean
        Dim cmd As SqlCeCommand
        Dim sExportPC As String
        ' The parts are zero-padded, e.g. day 5 at 14:03:07.045 gives "OR05140307045.txt".
        sExportPC = "OR" & Format(Now, "ddHHmmssfff") & ".txt"
        cmd = Nothing
        Try
            ' COMPUTER_NAME is the prefix of the destination path below, so an empty value stops
            ' the export before any file is made.
            If COMPUTER_NAME = "" Then
                MsgBox("E' necessario inserire la cartella di lavoro. Trasferimento non effettuato!", MsgBoxStyle.Critical)
                Return False
            End If

            Dim s1 As System.IO.StreamWriter
            ' The file is created in DIR_WORK_CE, and the folder and name are joined with no
            ' separator, so both folder strings need a trailing path separator.
            s1 = System.IO.File.CreateText(DIR_WORK_CE & sExportPC)

            Dim sSql As String

            ' A left join, so a line whose codcliente has no row in clienti is written too, with an
            ' empty name, before the later "delete from ordini" removes it.
            sSql = "Select o.prog, o.barcode, o.quantita, o.codcliente, c.descrizione, o.cod_listino " & _
            " from ordini o left join clienti c " & _
            " on o.codcliente = c.codcliente"
            cmd = New SqlCeCommand(sSql, cnMaestro)
            drOrdini = cmd.ExecuteReader()

            ' The query selects six columns, so each exported line carries six values.
            Dim NumFieldCols As Integer = drOrdini.FieldCount
            Dim ik, iRowRecord As Integer
            Dim InsertString As String

            ik = 0
            iRowRecord = 0
            ' The first line of the file is the activation code in brackets, and it is written
            ' even when no row follows.
            s1.WriteLine("[" & COD_ATTIVAZIONE & "]")

            While drOrdini.Read()
                InsertString = ""

                ' The loop starts at the current ik, which is 0 on each row only because of the
                ' reset at the end of the loop body. Without that reset ik stays at 6 after the
                ' first row, and every later row would write no columns.
                For ik = ik To NumFieldCols - 1

                    ' Column 0 starts the line untrimmed, and every later value is trimmed and
                    ' preceded by a semicolon. A NULL adds only the semicolon, so positions stay
                    ' fixed. For prog 3, barcode 800, quantita 2, codcliente 7, no client name and
                    ' cod_listino 1 the line becomes 3;800;2;7;;1; once the closing semicolon is
                    ' added below.
                    If ik = 0 Then
                        If Not (drOrdini.IsDBNull(ik)) Then
                            InsertString = drOrdini.GetValue(ik).ToString
                        Else
                            InsertString = ""
                        End If
                    Else
                        If Not (drOrdini.IsDBNull(ik)) Then
                            InsertString = InsertString & ";" & drOrdini.GetValue(ik).ToString.Trim
                        Else
                            InsertString = InsertString & ";" 'INSER BLANK values for esql server text import file
                        End If
                    End If
                Next ik
                InsertString = InsertString & ";"
                s1.WriteLine(InsertString)
                ' Counts the written lines, and zero decides below whether anything is sent.
                iRowRecord = iRowRecord + 1
                InsertString = ""
                ik = 0
            End While
            s1.Close()
            drOrdini.Dispose()
            cmd.Dispose()

            ' With no rows and flag_mod other than SENDWAIT, the empty export is deleted and True
            ' is returned with no message.
            If iRowRecord = 0 Then
                If flag_mod = SENDWAIT Then
                    MsgBox("Nessun Ordine inserito", MsgBoxStyle.Information)
                    Return False
                End If
            Else
                ' The third argument makes CopyCEPC delete the local file after copying. A failed
                ' copy returns False here and leaves ordini untouched.
                If UtilityFiles.CopyCEPC(DIR_WORK_CE & sExportPC, COMPUTER_NAME & sExportPC, True, flag_mod) = False Then
                    Return False
                End If
                sSql = " insert into log(operazione,numrec,data,flag_ok) " & _
                " values ('export tabella ordini', '" & iRowRecord & "','" & Today & "'," & 1 & ")"

                MsgBox("Trasferimento effettuato con successo", MsgBoxStyle.Information)
                ' Empties ordini only after a successful copy, so when CopyCEPC fails the unsent
                ' orders stay on the device.
                sSql = " delete from ordini"
                cmd = New SqlCeCommand(sSql, cnMaestro)
                drOrdini = cmd.ExecuteReader()
                cmd.Dispose()
            End If

            'Cancello file
            System.IO.File.Delete(DIR_WORK_CE & sExportPC)

            ' The local file was deleted just above, and File.Delete raises no error when CopyCEPC
            ' had already removed it.
            Return True
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns one more than the highest stored order number: with 41 in prog_ordini it gives 42,
    ''' and with the table empty MAX yields NULL, so it gives 1. Errors give 0, which is below any
    ''' number it otherwise returns.
    ''' </summary>
    Public Function GetNewCodice() As Integer
        Try
            Dim cmd As SqlCeCommand = Nothing
            Dim drs As SqlCeDataReader = Nothing
            Cursor.Current = Cursors.WaitCursor
            Dim strSQLStatement As String = "SELECT max(max_ordini) from prog_ordini"
            cmd = New SqlCeCommand(strSQLStatement, cnMaestro)
            drs = cmd.ExecuteReader()
            drs.Read()
            Dim ret As Integer
            If drs.IsDBNull(0) Then
                ret = 1
            Else
                ret = CType(drs.GetValue(0), Integer) + 1
            End If
            cmd.Dispose()
            drs.Dispose()
            Cursor.Current = Cursors.Default
            Return ret
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return 0
        Catch exc As Exception
            Console.WriteLine(exc.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Reads quantita from the first row whose codice matches; the table name is concatenated into
    ''' the text and only codice is a parameter. A NULL quantity gives 0. When no row matches, Read
    ''' returns False and IsDBNull throws, which the general Catch also turns into 0.
    ''' </summary>
    Public Function GetQta(ByVal table As String, ByVal codice As String) As Integer
        Try
            Dim cmd As SqlCeCommand = Nothing
            Dim drs As SqlCeDataReader = Nothing
            Cursor.Current = Cursors.WaitCursor
            Dim strSQLStatement As String = "SELECT quantita from " & table
            strSQLStatement = strSQLStatement & " where codice = @codice"
            cmd = New SqlCeCommand(strSQLStatement, cnMaestro)
            cmd.Parameters.Add(New SqlCeParameter("@codice", codice & ""))
            drs = cmd.ExecuteReader()
            drs.Read()
            Dim ret As Integer
            If drs.IsDBNull(0) Then
                ret = 0
            Else
                ret = CType(drs.GetValue(0), Integer)
            End If
            cmd.Dispose()
            drs.Dispose()
            Cursor.Current = Cursors.Default
            Return ret
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return 0
        Catch exc As Exception
            Console.WriteLine(exc.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' True when ordini holds at least one line with this prog, found by reading every matching
    ''' row. Errors give False.
    ''' </summary>
    Public Function FindOrdine(ByVal num_ordine As Integer) As Boolean
        Dim cmd As SqlCeCommand = Nothing
        Dim drs As SqlCeDataReader = Nothing
        Dim RetOrdine As Boolean
        RetOrdine = True
        Try
            Dim strSQLSELECT As String = "Select prog from ordini where prog = " & num_ordine
            cmd = New SqlCeCommand(strSQLSELECT, cnMaestro)
            drs = cmd.ExecuteReader()
            Dim i As Integer = 0
            While drs.Read()
                i = i + 1
            End While
            If i = 0 Then
                RetOrdine = False
            End If
            cmd.Dispose()
            drs.Dispose()
            Return RetOrdine
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return False
        Catch exc As Exception
            System.Windows.Forms.MessageBox.Show(exc.Message, "MAESTRO")
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' When no row matches, Read returns False and the IsDBNull call throws, which the silent
    ''' general Catch turns into False. A found row with a NULL barcode also gives False.
    ''' </summary>
    Public Function FindArticoloOrdini(ByVal table As String, ByVal codice As String, ByVal num_ordine As Integer) As Boolean
        Dim cmd As SqlCeCommand = Nothing
        Try
            Dim strSQLStatement As String = "SELECT barcode, descrizion, quantita, przvend " & _
            " FROM " & table & " WHERE codice = @codice  AND prog = " & num_ordine
            cmd = New SqlCeCommand(strSQLStatement, cnMaestro)
            cmd.Parameters.Add(New SqlCeParameter("@codice", codice & ""))
            drMaestroOrdini = cmd.ExecuteReader()
            drMaestroOrdini.Read()
            If drMaestroOrdini.IsDBNull(0) Then
                Return False
            Else
                Return True
            End If
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return False
        Catch exc As Exception
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Sets quantity, line total, client and price list on every line of the order with this
    ''' codice. The total is price times quantity, e.g. 2.5 × 4 = 10.0, and commas become points, so
    ''' a culture that prints 10,0 still puts 10.0 into the SQL.
    ''' </summary>
    Public Function Update(ByVal table As String, ByVal codice As String, ByVal PrzOrdini _
    As Decimal, ByVal Qta As Decimal, ByVal num_ordine As Integer, ByVal codcliente As Integer, _
    ByVal cod_listino As Integer) As Boolean

        Dim cmd As SqlCeCommand
        cmd = Nothing
        Dim prztot As Decimal
        prztot = PrzOrdini * Qta
        Try
            Dim SQLStatement As String = "UPDATE " & table & " set quantita = " _
            & Qta.ToString.Replace(",", ".") & ",  prztot = " & prztot.ToString.Replace(",", ".") & ", codcliente = " & codcliente _
            & ", cod_listino = " & cod_listino _
            & " WHERE codice = @codice AND prog = " & num_ordine

            cmd = New SqlCeCommand(SQLStatement, cnMaestro)
            cmd.CommandText = SQLStatement
            cmd.Parameters.Add(New SqlCeParameter("@codice", codice & ""))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Return True
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return False
        Catch exc As Exception
            MessageBox.Show(exc.Message, "MaestroData")
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Adds one line to the order. Description, barcode and codice go in as parameters, while the
    ''' table name and the numbers are put into the statement text.
    ''' </summary>
    Public Function InsertNew(ByVal table As String, ByVal barcode As String, ByVal codice As String, _
    ByVal ArticoloDesc As String, ByVal PrzOrdini As Decimal, ByVal Qta As Decimal, ByVal num_ordine As Integer, _
    ByVal codcliente As Integer, ByVal cod_listino As Integer) As Boolean
        Dim cmd As SqlCeCommand = Nothing
        Dim prztot As Decimal
        Dim prezzo As Decimal
        Try
            Dim sqlstatement As String
            prezzo = PrzOrdini
            prztot = PrzOrdini * Qta
            ' prog comes from NUMERO_ORDINE and the date from Today, as text. The amounts take a
            ' decimal point whatever the device's culture.
            sqlstatement = "INSERT into " & table & " (prog,descrizion,barcode,codice, przvend, prztot, quantita, codcliente, data, cod_listino " & _
            ") values ('" & NUMERO_ORDINE & "', @descrizion, @barcode, @codice, " & _
            prezzo.ToString.Replace(",", ".") & ", " & prztot.ToString.Replace(",", ".") & ", " & Qta.ToString.Replace(",", ".") & "," & _
            codcliente & ", '" & Today & "'," & cod_listino & ")"

            cmd = New SqlCeCommand(sqlstatement, cnMaestro)
            cmd.CommandText = sqlstatement
            cmd.Parameters.Add(New SqlCeParameter("@descrizion", ArticoloDesc & ""))
            cmd.Parameters.Add(New SqlCeParameter("@barcode", barcode & ""))
            cmd.Parameters.Add(New SqlCeParameter("@codice", codice & ""))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Records NUMERO_ORDINE when it is above the stored number, so the counter never goes
            ' down while an older order is edited. Its result is not checked.
            If NUMERO_ORDINE >= GetNewCodice() Then SetMaxCode(NUMERO_ORDINE)
            Return True
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return False
        Catch exc As Exception
            MessageBox.Show(exc.Message, "MaestroData")
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Copies every line of the order into ordini_bck with SELECT *, so both tables need the same
    ''' columns in the same order.
    ''' </summary>
    Public Function RestoreBCK(ByVal num_ordine As Integer) As Boolean
        Dim cmd As SqlCeCommand = Nothing
        Try
            Dim SQLstatement As String = "insert into ordini_bck select * from ordini where prog =" _
                                            & num_ordine
            cmd = New SqlCeCommand(SQLstatement, cnMaestro)
            cmd.CommandText = SQLstatement
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Return True
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return False
        Catch exc As Exception
            MessageBox.Show(exc.Message, "MaestroData")
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Runs three separate statements in order: it deletes num_ordine's lines from ordini, inserts
    ''' the ordini_bck rows whose prog equals NUMERO_ORDINE, then deletes num_ordine's rows from
    ''' ordini_bck. No transaction joins them, so a failure midway leaves the earlier steps done.
    ''' </summary>
    Public Function SaveToDB(ByVal num_ordine As Integer) As Boolean
        Dim cmd As SqlCeCommand = Nothing
        Try
            Dim SQLstatement As String = "delete from ordini where prog =" _
                                            & num_ordine
            cmd = New SqlCeCommand(SQLstatement, cnMaestro)
            cmd.CommandText = SQLstatement
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            SQLstatement = "insert into ordini select * from ordini_bck where prog =" _
                   & NUMERO_ORDINE
            cmd = New SqlCeCommand(SQLstatement, cnMaestro)
            cmd.CommandText = SQLstatement
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            SQLstatement = "delete from ordini_bck  where prog =" _
           & num_ordine

            cmd = New SqlCeCommand(SQLstatement, cnMaestro)
            cmd.CommandText = SQLstatement
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Return True
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return False
        Catch exc As Exception
            MessageBox.Show(exc.Message, "MaestroData")
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Removes all lines of one order from the given table.
    ''' </summary>
    Public Function Delete(ByVal table As String, ByVal num_ordine As Integer) As Boolean
        Dim cmd As SqlCeCommand = Nothing
        Try
            Dim SQLstatement As String = "delete from " & table & " where prog =" _
                & num_ordine

            cmd = New SqlCeCommand(SQLstatement, cnMaestro)
            cmd.CommandText = SQLstatement
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Return True
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return False
        Catch exc As Exception
            MessageBox.Show(exc.Message, "MaestroData")
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Removes one article, matched by codice, from one order in the given table.
    ''' </summary>
    Public Function Delete(ByVal table As String, ByVal num_ordine As Integer, ByVal codice As String) As Boolean
        Dim cmd As SqlCeCommand = Nothing
        Try
            Dim SQLstatement As String = "delete from " & table & " where prog =" _
                & num_ordine & " and codice = @codice"

            cmd = New SqlCeCommand(SQLstatement, cnMaestro)
            cmd.CommandText = SQLstatement
            cmd.Parameters.Add(New SqlCeParameter("@codice", codice & ""))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Return True
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return False
        Catch exc As Exception
            MessageBox.Show(exc.Message, "MaestroData")
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Empties the given table entirely, with no condition.
    ''' </summary>
    Public Function Delete(ByVal table As String) As Boolean
        Dim cmd As SqlCeCommand = Nothing
        Try
            Dim SQLstatement As String = "delete from " & table
            cmd = New SqlCeCommand(SQLstatement, cnMaestro)
            cmd.CommandText = SQLstatement
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Return True
        Catch SQLexc As SqlCeException
            ShowErrors(SQLexc)
            Return False
        Catch exc As Exception
            MessageBox.Show(exc.Message, "MaestroData")
            Return False
        Finally
        End Try
    End Function
End Class
