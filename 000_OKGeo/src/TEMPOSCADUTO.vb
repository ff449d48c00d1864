''' <summary>
''' The licence check. The licence manager OK_GeoAccessi (another program, beside this one) is
''' asked with the name of this program; its exit code is the answer: 1 active, 10 demo, anything
''' else refused. Logato keeps the answer, 0 when it refuses or is not there.
''' </summary>
Public Module TEMPOSCADUTO
    Public Logato As Integer
    Public Versione As String

    Public Sub TempoScadutoNew()
        Versione = System.Windows.Forms.Application.ProductVersion
        Logato = 0
        If Dir(System.Windows.Forms.Application.StartupPath & "\OK_GeoAccessi.exe") = "" Then Exit Sub
        Dim Accessi As Process = Process.Start(System.Windows.Forms.Application.StartupPath & "\OK_GeoAccessi.exe", System.Windows.Forms.Application.ProductName)
        Accessi.WaitForExit()
        If Accessi.ExitCode = 1 Or Accessi.ExitCode = 10 Then Logato = Accessi.ExitCode
    End Sub
End Module
