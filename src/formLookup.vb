' Provides an airport search window: it loads city, state and country lists from text files,
' filters the shared DataArray table by typed words and by those lists, and shows the matches in a
' grid with a details pane. Button1_Click runs the search. It checks the three list boxes, tests
' one DataArray row per run of equal IDs, and adds each match to the grid with its DataArray row
' number in a hidden seventh column. DataGridView1_SelectionChanged reads that number back to
' build the details text. The selection handler is attached only after a search has filled, sorted
' and deselected the grid, and it is detached before any clear. Menu items and a double-click pass
' the chosen ID to Form1's start or destination box, while column widths, order and visibility are
' kept in My.Settings, and Autofit sizes the columns until the form has been closed once.
Imports System.IO
Imports System.Windows.Forms

Public Class formLookup
    ''' <summary>
    ''' Guards DataGridView1_Resize so that it does nothing until Load has finished building the
    ''' grid.
    ''' </summary>
    Dim FormIsInitialised As Boolean = False
    Dim HeaderClickedFlag As Boolean = False
    ''' <summary>
    ''' Set to True whenever either context-menu item passes an airport ID to the main form.
    ''' </summary>
    Dim WarningGiven As Boolean = False

    ''' <summary>
    ''' The double-click and Close handlers are attached here after InitializeComponent has created
    ''' the controls; without these two lines neither a double-click on a row nor the Close button
    ''' would do anything.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        AddHandler DataGridView1.MouseDoubleClick, AddressOf DataGridView1_MouseDoubleClick
        AddHandler Button2.Click, AddressOf Button2_Click
    End Sub

    ''' <summary>
    ''' Every way of closing the form raises this event, so the column layout is always saved and
    ''' the main form's start-airport box gets focus with its text selected, ready to be edited.
    ''' </summary>
    Private Sub formLookup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing the grid changes its selection under Mono, while no row is selected, so the
        ' details handler is detached first.
        RemoveHandler DataGridView1.SelectionChanged, AddressOf DataGridView1_SelectionChanged
        ' Also clears FirstTimeUseLookup, so later openings use the saved widths and Autofit no
        ' longer runs on resize.
        SaveLookupSettings()
        ' Marks the lookup results as gone in the shared flag that other code reads.
        ResultsAreOutLookup = False
        Form1.ComboBox4.Focus()
        Form1.ComboBox4.SelectAll()
    End Sub
    ''' <summary>
    ''' Order matters: the layout is sized while the form is hidden, the filter lists are filled,
    ''' the grid is prepared, and only then is the form shown and, on first use, autofitted.
    ''' </summary>
    Private Sub formLookup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim intTimes As Integer
        Dim strLine As String

        ApplyNewFontformLookup(My.Settings.FontInterface)
        Label1.Font = My.Settings.FontInterface
        Me.Visible = False 'Makes form invisible so user doesn't see it being resized

        Label1.Text = ""
        RichTextBox1.Text = ""
        RadioButton2.Checked = True
        RichTextBox1.SelectionIndent = 10

        'Resize height of the row of the TableLayoutPanel to prevent too much empty space
        Dim RowHeight As Int16 = Form1.Button2.Height + Button1.Margin.Top + Button1.Margin.Bottom
        'Resize width of first 2 columns of the TableLayoutPanel
        Dim ColWidthCombined As Int16 = Form1.Button2.Width + Button1.Margin.Left + Button1.Margin.Right
        ' All six rows get the main form's button height plus this form's button margins. Column 0
        ' gets three times column 1's width. For example, a 25-pixel button with top and bottom
        ' margins of 3 gives 31-pixel rows.
        TableLayoutPanel1.RowStyles(0).Height = RowHeight         'Resizes row height
        TableLayoutPanel1.RowStyles(1).Height = RowHeight
        TableLayoutPanel1.RowStyles(2).Height = RowHeight
        TableLayoutPanel1.RowStyles(3).Height = RowHeight
        TableLayoutPanel1.RowStyles(4).Height = RowHeight
        TableLayoutPanel1.RowStyles(5).Height = RowHeight
        TableLayoutPanel1.ColumnStyles(0).Width = 3 * ColWidthCombined   'Resizes 1st column width  
        TableLayoutPanel1.ColumnStyles(1).Width = ColWidthCombined       'Resizes 2nd column width

        'Adjust margins of text buttons so they line up better
        If Button1.Height > TextBox1.Height Then
            ' CInt rounds the half-difference, and .5 goes to the even integer. A 30-pixel button
            ' beside a 23-pixel text box gives 3.5, which rounds to 4, so the padding becomes (5,
            ' 9, 5, 1): the boxes move down by the same amount that the bottom margin loses.
            Dim Diff As Int32 = CInt((Button1.Height - TextBox1.Height) / 2)
            ' A Diff of 5 brings the bottom margin to 0, and anything larger would make it
            ' negative, so in that case the margins are left unchanged.
            If Diff < 6 Then  'This ensures the width of the empty row in the table layout panel is 1 pixel
                Dim P As New Padding(5, 5 + Diff, 5, 5 - Diff)
                TextBox1.Margin = P
                ComboBox1.Margin = P
                ComboBox2.Margin = P
                ComboBox3.Margin = P
            End If
        End If
        ' Button1_Click and TextBox1_Enter compare against this exact placeholder wording, so any
        ' change to it must be made in all three places.
        TextBox1.Text = "Type in an airport or city name or part of it here"
        ' Each line of the file becomes one list item, in file order and including blank lines;
        ' ReadLine gives Nothing only at the end of the file. The path is the shared Sim prefix
        ' followed by the file name.
        Dim SR As StreamReader = New StreamReader(Sim & "CITIES.TXT")
        ComboBox1.Items.Clear()
        Do
            strLine = SR.ReadLine()
            If (strLine Is Nothing) Then
                Exit Do  'end of file
            End If
            ComboBox1.Items.Add(strLine)
        Loop
        SR.Close()
        ' Button1_Click treats this exact text the same as an empty box, meaning no city filter.
        ComboBox1.Text = "Select a city (optional)"
        SR = New StreamReader(Sim & "STATES.TXT")
        ComboBox2.Items.Clear()
        Do
            strLine = SR.ReadLine()
            If (strLine Is Nothing) Then
                Exit Do  'end of file
            End If
            ComboBox2.Items.Add(strLine)
        Loop
        SR.Close()
        ComboBox2.Text = "Select a state or province (optional)"
        ' The state and country lists are filled the same way, each followed by its own
        ' placeholder, which Button1_Click also recognises.
        SR = New StreamReader(Sim & "COUNTRIES.TXT")
        ComboBox3.Items.Clear()
        Do
            strLine = SR.ReadLine()
            If (strLine Is Nothing) Then
                Exit Do  'end of file
            End If
            ComboBox3.Items.Add(strLine)
        Loop
        SR.Close()
        ComboBox3.Text = "Select a country (optional)"

        ' The grid's columns and visibility must exist before Autofit below reads which columns
        ' are visible.
        InitialiseResults()

        ' Set only after the grid is fully prepared, so Resize events raised during the layout
        ' above cannot autofit a half-built grid.
        FormIsInitialised = True
        Me.Visible = True 'Makes form visible again once it has been resized
        ' On first use the column widths come from the grid's current width, because
        ' InitialiseResults skipped the saved widths.
        If My.Settings.FirstTimeUseLookup Then Autofit()

        ToolTip1.Active = My.Settings.ToolTipsEnabled
        ' The settings hold seconds and the ToolTip expects milliseconds, so a setting of 2
        ' becomes 2000.
        ToolTip1.InitialDelay = My.Settings.ToolTipsDelay * 1000
        ToolTip1.AutoPopDelay = My.Settings.ToolTipsDuration * 1000
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.SetToolTip(Button3, "Clears the box on the left")
        ToolTip1.SetToolTip(Button4, "Clears the box on the left")
        ToolTip1.SetToolTip(Button5, "Clears the box on the left")
        ToolTip1.SetToolTip(Button6, "Clears the whole form")

    End Sub
    ''' <summary>
    ''' Seven columns are created. The seventh is hidden and carries each result's DataArray row
    ''' number, so a selected row can be traced back to its full record after sorting.
    ''' </summary>
    Sub InitialiseResults()

        ResultsAreOutLookup = False
        DataGridView1.ColumnCount = 7
        Dim cellPadding As New Padding(PaddingResultsGrid, PaddingResultsGrid, PaddingResultsGrid, PaddingResultsGrid)
        DataGridView1.ColumnHeadersDefaultCellStyle.Padding = cellPadding
        DataGridView1.DefaultCellStyle.Padding = cellPadding
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

        ' For each display slot from 0 to 5, the first column whose saved index equals that slot
        ' takes it. If two saved indices are equal, only the earlier column is placed and the
        ' other keeps its current position.
        For Index As Int16 = 0 To 5     'Display columns in required order
            If My.Settings.LookupColumn0Index = Index Then
                DataGridView1.Columns(0).DisplayIndex = Index
            ElseIf My.Settings.LookupColumn1Index = Index Then
                DataGridView1.Columns(1).DisplayIndex = Index
            ElseIf My.Settings.LookupColumn2Index = Index Then
                DataGridView1.Columns(2).DisplayIndex = Index
            ElseIf My.Settings.LookupColumn3Index = Index Then
                DataGridView1.Columns(3).DisplayIndex = Index
            ElseIf My.Settings.LookupColumn4Index = Index Then
                DataGridView1.Columns(4).DisplayIndex = Index
            ElseIf My.Settings.LookupColumn5Index = Index Then
                DataGridView1.Columns(5).DisplayIndex = Index
            End If
        Next Index
        
        DataGridView1.Columns(0).HeaderText = "ID"               'Set column header text
        DataGridView1.Columns(1).HeaderText = "Airport Name"
        DataGridView1.Columns(2).HeaderText = "City"
        DataGridView1.Columns(3).HeaderText = "State or Province"
        DataGridView1.Columns(4).HeaderText = "Country"
        DataGridView1.Columns(5).HeaderText = "Description"
        DataGridView1.Columns(6).Visible = False    'Hide 7th column

        If My.Settings.FirstTimeUseLookup = False Then   'Only set column width from saved settings if program has been run already
            DataGridView1.Columns(0).Width = My.Settings.LookupColumn0Width 'Set column width
            DataGridView1.Columns(1).Width = My.Settings.LookupColumn1Width
            DataGridView1.Columns(2).Width = My.Settings.LookupColumn2Width
            DataGridView1.Columns(3).Width = My.Settings.LookupColumn3Width
            DataGridView1.Columns(4).Width = My.Settings.LookupColumn4Width
            DataGridView1.Columns(5).Width = My.Settings.LookupColumn5Width
        End If
        ' The header menu writes the hidden flags straight to the settings, so they are applied on
        ' every opening, first use included.
        If My.Settings.LookupColumn0Hidden Then DataGridView1.Columns(0).Visible = False   'Hide columns if required
        If My.Settings.LookupColumn1Hidden Then DataGridView1.Columns(1).Visible = False
        If My.Settings.LookupColumn2Hidden Then DataGridView1.Columns(2).Visible = False
        If My.Settings.LookupColumn3Hidden Then DataGridView1.Columns(3).Visible = False
        If My.Settings.LookupColumn4Hidden Then DataGridView1.Columns(4).Visible = False
        If My.Settings.LookupColumn5Hidden Then DataGridView1.Columns(5).Visible = False
        DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Sunken 'Single, Outset or Sunken
        DataGridView1.Font = My.Settings.FontResultsGrid
        ApplyNewFontDataGridViews(My.Settings.FontResultsGrid)

    End Sub
    ''' <summary>
    ''' Stores the right-clicked column for ToolStripMenuItem6, which hides exactly that column.
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        If e.Button = MouseButtons.Right Then
            ColumnClicked = e.ColumnIndex
            ContextMenuStrip3.Show(MousePosition)
        End If
    End Sub

    ''' <summary>
    ''' Mono's grid never opens the menu set on a row, so a right click on a row opens it here.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        ' e.RowIndex is -1 for a header cell; the handler above covers that case with the column
        ' menu instead.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then ContextMenuStrip1.Show(MousePosition)
    End Sub

    Private Sub DataGridView1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Resize
        ' Runs only during first use. Once SaveLookupSettings clears the flag on closing, resizing
        ' keeps the user's own widths.
        If My.Settings.FirstTimeUseLookup AndAlso FormIsInitialised Then
            Autofit()
        End If
    End Sub

    Private Sub formLookup_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' The search runs in this order: clear the grid, check the three lists, require at least one
    ''' criterion, scan DataArray, then sort and show the results.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click

        ' Detached before Rows.Clear so that clearing and refilling the grid cannot run the
        ' details handler; it is attached again only when there are results.
        RemoveHandler DataGridView1.SelectionChanged, AddressOf DataGridView1_SelectionChanged

        DataGridView1.Rows.Clear()
        ResultsAreOutLookup = False
        Label1.Text = "Searching ..."
        ' Forces a repaint before the long scan, so the empty grid and "Searching ..." appear
        ' while the UI thread is busy.
        DataGridView1.Update()
        Label1.Update()
        RichTextBox1.Text = ""
        RichTextBox1.Update()
        Dim cityName, stateOrProvince, countryName As String

        Dim index As Short
        ' Empty text and the placeholder both mean no city filter. Otherwise FindStringExact,
        ' which ignores case, finds the list item, and selecting it replaces the typed text with
        ' the list's own spelling; the later exact comparison against DataArray uses that
        ' spelling.
        If ComboBox1.Text = Nothing Then
            ComboBox1.SelectedIndex = -1
        ElseIf ComboBox1.Text = "Select a city (optional)" Then
            ComboBox1.SelectedIndex = -1
        Else
            index = CShort(ComboBox1.FindStringExact(ComboBox1.Text))
            ' A name that is not in the list stops the search with a message before any scanning
            ' starts, and the wait cursor has not yet been set.
            If index = -1 Then
                MsgBox("‘" & ComboBox1.Text & "’ is not in the database of cities. If you are unsure of the name of the city, then try searching for it by entering it in the first box, or select it from the first drop-down list.")
                Label1.Text = ""
                Exit Sub
            Else
                ComboBox1.SelectedIndex = index
            End If
        End If

        If ComboBox2.Text = Nothing Then
            ComboBox2.SelectedIndex = -1
        ElseIf ComboBox2.Text = "Select a state or province (optional)" Then
            ComboBox2.SelectedIndex = -1
        Else
            index = CShort(ComboBox2.FindStringExact(ComboBox2.Text))
            If index = -1 Then
                MsgBox("‘" & ComboBox2.Text & "’ is not in the database of states/provinces. If you are unsure of the name of the state or province, then try searching for it by entering it in the first box, or select it from the second drop-down list.")
                Label1.Text = ""
                Exit Sub
            Else
                ComboBox2.SelectedIndex = index
            End If
        End If

        If ComboBox3.Text = Nothing Then
            ComboBox3.SelectedIndex = -1
        ElseIf ComboBox3.Text = "Select a country (optional)" Then
            ComboBox3.SelectedIndex = -1
        Else
            index = CShort(ComboBox3.FindStringExact(ComboBox3.Text))
            If index = -1 Then
                MsgBox("‘" & ComboBox3.Text & "’ is not in the database of countries. If you are unsure of the name of the country, then try searching for it by entering it in the first box, or select it from the third drop-down list.")
                Label1.Text = ""
                Exit Sub
            Else
                ComboBox3.SelectedIndex = index
            End If
        End If

        ' True only when the text box is empty or shows the placeholder and none of the three
        ' lists has a selection.
        If (TextBox1.Text = Nothing Or TextBox1.Text = "Type in an airport or city name or part of it here") _
        And (ComboBox1.SelectedIndex = -1) _
        And (ComboBox2.SelectedIndex = -1) _
        And (ComboBox3.SelectedIndex = -1) Then
            MsgBox("You must enter a search term in the first box and/or choose one or more of the items in the lower three boxes.")
            Label1.Text = ""
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim SearchTerm As String
        ' Three passes, each replacing pairs of spaces with one, shorten a run of 8 spaces to 4,
        ' then 2, then 1. This lets the word functions split on single spaces; Trim then removes
        ' leading and trailing spaces.
        If TextBox1.Text <> Nothing And TextBox1.Text <> "Type in an airport or city name or part of it here" Then
            SearchTerm = TextBox1.Text
            SearchTerm = Replace(SearchTerm, "  ", " ")
            SearchTerm = Replace(SearchTerm, "  ", " ")
            SearchTerm = Replace(SearchTerm, "  ", " ")
            SearchTerm = Trim(SearchTerm)
        End If
        ' Each filter stays Nothing when its list has no selection, and a Nothing filter is
        ' skipped in the scan.
        If ComboBox1.SelectedIndex >= 0 Then cityName = ComboBox1.Text
        If ComboBox2.SelectedIndex >= 0 Then stateOrProvince = ComboBox2.Text
        If ComboBox3.SelectedIndex >= 0 Then countryName = ComboBox3.Text
        Dim RowMatches As Boolean
        Dim count As Int32 = 0
        Dim a As Int32

        For a1 As Int32 = 0 To DataArray.GetUpperBound(0)
            ' A row is considered only when it is the first row or its ID differs from the row
            ' before it, so a run of rows sharing an ID yields one result, built from the first
            ' row of the run.
            If a1 = 0 OrElse DataArray(a1, 0) <> DataArray(a1 - 1, 0) Then
                ' The text test comes first, and an empty search term lets every row pass it. If
                ' neither radio button is checked, RowMatches stays False and no row is shown.
                RowMatches = False

                If SearchTerm <> Nothing Then           'Check to see if Search Term matches
                    If RadioButton2.Checked Then        'All words selected
                        RowMatches = AllWords(a1, SearchTerm)
                    ElseIf RadioButton3.Checked Then
                        RowMatches = AnyWords(a1, SearchTerm)
                    End If
                Else
                    RowMatches = True
                End If
                ' Filters compare whole field values, and a row whose field is empty never passes
                ' a filter on that field. DataArray column 3 holds the city, column 2 the state or
                ' province and column 1 the country, the same columns the grid shows below.
                If RowMatches AndAlso cityName <> Nothing Then   'Check if matches city name
                    If DataArray(a1, 3) <> Nothing Then
                        If DataArray(a1, 3) <> cityName Then RowMatches = False
                    Else
                        RowMatches = False
                    End If
                End If

                If RowMatches AndAlso stateOrProvince <> Nothing Then   'Check if matches state or province
                    If DataArray(a1, 2) <> Nothing Then
                        If DataArray(a1, 2) <> stateOrProvince Then RowMatches = False
                    Else
                        RowMatches = False
                    End If
                End If

                If RowMatches AndAlso countryName <> Nothing Then   'Check if matches country name
                    If DataArray(a1, 1) <> Nothing Then
                        If DataArray(a1, 1) <> countryName Then RowMatches = False
                    Else
                        RowMatches = False
                    End If
                End If

                If RowMatches Then
                    Dim AirportID As String
                    Dim AirportName As String
                    Dim City As String
                    Dim StateProvince As String
                    Dim Country As String
                    Dim Description As String
                    ' Empty fields appear in the grid as a dash.
                    If DataArray(a1, 0) <> Nothing Then AirportID = DataArray(a1, 0) Else AirportID = "–"
                    If DataArray(a1, 4) <> Nothing Then  'Check to see if airport name exists
                        AirportName = DataArray(a1, 4)
                    Else : AirportName = "–"
                    End If
                    If DataArray(a1, 3) <> Nothing Then
                        City = DataArray(a1, 3)
                    Else : City = "–"
                    End If
                    If DataArray(a1, 2) <> Nothing Then
                        StateProvince = DataArray(a1, 2)
                    Else : StateProvince = "–"
                    End If
                    If DataArray(a1, 1) <> Nothing Then
                        Country = DataArray(a1, 1)
                    Else : Country = "–"
                    End If
                    If DataArray(a1, 37) <> Nothing Then     'Add frequencies to text format
                        Description = DataArray(a1, 37)
                    Else
                        Description = "–"
                    End If
                    ' The last value, a1, goes into the hidden seventh column, and each "#" in the
                    ' description becomes a comma.
                    DataGridView1.Rows.Add(AirportID, AirportName, City, StateProvince, Country, Replace(Description, "#", ", "), a1)
                    count = count + 1
                End If
            End If
        Next a1
        If count > 0 Then
            ' Rows are sorted by airport name. After sorting, the grid order no longer follows
            ' DataArray, which is why every row carries a1.
            DataGridView1.Sort(Me.DataGridView1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            'Add context menus to rows and remove highlight
            For a = 0 To count - 1
                DataGridView1.Rows(a).ContextMenuStrip = ContextMenuStrip1
                DataGridView1.Rows(a).Selected = False
            Next a
            AddHandler DataGridView1.SelectionChanged, AddressOf DataGridView1_SelectionChanged
            ResultsAreOutLookup = True
            RowHeight()
            Label1.Text = "No of results: " & count
        Else
            Label1.Text = "No matches found"
            ' The selection handler stays detached when nothing matched.
            MsgBox("No matches found")
        End If
        Me.Cursor = Cursors.Default
        ' The wait cursor is reset only here; the early exits above return before it is set.
        DataGridView1.Focus()
    End Sub
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Both items act on the first selected row, so they are disabled when nothing is selected;
        ' this keeps GetFirstRow's -1 away from Rows.Item.
        Dim index As Int16 = DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected)
        If index = -1 Then
            ToolStripMenuItem1.Enabled = False
            ToolStripMenuItem2.Enabled = False
        Else
            ToolStripMenuItem1.Enabled = True
            ToolStripMenuItem2.Enabled = True
        End If
    End Sub
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        'Set selected airport as the Start airport
        Dim ID, Airport As String
        Dim index As Int16 = DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected)
        ' Cell 0 holds the airport ID, which is written into Form1.ComboBox4; the shared Position
        ' flag is cleared as well.
        ID = DataGridView1.Rows.Item(index).Cells(0).Value
        Airport = DataGridView1.Rows.Item(index).Cells(1).Value
        Form1.ComboBox4.Text = ID
        Position = False
        WarningGiven = True
    End Sub
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        'Set selected airport as the Destination airport
        Dim ID, Airport As String
        Dim index As Int16 = DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected)
        ID = DataGridView1.Rows.Item(index).Cells(0).Value
        Airport = DataGridView1.Rows.Item(index).Cells(1).Value
        ' Works like the start-airport item but fills Form1.ComboBox5 and leaves Position
        ' unchanged.
        Form1.ComboBox5.Text = ID
        WarningGiven = True
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Clear City drop-down list
        ComboBox1.SelectedIndex = -1
        ComboBox1.Text = ""
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Clear State drop-down list
        ComboBox2.SelectedIndex = -1
        ComboBox2.Text = ""
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'Clear Country drop-down list
        ComboBox3.SelectedIndex = -1
        ComboBox3.Text = ""
    End Sub
    ''' <summary>
    ''' The placeholder is removed rather than selected, so typing starts in an empty box.
    ''' </summary>
    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        'Select All text when you go into the box to make editing easier
        If TextBox1.Text = "Type in an airport or city name or part of it here" Then
            TextBox1.Text = ""  'If user hasn't entered any text then clear sample text that tells them what to do
        Else
            TextBox1.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the whole search term appears, ignoring case, in the airport name (column
    ''' 4) or, failing that, in the city (column 3). Otherwise it returns Nothing, which reads as
    ''' False when used as a Boolean.
    ''' </summary>
    Function ExactPhrase(ByRef RowIndex As Int32, ByRef SearchTerm As String)
        If DataArray(RowIndex, 4) <> Nothing AndAlso InStr(DataArray(RowIndex, 4), SearchTerm, CompareMethod.Text) > 0 Then 'check if airport name contains exact phrase
            Return True
        ElseIf DataArray(RowIndex, 3) <> Nothing AndAlso InStr(DataArray(RowIndex, 3), SearchTerm, CompareMethod.Text) > 0 Then 'check if city name contains exact phrase
            Return True
        Else : Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Every word must appear, ignoring case, as part of the airport name or the city, and the loop
    ''' returns False at the first word found in neither. For example, "lon heath" against the name
    ''' "London Heathrow" finds both words and returns True, while "heath paris" returns False at
    ''' "paris" unless the city contains it.
    ''' </summary>
    Function AllWords(ByRef RowIndex As Int32, ByRef SearchTerm As String)
        Dim w As Int16
        Dim NoOfWords As Boolean = False
        Dim words As String() = SearchTerm.Split(New Char() {" "c})                  'words splits the phrase into individual words.
        For w = 0 To words.GetUpperBound(0)                                 'w is used to move through the individual words
            Dim w1 As String = words(w)
            If DataArray(RowIndex, 4) <> Nothing Then                            'check if word is in airport name
                ' The empty Then branch means the word was found in the name, so the loop moves on
                ' to the next word.
                If InStr(DataArray(RowIndex, 4), w1, CompareMethod.Text) > 0 Then
                ElseIf DataArray(RowIndex, 3) <> Nothing Then                    'check if word is in city name
                    If InStr(DataArray(RowIndex, 3), w1, CompareMethod.Text) > 0 Then
                    Else : Return False
                    End If
                Else : Return False
                End If
            ElseIf DataArray(RowIndex, 3) <> Nothing Then                        'if airport name doesn't exist, check if word is in city name
                If InStr(DataArray(RowIndex, 3), w1, CompareMethod.Text) > 0 Then
                Else : Return False
                End If
            Else : Return False
            End If
        Next w
        Return True
    End Function
    ''' <summary>
    ''' Returns True at the first word found, ignoring case, in the airport name or the city. If no
    ''' word is found, the function ends without a Return and yields Nothing, which Button1_Click
    ''' stores as False.
    ''' </summary>
    Function AnyWords(ByRef RowIndex As Int32, ByRef SearchTerm As String)
        Dim w As Int16
        Dim words As String() = SearchTerm.Split(New Char() {" "c})                  'words splits the phrase into individual words.
        For w = 0 To words.GetUpperBound(0)                                 'w is used to move through the individual words
            Dim w1 As String = words(w)
            If DataArray(RowIndex, 4) <> Nothing Then                            'check if word is in airport name
                If InStr(DataArray(RowIndex, 4), w1, CompareMethod.Text) > 0 Then
                    Return True
                ElseIf DataArray(RowIndex, 3) <> Nothing Then                    'check if word is in city name
                    If InStr(DataArray(RowIndex, 3), w1, CompareMethod.Text) > 0 Then
                        Return True
                    End If
                End If
            ElseIf DataArray(RowIndex, 3) <> Nothing Then                        'if airport name doesn't exist, check if word is in city name
                If InStr(DataArray(RowIndex, 3), w1, CompareMethod.Text) > 0 Then
                    Return True
                End If
            End If
        Next w
    End Function
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Dim CivilMilitary, Details As String
        ' GetFirstRow returns -1 when no row is selected, and Rows(-1) throws. This handler is
        ' detached while a search clears, fills and sorts the grid, when a search finds nothing,
        ' and after Clear All; Mono also raises it while it clears the old selection, with no row
        ' selected, and then there is nothing to show.
        Dim index As Int16 = DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected)         'Get array element number from hidden seventh column
        If index = -1 Then Exit Sub
        ' Cell 6 holds the DataArray row stored by Button1_Click, so the right record is found
        ' whatever order the grid has been sorted into.
        Dim a As Int32 = CInt(DataGridView1.Rows(index).Cells(6).Value)
        ' Column 7 holds True for a civil airport.
        If DataArray(a, 7) = True Then CivilMilitary = "Civil" Else CivilMilitary = "Military"
        ' The first line reads "ID, name, city, state, country", and each missing place field is
        ' left out. A line break follows the country only when a country is present.
        Details = vbCrLf & DataArray(a, 0) & ", " & DataArray(a, 4)
        If DataArray(a, 3) <> Nothing Then Details = Details & ", " & DataArray(a, 3)
        If DataArray(a, 2) <> Nothing Then Details = Details & ", " & DataArray(a, 2)
        If DataArray(a, 1) <> Nothing Then Details = Details & ", " & DataArray(a, 1) & vbCrLf
        ' CInt rounds the altitude and magnetic variation to whole numbers. In column 34 each "#"
        ' starts a new line, and in column 33 each "#" becomes a comma.
        Details = Details & vbCrLf & "Altitude: " & CInt(DataArray(a, 5)) & " ft, Magnetic Variation: " & CInt(DataArray(a, 6)) & ", Civil/Military: " & CivilMilitary & vbCrLf & vbCrLf & Replace(DataArray(a, 34), "#", vbCrLf) & vbCrLf & vbCrLf & Replace(DataArray(a, 33), "#", ", ") & vbCrLf & vbCrLf
        If DataArray(a, 36) <> Nothing Then Details = Details & Replace(DataArray(a, 36), "#", ", ")
        RichTextBox1.Text = Details
        ' The copy menu is attached only once details exist; Button6_Click removes it again.
        RichTextBox1.ContextMenuStrip = ContextMenuStrip2
    End Sub
    Private Sub Panel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Clears every input to empty text rather than to the placeholders; Button1_Click treats both
    ''' the same.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TextBox1.Text = ""
        RichTextBox1.Text = ""
        RichTextBox1.ContextMenuStrip = Nothing
        RadioButton2.Checked = True
        ComboBox1.SelectedIndex = -1
        ComboBox1.Text = ""
        ComboBox2.SelectedIndex = -1
        ComboBox2.Text = ""
        ComboBox3.SelectedIndex = -1
        ComboBox3.Text = ""
        ' Detached before the rows are cleared, as in a search; only the next search that finds
        ' results attaches it again.
        RemoveHandler DataGridView1.SelectionChanged, AddressOf DataGridView1_SelectionChanged
        DataGridView1.Rows.Clear()
        ResultsAreOutLookup = False
        Label1.Text = ""
        TextBox1.Focus()
    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' Copies the whole details text as plain text.
        Clipboard.SetText(RichTextBox1.Text, TextDataFormat.Text)
    End Sub
    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        ' "Copy selection" is enabled only when some text is selected.
        If RichTextBox1.SelectionLength = 0 Then
            ToolStripMenuItem3.Enabled = False
        Else
            ToolStripMenuItem3.Enabled = True
        End If
    End Sub
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Clipboard.SetText(RichTextBox1.SelectedText, TextDataFormat.Text)
    End Sub
    ''' <summary>
    ''' Column weights are 1 for the ID, 3 for each of the four name columns and 6 for the
    ''' description. The visible weights are summed and scaled by font size over 9, and the grid
    ''' width, less 3 pixels and a scrollbar, is shared out in proportion. For example, at size 9
    ''' with every column visible and an 800-pixel grid with a 17-pixel scrollbar, the width is 780
    ''' and the total weight is 19, giving 41 for the ID, 123 for each weight-3 column and 246 for
    ''' the description.
    ''' </summary>
    Sub Autofit()
        ' This autofits all columns when first run so they are visible
        Dim fntmultiplier As Double = My.Settings.FontSize / 9
        Dim RowHeaderBox As Int16 = 0
        Dim ColumnHeaderHeight As Int16
        Dim DataGridWidth As Int16
        DataGridWidth = DataGridView1.Width - 3 - SystemInformation.VerticalScrollBarWidth
        If DataGridView1.Columns(0).Visible = True Then RowHeaderBox = RowHeaderBox + 1
        If DataGridView1.Columns(1).Visible = True Then RowHeaderBox = RowHeaderBox + 3
        If DataGridView1.Columns(2).Visible = True Then RowHeaderBox = RowHeaderBox + 3
        If DataGridView1.Columns(3).Visible = True Then RowHeaderBox = RowHeaderBox + 3
        If DataGridView1.Columns(4).Visible = True Then RowHeaderBox = RowHeaderBox + 3
        If DataGridView1.Columns(5).Visible = True Then RowHeaderBox = RowHeaderBox + 6
        RowHeaderBox = RowHeaderBox * fntmultiplier

        ' This branch runs only when the total weight exceeds the width in pixels, for example a
        ' grid narrower than about 19 pixels at size 9; the columns then get their bare scaled
        ' weights as pixel widths.
        If RowHeaderBox > DataGridWidth Then
            DataGridView1.Columns(0).Width = 1 * fntmultiplier
            DataGridView1.Columns(1).Width = 3 * fntmultiplier
            DataGridView1.Columns(2).Width = 3 * fntmultiplier
            DataGridView1.Columns(3).Width = 3 * fntmultiplier
            DataGridView1.Columns(4).Width = 3 * fntmultiplier
            DataGridView1.Columns(5).Width = 6 * fntmultiplier
        Else
            Dim MyWidth As Int16
            Dim MyWidth3 As Int16
            Dim MyWidth7 As Int16
            ' Hidden columns add no weight, so the visible ones share the whole width; hidden
            ' columns still receive widths computed from the same total.
            MyWidth = 1 / RowHeaderBox * fntmultiplier * DataGridWidth
            MyWidth3 = 3 / RowHeaderBox * fntmultiplier * DataGridWidth
            MyWidth7 = 6 / RowHeaderBox * fntmultiplier * DataGridWidth
            DataGridView1.Columns(0).Width = MyWidth
            DataGridView1.Columns(1).Width = MyWidth3
            DataGridView1.Columns(2).Width = MyWidth3
            DataGridView1.Columns(3).Width = MyWidth3
            DataGridView1.Columns(4).Width = MyWidth3
            DataGridView1.Columns(5).Width = MyWidth7
        End If
    End Sub

    ''' <summary>
    ''' Only the display indices change; widths and visibility stay as they are.
    ''' </summary>
    Sub RestoreOriginalColumnOrder()

        DataGridView1.Columns(0).DisplayIndex = 0 'Display columns in original order
        DataGridView1.Columns(1).DisplayIndex = 1
        DataGridView1.Columns(2).DisplayIndex = 2
        DataGridView1.Columns(3).DisplayIndex = 3
        DataGridView1.Columns(4).DisplayIndex = 4
        DataGridView1.Columns(5).DisplayIndex = 5
    End Sub
    ''' <summary>
    ''' Runs on closing. The hidden flags are not written here because the header menu saves them
    ''' when they change.
    ''' </summary>
    Sub SaveLookupSettings()
        'Store column widths when user quits
        My.Settings.LookupColumn0Width = DataGridView1.Columns(0).Width 'Store column width in settings
        My.Settings.LookupColumn1Width = DataGridView1.Columns(1).Width
        My.Settings.LookupColumn2Width = DataGridView1.Columns(2).Width
        My.Settings.LookupColumn3Width = DataGridView1.Columns(3).Width
        My.Settings.LookupColumn4Width = DataGridView1.Columns(4).Width
        My.Settings.LookupColumn5Width = DataGridView1.Columns(5).Width
        'Store display index

        My.Settings.LookupColumn0Index = DataGridView1.Columns(0).DisplayIndex
        My.Settings.LookupColumn1Index = DataGridView1.Columns(1).DisplayIndex
        My.Settings.LookupColumn2Index = DataGridView1.Columns(2).DisplayIndex
        My.Settings.LookupColumn3Index = DataGridView1.Columns(3).DisplayIndex
        My.Settings.LookupColumn4Index = DataGridView1.Columns(4).DisplayIndex
        My.Settings.LookupColumn5Index = DataGridView1.Columns(5).DisplayIndex
        My.Settings.FirstTimeUseLookup = False
        My.Settings.Save()      'Save column widths to settings
    End Sub

    ''' <summary>
    ''' ColumnClicked was set by the right-click on the column header.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        DataGridView1.Columns(ColumnClicked).Visible = False
        If ColumnClicked = 0 Then
            My.Settings.LookupColumn0Hidden = True
        ElseIf ColumnClicked = 1 Then
            My.Settings.LookupColumn1Hidden = True
        ElseIf ColumnClicked = 2 Then
            My.Settings.LookupColumn2Hidden = True
        ElseIf ColumnClicked = 3 Then
            My.Settings.LookupColumn3Hidden = True
        ElseIf ColumnClicked = 4 Then
            My.Settings.LookupColumn4Hidden = True
        ElseIf ColumnClicked = 5 Then
            My.Settings.LookupColumn5Hidden = True
        End If
        DataGridView1.Update()
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Shows all six data columns; the seventh, which holds DataArray row numbers, stays hidden.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        DataGridView1.Columns(0).Visible = True
        DataGridView1.Columns(1).Visible = True
        DataGridView1.Columns(2).Visible = True
        DataGridView1.Columns(3).Visible = True
        DataGridView1.Columns(4).Visible = True
        DataGridView1.Columns(5).Visible = True
        My.Settings.LookupColumn0Hidden = False
        My.Settings.LookupColumn1Hidden = False
        My.Settings.LookupColumn2Hidden = False
        My.Settings.LookupColumn3Hidden = False
        My.Settings.LookupColumn4Hidden = False
        My.Settings.LookupColumn5Hidden = False
        My.Settings.Save()
    End Sub
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ' Save writes any settings changed so far, but the new order itself reaches the settings
        ' only when SaveLookupSettings runs on closing.
        RestoreOriginalColumnOrder()
        My.Settings.Save()
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        ' As with the column order, the new widths are stored in the settings only by
        ' SaveLookupSettings on closing.
        Autofit()
        DataGridView1.Update()
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' The dialog's Apply button previews a font through FontDialog1_Apply before OK or Cancel is
    ''' chosen.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        FontDialog1.ShowApply = True
        FontDialog1.ShowEffects = False
        FontDialog1.ShowColor = False
        FontDialog1.Font = My.Settings.FontResultsGrid
        Dim dr As DialogResult
        dr = Nothing
        dr = FontDialog1.ShowDialog()
        If dr = DialogResult.OK Then
            My.Settings.FontResultsGrid = FontDialog1.Font
            My.Settings.FontSame = False 'Always consider fonts not the same from now on
            My.Settings.Save()
        End If
        ' Runs after both OK and Cancel, so a cancelled dialog restores the stored font after any
        ' Apply preview.
        ApplyNewFontDataGridViews(My.Settings.FontResultsGrid)
    End Sub
    Private Sub FontDialog1_Apply(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontDialog1.Apply
        ApplyNewFontDataGridViews(FontDialog1.Font)
    End Sub
    ''' <summary>
    ''' Double-clicking a row sets that airport as the start airport, as the menu's first item does.
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Requires a selected row, because ToolStripMenuItem1_Click reads the first selected row.
        If DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected) > -1 Then
            ToolStripMenuItem1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Close: the form is hosted inside Form1.Panel1, so after closing it is removed from that
    ''' panel and the main layout is shown again.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Close raises FormClosed first, which saves the layout and focuses ComboBox4; the panel
        ' is hidden and the form removed from it afterwards.
        Me.Close()
        Form1.Panel1.Visible = False
        Form1.Panel1.Controls.Remove(Me)
        Form1.TableLayoutPanel25.Visible = True
    End Sub

End Class
