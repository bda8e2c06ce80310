''' <summary>The main window's other controls: openers, random airports, degree menu, filter helpers.</summary>
Public Class MainControlsTests

    <Fact>
    Public Sub RandomStartAndDestinationMeetTheCriteria()
        Dim F As Form1 = StartWithFSX()
        ' Index 1 of the country list is Canada, per the start-up test's item list, and CYVR is
        ' its only airport here, hence "1 hits" in the tooltip.
        F.ComboBox1.SelectedIndex = 1
        F.ToolStripButton5.PerformClick()
        Assert.Equal("CYVR", F.ComboBox4.Text)
        Assert.Contains("1 hits", F.ToolStripButton5.ToolTipText)
        ' Index 2 is United States; with CheckBox12 also ticked, the random destination comes out
        ' as KLAX.
        F.ComboBox1.SelectedIndex = 2
        F.CheckBox12.Checked = True
        F.ToolStripButton6.PerformClick()
        Assert.Equal("KLAX", F.ComboBox5.Text)
        ' 20000 in TextBox1 leaves no airport meeting the criteria, so the random button reports
        ' that as its only message.
        F.TextBox1.Text = "20000"
        Dim Texts = Answering(Sub() F.ToolStripButton6.PerformClick())
        Assert.Equal(New List(Of String) From {"No airports matched your criteria."}, Texts)
    End Sub

    <Fact>
    Public Sub MustHaveBoxUnticksItsTwins()
        Dim F As Form1 = StartWithFSX()
        ' Ticking one box clears others tied to it: CheckBox6 clears CheckBox17 but keeps
        ' CheckBox14, and CheckBox2 clears both CheckBox14 and CheckBox15.
        F.CheckBox14.Checked = True
        F.CheckBox15.Checked = True
        F.CheckBox17.Checked = True
        F.CheckBox6.Checked = True
        Assert.False(F.CheckBox17.Checked)
        Assert.True(F.CheckBox14.Checked)
        F.CheckBox2.Checked = True
        Assert.False(F.CheckBox14.Checked Or F.CheckBox15.Checked)
    End Sub

    <Fact>
    Public Sub DegreeChoiceIsStoredAndReadBack()
        Dim F As Form1 = StartWithFSX()
        ' ToolStripMenuItem14 stores DegreeDisplay 2 and takes the tick from ToolStripMenuItem12;
        ' after Restart the tick is rebuilt from the stored setting.
        F.ToolStripMenuItem14.PerformClick()
        Assert.Equal(2, DestinationFinder.My.Settings.DegreeDisplay)
        Assert.False(F.ToolStripMenuItem12.Checked)
        F = Restart()
        Assert.True(F.ToolStripMenuItem14.Checked)
        Assert.False(F.ToolStripMenuItem12.Checked)
    End Sub

    <Fact>
    Public Sub AirportTooltipShowsThePositionInTheChosenFormat()
        Dim Formats() As String = {"N 33.942536°, W 118.408075°", "N 33° 56.552', W 118° 24.484'", "N 33° 56' 33.1"", W 118° 24' 29.1"""}
        ' StartCriteria 2 with Airport KLAX makes the start restore KLAX, so Label8 carries KLAX's
        ' tooltip from the outset.
        Dim F As Form1 = StartWithFSX(Sub()
                                          DestinationFinder.My.Settings.StartCriteria = 2
                                          DestinationFinder.My.Settings.Airport = "KLAX"
                                      End Sub)
        ' Items 12, 13 and 14 match Formats by index; for example 0.942536° × 60 = 56.552', and
        ' 0.552' × 60 ≈ 33.1".
        For i As Integer = 0 To 2
            Dim Items() As ToolStripMenuItem = {F.ToolStripMenuItem12, F.ToolStripMenuItem13, F.ToolStripMenuItem14}
            Items(i).PerformClick()
            Assert.Contains(Formats(i), F.ToolTip2.GetToolTip(F.Label8))
        Next
        ' After Restart the last choice, seconds, is read back from settings and used for the
        ' tooltip.
        F = Restart()
        Assert.Contains(Formats(2), F.ToolTip2.GetToolTip(F.Label8))
    End Sub

    <Fact>
    Public Sub OpenersPutTheirFormInPanel1()
        Dim F As Form1 = StartWithFSX()
        ' Each opener shows its form inside Panel1 and hides the search panel, and the form's own
        ' close button brings the search panel back.
        F.ToolStripButton2.PerformClick()
        Assert.True(F.Panel1.Visible)
        Assert.False(F.TableLayoutPanel25.Visible)
        Assert.Contains(DestinationFinder.My.MyProject.Forms.formDatabase, F.Panel1.Controls.Cast(Of Control)())
        DestinationFinder.My.MyProject.Forms.formDatabase.Button7.PerformClick()
        Assert.True(F.TableLayoutPanel25.Visible)
        F.ToolStripButton3.PerformClick()
        Assert.Contains(DestinationFinder.My.MyProject.Forms.formLookup, F.Panel1.Controls.Cast(Of Control)())
        F.ToolStripButton1.PerformClick()
        ' Opening Options leaves it as the only control in Panel1, so the forms opened before it
        ' are not kept beside it.
        Assert.Equal(New Control() {DestinationFinder.My.MyProject.Forms.formOptions}, F.Panel1.Controls.Cast(Of Control)().ToArray())
        DestinationFinder.My.MyProject.Forms.formOptions.Button2.PerformClick()
        Assert.False(F.Panel1.Visible)
        Assert.True(F.TableLayoutPanel25.Visible)
    End Sub

End Class
