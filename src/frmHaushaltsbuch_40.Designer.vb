Partial Class frmHaushaltsbuch_40

    Friend WithEvents grdPunkteKonten As System.Windows.Forms.DataGrid
    Friend WithEvents Standard_Punkte As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Col_1_Pkt As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_2_Pkt As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_3_Pkt As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_4_Pkt As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblPunktekontoName As System.Windows.Forms.Label
    Friend WithEvents mnuKaufen As System.Windows.Forms.MenuItem
    Friend WithEvents lblEinBetrag As System.Windows.Forms.Label
    Friend WithEvents lblEinUntKat As System.Windows.Forms.Label
    Friend WithEvents lblEinKat As System.Windows.Forms.Label
    Friend WithEvents lblAusBetrag As System.Windows.Forms.Label
    Friend WithEvents lblAusUntKat As System.Windows.Forms.Label
    Friend WithEvents lblAusKat As System.Windows.Forms.Label
    Friend WithEvents lblEinSumme As System.Windows.Forms.Label
    Friend WithEvents lblEinZwiSumme As System.Windows.Forms.Label
    Friend WithEvents lblAusFixSumme As System.Windows.Forms.Label
    Friend WithEvents lblAusFixZwiSumme As System.Windows.Forms.Label
    Friend WithEvents lblAusVarSumme As System.Windows.Forms.Label
    Friend WithEvents lblAusVarZwiSumme As System.Windows.Forms.Label
    Friend WithEvents lblUebersch As System.Windows.Forms.Label
    Friend WithEvents lblSummeAus As System.Windows.Forms.Label
    Friend WithEvents lblDatum As System.Windows.Forms.Label
    Friend WithEvents lblPunkte As System.Windows.Forms.Label
    Friend WithEvents lblSummeEin As System.Windows.Forms.Label
    Friend WithEvents cmdTabEinAend As System.Windows.Forms.Button
    Friend WithEvents cmdTabAusFixAend As System.Windows.Forms.Button
    Friend WithEvents cmdTabAusVarAend As System.Windows.Forms.Button
    Friend WithEvents mnuAuswertung As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMonat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJahr As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEntwicklung As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAusgabenMon As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAusgabenJahr As System.Windows.Forms.MenuItem
End Class
