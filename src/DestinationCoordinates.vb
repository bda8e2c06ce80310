Module DestinationCoordinates
    ''' <summary>
    ''' Returns a two-element String array: index 0 is the destination latitude and index 1 the
    ''' longitude, each cut to six decimal places.
    ''' </summary>
    Function funcDetermineCoordinatesGivenRadialandDistance(ByVal lat1ds As String, ByVal lon1ds As String, ByVal tcds As String, ByVal dnms As String) As Array
        'returns Destination Latitude and Longitude given a starting lat and long, a true course direction, and a distance
        'WARNING - this function does not give accurate answers when the distance is very large
        'WARNING - the exp sign cannot be used with this program

        Dim lat1 As Double          'destination latitude in radians
        Dim lat2 As Double          'starting latitude in radians
        Dim tc As Double            'true course direction
        Dim d As Double             'nautical miles
        Dim re As Double            'radius of the earth in nautical miles
        Dim lat1d As Double         'destination latitude in decimal degrees
        Dim lat1ns As String        'destination latitude string
        Dim TextLength As Integer
        Dim i As Integer
        Dim j As Integer
        Dim lon1 As Double          'destination longitude in radians
        Dim lon1d As Double         'destination longitude in decimal degrees	
        Dim lon1ns As String        'destination longitude string
        Dim lat2s As Double         'starting latitude
        Dim lon2s As Double         'starting longitude
        Dim dme As Double           'change in longitude in radians

        ' A W suffix is dropped and an E suffix is replaced by a minus sign.
        lat1ds = Replace(lat1ds, "N", "")
        lat1ds = Replace(lat1ds, "S", "-")
        lon1ds = Replace(lon1ds, "W", "")
        lon1ds = Replace(lon1ds, "E", "-")

        lat2s = CDbl(lat1ds)
        lon2s = CDbl(lon1ds)

        tc = CDbl(tcds)
        d = CDbl(dnms)

        ' Callers pass signed decimals, east positive. The sign is flipped so the trigonometry
        ' runs west-positive, as lon1 - dme below expects; the result is flipped back before
        ' formatting.
        lon2s = lon2s * -1

        re = 3437.746771

        lat2 = lat2s * Math.PI / 180
        lon1 = lon2s * Math.PI / 180

        Dim tc1 As Double
        tc1 = tc * Math.PI / 180

        Dim dr As Double
        ' Distance becomes a central angle in radians, so 60 nm / 3437.75 is about 0.01745 rad, or
        ' one degree of arc.
        dr = d / re


        lat1 = Math.Asin(Math.Sin(lat2) * Math.Cos(dr) + Math.Cos(lat2) * Math.Sin(dr) * Math.Cos(tc1))
        ' dme is the change in longitude along the course, taken away from the start longitude
        ' below.
        dme = Math.Atan2(Math.Sin(tc1) * Math.Sin(dr) * Math.Cos(lat2), Math.Cos(dr) - Math.Sin(lat2) * Math.Sin(lat1))
        ' VB Mod keeps the sign of the dividend, so 2 pi is added before the second Mod to keep
        ' the result within plus or minus 180 degrees.
        lon1 = (((lon1 - dme + Math.PI) Mod (2 * Math.PI) + 2 * Math.PI) Mod (2 * Math.PI)) - Math.PI

        lat1d = lat1 * 180 / Math.PI
        lon1d = lon1 * 180 / Math.PI

        lon1d = lon1d * -1

        ' Fixed-point text, since a value near zero would otherwise be written with an exponent.
        lat1ns = Format(lat1d, "0.###############")
        lon1ns = Format(lon1d, "0.###############")


        ' Place only six decimal places after period mark
        TextLength = Len(lat1ns)
        ' Finds the first period (character code 46); the Mid below keeps six digits after it,
        ' truncating rather than rounding, so 45.1234567 becomes 45.123456.
        For i = 1 To TextLength
            If Asc(Mid(lat1ns, i, 1)) = 46 Then
                j = i
                Exit For
            End If
        Next
        lat1ns = (Mid(lat1ns, 1, j + 6))

        TextLength = Len(lon1ns)
        For i = 1 To TextLength
            If Asc(Mid(lon1ns, i, 1)) = 46 Then
                j = i
                Exit For
            End If
        Next
        lon1ns = (Mid(lon1ns, 1, j + 6))

        Dim s(1) As String
        s(0) = lat1ns
        s(1) = lon1ns


        Return s


    End Function
End Module
