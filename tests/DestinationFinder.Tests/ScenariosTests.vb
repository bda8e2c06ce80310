''' <summary>Saved search scenarios: save, choose, delete, and the start-up scenario.</summary>
Public Class ScenariosTests

    Private Function Titles(ByVal F As Form1) As List(Of String)
        Return F.ComboBox3.Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToList()
    End Function

    <Fact>
    Public Sub SaveChooseOverwriteAndDelete()
        Dim F As Form1 = StartWithFSX()
        F.ComboBox4.Text = "KLAX"
        F.TextBox8.Text = "100"
        F.RadioButton6.Checked = True
        Typing("Beta", Sub() F.Button17.PerformClick())
        Assert.True(F.Button19.Enabled)
        F.ComboBox4.Text = "KSMO"
        F.TextBox8.Text = "50"
        F.RadioButton7.Checked = True
        Typing("Alpha", Sub() F.Button17.PerformClick())
        Assert.Equal(New List(Of String) From {"Alpha", "Beta"}, Titles(F))
        Assert.Equal("Alpha", F.ComboBox3.Text)
        Assert.Equal(112, File.ReadAllLines("SAVEDDATA.TXT").Length)
        Typing("", Sub() F.Button17.PerformClick())
        Assert.Equal(2, Titles(F).Count)
        F = Restart()
        Assert.Equal(New List(Of String) From {"Alpha", "Beta"}, Titles(F))
        F.ComboBox3.SelectedIndex = 1
        Assert.Equal("KLAX", F.ComboBox4.Text)
        Assert.Equal("100", F.TextBox8.Text)
        Assert.True(F.RadioButton6.Checked)
        ' The same title overwrites the scenario.
        F.TextBox8.Text = "120"
        Typing("Beta", Sub() F.Button17.PerformClick())
        Assert.Equal(2, Titles(F).Count)
        Assert.Contains("MaxDistance=120", File.ReadAllLines("SAVEDDATA.TXT"))
        F.ComboBox3.SelectedIndex = 0
        F.Button19.PerformClick()
        Assert.Equal(New List(Of String) From {"Beta"}, Titles(F))
        Assert.Equal(56, File.ReadAllLines("SAVEDDATA.TXT").Length)
        F.ComboBox3.SelectedIndex = 0
        F.Button19.PerformClick()
        Assert.Empty(Titles(F))
        Assert.False(File.Exists("SAVEDDATA.TXT"))
        Assert.False(F.Button19.Enabled)
    End Sub

    ''' <summary>A SAVEDDATA.TXT of the given number of scenarios, as SaveData writes it.</summary>
    Private Sub WriteScenarios(ByVal Count As Integer)
        Dim Lines As New List(Of String)
        For i As Integer = 1 To Count
            For n As Integer = 0 To 55
                Dim Value As String = ""
                If n = 0 Then Value = "Scenario " & i.ToString("00")
                If n = 1 Then Value = "KSMO"
                If n = 7 Then Value = i.ToString()
                If (n >= 15 And n <= 47) Or n >= 54 Then Value = "False"
                If n = 18 Or n = 21 Or n = 24 Or n = 53 Then Value = "True"
                If n = 52 Then Value = "25"
                Lines.Add("Field" & n & "=" & Value)
            Next
        Next
        File.WriteAllLines("SAVEDDATA.TXT", Lines)
    End Sub

    <Fact>
    Public Sub StartUpScenarioFillsTheForm()
        StartWithFSX()
        WriteScenarios(2)
        DestinationFinder.My.Settings.StartCriteria = 3
        DestinationFinder.My.Settings.StartSituation = "Scenario 02"
        ' A number of results (25) above a since lowered largest number is filled in as that number.
        DestinationFinder.My.Settings.MaxResults = 10
        Dim F As Form1 = Restart()
        Assert.Equal("Scenario 02", F.ComboBox3.Text)
        Assert.Equal("KSMO", F.ComboBox4.Text)
        Assert.Equal("2", F.TextBox8.Text)
        Assert.Equal(10, F.NumericUpDown1.Value)
    End Sub

    <Fact>
    Public Sub ThirtyScenariosLoadWhole()
        StartWithFSX()
        WriteScenarios(30)
        Dim F As Form1 = Restart()
        Assert.Equal(30, Titles(F).Count)
        Assert.Equal("Scenario 30", Titles(F).Last())
    End Sub

End Class
