''' <summary>The options window: first run, pages saved and read back, checks, slips.</summary>
Public Class OptionsTests

    Private ReadOnly Property Options As formOptions
        Get
            Return DestinationFinder.My.MyProject.Forms.formOptions
        End Get
    End Property

    ''' <summary>Opens Options from the main window and chooses the page with the given Tag.</summary>
    Private Sub OpenPage(ByVal F As Form1, ByVal Tag As String)
        ' DoEvents gives pending window messages a turn, so the Options form has finished showing
        ' before its tree is walked.
        F.ToolStripButton1.PerformClick()
        Application.DoEvents()
        ' The walk covers top-level nodes and their direct children only, and if several share the
        ' Tag the last one found is selected.
        For Each Node As TreeNode In Options.TreeView1.Nodes
            For Each Candidate As TreeNode In New TreeNode() {Node}.Concat(Node.Nodes.Cast(Of TreeNode)())
                If CStr(Candidate.Tag) = Tag Then Options.TreeView1.SelectedNode = Candidate
            Next
        Next
        ' Checking CurrentSelection confirms the page switch actually happened; it fails if the
        ' form refuses to leave the current page.
        Assert.Equal(CShort(Tag), Options.CurrentSelection)
    End Sub

    <Fact>
    Public Sub FirstRunShowsTheFSPathsPageAndSaveStoresThem()
        Dim F As Form1 = Nothing
        ' The first-run message appears during the start, so the start itself runs under
        ' Answering, and F is assigned inside the lambda.
        Dim Texts = Answering(Sub() F = StartWithFSX(Sub() DestinationFinder.My.Settings.FirstTimeOpen = True))
        Assert.Contains(Texts, Function(t) t.StartsWith("As this is the first time that you have opened the program"))
        Assert.True(F.Panel1.Visible)
        Assert.False(F.TableLayoutPanel25.Visible)
        ' Page 25 is the simulator paths page, where TextBox30 takes the FSX folder.
        Assert.Equal(25, Options.CurrentSelection)
        Assert.True(Options.TableLayoutPanel25.Visible)
        Assert.Equal("KLAX", F.ComboBox4.Text)
        ' A real folder is created, and its full path is the value Save is expected to store.
        Dim Folder As String = Directory.CreateDirectory("FSX").FullName
        Options.TextBox30.Text = Folder
        Options.Button1.PerformClick()
        Assert.Equal(Folder, DestinationFinder.My.Settings.FSXPath)
        Assert.False(DestinationFinder.My.Settings.FirstTimeOpen)
        Assert.True(F.TableLayoutPanel25.Visible)
    End Sub

    <Fact>
    Public Sub ExcludedCountriesAreSavedAndLeaveTheResults()
        Dim F As Form1 = StartWithFSX()
        ' ALLCOUNTRIES.TXT supplies the page's country list, so item 0 is Canada.
        File.WriteAllText("ALLCOUNTRIES.TXT", "Canada" & vbCrLf & "United States" & vbCrLf)
        OpenPage(F, "1")
        Options.CheckedListBox1.SetItemChecked(0, True)
        Options.Button1.PerformClick()
        ' A single exclusion is stored as the bare country name.
        Assert.Equal("Canada", DestinationFinder.My.Settings.ExcludedCountries)
        F = Restart()
        F.ComboBox4.Text = "KLAX"
        Answering(Sub() F.Button1.PerformClick())
        Assert.DoesNotContain("CYVR", GridColumn(2))
        ' Ticking none in the same session puts Canada back into the results.
        OpenPage(F, "1")
        Assert.True(Options.CheckedListBox1.GetItemChecked(0))
        ' Button22 unticks every country, and Save then applies that to the search in the same
        ' session.
        Options.Button22.PerformClick()
        Options.Button1.PerformClick()
        Answering(Sub() F.Button1.PerformClick())
        Assert.Contains("CYVR", GridColumn(2))
    End Sub

    <Fact>
    Public Sub LargestNumberOfResultsBoundsTheNumberOfResults()
        Dim F As Form1 = StartWithFSX(Sub() DestinationFinder.My.Settings.StartCriteria = 2)
        OpenPage(F, "1")
        ' Raising the largest number to 500 allows 300 to be set, and StartCriteria 2 carries the
        ' number across Restart.
        Options.NumericUpDown3.Value = 500
        Options.Button1.PerformClick()
        F.NumericUpDown1.Value = 300
        F = Restart()
        ' After Restart the stored largest number becomes the maximum of the main window's number
        ' box.
        Assert.Equal(500, F.NumericUpDown1.Maximum)
        ' A smaller largest number also bounds the number (25) restored at the next start.
        OpenPage(F, "1")
        Options.NumericUpDown3.Value = 10
        Options.Button1.PerformClick()
        Assert.Equal(10, Restart().NumericUpDown1.Value)
    End Sub

    <Fact>
    Public Sub SizeBoundariesOutOfOrderShowTheMessageAndKeepThePage()
        Dim F As Form1 = StartWithFSX()
        OpenPage(F, "4")
        ' 9000 in TextBox6 breaks the required order of the boxes, so Save shows the message,
        ' stays on the page and leaves DescSizeBoundaryMedium at 5000.
        Options.TextBox6.Text = "9000"
        Dim Texts = Answering(Sub() Options.Button1.PerformClick())
        Assert.Equal(New List(Of String) From {"The value in the second box must be greater than the value in the fourth box."}, Texts)
        Assert.True(F.Panel1.Visible)
        Assert.Equal(5000, DestinationFinder.My.Settings.DescSizeBoundaryMedium)
        ' Leaving the page is refused too.
        Answering(Sub() Options.TreeView1.SelectedNode = Options.TreeView1.Nodes(0))
        Assert.Equal(4, Options.CurrentSelection)
        ' A busy boundary beyond what its setting holds is refused the same way.
        Options.TextBox6.Text = "5000"
        OpenPage(F, "7")
        Options.TextBox11.Text = "40000"
        Texts = Answering(Sub() Options.Button1.PerformClick())
        Assert.Equal(New List(Of String) From {"Use a whole number for the value in the second box."}, Texts)
        Assert.Equal(7, Options.CurrentSelection)
    End Sub

    <Fact>
    Public Sub MyFileWithASlashPathNamesTheFileInTheMenus()
        Dim F As Form1 = StartWithFSX()
        ' Forward slashes check that the menu label is taken from the file name alone, whatever
        ' separator the path uses.
        Dim MyFile As String = Path.GetFullPath("flights.txt").Replace("\", "/")
        File.WriteAllText(MyFile, "")
        OpenPage(F, "6")
        Options.TextBox2.Text = MyFile
        Options.Button1.PerformClick()
        Assert.Equal(MyFile, DestinationFinder.My.Settings.SaveAirportDetailsPath)
        ' The grid's item appends and the browser's item overwrites, and both labels show only
        ' flights.txt.
        Assert.Equal("flights.txt (append)", DestinationFinder.My.MyProject.Forms.formResultsGrid.MyFileToolStripMenuItem.Text)
        Assert.Equal("flights.txt (overwrite)", DestinationFinder.My.MyProject.Forms.formResultsBrowser.ToolStripMenuItem5.Text)
    End Sub

    <Fact>
    Public Sub ButtonsFollowALargerInterfaceFont()
        Dim F As Form1 = StartWithFSX()
        F.ComboBox4.Text = "KLAX"
        Answering(Sub() F.Button1.PerformClick())
        ' The window is enlarged first, so the buttons' growth under the bigger font is checked at
        ' this size.
        F.Bounds = New Drawing.Rectangle(0, 0, 1600, 1168)
        OpenPage(F, "11")
        ' The font box takes effect when ticked, without Save, and reaches the results grid's
        ' Label9 as well.
        Options.CheckBox4.Checked = True
        Assert.True(F.Button1.Font.Size > 12)
        ' The button must be at least 6 pixels taller than its text measured in the new font.
        Assert.InRange(TextRenderer.MeasureText(F.Button1.Text, F.Button1.Font).Height + 6, 0, F.Button1.Height)
        Assert.InRange(F.Button2.Height, 0, DestinationFinder.My.MyProject.Forms.formResultsGrid.TableLayoutPanel1.RowStyles(0).Height)
        Assert.Equal(F.Button1.Font, DestinationFinder.My.MyProject.Forms.formResultsGrid.Label9.Font)
    End Sub

    <Fact>
    Public Sub TooltipsSwitchedOffEverywhere()
        Dim F As Form1 = StartWithFSX()
        OpenPage(F, "10")
        Options.CheckBox1.Checked = False
        ' Save switches ToolTip1 off on the main window and on the results browser alike.
        Options.Button1.PerformClick()
        Assert.False(DestinationFinder.My.Settings.ToolTipsEnabled)
        Assert.False(F.ToolTip1.Active)
        Assert.False(DestinationFinder.My.MyProject.Forms.formResultsBrowser.ToolTip1.Active)
    End Sub

End Class
