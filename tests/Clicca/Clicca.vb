''' <summary>
''' Test tool. Clicca.exe PROGRAM.exe FORM CONTROL [FILE]: loads the program from this folder,
''' runs what its start runs before the licence check (CreaCartellaOK_Geo, CaricaRisorsePregeo),
''' then the check (TempoScadutoNew), sets Logato to 1 as a test may, creates the form and clicks
''' the control (or drops FILE on it). Each MsgBox is written to the output and closed. It is for
''' the jobs that end with End, which would end the test host too.
''' </summary>
Module Clicca
    Function Main(Argomenti() As String) As Integer
        Dim Programma = Reflection.Assembly.LoadFrom(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Argomenti(0)))
        Chiama(Programma, "OK_Geo", "CreaCartellaOK_Geo")
        Chiama(Programma, "Pregeo", "CaricaRisorsePregeo")
        Chiama(Programma, "TEMPOSCADUTO", "TempoScadutoNew")
        Dim Licenza = Programma.GetTypes().First(Function(T) T.Name = "TEMPOSCADUTO")
        Licenza.GetField("Logato").SetValue(Nothing, 1)
        Dim Chiudi As New Timer With {.Interval = 100}
        AddHandler Chiudi.Tick, Sub()
                                    For Each Aperta As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If Aperta.GetType().FullName.Contains("MessageBox") Then
                                            Console.WriteLine("MsgBox: " & CStr(Aperta.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Aperta)))
                                            Aperta.Close()
                                        End If
                                    Next
                                End Sub
        Chiudi.Start()
        Dim Finestra As Form = Activator.CreateInstance(Programma.GetTypes().First(Function(T) T.Name = Argomenti(1)))
        Dim Controllo As Object = Finestra.GetType().GetProperty(Argomenti(2), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(Finestra)
        If Argomenti.Length > 3 Then
            Dim Dati As New DataObject(DataFormats.FileDrop, New String() {Argomenti(3)})
            Controllo.GetType().GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Controllo, {New DragEventArgs(Dati, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
        ElseIf TypeOf Controllo Is ToolStripItem Then
            Controllo.PerformClick()
        Else
            Controllo.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Controllo, {EventArgs.Empty})
        End If
        Console.WriteLine("fatto")
        Return 0
    End Function

    Private Sub Chiama(Programma As Reflection.Assembly, Modulo As String, Metodo As String)
        Programma.GetTypes().First(Function(T) T.Name = Modulo).GetMethod(Metodo).Invoke(Nothing, Nothing)
    End Sub
End Module
