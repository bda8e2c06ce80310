Imports DestinationFinder.modFunctions
Imports System.Drawing.Drawing2D
Imports System.IO

Partial Public Class formOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the settings page identified by Choice before saving. Choice matches the Tag of
    ''' that page's node and panel. False means a message has been shown and the user stays on the
    ''' page. Choices not listed here fall out of the If chain and get the default return value
    ''' False.
    ''' </summary>
    Public Function CheckPanels(ByRef Choice As Short) As Boolean

        'Checks that everything is OK on each panel when the 'Save' button is clicked

        'No checks required
        If Choice = 0 Or Choice = 99 Then
            Return True 'All array option
        ElseIf Choice = 1 Then '"No array" option
            Return True
        ElseIf Choice = 2 Then '"Most frequently used items" option
            Return True
        ElseIf Choice = 3 Then '"Most recently used items" option
            If RadioButton3.Checked And ComboBox1.SelectedIndex = -1 Then
                MsgBox("If you want to load one of your saved scenarios each time the program starts, then you must choose one of them from the drop-down list.")
                Return False
            End If
            Return True

        ElseIf Choice = 4 Then  'Travel Time & Fuel Required/Flight Time defaults on Calculations tab

            ' Comparing a String to Nothing with = is also true for empty text, so this catches
            ' empty boxes. A box holding only spaces passes.
            If TextBox3.Text = Nothing Or TextBox4.Text = Nothing Or TextBox5.Text = Nothing Or TextBox6.Text = Nothing Or _
TextBox7.Text = Nothing Or TextBox8.Text = Nothing Or TextBox9.Text = Nothing Then

                MsgBox("You cannot leave any of these boxes blank.")
                Return False
            End If

            ' Only the description boxes are checked for '#'. The number boxes are checked by CInt
            ' below.
            If InStr(TextBox3.Text, "#") > 0 Or InStr(TextBox5.Text, "#") > 0 Or InStr(TextBox7.Text, "#") > 0 Or InStr(TextBox9.Text, "#") > 0 Then
                MsgBox("You cannot use the hash sign (#) as part of a description.")
                Return False
            End If

            'First, check that the "Time per pound" box is equal to a whole number.
            Try
                ' The value is discarded; all that matters is whether CInt throws. That lets the
                ' later comparisons convert the same text without a Try.
                Dim NumCheck As Integer = CInt(TextBox4.Text)
            Catch ex As Exception
                MsgBox("Use a whole number for the value in the second box.")
                Return False
            End Try

            'Then, check that the "Time per hour" box is equal to a whole number.
            Try
                Dim NumCheck As Integer = CInt(TextBox6.Text)
            Catch ex As Exception
                MsgBox("Use a whole number for the value in the fourth box.")
                Return False
            End Try

            'Then, check that the "Fuel Flow per hour" box is equal to a whole number.
            Try
                Dim NumCheck As Integer = CInt(TextBox8.Text)
            Catch ex As Exception
                MsgBox("Use a whole number for the value in the sixth box.")
                Return False
            End Try

            'Then we know that they are all whole numbers, if the program has not yet exited.

            'Next, check that the second box is larger than the fourth.
            If CInt(TextBox4.Text) <= CInt(TextBox6.Text) Then
                ' With the next check, the three values must strictly decrease. For example, 30,
                ' 20, 10 passes, but 30, 20, 20 fails.
                MsgBox("The value in the second box must be greater than the value in the fourth box.")
                Return False
            End If

            'Next, check that the fourth box is larger than the sixth.
            If CInt(TextBox6.Text) <= CInt(TextBox8.Text) Then
                MsgBox("The value in the fourth box must be greater than the value in the sixth box.")
                Return False
            End If

            'By doing the checks like this, it means that the user only gets one 'problem' at once which makes the process less irritating.

            Return True

        ElseIf Choice = 5 Then  'Fuel/Time Penalties default on Calculations tab

            Return True

        ElseIf Choice = 6 Then  'Save data as a ... on Calculations tab

            ' An empty path is accepted. Only a path that has been typed must already exist.
            If TextBox2.Text <> Nothing Then
                If IO.File.Exists(TextBox2.Text) = False Then
                    MsgBox("The file you specified in the box does not appear to exist. Use the Browse button to navigate to a file where you " & _
                           "want to save the Airport details.")
                    Return False
                End If

            End If

            Return True

        ElseIf Choice = 7 Then  'Basic Flight Times on Navigation default tab
            If TextBox10.Text = Nothing Or TextBox11.Text = Nothing Or TextBox12.Text = Nothing Or TextBox13.Text = Nothing Or _
