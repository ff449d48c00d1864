<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The test bench: where the repository is, a fresh OK_GEO data folder and Pregeo install for a
''' test, the web stand-in, and the closing of the modal windows (MsgBox, InputBox) that a job
''' opens, with what they said.
''' </summary>
Public Module Banco
    Public Messaggi As New List(Of String)
    ' Answers typed into the InputBox windows, in order; an empty queue answers "".
    Public Risposte As New Queue(Of String)
    Public RispostaMessaggio As DialogResult = DialogResult.OK
    ' What the next file or folder dialogs choose, one entry each: a path, or for a multiple choice
    ' the paths each in quotes ("a" "b"); an empty queue cancels them.
    Public FileScelti As New Queue(Of String)
    ' How the other modal windows of the program (its own dialogs) are closed.
    Public RispostaFinestra As DialogResult = DialogResult.Cancel
    <ThreadStatic> Private Chiudi As Timer
    Private Servizio As Process

    Public Function Radice() As String
        ' From this test library, wherever the process that loaded it runs.
        Dim Cartella As String = Path.GetDirectoryName(New Uri(Reflection.Assembly.GetExecutingAssembly().CodeBase).LocalPath)
        Do Until File.Exists(Path.Combine(Cartella, "OK_Geo.sln"))
            Cartella = Path.GetDirectoryName(Cartella.TrimEnd("/"c))
        Loop
        Return Cartella
    End Function

    ''' <summary>An empty OK_GEO data folder in HOME (the README's test command points HOME at a
    ''' fresh temporary folder), the Pregeo stand-in copied to HOME/Pregeo and named in
    ''' OK_GeoPregeo.TXT, the stand-in programs of stubs/bin on PATH, their log emptied.</summary>
    Public Function Prepara(Optional ConPregeo As Boolean = True) As String
        ' Windows left open by an earlier test go first (Dispose raises no Closing), so that none
        ' of them writes into the new data folder.
        For Each Aperta As Form In Application.OpenForms.Cast(Of Form).ToList()
            Aperta.Dispose()
        Next
        ' Nor does the clipboard keep what an earlier job put there (a program started by this
        ' test may ask this process for it).
        Clipboard.Clear()
        Dim Casa As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Assert.True(Casa.StartsWith(Path.GetTempPath().TrimEnd("/"c)), "HOME must be a temporary folder: " & Casa)
        ' A job may have moved the current folder (ChDir) into the data folder that goes now.
        Environment.CurrentDirectory = Casa
        For Each Cartella As String In {"OK_GEO", "Pregeo"}
            If Directory.Exists(Path.Combine(Casa, Cartella)) Then Directory.Delete(Path.Combine(Casa, Cartella), True)
        Next
        Environment.SetEnvironmentVariable("OK_GEO_LOG", Path.Combine(Casa, "programmi.log"))
        File.Delete(Path.Combine(Casa, "programmi.log"))
        Dim Bin As String = Path.Combine(Radice(), "stubs", "bin")
        If Not Environment.GetEnvironmentVariable("PATH").Contains(Bin) Then
            Environment.SetEnvironmentVariable("PATH", Bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        End If
        Messaggi.Clear()
        Risposte.Clear()
        RispostaMessaggio = DialogResult.OK
        FileScelti.Clear()
        RispostaFinestra = DialogResult.Cancel
        Directory.CreateDirectory(Path.Combine(Casa, "OK_GEO"))
        If ConPregeo Then
            My.Computer.FileSystem.CopyDirectory(Path.Combine(Radice(), "stubs", "pregeo"), Path.Combine(Casa, "Pregeo"))
            File.WriteAllText(Path.Combine(Casa, "OK_GEO", "OK_GeoPregeo.TXT"), Path.Combine(Casa, "Pregeo"))
        End If
        AvviaChiusura()
        Return Casa
    End Function

    ''' <summary>What the stand-in programs of stubs/bin were started with, a line each.</summary>
    Public Function ProgrammiAvviati() As String
        Dim Registro As String = Environment.GetEnvironmentVariable("OK_GEO_LOG")
        ' The programs are started and not waited for: give the last ones time to write.
        For Attesa As Integer = 1 To 20
            If File.Exists(Registro) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Threading.Thread.Sleep(500)
        Return If(File.Exists(Registro), File.ReadAllText(Registro), "")
    End Function

    ''' <summary>Shows the form and lets it handle its messages for a while.</summary>
    Public Sub Mostra(Finestra As Form)
        Finestra.Show()
        Attendi(200)
    End Sub

    ''' <summary>Clicks a control as the user does: Button.PerformClick does nothing on a form that
    ''' is not shown (as the launcher's, whose Load ends the process), so its OnClick is raised.</summary>
    Public Sub Clic(Controllo As Object)
        If TypeOf Controllo Is ToolStripItem Then
            Controllo.PerformClick()
        Else
            Controllo.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Controllo, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>Waits for a program started by the test while this one keeps handling its
    ''' messages: a program that reads the clipboard asks its owner, which may be the test host
    ''' (a job of an earlier test put something there), and would wait for ever.</summary>
    Public Function AttendiFine(Programma As Process, Millisecondi As Integer) As Boolean
        Dim Fine As Date = Now.AddMilliseconds(Millisecondi)
        Do Until Programma.WaitForExit(50)
            If Now > Fine Then Return False
            Application.DoEvents()
        Loop
        Return True
    End Function

    Public Sub Attendi(Millisecondi As Integer)
        Dim Fine As Date = Now.AddMilliseconds(Millisecondi)
        Do While Now < Fine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>A timer on the test's thread, which keeps running inside a modal window's loop:
    ''' it notes and closes each MessageBox, and answers each InputBox from Risposte.</summary>
    Private Sub AvviaChiusura()
        If Chiudi IsNot Nothing Then Exit Sub
        Chiudi = New Timer With {.Interval = 100}
        AddHandler Chiudi.Tick, AddressOf ChiudiFinestre
        Chiudi.Start()
    End Sub

    Private Sub ChiudiFinestre(sender As Object, e As EventArgs)
        For Each Finestra As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim Tipo As String = Finestra.GetType().FullName
            If Tipo.Contains("MessageBox") Then
                Dim Campo = Finestra.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messaggi.Add(If(Campo Is Nothing, Finestra.Text, CStr(Campo.GetValue(Finestra))))
                Finestra.DialogResult = RispostaMessaggio
                Finestra.Close()
            ElseIf Finestra.Modal AndAlso Finestra.Controls.OfType(Of TextBox).Any() AndAlso (Tipo.Contains("VisualBasic") OrElse Tipo = "System.Windows.Forms.Form") Then
                Finestra.Controls.OfType(Of TextBox).First().Text = If(Risposte.Count > 0, Risposte.Dequeue(), "")
                Finestra.AcceptButton.PerformClick()
            ElseIf Finestra.Modal AndAlso FileScelti.Count > 0 AndAlso TypeOf Finestra.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(Finestra) Is CommonDialog Then
                Dim Dialogo As Object = Finestra.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Finestra)
                Dim Privato As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                If TypeOf Dialogo Is FileDialog Then
                    CType(GetType(FileDialog).GetField("fileNameComboBox", Privato).GetValue(Dialogo), ComboBox).Text = FileScelti.Dequeue()
                    GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Privato).Invoke(Dialogo, {Nothing, EventArgs.Empty})
                Else
                    GetType(FolderBrowserDialog).GetField("selectedPath", Privato).SetValue(Dialogo, FileScelti.Dequeue())
                    Finestra.DialogResult = DialogResult.OK
                    Finestra.Close()
                End If
            ElseIf Finestra.Modal Then
                ' Any other modal window (a folder or file dialog of the library) is noted by its
                ' title and cancelled.
                Messaggi.Add(Finestra.Text)
                Finestra.DialogResult = RispostaFinestra
                Finestra.Close()
            End If
        Next
    End Sub

    ''' <summary>Starts the web stand-in (stubs/web/server.py) once and points OK_GEO_WEB at it.</summary>
    Public Sub AvviaServizioWeb()
        If Servizio IsNot Nothing Then Exit Sub
        Dim Porta As Integer = 18000 + (Process.GetCurrentProcess().Id Mod 1000)
        Servizio = Process.Start(New ProcessStartInfo("python3", Path.Combine(Radice(), "stubs", "web", "server.py") & " " & Porta) With {.UseShellExecute = False})
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Servizio.Kill()
        Environment.SetEnvironmentVariable("OK_GEO_WEB", "http://127.0.0.1:" & Porta)
        For Attesa As Integer = 1 To 50
            Try
                Using Client As New Net.WebClient()
                    Client.DownloadString("http://127.0.0.1:" & Porta & "/")
                End Using
                Exit Sub
            Catch ex As Net.WebException When ex.Response IsNot Nothing
                Exit Sub
            Catch ex As Exception
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>Runs a program of bin/ in its own process (for jobs that end with End), with the
    ''' environment of the test; returns its exit code, or -1 when it is still running after
    ''' Secondi seconds (then it is ended).</summary>
    Public Function EseguiProgramma(Nome As String, Argomenti As String, Optional Secondi As Integer = 60) As Integer
        Dim Avvio As New ProcessStartInfo("mono", """" & Path.Combine(Radice(), "bin", Nome) & """ " & Argomenti) With {.UseShellExecute = False}
        Using Programma As Process = Process.Start(Avvio)
            If AttendiFine(Programma, Secondi * 1000) Then Return Programma.ExitCode
            Programma.Kill()
            Return -1
        End Using
    End Function

    ''' <summary>A temporary folder holding a copy of bin/Programma, the licence stand-in, the
    ''' test tool Clicca and, for each name in Finti, a stand-in script that notes its start in
    ''' OK_GEO_LOG (the programs that the job starts from StartupPath).</summary>
    Public Function CartellaProgramma(Programma As String, ParamArray Finti() As String) As String
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), "okgeo_bin_" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(Cartella)
        For Each Nome As String In {Path.Combine(Radice(), "bin", Programma), Path.Combine(Radice(), "bin", "OK_GeoAccessi.exe"), Path.Combine(Radice(), "tests", "Clicca", "bin", "Clicca.exe")}
            File.Copy(Nome, Path.Combine(Cartella, Path.GetFileName(Nome)))
        Next
        For Each Nome As String In Finti
            File.WriteAllText(Path.Combine(Cartella, Nome), "#!/bin/sh" & vbLf & "printf '%s %s\n' """ & Nome & """ ""$*"" >> ""$OK_GEO_LOG""" & vbLf)
            Process.Start("chmod", "+x """ & Path.Combine(Cartella, Nome) & """").WaitForExit()
        Next
        Return Cartella
    End Function

    ''' <summary>Runs a job that ends with End in its own process: Clicca loads Programma from
    ''' CartellaProgramma(Programma, Finti), passes the licence check with Logato set to 1 as a
    ''' test may, and clicks Controllo of Finestra (or drops FileTrascinato on it). Returns what it
    ''' wrote ("MsgBox: ..." lines, "fatto" when the job did not end the process).</summary>
    Public Function Clicca(Programma As String, Finestra As String, Controllo As String, Optional FileTrascinato As String = Nothing, Optional Finti() As String = Nothing) As String
        Dim Cartella As String = CartellaProgramma(Programma, If(Finti, {}))
        Dim Avvio As New ProcessStartInfo("mono", "Clicca.exe " & Programma & " " & Finestra & " " & Controllo & If(FileTrascinato Is Nothing, "", " """ & FileTrascinato & """")) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Cartella}
        Using Lavoro As Process = Process.Start(Avvio)
            Dim Uscita = Lavoro.StandardOutput.ReadToEndAsync()
            AttendiFine(Lavoro, 300000)
            Return Uscita.Result
        End Using
    End Function
End Module
