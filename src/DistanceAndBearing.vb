Module DistanceAndBearing

    Public tcd As Double
    Public dnm As Double


    ''' <summary>
    ''' Results go into the module fields dnm (nautical miles) and tcd (true course in degrees); the
    ''' function returns Nothing, so callers read the fields after the call.
    ''' </summary>
    Public Function DistanceCalculator(ByVal lat1ds As String, ByVal lon1ds As String, ByVal lat2ds As String, ByVal lon2ds As String)
        ' haversine formula


        ' NOTE:  sign of both latitudes and longitudes must be entered
        '        if entered to be in the USA, south of the equator, must enter negative sign of latitudes
        '        in Europe, west of the zero (Greenwich) longitude, must enter negative sign
        lat1ds = Replace(lat1ds, "N", "")
        lat1ds = Replace(lat1ds, "S", "-")
        ' Here W becomes the minus sign, opposite to DestinationCoordinates; the flip below then
        ' makes both longitudes west-positive.
        lon1ds = Replace(lon1ds, "W", "-")
        lon1ds = Replace(lon1ds, "E", "")

        lat2ds = Replace(lat2ds, "N", "")
        lat2ds = Replace(lat2ds, "S", "-")
        lon2ds = Replace(lon2ds, "W", "-")
        lon2ds = Replace(lon2ds, "E", "")

        'below is the opposite convention
        lon1ds = CStr(CDbl(lon1ds) * -1)
        lon2ds = CStr(CDbl(lon2ds) * -1)


        Dim lat1d As Double
        Dim lat2d As Double
        Dim lon1d As Double
        Dim lon2d As Double

        Dim lat1 As Double
        Dim lat2 As Double
        Dim lon1 As Double
        Dim lon2 As Double
        Dim dc As Double
        Dim d As Double
        Dim cog As Double
        Dim tc As Double
        Dim re As Double

        lat1d = CDbl(lat1ds)
        lon1d = CDbl(lon1ds)

        lat2d = CDbl(lat2ds)
        lon2d = CDbl(lon2ds)

        re = 3437.7467707849396

        lat1 = lat1d * Math.PI / 180
        lon1 = lon1d * Math.PI / 180

        lat2 = lat2d * Math.PI / 180
        lon2 = lon2d * Math.PI / 180

        ' Points one degree of latitude apart give dc = 0.017453 rad, so d = 3437.75 × 0.017453,
        ' about 60 nm.
        dc = 2 * Math.Asin(Math.Sqrt((Math.Pow(Math.Sin((lat1 - (lat2)) / 2), 2)) + (Math.Cos(lat1) * (Math.Cos(lat2)) * (Math.Pow(Math.Sin(((lon1) - (lon2)) / 2), 2)))))
        ' Smallest distance given known values of both latitudes and longitudes in radians between two points
        ' expressed as a central angle dc

        d = re * dc
        ' distance in nautical miles from 1 to 2

        If (Math.Sin((lon2) - (lon1))) < 0 Then
            ' With west-positive longitudes a negative sine means the destination lies east, so
            ' the course stays within 0 to 180 degrees.
            cog = Math.Acos((Math.Sin(lat2) - (Math.Sin(lat1)) * Math.Cos(dc)) / ((Math.Sin(dc)) * (Math.Cos(lat1))))
            ' True Course Direction in radians		
        Else
            ' Due north or south lands here, so due north gives 360 rather than 0; identical
            ' points make Sin(dc) zero and the course NaN.
            cog = (2 * Math.PI) - (Math.Acos((Math.Sin(lat2) - (Math.Sin(lat1)) * (Math.Cos(dc))) / ((Math.Sin(dc)) * ((Math.Cos(lat1))))))
        End If

        dnm = d
        tcd = 180 / Math.PI * cog
        'tcd is true course direction in degrees
        'to get the reverse true course direction subtract 180 degrees from tcd
        'but if the number is negative then add 360 degrees. 
        Return Nothing

    End Function


End Module
