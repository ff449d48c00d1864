Option Explicit On
Module OSnap
    ''' <summary>
    ''' Snaps IncrocioXX/IncrocioYY to the nearest point among both the PuntoX list and Punto.
    ''' Strict less-than keeps the first of equally near points.
    ''' </summary>
    Public Sub OsnapPunto()
        Dim Dminimo As Double, d As Double, i As Integer
        ' Any point is nearer than the seed, so the nearest one, the first of the list too, is taken.
        Dminimo = Double.MaxValue
        For i = 0 To PuntoNumero - 1
            d = Math.Sqrt((PuntoX(i) - IncrocioXX) ^ 2 + (PuntoY(i) - IncrocioYY) ^ 2)
            If d < Dminimo Then
                Dminimo = d
                Configura.Nome = PuntoNome(i)
                Configura.X = PuntoX(i)
                Configura.Y = PuntoY(i)
                ' Points from the PuntoX list carry no height, so Z is set to 0.
                Configura.Z = 0
            End If
        Next
        For i = 0 To PuntoTot - 1
            d = Math.Sqrt((Punto(i).X1 - IncrocioXX) ^ 2 + (Punto(i).Y1 - IncrocioYY) ^ 2)
            If d < Dminimo Then
                Dminimo = d
                Configura.Nome = Punto(i).Nome
                Configura.X = Punto(i).X1
                Configura.Y = Punto(i).Y1
                Configura.Z = Punto(i).Z1
            End If
        Next

    End Sub

End Module
