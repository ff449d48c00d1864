''' <summary>
''' The settings of Elab2DXF (Configurazione): the layers and label distances that the DXF writer
''' uses and DXF2CSV looks for, and DXF2CSV's switches. "Salva" keeps them in risorse\cfg.
''' </summary>
Public Class Preferenze
    Private Sub Preferenze_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = LayerPunti
        TextBox2.Text = LayerNomi
        TextBox3.Text = LayerQuote
        TextBox4.Text = LayerDescrizioni
        TextBox5.Text = DistanzaNomi
        TextBox6.Text = DistanzaQuote
        TextBox7.Text = DistanzaDescrizioni
        CheckBox1.Checked = CercaIlPiuVicino <> 0
        CheckBox2.Checked = AzzeraQuote <> 0
        CheckBox3.Checked = EliminaDescrizione <> 0
        CheckBox4.Checked = Export = 1
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        LayerPunti = UCase(Trim(TextBox1.Text))
        LayerNomi = UCase(Trim(TextBox2.Text))
        LayerQuote = UCase(Trim(TextBox3.Text))
        LayerDescrizioni = UCase(Trim(TextBox4.Text))
        DistanzaNomi = Replace(Trim(TextBox5.Text), ",", ".")
        DistanzaQuote = Replace(Trim(TextBox6.Text), ",", ".")
        DistanzaDescrizioni = Replace(Trim(TextBox7.Text), ",", ".")
        CercaIlPiuVicino = -CInt(CheckBox1.Checked)
        AzzeraQuote = -CInt(CheckBox2.Checked)
        EliminaDescrizione = -CInt(CheckBox3.Checked)
        Export = -CInt(CheckBox4.Checked)
        SalvaConfigurazione()
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub
End Class
