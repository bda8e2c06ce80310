Option Explicit On
Imports System.Windows.Forms.DataGridViewColumnSortMode
Partial Public Class formResultsGrid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ColumnClicked is used as a column index. Only indices 0 to 15 are persisted. The saved flag
    ''' is read back by InitialiseResultsGrid.
    ''' </summary>
    Public Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click

        'hide the right-clicked column
        DataGridView1.Columns(ColumnClicked).Visible = False

        'Save change to hidden or visible state in settings so the change is persistent
        If ColumnClicked = 0 Then
            My.Settings.Column0Hidden = True
        ElseIf ColumnClicked = 1 Then
            My.Settings.Column1Hidden = True
        ElseIf ColumnClicked = 2 Then
            My.Settings.Column2Hidden = True
        ElseIf ColumnClicked = 3 Then
            My.Settings.Column3Hidden = True
        ElseIf ColumnClicked = 4 Then
            My.Settings.Column4Hidden = True
        ElseIf ColumnClicked = 5 Then
            My.Settings.Column5Hidden = True
        ElseIf ColumnClicked = 6 Then
            My.Settings.Column6Hidden = True
        ElseIf ColumnClicked = 7 Then
            My.Settings.Column7Hidden = True
        ElseIf ColumnClicked = 8 Then
            My.Settings.Column8Hidden = True
        ElseIf ColumnClicked = 9 Then
            My.Settings.Column9Hidden = True
        ElseIf ColumnClicked = 10 Then
            My.Settings.Column10Hidden = True
        ElseIf ColumnClicked = 11 Then
            My.Settings.Column11Hidden = True
        ElseIf ColumnClicked = 12 Then
            My.Settings.Column12Hidden = True
        ElseIf ColumnClicked = 13 Then
            My.Settings.Column13Hidden = True
        ElseIf ColumnClicked = 14 Then
            My.Settings.Column14Hidden = True
        ElseIf ColumnClicked = 15 Then
            My.Settings.Column15Hidden = True
        End If

        'update the form
        DataGridView1.Update()
    End Sub
    ''' <summary>
    ''' Shows every column and clears the saved hidden flags, then refills the rows and reapplies
    ''' selections, context menus and row height.
    ''' </summary>
    Public Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Dim i As Short
        Dim j As Short
        'restore and show all columns
        j = CShort(DataGridView1.ColumnCount)
        ' Shows every column present, but only the flags for columns 0 to 15 are cleared below.
        For i = 0 To j - 1S
            DataGridView1.Columns(i).Visible = True
        Next i

        'Save change to hidden or visible state in settings so the change is persistent
        My.Settings.Column0Hidden = False
        My.Settings.Column1Hidden = False
        My.Settings.Column2Hidden = False
        My.Settings.Column3Hidden = False
        My.Settings.Column4Hidden = False
        My.Settings.Column5Hidden = False
        My.Settings.Column6Hidden = False
        My.Settings.Column7Hidden = False
        My.Settings.Column8Hidden = False
        My.Settings.Column9Hidden = False
        My.Settings.Column10Hidden = False
        My.Settings.Column11Hidden = False
        My.Settings.Column12Hidden = False
        My.Settings.Column13Hidden = False
        My.Settings.Column14Hidden = False
        My.Settings.Column15Hidden = False

        'restore results text
        DestinationFinder.Form1.FillColumnsWithData()

        'restore results selections
        ReinstateSelections()

        'restore alternative context menus
        ContextMenus()

        'set results are out to true
        ResultsAreOutResultsGrid = True

        'set row height to single
        RowHeight()
    End Sub
    Public Function ColumnsResumeOrder()
        ' LastSortIndex(0) holds the last sort index. Values not listed here (6, 7, 11, 12, 15)
        ' leave the order unchanged, though the direction check below still runs.
        Select Case LastSortIndex(0)
            Case 5, 8, 9, 10, 14, 16
                'if the last sort index was one of above, return to sorting by column with string merge functions
                ColumnOrder(LastSortIndex(0))
                ' The bearing keys are rotated after the sort, as the header click does.
                If LastSortIndex(0) = 10 Or LastSortIndex(0) = 14 Then ColumnOrderBearing(LastSortIndex(0))
            Case 0, 1, 2, 3, 4, 13
                'if the last sort index was one of above, return to sorting by column with text merge functions
                ColumnOrderText(LastSortIndex(0))
        End Select
        ' Only the value 1 triggers the reversal; any other value keeps the order set above.
        If LastSortIndex(1) = 1 Then
            'if the last sort was ascending, reverse the order which was applied by the above sort functions
            ReverseColumnOrder()
        End If
    End Function
    Public Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        'Call cut/copy function to put data on the clipboard
        ResultsCopyString()
        ResultsCopyStringHTML()

        'get airportID of selected row and input into flight planner and count legs
        Dim row As Short
        ' GetFirstRow returns -1 when no row is selected, and ResultsSortedFull(-1, 0) would then
        ' throw. The grid row index is used directly as the array index, so grid rows and array
        ' rows must be in the same order.
        row = CShort(DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected))
        Alternate = CStr(ResultsSortedFull(row, 0))
        Form1.Go(1)
    End Sub
    Public Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        RestoreOriginalColumnOrder()
    End Sub
    Public Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        'toggle flag showing if multiple lines in cells are to be displayed
        If My.Settings.ResultsGridSingleRowChosen = True Then
            ' The menu text names the mode the next click switches to, so it shows the opposite of
            ' the stored setting. Both menu items get the same text so the two menus agree.
            ToolStripMenuItem9.Text = "Show each result on a single line"
            ToolStripMenuItem10.Text = "Show each result on a single line"
            My.Settings.ResultsGridSingleRowChosen = False
            ' The grid is refilled first, then selections and context menus are reapplied, because
            ' refilling may reset the selection.
            Form1.FillColumnsWithData()
            ReinstateSelections()
            ContextMenus()
        Else
            ToolStripMenuItem9.Text = "Show each result on multiple lines"
            ToolStripMenuItem10.Text = "Show each result on multiple lines"
            My.Settings.ResultsGridSingleRowChosen = True
            Form1.FillColumnsWithData()
            ReinstateSelections()
            ContextMenus()
        End If
        RowHeight()
    End Sub
    Public Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        'Call function to resize columns for fit and show cell information
        Autofit()
        'refresh the form
        DataGridView1.Update()
    End Sub
    ''' <summary>
    ''' Base widths assume a 9 point font and are scaled by font size / 9, so a 12 point font gives
    ''' a factor of 1.33.
    ''' </summary>
    Public Function Autofit()
        'resize columns to fit available space in resultsGridDisplay
        'adjusting for the font size relative to 9 point as basis
        Dim factor As Double = (DataGridView1.Font.Size) / (9)
        ' This is the sum of base widths for visible columns, held in a Short. With all columns
        ' visible it is 30 + 5*60 + 200 + 4*100 + 2*60 + 3*150 = 1500. At a 12 point font the
        ' factor is 1.33, so the scaled total is 2000. If every column is hidden the total stays
        ' zero, and the pro-rata division below gives infinity, which CShort rejects with an
        ' OverflowException.
        Dim widthAllColumns As Short = 0
        Dim i As Short
        Dim j As Short
        Dim widthColumnsAvailable As Short
        ' The vertical scrollbar's width is excluded so the fitted columns still fit when rows
        ' overflow and that scrollbar appears.
        widthColumnsAvailable = CShort(DataGridView1.Width - 3 - SystemInformation.VerticalScrollBarWidth)

        'sum required widths for columns which are not hidden
        If DataGridView1.Columns(0).Visible = True Then
            widthAllColumns += 30S
        End If
        If DataGridView1.Columns(1).Visible = True Then
            widthAllColumns += 60S
        End If
        If DataGridView1.Columns(2).Visible = True Then
            widthAllColumns += 60S
        End If
        If DataGridView1.Columns(3).Visible = True Then
            widthAllColumns += 60S
        End If
        If DataGridView1.Columns(4).Visible = True Then
            widthAllColumns += 60S
        End If
        If DataGridView1.Columns(5).Visible = True Then
            widthAllColumns += 60S
        End If
        If DataGridView1.Columns(6).Visible = True Then
            widthAllColumns += 200S
        End If
        If DataGridView1.Columns(7).Visible = True Then
            widthAllColumns += 100S
        End If
        If DataGridView1.Columns(8).Visible = True Then
            widthAllColumns += 100S
        End If
        If DataGridView1.Columns(9).Visible = True Then
            widthAllColumns += 100S
        End If
        If DataGridView1.Columns(10).Visible = True Then
            widthAllColumns += 100S
        End If
        If DataGridView1.Columns(11).Visible = True Then
            widthAllColumns += 60S
        End If
        If DataGridView1.Columns(12).Visible = True Then
            widthAllColumns += 60S
        End If
        If DataGridView1.Columns(13).Visible = True Then
            widthAllColumns += 150S
        End If
        If DataGridView1.Columns(14).Visible = True Then
            widthAllColumns += 150S
        End If
        If DataGridView1.Columns(15).Visible = True Then
            widthAllColumns += 150S
        End If

        'adjust required column width for font size factor
        widthAllColumns = CShort(widthAllColumns * factor)

        'enlarge the columns proportional to available space or shrink if the columns are too small at this font size
        If widthAllColumns > widthColumnsAvailable Then
            'the minimum required column width adjusted for font size factor
            DataGridView1.Columns(0).Width = CInt(30 * factor)
            ' When there is too little room, every column gets its fixed minimum scaled by the
            ' font factor. Hidden columns are included, so a column restored later shows at this
            ' width.
            DataGridView1.Columns(1).Width = CInt(60 * factor)
            DataGridView1.Columns(2).Width = CInt(60 * factor)
            DataGridView1.Columns(3).Width = CInt(60 * factor)
            DataGridView1.Columns(4).Width = CInt(60 * factor)
            DataGridView1.Columns(5).Width = CInt(60 * factor)
            DataGridView1.Columns(6).Width = CInt(200 * factor)
            DataGridView1.Columns(7).Width = CInt(100 * factor)
            DataGridView1.Columns(8).Width = CInt(100 * factor)
            DataGridView1.Columns(9).Width = CInt(100 * factor)
            DataGridView1.Columns(10).Width = CInt(100 * factor)
            DataGridView1.Columns(11).Width = CInt(60 * factor)
            DataGridView1.Columns(12).Width = CInt(60 * factor)
            DataGridView1.Columns(13).Width = CInt(150 * factor)
            DataGridView1.Columns(14).Width = CInt(150 * factor)
            DataGridView1.Columns(15).Width = CInt(150 * factor)
        Else
            'Set columns pro rata to available space assuming minimum for the narrower columns
            Dim width1030 As Short = CShort((30 / widthAllColumns * factor) * widthColumnsAvailable)
            ' Pro-rata split of the available width. At 9 point (factor 1), with all 16 columns
            ' visible, the base widths sum to 1500. With 1600 pixels available, width150 = 150 /
            ' 1500 * 1600 = 160 and width60 = 64.
            Dim width60 As Short = CShort((60 / widthAllColumns * factor) * widthColumnsAvailable)
            Dim width100 As Short = CShort((100 / widthAllColumns * factor) * widthColumnsAvailable)
            Dim width150 As Short = CShort((150 / widthAllColumns * factor) * widthColumnsAvailable)
            Dim width200 As Short = CShort((200 / widthAllColumns * factor) * widthColumnsAvailable)
            DataGridView1.Columns(0).Width = width1030
            DataGridView1.Columns(1).Width = width60
            DataGridView1.Columns(2).Width = width60
            DataGridView1.Columns(3).Width = width60
            DataGridView1.Columns(4).Width = width60
            DataGridView1.Columns(5).Width = width60
            DataGridView1.Columns(6).Width = width200
            DataGridView1.Columns(7).Width = width100
            DataGridView1.Columns(8).Width = width100
            DataGridView1.Columns(9).Width = width100
            DataGridView1.Columns(10).Width = width100
            DataGridView1.Columns(11).Width = width60
            DataGridView1.Columns(12).Width = width60
            DataGridView1.Columns(13).Width = width150
            DataGridView1.Columns(14).Width = width150
            DataGridView1.Columns(15).Width = width150
        End If
    End Function
    ''' <summary>
    ''' Re-applies each row's stored selection flag from column 17 of ResultsSortedFull.
    ''' SelectionChanged is detached meanwhile, so these assignments do not run
    ''' DataGridView1_SelectionChanged, and it is reattached at the end. Grid row i must correspond
    ''' to array row i. The grid must have at least as many rows as the array, or Rows(i) throws.
    ''' </summary>
    Public Function ReinstateSelections()
        Dim i As Short

        'disable the select worker in any processing beneath this sub
        RemoveHandler DataGridView1.SelectionChanged, AddressOf DataGridView1_SelectionChanged

        'Scroll through ResultsSorted[] array looking for previously selected row as this may have been reset during processing
        For i = 0 To ResultsSortedFull.GetUpperBound(0)
            DataGridView1.Rows(i).Selected = CBool(ResultsSortedFull(i, 17))
        Next i

        'Enable the select worker in any processing outside and beneath this sub
        AddHandler DataGridView1.SelectionChanged, AddressOf DataGridView1_SelectionChanged
    End Function
    ''' <summary>
    ''' Clears both the grid selection and the stored flag in column 17, so a later
    ''' ReinstateSelections does not bring the rows back. Unlike ReinstateSelections, the
    ''' SelectionChanged handler stays attached here.
    ''' </summary>
    Public Function RemoveSelections()
        Dim i As Short

        'Scroll through ResultsSortedFull array clearing the selection of each row
        For i = 0 To ResultsSortedFull.GetUpperBound(0)
            DataGridView1.Rows(i).Selected = False
            ResultsSortedFull(i, 17) = False
        Next i

    End Function
    ''' <summary>
    ''' DisplayIndex values are assigned in ascending order from 0 to 15. Setting one shifts the
    ''' others, but this order leaves every earlier slot already fixed, so the final layout matches
    ''' exactly. Only display positions change; the column indices used elsewhere stay the same.
    ''' </summary>
    Public Function RestoreOriginalColumnOrder()
        DataGridView1.Columns(0).DisplayIndex = 0
        DataGridView1.Columns(1).DisplayIndex = 1
        DataGridView1.Columns(2).DisplayIndex = 2
        DataGridView1.Columns(7).DisplayIndex = 3
        DataGridView1.Columns(15).DisplayIndex = 4
        DataGridView1.Columns(3).DisplayIndex = 5
        DataGridView1.Columns(4).DisplayIndex = 6
        DataGridView1.Columns(11).DisplayIndex = 7
        DataGridView1.Columns(5).DisplayIndex = 8
        DataGridView1.Columns(12).DisplayIndex = 9
        DataGridView1.Columns(6).DisplayIndex = 10
        DataGridView1.Columns(13).DisplayIndex = 11
        DataGridView1.Columns(14).DisplayIndex = 12
        DataGridView1.Columns(8).DisplayIndex = 13
        DataGridView1.Columns(9).DisplayIndex = 14
        DataGridView1.Columns(10).DisplayIndex = 15
        DataGridView1.Update()
    End Function
    Public Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        'call function to copy airportID to clipboard
        CopySelectedAirportIDToClipboard()
    End Sub
    ''' <summary>
    ''' Builds the 16-column grid from settings: font, padding, column order, widths, sort mode,
    ''' wrapping and hidden state. ColumnCount is set before any Columns(n) access, since those
    ''' indices would not exist otherwise.
    ''' </summary>
    Public Function InitialiseResultsGrid()
        Dim i, j As Short
        Dim cellPadding As System.Windows.Forms.Padding

        'font first as some subsequent calculations depend on font size
        SetGridFont(DataGridView1, My.Settings.FontResultsGrid)

        'Set padding for cell
        cellPadding.Left = CInt(PaddingResultsGrid)
        cellPadding.Right = CInt(PaddingResultsGrid)
        cellPadding.Top = CInt(PaddingResultsGrid)
        cellPadding.Bottom = CInt(PaddingResultsGrid)
        DataGridView1.ColumnHeadersDefaultCellStyle.Padding = cellPadding
        DataGridView1.DefaultCellStyle.Padding = cellPadding

        'Word wrap for cell text
        DataGridView1.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True

        'Enable column header text to wrap
        DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize

        'Set number of columns
        DataGridView1.ColumnCount = 16S

        'order of columns (need to adjust the order of those with Settings index most likely out of date)
        For j = 0 To 15S
            ' For each display slot j, the first column whose saved index equals j takes that
            ' slot. If two saved indices are equal, only the lower-numbered column moves. A column
            ' whose saved index matches no j keeps whatever position the shifts leave it. Slots
            ' are filled in ascending order for the same reason as in RestoreOriginalColumnOrder.
            If My.Settings.Column0Index = j Then
                DataGridView1.Columns(0).DisplayIndex = j
            ElseIf My.Settings.Column1Index = j Then
                DataGridView1.Columns(1).DisplayIndex = j
            ElseIf My.Settings.Column2Index = j Then
                DataGridView1.Columns(2).DisplayIndex = j
            ElseIf My.Settings.Column3Index = j Then
                DataGridView1.Columns(3).DisplayIndex = j
            ElseIf My.Settings.Column4Index = j Then
                DataGridView1.Columns(4).DisplayIndex = j
            ElseIf My.Settings.Column5Index = j Then
                DataGridView1.Columns(5).DisplayIndex = j
            ElseIf My.Settings.Column6Index = j Then
                DataGridView1.Columns(6).DisplayIndex = j
            ElseIf My.Settings.Column7Index = j Then
                DataGridView1.Columns(7).DisplayIndex = j
            ElseIf My.Settings.Column8Index = j Then
                DataGridView1.Columns(8).DisplayIndex = j
            ElseIf My.Settings.Column9Index = j Then
                DataGridView1.Columns(9).DisplayIndex = j
            ElseIf My.Settings.Column10Index = j Then
                DataGridView1.Columns(10).DisplayIndex = j
            ElseIf My.Settings.Column11Index = j Then
                DataGridView1.Columns(11).DisplayIndex = j
            ElseIf My.Settings.Column12Index = j Then
                DataGridView1.Columns(12).DisplayIndex = j
            ElseIf My.Settings.Column13Index = j Then
                DataGridView1.Columns(13).DisplayIndex = j
            ElseIf My.Settings.Column14Index = j Then
                DataGridView1.Columns(14).DisplayIndex = j
            ElseIf My.Settings.Column15Index = j Then
                DataGridView1.Columns(15).DisplayIndex = j
            End If
        Next j

        'Set the column header text
        DataGridView1.Columns(0).HeaderText = "No"
        DataGridView1.Columns(1).HeaderText = "Distance from Target"
        DataGridView1.Columns(2).HeaderText = "Airport ID"
        DataGridView1.Columns(3).HeaderText = "Distance from Start"
        DataGridView1.Columns(4).HeaderText = "True Heading from Start"
        DataGridView1.Columns(5).HeaderText = "Elevation"
        DataGridView1.Columns(6).HeaderText = "Runway Details"
        DataGridView1.Columns(7).HeaderText = "Airport Name"
        DataGridView1.Columns(8).HeaderText = "City"
        DataGridView1.Columns(9).HeaderText = "State or Province"
        DataGridView1.Columns(10).HeaderText = "Country"
        DataGridView1.Columns(11).HeaderText = "Mag Heading from Start"
        DataGridView1.Columns(12).HeaderText = "Estimated Time Enroute"
        DataGridView1.Columns(13).HeaderText = "Parking"
        DataGridView1.Columns(14).HeaderText = "Comm Frequencies"
        DataGridView1.Columns(15).HeaderText = "Description"

        'Set the column widths to fit available space if  grid loading and columns presently fixed
        If My.Settings.FirstTimeUse = True AndAlso DataGridView1.Width > 890 Then
            'Call function to resize columns for fit and show cell information
            Autofit()
        Else
            'load column widths from settings
            DataGridView1.Columns(0).Width = My.Settings.Column0Width
            ' Saved widths are used whenever this is not first use, or when the grid is 890 pixels
            ' wide or less.
            DataGridView1.Columns(1).Width = My.Settings.Column1Width
            DataGridView1.Columns(2).Width = My.Settings.Column2Width
            DataGridView1.Columns(3).Width = My.Settings.Column3Width
            DataGridView1.Columns(4).Width = My.Settings.Column4Width
            DataGridView1.Columns(5).Width = My.Settings.Column5Width
            DataGridView1.Columns(6).Width = My.Settings.Column6Width
            DataGridView1.Columns(7).Width = My.Settings.Column7Width
            DataGridView1.Columns(8).Width = My.Settings.Column8Width
            DataGridView1.Columns(9).Width = My.Settings.Column9Width
            DataGridView1.Columns(10).Width = CInt(My.Settings.Column10Width)
            DataGridView1.Columns(11).Width = My.Settings.Column11Width
            DataGridView1.Columns(12).Width = My.Settings.Column12Width
            DataGridView1.Columns(13).Width = My.Settings.Column13Width
            DataGridView1.Columns(14).Width = My.Settings.Column14Width
            DataGridView1.Columns(15).Width = My.Settings.Column15Width
        End If

        'Set the sort mode to programmatic
        For i = 0 To 15S
            ' With Programmatic sort mode, clicking a header does not sort the rows; ordering is
            ' done in code such as ColumnsResumeOrder.
            DataGridView1.Columns(i).SortMode = Programmatic
        Next i

        'For some columns, set wrapping text property
        DataGridView1.Columns(6).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DataGridView1.Columns(13).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DataGridView1.Columns(14).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DataGridView1.Columns(15).DefaultCellStyle.WrapMode = DataGridViewTriState.True


        'Set the cell alignment for each column
        '  the setting to Center/Middle in designer pushes row title way out wen last row off screen so do this instead
        DataGridView1.RowsDefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft

        'Set hidden status
        If My.Settings.Column0Hidden = True Then
            ' Hidden flags are applied after the widths, so a first-use Autofit above has counted
            ' all 16 columns as visible.
            DataGridView1.Columns(0).Visible = False
        End If
        If My.Settings.Column1Hidden = True Then
            DataGridView1.Columns(1).Visible = False
        End If
        If My.Settings.Column2Hidden = True Then
            DataGridView1.Columns(2).Visible = False
        End If
        If My.Settings.Column3Hidden = True Then
            DataGridView1.Columns(3).Visible = False
        End If
        If My.Settings.Column4Hidden = True Then
            DataGridView1.Columns(4).Visible = False
        End If
        If My.Settings.Column5Hidden = True Then
            DataGridView1.Columns(5).Visible = False
        End If
        If My.Settings.Column6Hidden = True Then
            DataGridView1.Columns(6).Visible = False
        End If
        If My.Settings.Column7Hidden = True Then
            DataGridView1.Columns(7).Visible = False
        End If
        If My.Settings.Column8Hidden = True Then
            DataGridView1.Columns(8).Visible = False
        End If
        If My.Settings.Column9Hidden = True Then
            DataGridView1.Columns(9).Visible = False
        End If
        If My.Settings.Column10Hidden = True Then
            DataGridView1.Columns(10).Visible = False
        End If
        If My.Settings.Column11Hidden = True Then
            DataGridView1.Columns(11).Visible = False
        End If
        If My.Settings.Column12Hidden = True Then
            DataGridView1.Columns(12).Visible = False
        End If
        If My.Settings.Column13Hidden = True Then
            DataGridView1.Columns(13).Visible = False
        End If
        If My.Settings.Column14Hidden = True Then
            DataGridView1.Columns(14).Visible = False
        End If
        If My.Settings.Column15Hidden = True Then
            DataGridView1.Columns(15).Visible = False
        End If

        'Set BorderStyle for column headers
        DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken

    End Function
End Class
