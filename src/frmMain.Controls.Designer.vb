Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents cntQtaNewArt As System.Windows.Forms.TextBox
    Friend WithEvents lblQtaNewArt As System.Windows.Forms.Label
    Friend WithEvents btnAnnNewArticolo As System.Windows.Forms.Button
    Friend WithEvents btnOkNewArticolo As System.Windows.Forms.Button
    Friend WithEvents txtNewArticolo As System.Windows.Forms.TextBox
    Friend WithEvents lblNomeArticolo As System.Windows.Forms.Label
    Friend WithEvents cntQta As System.Windows.Forms.TextBox
    Friend WithEvents btnStampaOrdine As System.Windows.Forms.Button
    Friend WithEvents CHPrezzoInsOrd As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHIVAInsOrd As System.Windows.Forms.ColumnHeader
    Private WithEvents cmbCategoria As System.Windows.Forms.ComboBox
End Class
