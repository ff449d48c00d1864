Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem25 As ToolStripMenuItem
    Friend WithEvents ToolStripButton14 As ToolStripButton
    Friend WithEvents ToolStripButton15 As ToolStripButton
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents DisegnoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SelezionaCorniceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PuntoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LiberoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MedioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SquadroToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PuntoAllineatoToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PuntoDistanzaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EliminaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SingoloToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents DaCopiaInFileDioptraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DalAlToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpostaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NEQDCSVToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ENQDCSVToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IncollaDaListaThoposToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CSVDiThoposToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenFileDialog2 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents Label2 As Label
    Friend WithEvents RifareGeorefToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GeoreferenziaTutteLeMappeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EliminaCartiglioToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ASEDMGraphicsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PiedeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VerificaStrutturaEstrattoToolStripMenuItem As ToolStripMenuItem
End Class