TextBox14.Text = Nothing Or TextBox15.Text = Nothing Or TextBox16.Text = Nothing Or TextBox18.Text = Nothing Then

                MsgBox("You cannot leave any of these boxes blank.")
                Return False
            End If

            If InStr(TextBox10.Text, "#") > 0 Or InStr(TextBox12.Text, "#") > 0 Or InStr(TextBox14.Text, "#") > 0 Or InStr(TextBox16.Text, "#") > 0 Or InStr(TextBox18.Text, "#") > 0 Then
                MsgBox("You cannot use the hash sign (#) as part of a description.")
                Return False
            End If

            'First, check that the "Time per NM >50%" box is equal to a whole number.
            ' These boxes are saved as Short, so a number outside -32768 to 32767 is refused here.
            Try
                Dim NumCheck As Short = CShort(TextBox11.Text)
            Catch ex As Exception
                MsgBox("Use a whole number for the value in the second box.")
                Return False
            End Try

            'Then, check that the "Time per NM 50%-10%" box is equal to a whole number.
            Try
                Dim NumCheck As Short = CShort(TextBox13.Text)
            Catch ex As Exception
                MsgBox("Use a whole number for the value in the fourth box.")
                Return False
            End Try

            'Then, check that the "Time per NM<10%" box is equal to a whole number.
            Try
                Dim NumCheck As Short = CShort(TextBox15.Text)
            Catch ex As Exception
                MsgBox("Use a whole number for the value in the sixth box.")
                Return False
            End Try

            'Then we know that they are all whole numbers, if the program has not yet exited.

            'Next, check that the second box is larger than the fourth box.
            If CInt(TextBox11.Text) <= CInt(TextBox13.Text) Then
                MsgBox("The value in the second box must be greater than the value in the fourth box.")
                Return False
            End If

            'Next, check that the fourth box is larger than the sixth box.
            If CInt(TextBox13.Text) <= CInt(TextBox15.Text) Then
                MsgBox("The value in the fourth box must be greater than the value in the sixth box.")
                Return False
            End If

            'Next, check that the sixth box is above zero.
            If CInt(TextBox15.Text) <= 0 Then
                ' With the two checks above, all three values must be at least 1. The smallest set
                ' that passes is 3, 2, 1.
                MsgBox("The value in the sixth box must be greater than zero.")
                Return False
            End If

            Return True

        ElseIf Choice = 8 Then  'Additional Flight Times on Navigation default tab
            If TextBox19.Text = Nothing Or TextBox20.Text = Nothing Or TextBox21.Text = Nothing Or TextBox22.Text = Nothing Or _
