''' <summary>
''' The name of the contour just closed (StringaPubblica; a "+" in it marks a building): OK places
''' the name and writes the ring (CalcolaPosizioneNomeParticella), then redraws.
''' </summary>
Public Class Form3
    Inherits System.Windows.Forms.Form
    Friend WithEvents TextBox1 As New TextBox With {.Location = New Point(10, 30), .Width = 200}
    Friend WithEvents Button1 As New Button With {.Text = "OK", .Location = New Point(10, 60)}
    Friend WithEvents Button2 As New Button With {.Text = "Annulla", .Location = New Point(95, 60)}

    Public Sub New()
        Text = "Nome Particella/Fabbricato"
        ClientSize = New Size(225, 95)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Controls.Add(New Label With {.Text = "Nome (+ = Fabbricato)", .Location = New Point(10, 8), .AutoSize = True})
        Controls.AddRange({TextBox1, Button1, Button2})
        AcceptButton = Button1
        CancelButton = Button2
    End Sub

    Private Sub Form3_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        TextBox1.Text = StringaPubblica
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Trim(TextBox1.Text) = "" Then Exit Sub
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>OK (or a closing with OK): the contour takes the name; otherwise it is dropped.</summary>
    Private Sub Form3_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If DialogResult = DialogResult.OK And Trim(TextBox1.Text) <> "" Then
            StringaPubblica = Trim(TextBox1.Text)
            CalcolaPosizioneNomeParticella()
        Else
            NumeroAnteprimaContorno = 0
        End If
        Ridisegna2()
    End Sub
End Class
