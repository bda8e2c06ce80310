Imports System.Reflection

''' <summary>The airport lookup, opened from the main window.</summary>
Public Class LookupTests

    ''' <summary>
    ''' Every helper and assertion here goes through this shared default instance, so they all see
    ''' the same lookup form the main window put in its panel.
    ''' </summary>
    Private ReadOnly Property Lookup As formLookup
        Get
            Return DestinationFinder.My.MyProject.Forms.formLookup
        End Get
    End Property

    ''' <summary>
    ''' Ticks one radio button and unticks the other according to AllWords, clicks search, and
    ''' returns the first cell of each grid row in grid order.
    ''' </summary>
    Private Function Search(ByVal Words As String, ByVal AllWords As Boolean) As List(Of String)
        Lookup.TextBox1.Text = Words
        Lookup.RadioButton2.Checked = AllWords
        Lookup.RadioButton3.Checked = Not AllWords
        Lookup.Button1.PerformClick()
        Return Lookup.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToList()
    End Function

    <Fact>
    Public Sub FindsByAllOrAnyWordAndSetsTheStart()
        Dim F As Form1 = StartWithFSX()
        F.ToolStripButton3.PerformClick()
        ' KLAX is the first airport of the data.
        Assert.Equal(New List(Of String) From {"KLAX"}, Search("Los Angeles", True))
        Dim Found As List(Of String) = Nothing
        ' Needing both words finds nothing and shows a message, so that search runs under
        ' Answering; the any-word search then lists both airports, KLAX first.
        Answering(Sub() Found = Search("Monica Angeles", True))
        Assert.Empty(Found)
        Assert.Equal(New List(Of String) From {"KLAX", "KSMO"}, Search("Monica Angeles", False))
        ' Selecting row 1, KSMO, is what fills the details box.
        Lookup.DataGridView1.Rows(1).Selected = True
        Assert.Contains("Santa Monica Muni", Lookup.RichTextBox1.Text)
        ' The double-click handler is private, so reflection calls it with a left double click;
        ' the assertion shows it copies the row's ID into the main window's start box.
        Dim DoubleClick As MethodInfo = GetType(formLookup).GetMethod("DataGridView1_MouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        DoubleClick.Invoke(Lookup, New Object() {Lookup.DataGridView1, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
        Assert.Equal("KSMO", F.ComboBox4.Text)
        Lookup.ToolStripMenuItem2.PerformClick()
        Assert.Equal("KSMO", F.ComboBox5.Text)
        ' Button2 leaves the lookup and brings back the main search panel, so TableLayoutPanel25
        ' shows and Panel1 hides.
        Lookup.Button2.PerformClick()
        Assert.True(F.TableLayoutPanel25.Visible)
        Assert.False(F.Panel1.Visible)
    End Sub

    <Fact>
    Public Sub SecondRowShowsItsDetailsAndItsMenuSetsTheDestination()
        Dim F As Form1 = StartWithFSX()
        F.ToolStripButton3.PerformClick()
        Search("Monica Angeles", False)
        Lookup.DataGridView1.CurrentCell = Lookup.DataGridView1.Rows(0).Cells(0)
        ' Moving the current cell from row 0 to row 1 makes a real change of current row, which
        ' the details box then follows.
        Lookup.DataGridView1.CurrentCell = Lookup.DataGridView1.Rows(1).Cells(0)
        Assert.Contains("Santa Monica Muni", Lookup.RichTextBox1.Text)
        Dim Click As MethodInfo = GetType(formLookup).GetMethod("DataGridView1_CellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' A right click on row 1 through the private handler opens the row menu, whose
        ' ToolStripMenuItem2 sets the destination box.
        Click.Invoke(Lookup, New Object() {Lookup.DataGridView1, New DataGridViewCellMouseEventArgs(1, 1, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))})
        Assert.True(Lookup.ContextMenuStrip1.Visible)
        Lookup.ToolStripMenuItem2.PerformClick()
        ' The menu is closed so it does not stay open over the checks that follow.
        Lookup.ContextMenuStrip1.Close()
        Assert.Equal("KSMO", F.ComboBox5.Text)
        ' Deselecting the only selected row leaves its details shown.
        Lookup.DataGridView1.ClearSelection()
        Assert.Contains("Santa Monica Muni", Lookup.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub NoMatchAndUnknownCityShowTheMessages()
        Dim F As Form1 = StartWithFSX()
        F.ToolStripButton3.PerformClick()
        Dim Texts = Answering(Sub() Search("Zanzibar", True))
        Assert.Equal(New List(Of String) From {"No matches found"}, Texts)
        ' With an unknown city and an empty search term, the city is reported first and Label1 is
        ' left empty.
        Lookup.ComboBox1.Text = "Atlantis"
        Texts = Answering(Sub() Search("", True))
        Assert.Single(Texts)
        Assert.StartsWith("‘Atlantis’ is not in the database of cities.", Texts(0))
        Assert.Equal("", Lookup.Label1.Text)
        ' Button3 clears the city box, after which an empty search term on its own gives the
        ' missing-term message.
        Lookup.Button3.PerformClick()
        Assert.Equal("", Lookup.ComboBox1.Text)
        Texts = Answering(Sub() Search("", True))
        Assert.Single(Texts)
        Assert.StartsWith("You must enter a search term", Texts(0))
    End Sub

End Class
