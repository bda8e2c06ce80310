Imports System.Reflection

''' <summary>The results grid and the results browser, after a real search from KLAX.</summary>
Public Class ResultsTests

    Private ReadOnly Property Grid As formResultsGrid
        Get
            Return DestinationFinder.My.MyProject.Forms.formResultsGrid
        End Get
    End Property

    ''' <summary>Searches from KLAX: KSMO, KVNY, KSBD and CYVR, nearest first.</summary>
    Private Function SearchFromKLAX() As Form1
        Dim F As Form1 = StartWithFSX()
        F.ComboBox4.Text = "KLAX"
        Answering(Sub() F.Button1.PerformClick())
        Return F
    End Function

    ''' <summary>A click on a column header, through the grid's own handler.</summary>
    Private Sub ClickHeader(ByVal Column As Integer, Optional ByVal Button As MouseButtons = MouseButtons.Left)
        ' The handler is private, so reflection invokes it; row index -1 makes this a header
        ' click.
        Dim Handler As MethodInfo = GetType(formResultsGrid).GetMethod("DataGridView1_ColumnHeaderMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        Handler.Invoke(Grid, New Object() {Grid.DataGridView1, New DataGridViewCellMouseEventArgs(Column, -1, 0, 0, New MouseEventArgs(Button, 1, 0, 0, 0))})
        ' A right click opens the header menu, and closing it here keeps the menu from lingering
        ' into later steps.
        Grid.ContextMenuStrip2.Close()
    End Sub

    ''' <summary>A click on a cell, through the grid's own handler.</summary>
    Private Sub ClickCell(ByVal Row As Integer, ByVal Button As MouseButtons)
        Dim Handler As MethodInfo = GetType(formResultsGrid).GetMethod("DataGridView1_CellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Column 2 is fixed, so the click always lands on the ID cell of the given row.
        Handler.Invoke(Grid, New Object() {Grid.DataGridView1, New DataGridViewCellMouseEventArgs(2, Row, 0, 0, New MouseEventArgs(Button, 1, 0, 0, 0))})
    End Sub

    ''' <summary>Each cell's lines, in its own font, fit in its row with the padding and Mono's 4 pixels.</summary>
    Private Sub AssertRowsFitTheirLines()
        For Each Row As DataGridViewRow In Grid.DataGridView1.Rows
            For Each Cell As DataGridViewCell In Row.Cells
                ' Each cell's needed height is its text measured in its inherited font, plus the
                ' style's vertical padding, plus 4; a row shorter than that fails.
                Assert.InRange(TextRenderer.MeasureText(CStr(Cell.Value), Cell.InheritedStyle.Font).Height + Cell.InheritedStyle.Padding.Vertical + 4, 0, Row.Height)
            Next
        Next
    End Sub

    Private Sub SelectRows(ParamArray Rows() As Integer)
        ' The selection is cleared first, so only the listed rows end up selected.
        Grid.DataGridView1.ClearSelection()
        For Each Row As Integer In Rows
            Grid.DataGridView1.Rows(Row).Selected = True
        Next
    End Sub

    <Fact>
    Public Sub HeaderClickSortsAndSortsBack()
        SearchFromKLAX()
        ' The first click sorts column 2 ascending, and the second reverses it to descending with
        ' a matching sort glyph.
        ClickHeader(2)
        Assert.Equal(New List(Of String) From {"CYVR", "KSBD", "KSMO", "KVNY"}, GridColumn(2))
        ClickHeader(2)
        Assert.Equal(New List(Of String) From {"KVNY", "KSMO", "KSBD", "CYVR"}, GridColumn(2))
        Assert.Equal(SortOrder.Descending, Grid.DataGridView1.Columns(2).HeaderCell.SortGlyphDirection)
    End Sub

    <Fact>
    Public Sub HeaderMenuHidesShowsRestoresAndSwitchesLines()
        SearchFromKLAX()
        ' A right click on header 5 aims the header menu at column 5; item 6 hides it and records
        ' Column5Hidden, and item 7 shows it again.
        ClickHeader(5, MouseButtons.Right)
        Grid.ToolStripMenuItem6.PerformClick()
        Assert.False(Grid.DataGridView1.Columns(5).Visible)
        Assert.True(DestinationFinder.My.Settings.Column5Hidden)
        Grid.ToolStripMenuItem7.PerformClick()
        Assert.True(Grid.DataGridView1.Columns(5).Visible)
        ' Column 2 is moved to display index 12, and item 8 puts it back at its stored index.
        Grid.DataGridView1.Columns(2).DisplayIndex = 12
        Grid.ToolStripMenuItem8.PerformClick()
        Assert.Equal(DestinationFinder.My.Settings.Column2Index, Grid.DataGridView1.Columns(2).DisplayIndex)
        Grid.ToolStripMenuItem11.PerformClick()
        Assert.True(Grid.DataGridView1.Columns(6).Width > Grid.DataGridView1.Columns(0).Width)
        ' Multi-line results are the default; the toggle joins the "#" lists on one line.
        Grid.ToolStripMenuItem9.PerformClick()
        Assert.True(DestinationFinder.My.Settings.ResultsGridSingleRowChosen)
        ' Joining all of column 13 and finding no CRLF shows that every cell is on one line.
        Assert.DoesNotContain(vbCrLf, String.Join("", GridColumn(13)))
        Grid.ToolStripMenuItem9.PerformClick()
        Assert.False(DestinationFinder.My.Settings.ResultsGridSingleRowChosen)
    End Sub

    <Fact>
    Public Sub RightClickOnARowOpensTheRowMenu()
        SearchFromKLAX()
        ClickCell(1, MouseButtons.Right)
        Assert.True(Grid.ContextMenuStrip1.Visible)
        Grid.ContextMenuStrip1.Close()
        ClickCell(1, MouseButtons.Left)
        Assert.False(Grid.ContextMenuStrip1.Visible)
    End Sub

    <Fact>
    Public Sub RowsFitTheirLinesInBothModesAndInTheChosenFont()
        SearchFromKLAX()
        AssertRowsFitTheirLines()
        ' Each switch of line mode, and the font change below, lays the rows out again, so the fit
        ' is checked after each one.
        Grid.ToolStripMenuItem9.PerformClick()
        AssertRowsFitTheirLines()
        Grid.ToolStripMenuItem9.PerformClick()
        AssertRowsFitTheirLines()
        Grid.FontDialog1.Font = New Drawing.Font("Microsoft Sans Serif", 14)
        ' FontDialog1_Apply is private; invoking it applies the dialog's font to the cells and
        ' headers without showing the dialog.
        GetType(formResultsGrid).GetMethod("FontDialog1_Apply", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, New Object() {Grid.FontDialog1, EventArgs.Empty})
        Assert.Equal(14, Grid.DataGridView1.Rows(0).Cells(2).InheritedStyle.Font.Size)
        Assert.Equal(14, Grid.DataGridView1.Columns(2).HeaderCell.InheritedStyle.Font.Size)
        AssertRowsFitTheirLines()
    End Sub

    <Fact>
    Public Sub CopiesAirportIDsAndFlightDetails()
        SearchFromKLAX()
        ' Rows 0 and 2 are KSMO and KSBD; item 1 copies them sorted by ID, so KSBD comes first,
        ' each followed by CRLF.
        SelectRows(0, 2)
        Grid.ToolStripMenuItem1.PerformClick()
        Assert.Equal("KSBD" & vbCrLf & "KSMO" & vbCrLf, Clipboard.GetText())
        Grid.ToolStripMenuItem2.PerformClick()
        ' Item 2 copies every ID sorted, yet the grid keeps its distance order.
        Assert.Equal(String.Join(vbCrLf, {"CYVR", "KSBD", "KSMO", "KVNY"}) & vbCrLf, Clipboard.GetText())
        Assert.Equal(New List(Of String) From {"KSMO", "KVNY", "KSBD", "CYVR"}, GridColumn(2))
        ' Item 4's copy includes coordinates, for example KSMO's latitude 34.0158.
        Grid.ToolStripMenuItem4.PerformClick()
        Assert.Contains("KSMO", Clipboard.GetText())
        Assert.Contains("34.0158", Clipboard.GetText())
        SelectRows(1)
        ' Row 1 is KVNY: the text copy starts with the leg from KLAX, and item 17 gives the same
        ' leg as HTML.
        Grid.ClipboardToolStripMenuItem.PerformClick()
        Assert.StartsWith("From KLAX (Los Angeles Intl) to KVNY (Van Nuys)", Clipboard.GetText())
        Grid.ToolStripMenuItem17.PerformClick()
        Assert.StartsWith("<html><body>", Clipboard.GetText())
        Assert.Contains("to KVNY (Van Nuys)", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub SavesDetailsToMyFileAndTheKneeboard()
        SearchFromKLAX()
        SelectRows(0)
        Dim MyFile As String = Path.GetFullPath("flights.txt")
        ' The file starts with "old" so the append shows: a blank line and a row of asterisks
        ' separate the old text from the new.
        File.WriteAllText(MyFile, "old")
        DestinationFinder.My.Settings.SaveAirportDetailsPath = MyFile
        Grid.MyFileToolStripMenuItem.PerformClick()
        Dim Text As String = File.ReadAllText(MyFile)
        Assert.StartsWith("old" & vbCrLf & vbCrLf & "******", Text)
        Assert.Contains("to KSMO (Santa Monica Muni)", Text)
        ' Item 14 overwrites, so afterwards the file starts with the leg itself.
        Grid.ToolStripMenuItem14.PerformClick()
        Assert.StartsWith("From KLAX", File.ReadAllText(MyFile))
        ' With a .HTM path, the same overwrite writes HTML instead of text.
        Dim MyPage As String = Path.GetFullPath("flights.HTM")
        File.WriteAllText(MyPage, "")
        DestinationFinder.My.Settings.SaveAirportDetailsPath = MyPage
        Grid.ToolStripMenuItem14.PerformClick()
        Assert.StartsWith("<html><body>", File.ReadAllText(MyPage))
        ' The kneeboard page of the FSX folder is overwritten with the details.
        Directory.CreateDirectory(Path.Combine("FSX", "uires"))
        File.WriteAllText(Path.Combine("FSX", "uires", "nobrief.htm"), "")
        ' The empty page must already exist, and FSXPath must point at the folder that holds
        ' uires.
        DestinationFinder.My.Settings.FSXPath = Path.GetFullPath("FSX")
        Grid.ToolStripMenuItem19.PerformClick()
        Assert.Contains("to KSMO (Santa Monica Muni)", File.ReadAllText(Path.Combine("FSX", "uires", "nobrief.htm")))
    End Sub

    <Fact>
    Public Sub AlternatesAndTheOriginalResults()
        SearchFromKLAX()
        SelectRows(1)
        ' Item 5 makes KVNY the alternate; the grid is rebuilt around KVNY, so KLAX now appears in
        ' it.
        Grid.ToolStripMenuItem5.PerformClick()
        Assert.Equal("KVNY", Alternate)
        Assert.Equal(New List(Of String) From {"KSMO", "KLAX", "KSBD"}, GridColumn(2).Take(3).ToList())
        SelectRows(0)
        ' After alternates, the HTML keeps the primary leg as well as the alternate leg.
        Grid.ToolStripMenuItem17.PerformClick()
        Assert.Contains("From KLAX (Los Angeles Intl) to KVNY (Van Nuys)", Clipboard.GetText())
        Assert.Contains("From KVNY (Van Nuys) to KSMO (Santa Monica Muni)", Clipboard.GetText())
        ' Item 18 brings back the original results from KLAX in distance order.
        Grid.ToolStripMenuItem18.PerformClick()
        Assert.Equal(New List(Of String) From {"KSMO", "KVNY", "KSBD", "CYVR"}, GridColumn(2))
        SelectRows(2)
        ' Item 12 also sets an alternate, here KSBD, and KLAX again appears in the list.
        Grid.ToolStripMenuItem12.PerformClick()
        Assert.Equal("KSBD", Alternate)
        Assert.Contains("KLAX", GridColumn(2))
    End Sub

    <Fact>
    Public Sub BrowserShowsTheDetailsAndSavesThem()
        SearchFromKLAX()
        SelectRows(0)
        ' Item 20 creates the browser and shows the selected row's details.
        Grid.ToolStripMenuItem20.PerformClick()
        Assert.True(ResultsBrowserIsCreated)
        Assert.Contains("to KSMO (Santa Monica Muni)", ResultsBrowserHTML)
        Dim MyFile As String = Path.GetFullPath("flights.txt")
        File.WriteAllText(MyFile, "")
        DestinationFinder.My.Settings.SaveAirportDetailsPath = MyFile
        ' The browser's item overwrites the file, so it starts with the leg.
        DestinationFinder.My.MyProject.Forms.formResultsBrowser.ToolStripMenuItem5.PerformClick()
        Assert.StartsWith("From KLAX (Los Angeles Intl) to KSMO", File.ReadAllText(MyFile))
        ' After Close the browser is no longer created, so item 20 must build it again to show
        ' KVNY.
        DestinationFinder.My.MyProject.Forms.formResultsBrowser.Close()
        Assert.False(ResultsBrowserIsCreated)
        SelectRows(1)
        Grid.ToolStripMenuItem20.PerformClick()
        Assert.True(DestinationFinder.My.MyProject.Forms.formResultsBrowser.Visible)
        Assert.Contains("to KVNY (Van Nuys)", ResultsBrowserHTML)
    End Sub

    <Fact>
    Public Sub AscendingBearingSortKeepsTheGridAndResultsInStep()
        SearchFromKLAX()
        ' After an ascending sort on column 4, copying all IDs must not reorder the grid, so row 0
        ' still copies the ID shown first.
        ClickHeader(4)
        Dim Shown As List(Of String) = GridColumn(2)
        Grid.ToolStripMenuItem2.PerformClick()
        SelectRows(0)
        Grid.ToolStripMenuItem1.PerformClick()
        Assert.Equal(Shown(0) & vbCrLf, Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub DetailsAndAlternatesWorkAfterASearchFromThePosition()
        Dim F As Form1 = StartWithFSX()
        Environment.SetEnvironmentVariable("FSUIPC_STANDIN_POSITION", "33.95,-118.40,12")
        Answering(Sub() F.Button7.PerformClick())
        Environment.SetEnvironmentVariable("FSUIPC_STANDIN_POSITION", Nothing)
        ' A search from the position sets StartAirportIndex to -1, and the details then name
        ' "Current Position" with its coordinates to six decimals.
        Assert.Equal(-1, StartAirportIndex)
        SelectRows(1)
        Grid.ClipboardToolStripMenuItem.PerformClick()
        Assert.StartsWith("From Current Position to KSMO", Clipboard.GetText())
        Assert.Contains("Current Position" & vbCrLf & "N 33.950000°, W 118.400000°", Clipboard.GetText())
        ' Item 5 makes KSMO the alternate; row 0 is then KLAX, and that leg runs from KSMO.
        Grid.ToolStripMenuItem5.PerformClick()
        SelectRows(0)
        Grid.ClipboardToolStripMenuItem.PerformClick()
        Assert.Contains("From KSMO (Santa Monica Muni) to KLAX (Los Angeles Intl)", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub BackShowsTheSearchWindow()
        Dim F As Form1 = SearchFromKLAX()
        ' Button1 returns to the search window; the check accepts focus in the start box, focus
        ' anywhere in the form, or the form simply being visible.
        Grid.Button1.PerformClick()
        Assert.True(F.ComboBox4.Focused OrElse F.ContainsFocus OrElse F.Visible)
    End Sub

End Class
