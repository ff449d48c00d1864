''' <summary>
''' Configura: the settings that SalvaGeo keeps in risorse\GeoVisualizza1.TXT. A ticked box is 1,
''' an empty one -1 (0 for Mostra Nome Proposta). Salva applies them, writes the file and redraws.
''' </summary>
Public Class Form10
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds a settings dialog at run time whose check boxes and text boxes follow the Voci and
    ''' Valori arrays by position, so index i means the same setting in the constructor, in
    ''' Form10_Load and in Button1_Click. Load copies the current shared values into the controls.
    ''' Salva copies them back by the same indexes, then saves and redraws. Adding or reordering a
    ''' setting means changing all three lists together.
    ''' </summary>
    Private ReadOnly Voci() As String = {"Punti", "Mappa PNG", "Estratto EMP", "Misurate", "Proposta", "Antialiasing",
        "Mostra Nome Proposta", "Contorno Mappa", "Ingombro Disegno", "Graffe", "Toponimi", "Griglia", "Mappa senza Cartiglio"}
    Private ReadOnly Valori() As String = {"Fattore di Zoom", "Nome Nuovo Punto", "Incremento", "Nuova Descrizione", "Altezza Nomi",
        "Altezza Font", "Altezza Simboli"}
    ''' <summary>
    ''' Caselle(12) holds 13 boxes (indexes 0 to 12), one per Voci entry, and Testi(6) holds 7, one
    ''' per Valori entry.
    ''' </summary>
    Friend Caselle(12) As CheckBox
    Friend Testi(6) As TextBox
    Friend WithEvents Button1 As New Button With {.Text = "Salva"}
    Friend WithEvents Button2 As New Button With {.Text = "Annulla"}

    Public Sub New()
        Text = "Configura"
        ClientSize = New Size(420, 420)
        FormBorderStyle = FormBorderStyle.FixedDialog
        For i As Integer = 0 To 12
            Caselle(i) = New CheckBox With {.Text = Voci(i), .Location = New Point(10, 10 + i * 25), .AutoSize = True}
            Controls.Add(Caselle(i))
        Next
        For i As Integer = 0 To 6
            Controls.Add(New Label With {.Text = Valori(i), .Location = New Point(200, 13 + i * 30), .AutoSize = True})
            Testi(i) = New TextBox With {.Location = New Point(310, 10 + i * 30), .Width = 100}
            Controls.Add(Testi(i))
        Next
        Button1.Location = New Point(200, 380)
        Button2.Location = New Point(300, 380)
        Controls.AddRange({Button1, Button2})
        AcceptButton = Button1
        CancelButton = Button2
    End Sub

    Private Sub Form10_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' MostraNomeProposta stores 0 rather than -1 for off, so it is mapped to 1 or -1 here to
        ' fit the same test as the other settings.
        Dim Stati() As Integer = {Configura.PuntiSiNo, MappaSino, EstrattoSiNo, MisurateSiNo, PropostaSiNo, AntiAliasing,
            If(MostraNomeProposta = 1, 1, -1), ContornoMappa, IngombroDisegno, Configura.GraffaSINO, Configura.ToponimiSINO, Configura.GrigliaSINO, MappaSinoSC}
        For i As Integer = 0 To 12
            Caselle(i).Checked = (Stati(i) = 1)
        Next
        Dim Numeri() As String = {FattoreDiZoom.ToString, Configura.NuovoNomePunto, Configura.Incrementa.ToString, Configura.NuovaDescrizione,
            Configura.HNomi.ToString, AltezzaFont.ToString, Configura.HSimboli.ToString}
        For i As Integer = 0 To 6
            ' Decimal commas from the current culture are shown as dots, which Val reads back as
            ' decimals in Button1_Click.
            Testi(i).Text = Replace(Numeri(i), ",", ".")
        Next
    End Sub

    Private Function SiNo(i As Integer) As Integer
        Return If(Caselle(i).Checked, 1, -1)
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Configura.PuntiSiNo = SiNo(0) : MappaSino = SiNo(1) : EstrattoSiNo = SiNo(2) : MisurateSiNo = SiNo(3)
        PropostaSiNo = SiNo(4) : AntiAliasing = SiNo(5) : MostraNomeProposta = If(Caselle(6).Checked, 1, 0)
        ContornoMappa = SiNo(7) : IngombroDisegno = SiNo(8) : Configura.GraffaSINO = SiNo(9)
        Configura.ToponimiSINO = SiNo(10) : Configura.GrigliaSINO = SiNo(11) : MappaSinoSC = SiNo(12)
        ' Val gives 0 for unreadable text. The zoom factor must exceed 1, because with 1 a
        ' mouse-wheel zoom-out sets Scala to zero; "10" is taken, while "1" or "abc" keep the old
        ' value.
        If Val(Testi(0).Text) > 1 Then FattoreDiZoom = Val(Testi(0).Text)
        Configura.NuovoNomePunto = Trim(Testi(1).Text)
        If Val(Testi(2).Text) <> 0 Then Configura.Incrementa = Val(Testi(2).Text)
        Configura.NuovaDescrizione = Testi(3).Text
        ' HNomi has no guard, so empty or unreadable text sets it to 0.
        Configura.HNomi = Val(Testi(4).Text)
        If Val(Testi(5).Text) > 0 Then AltezzaFont = Val(Testi(5).Text)
        If Val(Testi(6).Text) > 0 Then Configura.HSimboli = Val(Testi(6).Text)
        ' SalvaGeo runs before Ridisegna2, so the redraw uses the values just applied.
        SalvaGeo()
        Close()
        Ridisegna2()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
