''' <summary>The members the build added, through Form1's default instance.</summary>
Public Class BuildTests

    ''' <summary>
    ''' LoadFSXArray returns True after reading FSXDATA.CSV from the working folder and False once
    ''' that file is deleted, as the last assertion checks.
    ''' </summary>
    <Fact>
    Public Sub LoadFSXArrayFillsDataArrayInFileOrder()
        CloseAll()
        NewFolder()
        File.WriteAllText("FSXDATA.CSV", FSXData)
        Assert.True(Main.LoadFSXArray())
        ' Upper bounds of 4 and 37 mean five rows of 38 fields, with the airport ID in field 0.
        Assert.Equal(4, DataArray.GetUpperBound(0))
        Assert.Equal(37, DataArray.GetUpperBound(1))
        Assert.Equal("KSMO", DataArray(1, 0))
        Assert.Equal("Civil#very large#Quiet#Commercial", DataArray(0, 37))
        Assert.Equal("FSX", Sim)
        File.Delete("FSXDATA.CSV")
        Assert.False(Main.LoadFSXArray())
    End Sub

    <Fact>
    Public Sub FindAirportGivesTheNameOrNothing()
        CloseAll()
        NewFolder()
        File.WriteAllText("FSXDATA.CSV", FSXData)
        Main.LoadFSXArray()
        Assert.Equal("Van Nuys", Main.FindAirport("KVNY"))
        ' The lowercase ID gets Nothing, so the lookup does not fold case, and an ID absent from
        ' the data also gives Nothing.
        Assert.Null(Main.FindAirport("klax"))
        Assert.Null(Main.FindAirport("EGLL"))
    End Sub

    <Fact>
    Public Sub GatesAppliesEveryTickedParkingRule()
        Dim F As Form1 = StartWithFSX()
        ' KSMO has 4 GA ramps and no gates; KLAX one heavy gate; KSBD no parking data at all.
        F.CheckBox13.Checked = True
        ' Each checkbox is cleared before the next one is ticked, so each pair of assertions tests
        ' one parking rule alone, against rows of DataArray.
        Assert.True(F.Gates(1))
        Assert.False(F.Gates(3))
        F.CheckBox13.Checked = False
        F.CheckBox12.Checked = True
        Assert.True(F.Gates(0))
        Assert.False(F.Gates(1))
        F.CheckBox12.Checked = False
        F.CheckBox22.Checked = True
        Assert.False(F.Gates(0))
        Assert.True(F.Gates(3))
        F.CheckBox22.Checked = False
        F.CheckBox3.Checked = True
        Assert.True(F.Gates(2))
        Assert.False(F.Gates(1))
    End Sub

    <Fact>
    Public Sub FillColumnsWithDataPutsTheResultsIntoTheGrid()
        StartWithFSX()
        ' The results window is shown first so that FillColumnsWithData has a grid to fill.
        DestinationFinder.My.MyProject.Forms.formResultsGrid.Show()
        ' Two result rows of 18 fields; each field first gets "c" plus its index, so each grid
        ' column's source field can be read from its text.
        ReDim ResultsSortedFull(1, 17)
        For i As Integer = 0 To 1
            For k As Integer = 0 To 15
                ResultsSortedFull(i, k) = "c" & k
            Next
            ' Field 16 feeds the No column, so the rows read 1 and 2.
            ResultsSortedFull(i, 16) = i + 1
            ' Field 9 at 12.6 shows in grid column 3 as 13, rounded to a whole number.
            ResultsSortedFull(i, 9) = "12.6"
            ' Field 14 at -10 shows in grid column 11 as 350, the heading brought into the 0 to
            ' 360 range.
            ResultsSortedFull(i, 14) = -10.0
        Next
        ' The # separators become line breaks in grid column 6.
        ResultsSortedFull(1, 7) = "Rwy 01#Rwy 19"
        Main.FillColumnsWithData()
        Assert.Equal(New List(Of String) From {"1", "2"}, GridColumn(0))
        Assert.Equal(New List(Of String) From {"c0", "c0"}, GridColumn(2))
        Assert.Equal(New List(Of String) From {"13", "13"}, GridColumn(3))
        Assert.Equal(New List(Of String) From {"350", "350"}, GridColumn(11))
        Assert.Equal("Rwy 01" & vbCrLf & "Rwy 19", GridColumn(6)(1))
        Assert.Equal(New List(Of String) From {"c13", "c13"}, GridColumn(15))
    End Sub

End Class
