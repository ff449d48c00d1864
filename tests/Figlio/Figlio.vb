''' <summary>
''' Test tool. Figlio.exe TEST.dll CLASS METHOD runs that Shared method of the tests in its own
''' process, so that Application.StartupPath is the folder of this copy of Figlio.exe (where a test
''' puts the program and the programs it starts from its folder). A failure ends it with code 1.
''' </summary>
Module Figlio
    Sub Main(Argomenti As String())
        ' What the tests use is found beside them.
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, Function(Mittente, Richiesta) Reflection.Assembly.LoadFrom(IO.Path.Combine(IO.Path.GetDirectoryName(Argomenti(0)), New Reflection.AssemblyName(Richiesta.Name).Name & ".dll"))
        Reflection.Assembly.LoadFrom(Argomenti(0)).GetType(Argomenti(1)).GetMethod(Argomenti(2)).Invoke(Nothing, Nothing)
    End Sub
End Module
