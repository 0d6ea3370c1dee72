' Stand-in for the maker's maths library (kmtMaths), which cannot be had here: only the members
' that evneLix calls. Bearings are in radians, clockwise from north; E and N are plane coordinates.
Namespace Global

    Public Module kmtMaths

        ''' <summary>The angle is first taken into -180 to 180, so 350 and 10 give sines that cancel exactly.</summary>
        Public Function asRads(dDegs As Double) As Double
            Dim d As Double = dDegs Mod 360
            If d > 180 Then d -= 360
            If d <= -180 Then d += 360
            Return d * Math.PI / 180
        End Function

        Public Function asDegs(dRads As Double) As Double
            Return dRads * 180 / Math.PI
        End Function

        ''' <summary>The point that lies dDist away from (dE, dN) on the bearing dBrg.</summary>
        Public Sub BrgDistCalc2D(dE As Double, dN As Double, dBrg As Double, dDist As Double, ByRef dE2 As Double, ByRef dN2 As Double)
            dE2 = dE + dDist * Math.Sin(dBrg)
            dN2 = dN + dDist * Math.Cos(dBrg)
        End Sub

        ''' <summary>The bearing from the first point to the second, 0 to 2 pi.</summary>
        Public Function GetBearing(dE1 As Double, dN1 As Double, dE2 As Double, dN2 As Double) As Double
            Dim dBrg As Double = Math.Atan2(dE2 - dE1, dN2 - dN1)
            If dBrg < 0 Then dBrg += 2 * Math.PI
            If dBrg >= 2 * Math.PI Then dBrg -= 2 * Math.PI
            Return dBrg
        End Function

    End Module

End Namespace
