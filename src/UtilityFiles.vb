Imports System
Imports System.IO
''' <summary>
''' File helpers for the export copy and the settings file.
''' </summary>
Public Class UtilityFiles
    ' Copy a file from one location to another, optionally deleting the original
    ' Returns true if the copy completed (and the original file deleted if required) false otherwise

    Public Shared Function CopyCEPC(ByVal sourceFileName As String, ByVal destFileName As String, _
    ByVal flag_delete As Boolean, ByVal flag_modSync As Integer) As Boolean
        Try
            ' File.Copy without overwrite throws if the target exists, so it is removed first.
            ' Deleting a missing file does not throw.
            File.Delete(destFileName)
            File.Copy(sourceFileName, destFileName)
            ' wait until copy completes before deleting original
            If flag_modSync = SENDWAIT Then 'if synchronous mod, wait until copy complete 
                ' Spins on the shared COPYFILE flag until the destination exists, then resets it
                ' so the next call waits again. This only happens when flag_modSync is SENDWAIT.
                While Not COPYFILE
                    If File.Exists(destFileName) Then
                        COPYFILE = True
                    End If
                End While
                COPYFILE = False
            End If
            If flag_delete Then
                File.Delete(sourceFileName)
            End If
            Return True
        Catch exc As Exception
            ' Assigning the function name makes the result False.
            CopyCEPC = False
            MessageBox.Show(exc.Message, "Copy File")
        End Try
    End Function
    ''' <summary>
    ''' Always writes the same five lines in a fixed order, because ReadFileINI reads them by
    ''' position, not by key.
    ''' </summary>
    Public Shared Function WriteToFileINI(ByVal sourceFileName As String, ByVal computer As String, ByVal dominio As String, _
    ByVal password As String, ByVal attivazione As String, ByVal ricerca As String) As Boolean
        Try
            If File.Exists(sourceFileName) Then
                File.Delete(sourceFileName)
                Dim s1 As StreamWriter = File.CreateText(sourceFileName)
                s1.WriteLine("computer=" & computer)
                s1.WriteLine("dominio=" & dominio)
                s1.WriteLine("password=" & password)
                s1.WriteLine("attivazione=" & attivazione)
                s1.WriteLine("ricerca=" & ricerca)
                s1.Close()
            Else
                Dim sw As StreamWriter = File.AppendText(sourceFileName)
                sw.WriteLine("computer=" & computer)
                sw.WriteLine("dominio=" & dominio)
                sw.WriteLine("password=" & password)
                sw.WriteLine("attivazione=" & attivazione)
                sw.WriteLine("ricerca=" & ricerca)
                sw.Close()
            End If
            Return True
        Catch e As Exception
            Console.WriteLine("The process failed: {0}", e.ToString())
            Return False
        End Try
    End Function
    Public Shared Function ReadFileINI(ByVal sourceFileName As String) As Boolean
        Dim s As StreamReader = Nothing
        Try
            If File.Exists(sourceFileName) Then
                s = File.OpenText(sourceFileName)
                Dim Stringa As String

                Stringa = s.ReadLine()
                ' The offsets equal the key prefix lengths ("computer=" is 9, "dominio=" 8,
                ' "attivazione=" 12). A missing line makes ReadLine return Nothing and throw,
                ' leaving earlier values already set.
                COMPUTER_NAME = Stringa.Substring(9) 'COMPUTER=
                Stringa = s.ReadLine()
                DOMINIO_NAME = Stringa.Substring(8) 'DOMINIO=
                Stringa = s.ReadLine()
                PASSWD = Stringa.Substring(9) 'PASSWORD=
                Stringa = s.ReadLine()
                COD_ATTIVAZIONE = Stringa.Substring(12) 'ATTIVAZIONE=
                Stringa = s.ReadLine()
                ' CInt throws on non-numeric text, and the result is False even though the first
                ' four settings were already loaded. The file is closed either way.
                TIPO_RICERCA = CInt(Stringa.Substring(8)) 'RICERCA=
                s.Close()
                Return True
            Else
                Return False
            End If
        Catch e As Exception
            Console.WriteLine("The process failed: {0}", e.ToString())
            Return False
        Finally
            If s IsNot Nothing Then s.Close()
        End Try
    End Function
    Public Shared Sub TextFromFile(ByVal FILE_NAME As String)
        Try
            ' Check if file exists to prevent exceptions
            If Not (File.Exists(FILE_NAME)) Then
                Console.WriteLine("{0} does not exist.", FILE_NAME)
                Return
            End If

            ' Open the stream and read it back.
            Dim s As StreamReader = File.OpenText(FILE_NAME)
            Dim Stringa As String
            Stringa = s.ReadLine()
            While Stringa IsNot Nothing
                Console.WriteLine(Stringa)
                Stringa = s.ReadLine()
            End While
            Console.WriteLine("The end of the stream has been reached.")
            s.Close()
        Catch e As Exception
            Console.WriteLine("The process failed: {0}", e.ToString())
        End Try
    End Sub
    Public Shared Sub TextToFile(ByVal FILE_NAME As String, ByVal strValue As String)
        Try
            ' CreateText replaces any existing content.
            Dim sw As StreamWriter = File.CreateText(FILE_NAME)
            sw.WriteLine(strValue)
            sw.Close()
        Catch e As Exception
            MsgBox("Inserire correttamente la cartella di lavoro", MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
