''' <summary>The FS button: a search from the aircraft's position read through the FSUIPC stand-in.</summary>
Public Class FSPositionTests

    <Fact>
    Public Sub FSButtonSearchesTheNearestAirportsFromThePosition()
        Dim F As Form1 = StartWithFSX()
        ' The value packs latitude, longitude and magnetic variation into one comma-separated
        ' string, which the asserts below read back as 34.0, -118.43 and 12.
        Environment.SetEnvironmentVariable("FSUIPC_STANDIN_POSITION", "34.0,-118.43,12")
        Try
            F.ComboBox4.Text = "KSBD"
            Answering(Sub() F.Button7.PerformClick())
        Finally
            ' Clearing the variable in Finally keeps this position from carrying into later tests
            ' even when the click throws.
            Environment.SetEnvironmentVariable("FSUIPC_STANDIN_POSITION", Nothing)
        End Try
        ' The start box is emptied because the search now runs from the position, which is why
        ' KSBD, typed there before, shows up among the results.
        Assert.Equal("", F.ComboBox4.Text)
        Assert.Equal(34.0, CDbl(strStartLat), 6)
        Assert.Equal(-118.43, CDbl(strStartLon), 6)
        Assert.Equal(12.0, MagVar, 1)
        Assert.Equal(New List(Of String) From {"KSMO", "KLAX", "KVNY", "KSBD", "CYVR"}, GridColumn(2))
        Assert.Equal("Distance from Current Position", DestinationFinder.My.MyProject.Forms.formResultsGrid.DataGridView1.Columns(3).HeaderText)
    End Sub

    <Fact>
    Public Sub WithoutASimulatorTheReasonShowsAndNothingChanges()
        Dim F As Form1 = StartWithFSX()
        F.ComboBox4.Text = "KLAX"
        ' With no position variable set, the click yields exactly one message and leaves the start
        ' text, Position and the results grid untouched.
        Dim Texts = Answering(Sub() F.Button7.PerformClick())
        Assert.Single(Texts)
        Assert.Contains("no flight simulator is running", Texts(0))
        Assert.Equal("KLAX", F.ComboBox4.Text)
        Assert.False(Position)
        Assert.False(ResultsGridIsCreated)
    End Sub

End Class
