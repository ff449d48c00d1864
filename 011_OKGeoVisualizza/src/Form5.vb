''' <summary>The wait window shown while maps are imported (ImportaLista).</summary>
Public Class Form5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A fixed tool window centred on the screen, holding only one label and no button to close it.
    ''' </summary>
    Public Sub New()
        Text = "OK_GeoVisualizza"
        ClientSize = New Size(260, 60)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(New Label With {.Text = "Importazione in corso. Attendere. Prego ...", .Location = New Point(10, 20), .AutoSize = True})
    End Sub
End Class