TextBox23.Text = Nothing Or TextBox24.Text = Nothing Or TextBox25.Text = Nothing Then

                MsgBox("You cannot leave any of these boxes blank.")
                Return False
            End If

            ' TextBox24 and TextBox25 are left out here because they must hold numbers and are
            ' checked below.
            If InStr(TextBox19.Text, "#") > 0 Or InStr(TextBox20.Text, "#") > 0 Or InStr(TextBox21.Text, "#") > 0 Or InStr(TextBox22.Text, "#") > 0 Or InStr(TextBox23.Text, "#") > 0 Then
                MsgBox("You cannot use the hash sign (#) as part of a description.")
                Return False
            End If

            'First, check that the "Minimum point percentage for 'Normal' areas" box is equal to a whole number.
            Try
                Dim NumCheck As Integer = CInt(TextBox24.Text)
            Catch ex As Exception
                MsgBox("Use a whole number between 51 and 100 (inclusive) for the value in the sixth box.")
                Return False
            End Try

            'Then, check that the "Maximum point percentage for 'Compressed' areas" box is equal to a whole number.
            Try
                Dim NumCheck As Integer = CInt(TextBox25.Text)
            Catch ex As Exception
                MsgBox("Use a whole number between 0 and 50 (inclusive) for the value in the seventh box.")
                Return False
            End Try

            ' The two ranges do not overlap, so the 'Normal' minimum is always above the
            ' 'Compressed' maximum, at closest 51 and 50.
            If CInt(TextBox24.Text) < 51 Or CInt(TextBox24.Text) > 100 Then
                MsgBox("Use a whole number between 51 and 100 (inclusive) for the value in the sixth box.")
                Return False
            End If

            If CInt(TextBox25.Text) < 0 Or CInt(TextBox25.Text) > 50 Then
                MsgBox("Use a whole number between 0 and 50 (inclusive) for the value in the seventh box.")
                Return False
            End If

            Return True

        ElseIf Choice = 9 Then  'Fuels on Navigation default tab
            If TextBox17.Text = Nothing Then
                MsgBox("You cannot leave this box blank.")
                Return False
            End If


            If InStr(TextBox17.Text, "#") > 0 Then
                MsgBox("You cannot use the hash sign (#) as part of the description.")
                Return False
            End If

            Return True

        ElseIf Choice = 25 Then  'Paths on Database default tab
            If CheckPaths() = True Then
                Return True
            Else
                Return False
            End If

        ElseIf Choice = 10 Then  'Types of User-generated Waypoints on Database default tab
            Return True

        ElseIf Choice = 11 Then  'Types of ICAO Registers on Database default tab
            Return True

        ElseIf Choice = 13 Then  'Types of Known Airports on Database default tab
            Return True

        ElseIf Choice = 14 Then  'Import Data from HighEnergy on Database default tab
            Return True

        ElseIf Choice = 18 Then   'Options when Searching for Near Airports individually...one at a time on Airports default tab
            'User has starting location set to: None
            Return True

        ElseIf Choice = 19 Then   'Options when Searching for Near Airports individually...one at a time on Airports default tab
            'User has starting location set to: Most recently used item
            Return True

        ElseIf Choice = 22 Then   'Options when Searching for Near Airports for User-generated Waypoints on Database default tab
            'User has starting location set to: List of my starting locations
            Return True

        ElseIf Choice = 24 Then   'Abbreviation for User-generated Waypoints on Database default tab
            Return True

        End If

    End Function

    Public Sub HideAllPanels()

        ' Declaring the loop variable As TableLayoutPanel casts every child of Panel2. Any other
        ' kind of control placed there throws InvalidCastException.
        For Each Pnl As TableLayoutPanel In Me.Panel2.Controls
            If Pnl.Visible = True Then
                Pnl.Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows only the first panel whose Tag equals Choice, and shows nothing if none matches. The
    ''' other panels keep their current visibility.
    ''' </summary>
    Public Sub ShowPanel(ByRef Choice As Short)

        For Each Pnl As TableLayoutPanel In Me.Panel2.Controls
            ' A Tag that is text but not a number makes CShort throw.
            If CShort(Pnl.Tag) = Choice Then
                Pnl.Visible = True
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Searches only the top-level nodes and their direct children, so deeper nodes are never
    ''' selected. With no match, the selection stays as it was.
    ''' </summary>
    Public Sub ReturnToOriginalNode(ByRef Choice As Short)

        'Used to return to the user's original selection after making an alternative selection

        RemoveHandler TreeView1.AfterSelect, AddressOf TreeView1_AfterSelect

        ' ints stays in step with Nod, so TreeView1.Nodes(ints) below is the same node as Nod.
        Dim ints As Short = 0
        Dim Subs As Boolean = False

        For Each Nod As TreeNode In Me.TreeView1.Nodes
            If CShort(Nod.Tag) = Choice Then
                Me.TreeView1.SelectedNode = Nod
                Exit For
            Else
                'Wasn't the parent, check the child nodes, if any
                If TreeView1.Nodes(ints).Nodes.Count > 0 Then
                    For Each Subnod As TreeNode In TreeView1.Nodes(ints).Nodes
                        If CShort(Subnod.Tag) = Choice Then
                            TreeView1.SelectedNode = Subnod
                            ' Subs carries the match out of the inner loop so the outer loop stops
                            ' too.
                            Subs = True
                            Exit For
                        End If
                    Next
                    If Subs = True Then
                        Exit For
                    End If
                End If
            End If
            ints += 1
        Next

        ' AfterSelect is detached during the search so that setting SelectedNode in code does not
        ' run TreeView1_AfterSelect again.
        AddHandler TreeView1.AfterSelect, AddressOf TreeView1_AfterSelect

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Settings are saved before the form closes, so changes made on any page persist.
        My.Settings.Save()

        HideAllPanels()

        ' This form is hosted inside Form1.Panel1. It is taken out of that panel and Form1's main
        ' layout is shown again.
        Me.Close()
        Form1.Panel1.Visible = False
        Form1.Panel1.Controls.Remove(Me)
        Form1.TableLayoutPanel25.Visible = True

    End Sub

    Private Sub Label31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Caller is 1 here for the interface font, and 2 in Button5_Click for the grid font.
        Caller = 1

        FontDialog1.ShowApply = True
        FontDialog1.ShowEffects = False
        FontDialog1.ShowColor = False

        FontDialog1.Font = My.Settings.FontInterface

        Dim Result As New DialogResult

        Result = FontDialog1.ShowDialog

        If Result = System.Windows.Forms.DialogResult.OK Then
            My.Settings.FontInterface = Me.FontDialog1.Font
            ' While CheckBox2 is checked, the grid font follows the interface font.
            If Me.CheckBox2.Checked = True Then
                My.Settings.FontResultsGrid = Me.FontDialog1.Font
            End If
            My.Settings.Save()
        End If

        ' These calls run whatever the dialog returned, so after Cancel the forms show the font
        ' already stored in settings.
        ApplyNewFontForm1(My.Settings.FontInterface)
        ApplyNewFontformOptions(My.Settings.FontInterface)
        ApplyNewFontformAbout(My.Settings.FontInterface)
        ApplyNewFontformDatabase(My.Settings.FontInterface)
        ApplyNewFontformLookup(My.Settings.FontInterface)
        ApplyNewFontformResultsGrid(My.Settings.FontInterface)

        If Me.CheckBox2.Checked = True Then
            ApplyNewFontDataGridViews(My.Settings.FontResultsGrid)
        End If

    End Sub

    ''' <summary>
    ''' Checking the box ties the grid font to the interface font and disables the grid-only font
    ''' controls, Button5 and Button7.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

        If Me.CheckBox2.Checked = True Then
            Me.Label33.Enabled = False
            Me.Button5.Enabled = False
            Me.Label35.Enabled = False
            Me.Button7.Enabled = False
        Else
            Me.Label33.Enabled = True
            Me.Button5.Enabled = True
            Me.Label35.Enabled = True
            Me.Button7.Enabled = True
        End If

        If Me.CheckBox2.Checked = True Then
            My.Settings.FontResultsGrid = My.Settings.FontInterface
            My.Settings.FontSame = True
            My.Settings.Save()
            ApplyNewFontDataGridViews(My.Settings.FontResultsGrid)
        Else
            ' When the box is unchecked, FontSame changes only in memory. It is written at the
            ' next My.Settings.Save, such as the one in Button2_Click_1.
            My.Settings.FontSame = False
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Caller = 2

        FontDialog1.ShowApply = True
        FontDialog1.ShowEffects = False
        FontDialog1.ShowColor = False

        Me.FontDialog1.Font = My.Settings.FontResultsGrid
        ' The results grid form is shown or brought forward so the grid font can be seen while
        ' choosing.
        If formResultsGrid.Created = False Then
            formResultsGrid.Show()
        Else
            formResultsGrid.Focus()
        End If

        Dim Result As New DialogResult

        Result = FontDialog1.ShowDialog

        If Result = System.Windows.Forms.DialogResult.OK Then
            My.Settings.FontResultsGrid = Me.FontDialog1.Font
            My.Settings.Save()
        End If

        ApplyNewFontDataGridViews(My.Settings.FontResultsGrid)

        Form1.Focus()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        My.Settings.FontInterface = My.Settings.FontInterfaceDefault

        ApplyNewFontForm1(My.Settings.FontInterface)
        ApplyNewFontformOptions(My.Settings.FontInterface)
        ApplyNewFontformAbout(My.Settings.FontInterface)
        ApplyNewFontformDatabase(My.Settings.FontInterface)
        ApplyNewFontformLookup(My.Settings.FontInterface)
        ApplyNewFontformResultsGrid(My.Settings.FontInterface)

        If Me.CheckBox2.Checked = True Then
            ' When the fonts are tied, the grid font is reset to its own default, not to the
            ' interface default.
            My.Settings.FontResultsGrid = My.Settings.FontResultsGridDefault
            ApplyNewFontDataGridViews(My.Settings.FontResultsGrid)
        End If

        If Me.CheckBox2.Checked = False Then
            MsgBox("The default font of the interface has been restored.")
        Else
            MsgBox("The default font of the interface and the results grids has been restored.")
        End If

        My.Settings.Save()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        My.Settings.FontResultsGrid = My.Settings.FontResultsGridDefault
        My.Settings.Save()
        ApplyNewFontDataGridViews(My.Settings.FontResultsGrid)

        MsgBox("The default font of the results grids has been restored.")

    End Sub

    ''' <summary>
    ''' Moves the selected entries of each list box to the other one in a single click. ListBox1
    ''' mirrors Hard and ListBox2 mirrors Soft index for index. That holds because both lists are
    ''' refilled from the front of the compacted arrays below.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Dim ints1 As Short = 1
        Dim ints2 As Short = 1

        ' The counts are Short, so more than 32,767 items throws an OverflowException.
        Dim Count1 As Short = ListBox1.Items.Count
        Dim Count2 As Short = ListBox2.Items.Count

        Dim CountSel1 As Short = ListBox1.SelectedIndices.Count
        Dim CountSel2 As Short = ListBox2.SelectedIndices.Count

        Dim ints As Short
        Dim selids As Short
        Dim lastno As Short

        'Work out which items are no longer shown on list box 1 and then remove them from the array used to populate list box 1. 
        'However, also add them to the array used to populate list box 2.

        If CountSel1 > 0 Then   'User has selected something from list box 1. 
            For ints = 0 To CountSel1 - 1
                ' Moved items go after the existing entries. With Count2 = 3 and two items
                ' selected, they land in Soft(3) and Soft(4). Soft must therefore hold at least
                ' Count2 + CountSel1 entries. The gap left in Hard is closed after sorting.
                selids = ListBox1.SelectedIndices(ints)

                'Add to soft array so the moved items are added after the last item (i.e. Count2) that currently exists.
                'Also takes into account the number of items added in so far.

                Soft(Count2 + ints2 - 1) = Hard(selids)

                'Now remove from hard array so otd items are removed from that array.           
                Hard(selids) = Nothing

                ints2 += 1
            Next
        End If

        'Work out which items are no longer shown on list box 2 and then remove them from the array used to populate list box 2. 
        'However, also add them to the array used to populate list box 1.

        If CountSel2 > 0 Then   'User has selected something from list box 2. 
            For ints = 0 To CountSel2 - 1
                ' Same scheme in the other direction. Hard must hold at least Count1 + CountSel2
                ' entries.
                selids = ListBox2.SelectedIndices(ints)

                'Add to hard array so the moved items are added after the last item (i.e. Count1) that currently exists.
                'Also takes into account the number of items added in so far.
                Hard(Count1 + ints1 - 1) = Soft(selids)

                'Now remove from soft array so nrg items are removed from that array.           
                Soft(selids) = Nothing

                ints1 += 1
            Next
        End If

        'Sort the arrays here so we always have non-empty entries at the top of the array - makes testing much easier.

        Array.Sort(Hard)

        ' Array.Sort puts Nothing entries first. This loop moves each later entry up into the
        ' first empty slot and keeps the sorted order. For example, {Nothing, Nothing, A, B, C}
        ' becomes {A, B, C, Nothing, Nothing}.
        For ints = 0 To Hard.GetUpperBound(0)
            If Hard(ints) = Nothing Then
                For lastno = ints To Hard.GetUpperBound(0)
                    If Hard(lastno) <> Nothing Then
                        Hard(ints) = Hard(lastno)
                        Hard(lastno) = Nothing
                        Exit For
                    End If
                Next
            End If
        Next

        Array.Sort(Soft)

        For ints = 0 To Soft.GetUpperBound(0)
            If Soft(ints) = Nothing Then
                For lastno = ints To Soft.GetUpperBound(0)
                    If Soft(lastno) <> Nothing Then
                        Soft(ints) = Soft(lastno)
                        Soft(lastno) = Nothing
                        Exit For
                    End If
                Next
            End If
        Next

        'Populate ListBox 1 with the updated Hard array
        ListBox1.Items.Clear()
        ' With 5 items, 2 moved out and 1 moved in, ListBox1 gets 4 entries, Hard(0) to Hard(3).
        For ints = 0 To Count1 - CountSel1 + CountSel2 - 1
            ListBox1.Items.Add(Hard(ints))
        Next

        'Populate ListBox 2 with the updated Soft array
        ListBox2.Items.Clear()
        For ints = 0 To Count2 - CountSel2 + CountSel1 - 1
            ListBox2.Items.Add(Soft(ints))
        Next

    End Sub

    ''' <summary>
    ''' The page being left is checked first (CheckPanels); with a mistake on it, that page stays
    ''' shown and selected. Otherwise the chosen node's page is shown.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        If CheckPanels(CurrentSelection) = False Then
            ReturnToOriginalNode(CurrentSelection)
            Exit Sub
        End If
        CurrentSelection = CShort(e.Node.Tag)
        HideAllPanels()
        ShowPanel(CurrentSelection)
    End Sub

    ''' <summary>
    ''' Each path given must be an existing folder. The FS9, FSX and FS2002 paths are then stored.
    ''' </summary>
    Function CheckPaths() As Boolean
        For Each Box As TextBox In New TextBox() {TextBox29, TextBox30, TextBox31}
            If Box.Text <> "" AndAlso Directory.Exists(Box.Text) = False Then
                MsgBox("The folder " & Box.Text & " does not exist. Use the 'Browse' button to choose your FS root folder, or leave the box empty.")
                Box.Focus()
                Return False
            End If
        Next
        My.Settings.FS9Path = TextBox29.Text
        My.Settings.FSXPath = TextBox30.Text
        My.Settings.FS2002Path = TextBox31.Text
        Return True
    End Function

    ''' <summary>
    ''' Fills every page from the settings, so that Save reads no empty box, and shows the page of
    ''' the selected node (FS paths when none is chosen yet).
    ''' </summary>
    Private Sub formOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyNewFontformOptions(My.Settings.FontInterface)

        TextBox29.Text = My.Settings.FS9Path
        TextBox30.Text = My.Settings.FSXPath
        TextBox31.Text = My.Settings.FS2002Path

        ' The start-up scenarios are the titles of the main window's saved scenarios.
        For x As Integer = 0 To NoOfScenarios
            ComboBox1.Items.Add(ScenarioArray(x, 0))
        Next
        ComboBox1.SelectedIndex = ComboBox1.FindStringExact(My.Settings.StartSituation)
        RadioButton3.Enabled = (NoOfScenarios > -1)
        RadioButton1.Checked = (My.Settings.StartCriteria = 1)
        RadioButton2.Checked = (My.Settings.StartCriteria = 2)
        RadioButton3.Checked = (My.Settings.StartCriteria = 3)

        TextBox2.Text = My.Settings.SaveAirportDetailsPath

        CheckBox1.Checked = My.Settings.ToolTipsEnabled
        NumericUpDown1.Value = My.Settings.ToolTipsDuration
        NumericUpDown2.Value = My.Settings.ToolTipsDelay
        CheckBox6.Checked = My.Settings.ToolTipsEnabledAirportInfo
        NumericUpDown4.Value = My.Settings.ToolTipsDelayAirportInfo
        NumericUpDown5.Value = My.Settings.ToolTipsDurationAirportInfo
        CheckBox6_CheckedChanged(CheckBox6, EventArgs.Empty)

        ' The box is set without its handler, which would save and apply the fonts again.
        RemoveHandler CheckBox2.CheckedChanged, AddressOf CheckBox2_CheckedChanged
        CheckBox2.Checked = My.Settings.FontSame
        AddHandler CheckBox2.CheckedChanged, AddressOf CheckBox2_CheckedChanged
        Label33.Enabled = Not CheckBox2.Checked
        Button5.Enabled = Not CheckBox2.Checked
        Label35.Enabled = Not CheckBox2.Checked
        Button7.Enabled = Not CheckBox2.Checked
        CheckBox4.Checked = My.Settings.FontAutoSize
        CheckBox5.Checked = Not My.Settings.FontAutoSize

        RadioButton5.Checked = My.Settings.ResultsGridSingleRowChosen
        RadioButton4.Checked = Not My.Settings.ResultsGridSingleRowChosen
        RadioButton6.Checked = My.Settings.ResultsGridHideEmptyColumns
        RadioButton7.Checked = Not My.Settings.ResultsGridHideEmptyColumns
        RadioButton8.Checked = Not My.Settings.ProgressBarHide
        RadioButton9.Checked = My.Settings.ProgressBarHide
        NumericUpDown3.Value = My.Settings.MaxResults

        ' ALLCOUNTRIES.TXT is written by the Database Creator.
        If File.Exists("ALLCOUNTRIES.TXT") Then
            Dim Excluded() As String = My.Settings.ExcludedCountries.Split(","c)
            For Each Country As String In File.ReadAllLines("ALLCOUNTRIES.TXT")
                If Country <> "" Then CheckedListBox1.Items.Add(Country, Array.IndexOf(Excluded, Country) > -1)
            Next
        End If

        TextBox3.Text = My.Settings.DescSizeDescVeryLarge
        TextBox4.Text = My.Settings.DescSizeBoundaryLarge
        TextBox5.Text = My.Settings.DescSizeDescLarge
        TextBox6.Text = My.Settings.DescSizeBoundaryMedium
        TextBox7.Text = My.Settings.DescSizeDescMedium
        TextBox8.Text = My.Settings.DescSizeBoundarySmall
        TextBox9.Text = My.Settings.DescSizeDescSmall
        TextBox10.Text = My.Settings.DescActivityDescVeryBusy
        TextBox11.Text = My.Settings.DescActivityBoundaryBusy
        TextBox12.Text = My.Settings.DescActivityDescBusy
        TextBox13.Text = My.Settings.DescActivityBoundaryModerate
        TextBox14.Text = My.Settings.DescActivityDescModerate
        TextBox15.Text = My.Settings.DescActivityBoundaryLight
        TextBox16.Text = My.Settings.DescActivityDescLight
        TextBox18.Text = My.Settings.DescActivityDescUnused
        TextBox19.Text = My.Settings.DescTypeDescGA
        TextBox20.Text = My.Settings.DescTypeDescCommercial
        TextBox21.Text = My.Settings.DescTypeDescCargo
        TextBox22.Text = My.Settings.DescTypeDescMilitary
        TextBox23.Text = My.Settings.DescTypeDescMixed
        TextBox24.Text = CInt(My.Settings.DescTypeBoundaryUpper * 100)
        TextBox25.Text = CInt(My.Settings.DescTypeBoundaryLower * 100)
        TextBox17.Text = My.Settings.DescTypeDescClosed
        TextBox27.Text = My.Settings.DescMilitary
        TextBox28.Text = My.Settings.DescCivil

        ' SurfacesUser holds name and category pairs. Hard and Soft are sized so that Button8 can
        ' move every surface into either list.
        SurfacesArray = My.Settings.SurfacesUser.Split(","c)
        ReDim Hard(SurfacesArray.Length)
        ReDim Soft(SurfacesArray.Length)
        For i As Integer = 0 To SurfacesArray.GetUpperBound(0) - 1 Step 2
            If SurfacesArray(i + 1) = "Hard" Then
                Hard(ListBox1.Items.Count) = SurfacesArray(i)
                ListBox1.Items.Add(SurfacesArray(i))
            ElseIf SurfacesArray(i + 1) = "Soft" Then
                Soft(ListBox2.Items.Count) = SurfacesArray(i)
                ListBox2.Items.Add(SurfacesArray(i))
            End If
        Next

        MilitaryArray = My.Settings.MilitaryUser.Split(","c)
        For Each Word As String In MilitaryArray
            If Word <> "" Then ListBox3.Items.Add(Word)
        Next

        If TreeView1.SelectedNode Is Nothing Then TreeView1.SelectedNode = TreeView1.Nodes(0)
        CurrentSelection = CShort(TreeView1.SelectedNode.Tag)
        HideAllPanels()
        ShowPanel(CurrentSelection)
    End Sub

    ''' <summary>Tick all and tick none of the excluded countries.</summary>
    Private Sub TickCountries_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button21.Click, Button22.Click
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(i, sender Is Button21)
        Next
    End Sub

    ''' <summary>Browse for the FS9, FSX and FS2002 root folders.</summary>
    Private Sub BrowseFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button23.Click, Button25.Click, Button27.Click
        Dim Box As TextBox = If(sender Is Button23, TextBox29, If(sender Is Button25, TextBox30, TextBox31))
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Box.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>Open the FS9, FSX and FS2002 root folders, as the Database Creator's buttons do.</summary>
    Private Sub OpenFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button24.Click, Button26.Click, Button28.Click
        Dim Box As TextBox = If(sender Is Button24, TextBox29, If(sender Is Button26, TextBox30, TextBox31))
        If Box.Text = Nothing Or Not Directory.Exists(Box.Text) Then
            MsgBox("The path you specified does not exist. Use the Browse button to find the correct path to your root FS folder.")
            Exit Sub
        End If
        Dim myRunProcess As System.Diagnostics.Process = New System.Diagnostics.Process()
        myRunProcess.StartInfo.FileName = Box.Text
        myRunProcess.Start()
    End Sub

    ''' <summary>Browse for "My file".</summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBox2.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>The airport-details tooltip boxes are used only while that tooltip is on.</summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox6.CheckedChanged
        Label47.Enabled = CheckBox6.Checked
        Label48.Enabled = CheckBox6.Checked
        NumericUpDown4.Enabled = CheckBox6.Checked
        NumericUpDown5.Enabled = CheckBox6.Checked
    End Sub

    ''' <summary>
    ''' CheckBox4 scales the interface font with the window (FontAutoSize), CheckBox5 keeps it;
    ''' one is ticked at a time.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox4.CheckedChanged
        CheckBox5.Checked = Not CheckBox4.Checked
        If My.Settings.FontAutoSize = CheckBox4.Checked Then Exit Sub
        My.Settings.FontAutoSize = CheckBox4.Checked
        If CheckBox4.Checked Then ChangeFontsSize() Else ApplyNewFontForm1(My.Settings.FontInterface)
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox5.CheckedChanged
        CheckBox4.Checked = Not CheckBox5.Checked
    End Sub

End Class
