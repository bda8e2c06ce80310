''' <summary>The main window: start-up, search, simulator switch, remembered bounds.</summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartLoadsTheSimulatorDataListsAndRecentAirports()
        ' The recent airports are stored as one comma-separated setting, and the start lists them
        ' in ComboBox4 in their stored order.
        Dim F As Form1 = StartWithFSX(Sub() DestinationFinder.My.Settings.AirportArrayStart = "KSMO,KLAX")
        Assert.True(F.RadioButton9.Checked)
        ' An upper bound of 4 means five airports, the same five the position search lists.
        Assert.Equal(4, DataArray.GetUpperBound(0))
        Assert.Equal(New Object() {"Select a country (optional)", "Canada", "United States"}, F.ComboBox1.Items.Cast(Of Object)().ToArray())
        Assert.Equal("Select a state or province (optional)", F.ComboBox2.Items(0))
        Assert.Equal(0, F.ComboBox1.SelectedIndex)
        Assert.Equal(New Object() {"KSMO", "KLAX"}, F.ComboBox4.Items.Cast(Of Object)().ToArray())
        Assert.False(F.CheckBox25.Enabled)
        ' FSX is stored as 2, the value that selects FSX at the next start.
        Assert.Equal(2, DestinationFinder.My.Settings.Sim)
    End Sub

    <Fact>
    Public Sub NoDataFileShowsTheMessageAndTheWindowStillOpens()
        ' With every window closed, a fresh folder and default settings, none of the three data
        ' files exists, so start-up shows the missing-files message yet the window still opens.
        CloseAll()
        NewFolder()
        DefaultSettings()
        Dim Texts = Answering(Sub() Main.Show())
        Assert.Contains(Texts, Function(t) t.Contains("FSXDATA.CSV file, the FS9DATA.CSV file and the FS2002DATA.CSV file are all missing"))
        Assert.True(Main.Visible)
        Assert.Equal("No data available", Main.ComboBox1.Text)
    End Sub

    <Fact>
    Public Sub SearchRanksTheMatchingAirportsByDistance()
        Dim F As Form1 = StartWithFSX()
        F.ComboBox4.Text = "KLAX"
        ' With 100 in TextBox8, CYVR drops out, and the other three come back nearest first.
        F.TextBox8.Text = "100"
        Answering(Sub() F.Button1.PerformClick())
        Assert.Equal(New List(Of String) From {"KSMO", "KVNY", "KSBD"}, GridColumn(2))
        Assert.Equal("Number of results: 3", DestinationFinder.My.MyProject.Forms.formResultsGrid.Label9.Text)
        Assert.Equal("Los Angeles Intl", F.Label8.Text)
    End Sub

    <Fact>
    Public Sub DestinationAloneSearchesBackAndBothGiveTheSingleLeg()
        Dim F As Form1 = StartWithFSX()
        F.ComboBox5.Text = "KSMO"
        F.TextBox8.Text = "100"
        Answering(Sub() F.Button1.PerformClick())
        ' With only a destination, the search runs from KSMO, so KSMO itself is absent and KLAX
        ' appears in its place.
        Assert.Equal(New List(Of String) From {"KLAX", "KVNY", "KSBD"}, GridColumn(2))
        ' Each airport's magnetic heading is its true heading less its own variation (12).
        Assert.Equal(GridColumn(4).Select(Function(t) CStr((CInt(t) + 348) Mod 360)).ToList(), GridColumn(11))
        ' With both boxes filled, the result is the single leg, KLAX to KSMO.
        F.ComboBox4.Text = "KLAX"
        Answering(Sub() F.Button1.PerformClick())
        Assert.Equal(New List(Of String) From {"KSMO"}, GridColumn(2))
        ' The names Go looked up carry their airports' details.
        Assert.StartsWith("KLAX", F.ToolTip2.GetToolTip(F.Label8))
        Assert.StartsWith("KSMO", F.ToolTip2.GetToolTip(F.Label23))
    End Sub

    <Fact>
    Public Sub NumericHeadingsCrossNorthAndAimAtTheProjectedPoint()
        ' From KLAX, KBUR lies at 9°, KVNY at 346° and CYVR at 348°; EQTG is 60 nm due east of
        ' EQST on the equator.
        Dim KSMO As String = FSXData.Split(CChar(vbLf))(1)
        ' Three copies of the KSMO row with new IDs and coordinates add KBUR and two equator
        ' airports; one degree of longitude on the equator is 60 nm, so EQTG lies 60 nm east of
        ' EQST.
        Dim F As Form1 = StartWithFSX(Sub() File.AppendAllText("FSXDATA.CSV",
            KSMO.Replace("KSMO", "KBUR").Replace("34.0158,-118.4513", "34.2007,-118.3585") & vbLf &
            KSMO.Replace("KSMO", "EQST").Replace("34.0158,-118.4513", "0,30") & vbLf &
            KSMO.Replace("KSMO", "EQTG").Replace("34.0158,-118.4513", "0,31") & vbLf))
        F.ComboBox4.Text = "KLAX"
        ' Headings of 5 and 355 both sit near north, so the match must wrap past 360 to catch KBUR
        ' at 9° as well as KVNY at 346° and CYVR at 348°.
        For Each Heading As String In {"5", "355"}
            F.TextBox4.Text = Heading
            Answering(Sub() F.Button1.PerformClick())
            Assert.Equal(New List(Of String) From {"KBUR", "KVNY", "CYVR"}, GridColumn(2))
        Next
        F.ComboBox4.Text = "EQST"
        ' A heading of 90 and 60 in TextBox3 project a point right on EQTG, which then ranks first
        ' with 0 in column 1.
        F.TextBox4.Text = "90"
        F.TextBox3.Text = "60"
        Answering(Sub() F.Button1.PerformClick())
        Assert.Equal("EQTG", GridColumn(2)(0))
        Assert.Equal("0", GridColumn(1)(0))
    End Sub

    <Fact>
    Public Sub MistakesShowTheMessageAndNoGrid()
        Dim F As Form1 = StartWithFSX()
        ' With neither box filled, the click reports it; a non-numeric TextBox3 then gives exactly
        ' one message, and the grid is never created.
        Dim Texts = Answering(Sub() F.Button1.PerformClick())
        Assert.Contains(Texts, Function(t) t.StartsWith("You must enter either a Start Airport ID or a Destination Airport ID"))
        F.ComboBox4.Text = "KLAX"
        F.TextBox3.Text = "abc"
        Texts = Answering(Sub() F.Button1.PerformClick())
        Assert.Single(Texts)
        Assert.False(ResultsGridIsCreated)
    End Sub

    <Fact>
    Public Sub StartCriteria2RestoresTheLastSearch()
        ' StartCriteria 2 makes the next start restore the fields of the last search that was run.
        Dim F As Form1 = StartWithFSX(Sub() DestinationFinder.My.Settings.StartCriteria = 2)
        F.ComboBox4.Text = "KLAX"
        F.TextBox8.Text = "100"
        F.RadioButton6.Checked = True
        F.CheckBox3.Checked = True
        F.ComboBox1.SelectedIndex = 2
        Answering(Sub() F.Button1.PerformClick())
        F = Restart()
        Assert.Equal("KLAX", F.ComboBox4.Text)
        Assert.Equal("100", F.TextBox8.Text)
        Assert.True(F.RadioButton6.Checked)
        Assert.True(F.CheckBox3.Checked)
        Assert.Equal("United States", F.ComboBox1.Text)
        ' The searched start airport also goes to the head of the recent list.
        Assert.Equal("KLAX", F.ComboBox4.Items(0))
    End Sub

    <Fact>
    Public Sub ExcludingASingleCountryLeavesItOutOfTheResults()
        Dim F As Form1 = StartWithFSX()
        ' ExcludedArray is set directly rather than through Options, so only this session's search
        ' sees the exclusion.
        ExcludedArray = New String() {"Canada"}
        F.ComboBox4.Text = "KLAX"
        Answering(Sub() F.Button1.PerformClick())
        Assert.DoesNotContain("CYVR", GridColumn(2))
        Assert.Contains("KSBD", GridColumn(2))
    End Sub

    <Fact>
    Public Sub SwitchingSimulatorLoadsItsDataAndFilters()
        Dim F As Form1 = StartWithFSX()
        ' The FS2002 files hold only the first data row, KLAX, under one country and state, so the
        ' upper bound drops to 0.
        WriteSimFiles("FS2002", FSXData.Split(CChar(vbLf))(0), "United States", "California")
        F.RadioButton4.Checked = True
        Assert.Equal(0, DataArray.GetUpperBound(0))
        Assert.Equal("FS2002", Sim)
        Assert.Equal(3, DestinationFinder.My.Settings.Sim)
        Assert.False(F.TableLayoutPanel13.Enabled)
        Assert.False(F.TableLayoutPanel8.Enabled)
        ' Two country items remain: the prompt and United States.
        Assert.Equal(2, F.ComboBox1.Items.Count)
        ' FS9 has no data here: the message, and FS2002 stays.
        Dim Texts = Answering(Sub() F.RadioButton8.Checked = True)
        Assert.Single(Texts)
        Assert.True(F.RadioButton4.Checked)
        Assert.Equal("FS2002", Sim)
        ' Back on FSX, TableLayoutPanel8 is enabled again while CheckBox26 stays disabled.
        F.RadioButton9.Checked = True
        Assert.True(F.TableLayoutPanel8.Enabled)
        Assert.False(F.CheckBox26.Enabled)
    End Sub

    <Fact>
    Public Sub WindowBoundsAreStoredAndRestored()
        Dim F As Form1 = StartWithFSX()
        ' Setting Bounds stores the size in settings at once, before any close or restart.
        F.Bounds = New Drawing.Rectangle(20, 30, 900, 650)
        Assert.Equal(900, DestinationFinder.My.Settings.StartSizeWidth)
        F = Restart()
        Assert.Equal(900, F.Width)
        Assert.Equal(650, F.Height)
        Assert.Equal(New Drawing.Point(20, 30), F.Location)
        ' A maximized start must come up (Xvfb has no window manager to report the state).
        DestinationFinder.My.Settings.StartMax = True
        F = Restart()
        Assert.True(F.Visible)
    End Sub

End Class
