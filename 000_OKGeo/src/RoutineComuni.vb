''' <summary>
''' Routines that every program of the suite shares: starting another module, going back to the
''' launcher, taking a picture of the window.
''' </summary>
Public Module RoutineComuni

    ''' <summary>
    ''' Starts the program ModuloDaAttivare from the folder of this program. The name is matched
    ''' whatever its case, with or without ".exe"; the user is told when it is not there.
    ''' </summary>
    Public Sub AttivaModulo()
        Dim Nome As String = LCase(ModuloDaAttivare)
        If Not Nome.EndsWith(".exe") Then Nome = Nome & ".exe"
        For Each Programma As String In System.IO.Directory.GetFiles(System.Windows.Forms.Application.StartupPath)
            If LCase(System.IO.Path.GetFileName(Programma)) = Nome Then
                Process.Start(Programma)
                Exit Sub
            End If
        Next
        MsgBox("Il modulo " & ModuloDaAttivare & " non è installato!", MsgBoxStyle.Exclamation)
    End Sub

    Public Sub TornaAGeomappa()
        ModuloDaAttivare = "OK_GeoMappa.EXE"
        AttivaModulo()
    End Sub

    ''' <summary>
    ''' Copies the picture of the active window to the clipboard, as Alt+PrintScreen does, and
    ''' saves it as CartellaOK_Geo\temp\Foto_yyyyMMdd_HHmmss.PNG.
    ''' </summary>
    Public Sub ScattaUnaFoto()
        Dim Finestra As System.Windows.Forms.Form = System.Windows.Forms.Form.ActiveForm
        If Finestra Is Nothing AndAlso System.Windows.Forms.Application.OpenForms.Count > 0 Then Finestra = System.Windows.Forms.Application.OpenForms(0)
        If Finestra Is Nothing Then Exit Sub
        ' The picture is not disposed: the clipboard keeps it (Mono hands out this very object). It is
        ' the part of the window that the screen shows.
        Dim Zona As System.Drawing.Rectangle = System.Drawing.Rectangle.Intersect(Finestra.Bounds, System.Windows.Forms.Screen.FromControl(Finestra).Bounds)
        Dim Foto As New System.Drawing.Bitmap(Zona.Width, Zona.Height)
        Using Disegno As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Foto)
            Disegno.CopyFromScreen(Zona.Location, System.Drawing.Point.Empty, Zona.Size)
        End Using
        System.Windows.Forms.Clipboard.SetImage(Foto)
        Using Flusso As System.IO.Stream = System.IO.File.Create(CartellaOK_Geo & "\temp\Foto_" & Format(Now, "yyyyMMdd_HHmmss") & ".PNG")
            Foto.Save(Flusso, System.Drawing.Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>
    ''' The settings and the scratch values of the drawing commands of OK_GeoVisualizza (011), kept as
    ''' Shared fields: the layer switches (1 shown, -1 hidden), the symbol and name sizes, the name,
    ''' step and description of the next new point, and the last computed point (Nome, X, Y, Z, D, AZ).
    ''' </summary>
    Public Class Configura
        Public Shared PuntiSiNo As Integer = 1, GraffaSINO As Integer = 1, ToponimiSINO As Integer = 1, GrigliaSINO As Integer = -1
        Public Shared HSimboli As Single = 100, HNomi As Double = 12
        Public Shared NuovoNomePunto As String = "1", NuovaDescrizione As String = "", Incrementa As Integer = 1
        Public Shared Nome As String, Des As String, Codice As String
        Public Shared X, Y, Z, X1, Y1, Z1, D, Distanza1, AZ, AZCent As Double
    End Class
End Module
