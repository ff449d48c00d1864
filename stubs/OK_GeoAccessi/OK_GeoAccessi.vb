''' <summary>
''' Stand-in for OK_GeoAccessi, the suite's licence manager (another program, not in this
''' repository). TempoScadutoNew asks it with the name of the program; the exit code is the
''' answer (1 active, 10 demo). This stand-in always refuses: it answers 0.
''' </summary>
Module OK_GeoAccessi
    Function Main() As Integer
        Return 0
    End Function
End Module
