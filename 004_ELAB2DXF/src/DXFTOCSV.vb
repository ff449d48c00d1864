''' <summary>
''' The options of DXF2CSV: the settings of Preferenze, with "Continua" for "Salva". ContinuaSiNo
''' is 1 when the user goes on, 0 when the window is closed otherwise.
''' </summary>
Public Class DXFTOCSV
    Inherits Preferenze

    Private Sub DXFTOCSV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "DXF2CSV - Opzioni"
        Button1.Text = "Continua"
        ContinuaSiNo = 0
    End Sub

    Private Sub DXFTOCSV_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If DialogResult = System.Windows.Forms.DialogResult.OK Then ContinuaSiNo = 1
    End Sub
End Class
