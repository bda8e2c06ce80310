''' <summary>The database creator: step 1 runs MakeRwys, step 2 builds the data files.</summary>
Public Class DatabaseTests

    ''' <summary>
    ''' Reads the default formDatabase instance each time, which is the window the tests fill in
    ''' after clicking ToolStripButton2.
    ''' </summary>
    Private ReadOnly Property Creator As formDatabase
        Get
            Return DestinationFinder.My.MyProject.Forms.formDatabase
        End Get
    End Property

    ''' <summary>A simulator folder holding fsx.exe and the given MakeRwys outputs.</summary>
    Private Function SimFolder(ByVal R5 As String, ByVal G5 As String, ByVal F5 As String) As String
        ' CreateDirectory also succeeds when FSXroot already exists, so a second call reuses the
        ' folder and overwrites only the files it is given; passing Nothing leaves that output
        ' file out.
        Dim Folder As String = Directory.CreateDirectory("FSXroot").FullName
        File.WriteAllText(Path.Combine(Folder, "fsx.exe"), "")
        If R5 IsNot Nothing Then File.WriteAllText(Path.Combine(Folder, "R5.CSV"), R5)
        If G5 IsNot Nothing Then File.WriteAllText(Path.Combine(Folder, "G5.CSV"), G5)
        If F5 IsNot Nothing Then File.WriteAllText(Path.Combine(Folder, "F5.CSV"), F5)
        Return Folder
    End Function

    ''' <summary>Clicks the button and waits for the creator's background work to end.</summary>
    Private Function RunAndWait(ByVal Button As Button, Optional ByVal Answer As DialogResult = DialogResult.OK) As List(Of String)
        ' The loop runs on the UI thread, so DoEvents is what lets the worker's completion events
        ' run. It gives up silently after 60 seconds, and the final DoEvents lets anything posted
        ' at completion run before the texts are checked.
        Return Answering(Sub()
                             Button.PerformClick()
                             Dim Until As Date = Now.AddSeconds(60)
                             Do While Creator.BackgroundWorker1.IsBusy AndAlso Now < Until
                                 Application.DoEvents()
                                 Threading.Thread.Sleep(20)
                             Loop
                             Application.DoEvents()
                         End Sub, Answer)
    End Function

    <Fact>
    Public Sub Step2BuildsTheDataFilesAndReloadsTheSearch()
        Dim F As Form1 = StartWithFSX()
        ' Step 2 needs NAMES.CSV in the working folder; without it the job reports the missing
        ' file, as MissingNamesFileShowsTheMessage checks.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NAMES.CSV"), "NAMES.CSV")
        Dim Folder As String = SimFolder(
            "KLAX,0061,,,126,69,10285,111.70GD,,12,33.942536,-118.408075,,," & vbCrLf &
            "KLAX,0062,,,126,69,8925,,,12,33.942536,-118.408075,,," & vbCrLf &
            "KNZY,0180,,,26,180,8001,,,12,32.699,-117.215,,," & vbCrLf,
            "KLAX,,,,,,,10" & vbCrLf & "KLAX,,,,,,,10" & vbCrLf & "KLAX,,,,,,,2" & vbCrLf,
            "KLAX,6,133.90" & vbCrLf & "KLAX,1,133.80" & vbCrLf)
        F.ToolStripButton2.PerformClick()
        Creator.TextBox2.Text = Folder
        Dim Texts = RunAndWait(Creator.Button10)
        Assert.Single(Texts)
        ' Each line is split on commas, so no written field may itself contain a comma.
        Dim Rows = File.ReadAllLines("FSXDATA.CSV").Select(Function(l) l.Split(","c)).ToList()
        Assert.Equal(3, Rows.Count)
        Dim KLAX = Rows(0)
        ' The country, state, city and name are not in R5.CSV, so they come from the copied
        ' NAMES.CSV.
        Assert.Equal({"KLAX", "United States", "California", "Los Angeles", "Los Angeles Intl"}, KLAX.Take(5).ToArray())
        Assert.Equal({"06L", "Concrete", "True", "False"}, {KLAX(8), KLAX(13), KLAX(14), KLAX(15)})
        Assert.Equal({"2", "1"}, {KLAX(31), KLAX(23)})
        Assert.Equal("True", KLAX(35))
        Assert.StartsWith("Civil#", KLAX(37))
        Dim KNZY = Rows(2)
        Assert.Equal("North Island NAS", KNZY(4))
        Assert.Equal("False", KNZY(7))
        Assert.Equal("False", KNZY(35))
        Assert.StartsWith("Military#", KNZY(37))
        Assert.Equal({"United States"}, File.ReadAllLines("FSXCOUNTRIES.TXT"))
        Assert.Contains("United States", File.ReadAllLines("ALLCOUNTRIES.TXT"))
        ' The main window now searches the new data.
        Assert.Equal(2, DataArray.GetUpperBound(0))
        Assert.Equal("North Island NAS", F.FindAirport("KNZY"))
        ' A runway line that can't be read: the reason shows, and the data files stay as they were.
        File.WriteAllText(Path.Combine(Folder, "R5.CSV"), "KLAX,0061,,,abc,69,10285,,,12,33.94,-118.41,,," & vbCrLf)
        Texts = RunAndWait(Creator.Button10)
        Assert.Single(Texts)
        Assert.StartsWith("The job could not be completed", Texts(0))
        Assert.Equal(3, File.ReadAllLines("FSXDATA.CSV").Length)
    End Sub

    <Fact>
    Public Sub Step1RunsMakeRwysInTheSimFolder()
        Dim F As Form1 = StartWithFSX()
        ' AppPath names the working folder, where the tool is looked for. The last assertion
        ' checks that the current directory returns to it after the tool runs in the simulator
        ' folder.
        AppPath = Environment.CurrentDirectory
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MakeRwys.exe"), "MakeRwys.exe")
        Dim Folder As String = SimFolder("R5", Nothing, Nothing)
        F.ToolStripButton2.PerformClick()
        Creator.TextBox2.Text = Folder
        ' Without MAKERWYS.EXE in the program folder: the message, and the folder screen stays.
        Dim Texts = RunAndWait(Creator.Button8, DialogResult.Yes)
        Assert.Contains(Texts, Function(t) t.StartsWith("The file MAKERWYS.EXE is missing"))
        Assert.True(Creator.TableLayoutPanel1.Visible)
        File.Copy("MakeRwys.exe", "MAKERWYS.EXE")
        Texts = RunAndWait(Creator.Button8, DialogResult.Yes)
        Assert.Single(Texts)
        ' The tool is copied into the simulator folder and run there, and the R5.CSV already in
        ' that folder is left unchanged.
        Assert.True(File.Exists(Path.Combine(Folder, "MakeRwys.exe")))
        Assert.Equal("R5", File.ReadAllText(Path.Combine(Folder, "R5.CSV")))
        Assert.True(Creator.TableLayoutPanel1.Visible)
        Assert.Equal(AppPath, Environment.CurrentDirectory)
    End Sub

    <Fact>
    Public Sub MissingNamesFileShowsTheMessage()
        Dim F As Form1 = StartWithFSX()
        F.ToolStripButton2.PerformClick()
        Creator.TextBox2.Text = SimFolder("R5", "G5", "F5")
        Dim Texts = RunAndWait(Creator.Button10)
        Assert.Single(Texts)
        Assert.Contains("NAMES.CSV", Texts(0))
        ' A failed build leaves no FSXDATA.CSV.new behind.
        Assert.False(File.Exists("FSXDATA.CSV.new"))
    End Sub

End Class
