''' <summary>
''' The name and description of the next new point (Configura.NuovoNomePunto, NuovaDescrizione)
''' and its step (Incrementa). OK sets ContinuaSiNo to 1, Annulla or closing to -1.
''' </summary>
Public Class NomePunto
    Inherits System.Windows.Forms.Form
    Friend WithEvents TextBox1 As New TextBox With {.Location = New Point(110, 12), .Width = 160}
    Friend WithEvents TextBox2 As New TextBox With {.Location = New Point(110, 40), .Width = 160}
    Friend WithEvents TextBox3 As New TextBox With {.Location = New Point(110, 68), .Width = 60}
    Friend WithEvents Button1 As New Button With {.Text = "OK", .Location = New Point(110, 100)}
    Friend WithEvents Button2 As New Button With {.Text = "Annulla", .Location = New Point(195, 100)}

    Public Sub New()
        Text = "Nome Punto"
        ClientSize = New Size(290, 135)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(New Label With {.Text = "Nome Punto", .Location = New Point(10, 15), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Descrizione", .Location = New Point(10, 43), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Incremento", .Location = New Point(10, 71), .AutoSize = True})
        Controls.AddRange({TextBox1, TextBox2, TextBox3, Button1, Button2})
        AcceptButton = Button1
        ' Enter presses OK and Esc presses Annulla, so both go through the same closing handler as
        ' the buttons.
        CancelButton = Button2
    End Sub

    Private Sub NomePunto_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        ' Each showing resets ContinuaSiNo to -1 and reloads the boxes from Configura, so any
        ' close that is not a valid OK leaves -1 and the earlier settings.
        ContinuaSiNo = -1
        TextBox1.Text = Configura.NuovoNomePunto
        TextBox2.Text = Configura.NuovaDescrizione
        TextBox3.Text = Configura.Incrementa.ToString
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' OK does not check the name here; NomePunto_FormClosing decides what is kept.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub NomePunto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' An OK with an empty or blank name ends like Annulla: nothing is stored and ContinuaSiNo
        ' stays -1.
        If DialogResult <> DialogResult.OK Or Trim(TextBox1.Text) = "" Then Exit Sub
        Configura.NuovoNomePunto = Trim(TextBox1.Text)
        ' The description is kept untrimmed and may be empty.
        Configura.NuovaDescrizione = TextBox2.Text
        ' Val reads the leading number: "2" gives 2, while "abc" or "0" give 0 and keep the
        ' current Incrementa.
        If Val(TextBox3.Text) <> 0 Then Configura.Incrementa = Val(TextBox3.Text)
        ContinuaSiNo = 1
    End Sub
End Class
