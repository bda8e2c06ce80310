''' <summary>The members the build added, through Form1's default instance.</summary>
Public Class BuildTests

    <Fact>
    Public Sub LoadFSXArrayFillsDataArrayInFileOrder()
        CloseAll()
        NewFolder()
        File.WriteAllText("FSXDATA.CSV", FSXData)
        Assert.True(Main.LoadFSXArray())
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
        Assert.Null(Main.FindAirport("klax"))
        Assert.Null(Main.FindAirport("EGLL"))
    End Sub

    <Fact>
    Public Sub GatesAppliesEveryTickedParkingRule()
        Dim F As Form1 = StartWithFSX()
        ' KSMO has 4 GA ramps and no gates; KLAX one heavy gate; KSBD no parking data at all.
        F.CheckBox13.Checked = True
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
        Dim F As Form1 = StartWithFSX()
        F.ComboBox4.Text = "KLAX"
        Answering(Sub() F.Button1.PerformClick())
        Assert.Equal(New List(Of String) From {"KSMO", "KVNY", "KSBD", "CYVR"}, GridColumn(2))
        Assert.Equal(New List(Of String) From {"1", "2", "3", "4"}, GridColumn(0))
    End Sub

End Class
