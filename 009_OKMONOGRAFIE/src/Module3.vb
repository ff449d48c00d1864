''' <summary>
''' Public variables shared across the whole project; Codice5 starts at 186 and Comando starts
''' empty.
''' </summary>
Module Module3

    Public Codice5 As Long = 186
    Public NumeroElenco As Long
    Public Comando As String = ""
    Public NomePNGdaDXF As String


    Public EsaCodice5 As String
    Public ContinuaSiNo As Integer
    Public EstMedia As String

End Module
