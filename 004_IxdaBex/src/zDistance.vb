''' <summary>
''' Computes the great-circle distance between two latitude/longitude points given in degrees, using
''' the spherical law of cosines with its own arccos and degree/radian helpers.
''' </summary>
Friend Class zDistance
    Const pi = 3.14159265358979

    Public Function distance(ByVal lat1, ByVal lon1, ByVal lat2, ByVal lon2, ByVal unit)
        Dim theta, dist
        theta = lon1 - lon2
        dist = Math.Sin(deg2rad(lat1)) * Math.Sin(deg2rad(lat2)) + Math.Cos(deg2rad(lat1)) * Math.Cos(deg2rad(lat2)) * Math.Cos(deg2rad(theta))
        dist = acos(dist)
        dist = rad2deg(dist)
        ' Arc degrees times 60 nautical miles times 1.1515 gives statute miles. Two equator points
        ' one degree apart give 69.09 miles, or 111.19 with "K". Any unit other than K or N
        ' returns miles.
        distance = dist * 60 * 1.1515
        Select Case UCase(unit)
            Case "K" 'Kilometers
                distance = distance * 1.609344
            Case "N" 'Nautical Miles
                distance = distance * 0.8684
        End Select
    End Function

    Public Function acos(ByVal Rad)
        'Arccos(X) = Pi/2 - Arctan(X/Y) Where Y = sqr(1 - X * X)
        acos = 0
        ' The input is clamped to [-1, 1] so the square root stays real. Exactly 1 keeps the 0 set
        ' above and -1 returns pi, which avoids dividing by zero.
        If Rad > 1 Then Rad = 1
        If Rad < -1 Then Rad = -1
        If Math.Abs(Rad) <> 1 Then
            acos = pi / 2 - Math.Atan(Rad / Math.Sqrt(1 - Rad * Rad))
        ElseIf Rad = -1 Then
            acos = pi
        End If
    End Function

    Public Function deg2rad(ByVal Deg)
        deg2rad = CDbl((Deg * pi) / 180)
    End Function

    Public Function rad2deg(ByVal Rad)
        rad2deg = CDbl((Rad * 180) / pi)
    End Function
End Class
