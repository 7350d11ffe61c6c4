' Declares three panels of the main form as public WithEvents fields, so methods can handle their
' events with Handles clauses.
Imports System.Data.SqlServerCe
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public WithEvents pnlListaArticoli As System.Windows.Forms.Panel
    Public WithEvents pnlOrdine As System.Windows.Forms.Panel
    Public WithEvents pnlCarico As System.Windows.Forms.Panel
#End Region
End Class
