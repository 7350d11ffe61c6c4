''' <summary>
''' Reads and writes the SQL Server CE tables carico, carico_bck and prog_carico over the shared
''' connection cnMaestro, with rows grouped by their prog value, which is passed in as num_carico.
''' GetNewCodice gives the highest max_carico plus one, and InsertNew moves prog_carico forward
''' through SetMaxCode after adding a row. RestoreBCK copies a prog's rows into carico_bck, and
''' SaveToDB puts them back into carico in place of the current ones. SaveToFile writes all of
''' carico to a text file, copies it out with CopyCEPC and then clears the table. Most errors are
''' reported through ShowErrors, a message box or the console, and every method turns them into
''' False or 0 instead of throwing.
''' </summary>
Public Class Carico
    ''' <summary>
    ''' Holds the reader that FindArticoloCarico opens. That method does not dispose it, so its
    ''' current row stays readable after the call and closing it is up to the caller.
    ''' </summary>
    Public drMaestroCarico As SqlServerCe.SqlCeDataReader = Nothing

    'private methods
    Private Function SetMaxCode(ByVal num_carico As Integer) As Boolean

        Dim command As SqlServerCe.SqlCeCommand = Nothing

        ' Clears prog_carico and writes one row holding num_carico, so the MAX in GetNewCodice
        ' then yields num_carico + 1. For num_carico 41 the next number is 42. The delete and the
        ' insert are separate commands, so if the insert fails prog_carico is left empty and
        ' GetNewCodice falls back to 1.
        Try
            '***** elimino max_carico 
            Dim SQL As String = "delete from prog_carico"
            command = New SqlServerCe.SqlCeCommand(SQl, cnMaestro)
            command.CommandText = sql
            command.ExecuteNonQuery()
            command.Dispose()
            '*****

            SQL = "INSERT into prog_carico (max_carico) values (" & num_carico & ")"
            command = New SqlServerCe.SqlCeCommand(SQl, cnMaestro)
            command.CommandText = sql
            command.ExecuteNonQuery()
            command.Dispose()

            Return True  'Successfully inserted new record. 
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return False   'insert failed
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
            Return False
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Exports every row of carico, whatever its prog, to a text file. The file is copied to
    ''' COMPUTER_NAME through CopyCEPC, and then carico is emptied. With no rows and flag_mod =
    ''' SENDWAIT it returns False. With no rows and any other flag_mod it returns True without
    ''' copying. An exception shows the error and ends with no Return, which yields False.
    ''' </summary>
    Public Function SaveToFile(ByVal flag_mod As Integer) As Boolean

        Dim SQL As String = ""
        ' Date parts are zero-padded, so day 5 at 14:03:07.045 gives "CR05140307045.txt".
        Dim nomefile = "CR" & Format(Now, "ddHHmmssfff") & ".txt"
        Dim record As String = ""
        Dim command As SqlServerCe.SqlCeCommand = Nothing
        Dim drMaestro As SqlServerCe.SqlCeDataReader = Nothing
        Dim numfield As Integer
        Dim k As Integer
        Dim numrec As Integer
        Dim FileWriter As System.IO.StreamWriter
        Try
            ' COMPUTER_NAME is the prefix of the target path at the copy step, so nothing is
            ' exported, and no file is made, without it.
            If COMPUTER_NAME = "" Then
                MsgBox("E' necessario inserire in nome del computer. Trasferimento non effettuato!", MsgBoxStyle.Critical)
                Return False
            End If
            ' The file is opened before the query runs, so it exists even when carico is empty;
            ' that case deletes it again below.
            FileWriter = System.IO.File.CreateText(DIR_WORK_CE & nomefile)

            ' The column order here sets the field order of every exported line, and FieldCount
            ' below is seven for this list.
            SQL = "Select prog, codice, descrizion, barcode, quantita, codfornitore,bolla from carico "
            command = New SqlServerCe.SqlCeCommand(SQL, cnMaestro)
            drMaestro = command.ExecuteReader()
            numfield = drMaestro.FieldCount()
            numrec = 0
            ' The header line is COD_ATTIVAZIONE in square brackets. It is written even for an
            ' empty table, but that file is then deleted.
            FileWriter.WriteLine("[" & COD_ATTIVAZIONE & "]")
            Do While drMaestro.Read
                ' k starts at 0 because an uninitialised Integer is zero, and it is reset after
                ' each row. The first column is taken untrimmed, the others are trimmed and each
                ' follows a ';', a NULL gives an empty field, and a final ';' closes the line. For
                ' the row 3, 'A1 ', NULL, '800', 2, 5, 'B7' the line is 3;A1;;800;2;5;B7;
                Do While k < numfield
                    If k = 0 Then
                        If Not drMaestro.IsDBNull(k) Then
                            record = drMaestro.GetValue(k).ToString
                        Else
                            record = ""
                        End If
                    Else
                        If Not drMaestro.IsDBNull(k) Then
                            record = record & ";" & drMaestro.GetValue(k).ToString.Trim
                        Else
                            record = record & ";"
                        End If
                    End If
                    k = k + 1
                Loop
                record = record & ";"
                FileWriter.WriteLine(record)
                numrec = numrec + 1
                record = ""
                k = 0
            Loop
            FileWriter.Close()
            command.Dispose()
            drMaestro.Dispose()

            ' With no rows the file is removed before flag_mod is checked. For values other than
            ' SENDWAIT, control falls through to the shared cleanup, where File.Delete on the
            ' already removed file does not throw.
            If numrec = 0 Then
                System.IO.File.Delete(DIR_WORK_CE & nomefile)
                If flag_mod = SENDWAIT Then
                    MsgBox("Nessun Carico inserito", MsgBoxStyle.Information)
                    Return False
                End If
            Else
                ' A failed copy returns False before the delete, so carico keeps its rows and the
                ' local file stays in DIR_WORK_CE.
                If CopyCEPC(DIR_WORK_CE & nomefile, COMPUTER_NAME & nomefile, True, flag_mod) = False Then
                    Return False
                End If

                SQL = " insert into log(operazione,numrec,data,flag_ok) " & _
                     " values ('export tabella carico', '" & numrec & "','" & Today & "'," & 1 & ")"


                MsgBox("Trasferimento effettuato con successo", MsgBoxStyle.Information)

                ' carico is cleared only after CopyCEPC reports success, and the delete removes
                ' every row, not one prog. It runs through ExecuteReader, which still executes the
                ' statement.
                SQL = " delete from carico"
                command = New SqlServerCe.SqlCeCommand(SQL, cnMaestro)
                drMaestro = command.ExecuteReader()
            End If
            command.Dispose()
            drMaestro.Dispose()
            ' On success the local file in DIR_WORK_CE is removed, since it now exists at the
            ' target.
            System.IO.File.Delete(DIR_WORK_CE & nomefile)
            Return True
        Catch se As SqlServerCe.SqlCeException
            ShowErrors(se)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
        End Try

    End Function

    ''' <summary>
    ''' Returns the highest max_carico in prog_carico plus one: 41 gives 42, and an empty table
    ''' makes MAX return NULL and so gives 1. On an error it returns 0, which makes the
    ''' NUMERO_CARICO &gt;= GetNewCodice() check in InsertNew true for any NUMERO_CARICO of 0 or
    ''' more.
    ''' </summary>
    Public Function GetNewCodice() As Integer
        Try
            Dim command As SqlServerCe.SqlCeCommand = Nothing
            Dim drContatore As SqlServerCe.SqlCeDataReader = Nothing

            Cursor.Current = Cursors.WaitCursor
            Dim nuovoCodice As Integer
            Dim SQl As String = "SELECT max(max_carico) from prog_carico"
            command = New SqlServerCe.SqlCeCommand(SQl, cnMaestro)
            drContatore = command.ExecuteReader()
            drContatore.Read()
            If drContatore.IsDBNull(0) = True Then
                nuovoCodice = 1
            Else
                nuovoCodice = CType(drContatore.GetValue(0), Integer) + 1
            End If
            GetNewCodice = nuovoCodice
            command.Dispose()
            drContatore.Dispose()
            Cursor.Current = Cursors.Default
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return 0
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns quantita of the first row whose codice matches. The table name is joined into the
    ''' SQL text, while codice goes in as a parameter. A NULL gives 0, and CType rounds a fractional
    ''' value, so 2.7 gives 3. With no matching row, Read returns False, the column access throws,
    ''' and the general handler returns 0.
    ''' </summary>
    Public Function GetQta(ByVal table As String, ByVal codice As String) As Integer
        Try
            Dim command As SqlServerCe.SqlCeCommand = Nothing
            Dim drContatore As SqlServerCe.SqlCeDataReader = Nothing

            Cursor.Current = Cursors.WaitCursor
            Dim SQl As String = "SELECT quantita from " & table
            SQl = SQl & " where codice = @codice"
            command = New SqlServerCe.SqlCeCommand(SQl, cnMaestro)
            ' Joining with "" turns a Nothing codice into an empty string, so the parameter always
            ' gets a string value; the other methods do the same for their parameters.
            command.Parameters.Add(New SqlServerCe.SqlCeParameter("@codice", "" & codice))
            drContatore = command.ExecuteReader()
            drContatore.Read()
            If drContatore.IsDBNull(0) = True Then
                GetQta = 0
            Else
                GetQta = CType(drContatore.GetValue(0), Integer)
            End If
            command.Dispose()
            drContatore.Dispose()
            Cursor.Current = Cursors.Default
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return 0
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the first row for codice within prog num_carico has a barcode, and leaves
    ''' drMaestroCarico on that row so the caller can read barcode, descrizion and quantita at
    ''' ordinals 0 to 2. A row with a NULL barcode gives False. No matching row makes IsDBNull
    ''' throw, which the general handler turns into False.
    ''' </summary>
    Public Function FindArticoloCarico(ByVal table As String, ByVal codice As String, ByVal num_carico As Integer) As Boolean

        Dim command As SqlServerCe.SqlCeCommand = Nothing

        Try
            Dim sql As String = "SELECT barcode, descrizion, quantita " & _
                                " FROM " & table & _
                                " WHERE codice = @codice " & _
                                " AND prog = " & num_carico
            command = New SqlServerCe.SqlCeCommand(sql, cnMaestro)
            command.Parameters.Add(New SqlServerCe.SqlCeParameter("@codice", "" & codice))
            drMaestroCarico = command.ExecuteReader()
            drMaestroCarico.Read()
            If drMaestroCarico.IsDBNull(0) = True Then
                FindArticoloCarico = False
            Else
                FindArticoloCarico = True
            End If
            command.Dispose()
        Catch sqle As SqlServerCe.SqlCeException
            ShowErrors(sqle)
            Return False
        Catch ex As Exception
            '''''Alla fine restituisce false
            Return False
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Puts back the carico_bck copy of prog num_carico. The current carico rows for that prog are
    ''' deleted first so the copy does not duplicate them, and carico_bck is cleared last so the
    ''' backup survives a failed copy. RestoreBCK is what fills carico_bck. The three statements
    ''' share no transaction, so an error after the first leaves carico without that prog's rows
    ''' while carico_bck still has them.
    ''' </summary>
    Public Function SaveToDB(ByVal num_carico As Integer) As Boolean

        Dim command As SqlServerCe.SqlCeCommand = Nothing

        Try
            Cursor.Current = Cursors.WaitCursor
            Dim sql As String = "delete from carico " & _
                                "where prog =" & num_carico
            command = New SqlServerCe.SqlCeCommand(sql, cnMaestro)
            command.CommandText = sql
            command.ExecuteNonQuery()
            command.Dispose()
            SaveToDB = True

            ' select * copies by column position, so carico and carico_bck need the same columns
            ' in the same order.
            sql = "insert into carico " & _
                  "select * from carico_bck " & _
                  "where prog =" & num_carico
            command = New SqlServerCe.SqlCeCommand(sql, cnMaestro)
            command.CommandText = sql
            command.ExecuteNonQuery()
            command.Dispose()

            sql = "delete from carico_bck " & _
                  " where prog =" & num_carico
            command = New SqlServerCe.SqlCeCommand(sql, cnMaestro)
            command.CommandText = sql
            command.ExecuteNonQuery()
            command.Dispose()

            SaveToDB = True  'Successfully inserted new record. 
            Cursor.Current = Cursors.Default
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return False   'insert failed
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
            Return False
        Finally
        End Try

    End Function


    ''' <summary>
    ''' Adds one receipt line. Qta is turned into text with a decimal point, and Today with the
    ''' device's culture settings, before they reach SQL. Barcode, description and delivery note are
    ''' passed as parameters.
    ''' </summary>
    Public Function InsertNew(ByVal table As String, ByVal barcode As String, ByVal codice As Integer, ByVal ArticoloNew As String, ByVal Qta As Decimal, ByVal num_carico As Integer, ByVal codfornitore As Integer, ByVal num_doc As String) As Boolean

        Dim command As SqlServerCe.SqlCeCommand = Nothing

        Try
            '***** inserisco riga
            Dim SQL As String = "INSERT into " & table & " (prog, barcode, descrizion, codice, quantita, codfornitore, bolla, data)" & _
                                " values ('" & num_carico & "',@barcode,@descrizion,'" & codice & "','" & Qta.ToString.Replace(",", ".") & "'," & _
                                codfornitore & ",@bolla,'" & Today & "')"
            ' With a culture that uses a decimal comma, a Qta of 12,5 becomes '12.5'. prog and
            ' codice are written as quoted strings, and the engine converts them to the column
            ' types.
            command = New SqlServerCe.SqlCeCommand(SQl, cnMaestro)
            command.CommandText = sql
            command.Parameters.Add(New SqlServerCe.SqlCeParameter("@barcode", "" & barcode))
            command.Parameters.Add(New SqlServerCe.SqlCeParameter("@descrizion", "" & ArticoloNew))
            command.Parameters.Add(New SqlServerCe.SqlCeParameter("@bolla", "" & num_doc))
            command.ExecuteNonQuery()
            command.Dispose()
            ' Stores the global NUMERO_CARICO, not num_carico, when it is above the last used receipt
            ' number, so the counter never goes down while an older receipt is edited. Its result
            ' is ignored, so the insert still counts as a success if this step fails.
            If NUMERO_CARICO >= GetNewCodice() Then SetMaxCode(NUMERO_CARICO)
            '*****

            Return True  'Successfully inserted new record. 
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return False   'insert failed
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
            Return False
        Finally
        End Try

    End Function


    ''' <summary>
    ''' Sets quantita and codfornitore on every row with that codice in prog num_carico. Qta goes in
    ''' unquoted with a '.' separator, so 3,25 becomes 3.25. If no row matches, nothing changes and
    ''' the method still returns True.
    ''' </summary>
    Public Function Update(ByVal table As String, ByVal codice As String, ByVal Qta As Decimal, ByVal num_carico As Integer, ByVal codfornitore As Integer) As Boolean

        Dim command As SqlServerCe.SqlCeCommand = Nothing
        Dim sql As String

        Try
            sql = "UPDATE " & table & _
                  " set quantita = " & Qta.ToString.Replace(",", ".") & _
                  ", codfornitore = " & codfornitore & _
                  " WHERE codice = @codice" & _
                  " AND prog = " & num_carico
            command = New SqlServerCe.SqlCeCommand(sql, cnMaestro)
            command.CommandText = sql
            command.Parameters.Add(New SqlServerCe.SqlCeParameter("@codice", "" & codice))
            command.ExecuteNonQuery()
            command.Dispose()
            '*****

            Return True
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
            Return False
        Finally
        End Try

    End Function


    ''' <summary>
    ''' Copies the carico rows of prog num_carico into carico_bck without clearing carico_bck first.
    ''' A second call before SaveToDB therefore stores each row twice there, and SaveToDB would copy
    ''' both back.
    ''' </summary>
    Public Function RestoreBCK(ByVal num_carico As Integer) As Boolean

        Dim command As SqlServerCe.SqlCeCommand = Nothing

        Try
            Cursor.Current = Cursors.WaitCursor
            Dim sql As String = "insert into carico_bck " & _
                                "select * from carico " & _
                                "where prog =" & num_carico
            command = New SqlServerCe.SqlCeCommand(sql, cnMaestro)
            command.CommandText = sql
            command.ExecuteNonQuery()
            command.Dispose()
            RestoreBCK = True  'Successfully inserted new record. 
            Cursor.Current = Cursors.Default
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return False   'insert failed
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
            Return False
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Removes the rows of one codice within prog num_carico, and returns True whether or not a row
    ''' matched.
    ''' </summary>
    Public Function Delete(ByVal table As String, _
                            ByVal num_carico As Integer, _
                            ByVal codice As String) As Boolean

        Dim command As SqlServerCe.SqlCeCommand = Nothing

        Try
            Dim sql As String = "delete from " & table & _
                                " where prog =" & num_carico & _
                                " and codice = @codice"
            command = New SqlServerCe.SqlCeCommand(sql, cnMaestro)
            command.CommandText = sql
            command.Parameters.Add(New SqlServerCe.SqlCeParameter("@codice", "" & codice))
            command.ExecuteNonQuery()
            command.Dispose()
            Return True

        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Removes every row of prog num_carico from table, and also returns True when none matched.
    ''' </summary>
    Public Function Delete(ByVal table As String, ByVal num_carico As Integer) As Boolean

        Dim command As SqlServerCe.SqlCeCommand = Nothing

        Try
            Dim SQl As String = "delete from " & table & _
                                " where prog =" & num_carico
            command = New SqlServerCe.SqlCeCommand(SQl, cnMaestro)
            command.CommandText = SQl
            command.ExecuteNonQuery()
            command.Dispose()
            Return True
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Empties the whole table, with no condition.
    ''' </summary>
    Public Function Delete(ByVal table As String) As Boolean

        Dim command As SqlServerCe.SqlCeCommand = Nothing

        Try
            Dim SQl As String = "delete from " & table
            command = New SqlServerCe.SqlCeCommand(SQl, cnMaestro)
            command.CommandText = SQl
            command.ExecuteNonQuery()
            command.Dispose()
            Return True
        Catch sqlexception As SqlServerCe.SqlCeException
            ShowErrors(sqlexception)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MaestroData")
            Return False
        Finally
        End Try
    End Function

End Class
