' Stand-in for the PrinterCE printer library (FieldSoftware.PrinterCE_NetCF), which can't be had here:
' only the members that the program calls. It stands for the printer: what is drawn is kept, and
' EndDoc writes the page as text, one line for each item with its coordinates, to PrinterCE.txt in
' the current folder. It makes no licence key and checks none.
Imports System.IO

Namespace FieldSoftware.PrinterCE_NetCF

    Public Class PrinterCEException
        Inherits Exception
    End Class

    Public Class PrinterCE

        Public Enum EXCEPTION_LEVEL
            ABORT_JOB
        End Enum

        Public Enum PRINTER
            LR2000
        End Enum

        Public Enum PORT
            BLUETOOTH
        End Enum

        Public Enum PORT_SPEED
            BPS_19200
        End Enum

        Public Enum JUSTIFY_HORIZ
            LEFT_JUSTIFY
            CENTER_JUSTIFY
            RIGHT_JUSTIFY
            JUSTIFY_HORIZ_LEFT = LEFT_JUSTIFY
            JUSTIFY_HORIZ_CENTER = CENTER_JUSTIFY
            JUSTIFY_HORIZ_RIGHT = RIGHT_JUSTIFY
        End Enum

        Public JustifyHoriz As JUSTIFY_HORIZ
        Public FontBold As Boolean
        Public FontSize As Integer = 10

        Private ReadOnly page As New List(Of String)

        Public Sub New(ByVal level As EXCEPTION_LEVEL, ByVal licenceKey As String)
        End Sub

        Public Sub SetupPrinter(ByVal model As PRINTER, ByVal port As PORT, ByVal speed As PORT_SPEED, ByVal askUser As Boolean)
        End Sub

        ' maxChars cuts the text to that many characters.
        Public Sub DrawText(ByVal text As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal maxChars As Integer = Integer.MaxValue)
            page.Add("TEXT " & x & "," & y & " " & JustifyHoriz.ToString() & " size " & FontSize & _
                     IIf(FontBold, " bold", "").ToString() & ": " & Left(text, maxChars))
        End Sub

        Public Sub DrawRoundedRect(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, _
                                   ByVal width As Integer, ByVal height As Integer)
            page.Add("ROUNDRECT " & x1 & "," & y1 & " " & x2 & "," & y2)
        End Sub

        Public Sub DrawLine(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
            page.Add("LINE " & x1 & "," & y1 & " " & x2 & "," & y2)
        End Sub

        Public Sub EndDoc()
            File.WriteAllLines("PrinterCE.txt", page.ToArray())
            page.Clear()
        End Sub

        Public Sub ShutDown()
        End Sub

    End Class

End Namespace
