' Runs the results grid window. Load restores bounds, fonts, menu captions, row height and
' tooltips from My.Settings. FormClosed writes the bounds, plus the width and display order of
' columns 0 to 15, back to My.Settings and then returns focus to Form1. Row i of the grid and row
' i of the shared ResultsSortedFull array are treated as the same result, and SelectionChanged
' keeps the array's last column as a per-row selection flag. The sort routines reorder
' ResultsSortedFull in place, and the clipboard routines sort by column 0, build text, then call
' ColumnsResumeOrder.
Imports System.ComponentModel

Partial Public Class formResultsGrid
    Inherits System.Windows.Forms.Form

    Private Sub formResultsGrid_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Clearing ResultsAreOutResultsGrid stops SelectionChanged and the copy-all menu handler
        ' from touching ResultsSortedFull once the window is gone.
        ResultsGridIsCreated = False

        ResultsAreOutResultsGrid = False

        ' When maximised only the flag is stored, so the last normal bounds survive for the next
        ' restore. A minimised form stores nothing, because WinForms reports off-screen Left and
        ' Top for a minimised window.
        If Me.WindowState = FormWindowState.Maximized Then

            My.Settings.StartMax2 = True

        ElseIf Not Me.WindowState = FormWindowState.Minimized Then

            My.Settings.StartMax2 = False

            My.Settings.StartLocationX2 = Me.Left
            My.Settings.StartLocationY2 = Me.Top
            My.Settings.StartSizeWidth2 = Me.Width
            My.Settings.StartSizeHeight2 = Me.Height

        End If

        ' Columns are addressed by index, so the grid needs at least 16 columns here or the
        ' indexer throws ArgumentOutOfRangeException.
        My.Settings.Column0Width = DataGridView1.Columns(0).Width
        My.Settings.Column1Width = DataGridView1.Columns(1).Width
        My.Settings.Column2Width = DataGridView1.Columns(2).Width
        My.Settings.Column3Width = DataGridView1.Columns(3).Width
        My.Settings.Column4Width = DataGridView1.Columns(4).Width
        My.Settings.Column5Width = DataGridView1.Columns(5).Width
        My.Settings.Column6Width = DataGridView1.Columns(6).Width
        My.Settings.Column7Width = DataGridView1.Columns(7).Width
        My.Settings.Column8Width = DataGridView1.Columns(8).Width
        My.Settings.Column9Width = DataGridView1.Columns(9).Width
        My.Settings.Column10Width = DataGridView1.Columns(10).Width
        My.Settings.Column11Width = DataGridView1.Columns(11).Width
        My.Settings.Column12Width = DataGridView1.Columns(12).Width
        My.Settings.Column13Width = DataGridView1.Columns(13).Width
        My.Settings.Column14Width = DataGridView1.Columns(14).Width
        My.Settings.Column15Width = DataGridView1.Columns(15).Width

        ' DisplayIndex records the order the user dragged columns into, which is separate from
        ' each column's position in the Columns collection.
        My.Settings.Column0Index = DataGridView1.Columns(0).DisplayIndex
        My.Settings.Column1Index = DataGridView1.Columns(1).DisplayIndex
        My.Settings.Column2Index = DataGridView1.Columns(2).DisplayIndex
        My.Settings.Column3Index = DataGridView1.Columns(3).DisplayIndex
        My.Settings.Column4Index = DataGridView1.Columns(4).DisplayIndex
        My.Settings.Column5Index = DataGridView1.Columns(5).DisplayIndex
        My.Settings.Column6Index = DataGridView1.Columns(6).DisplayIndex
        My.Settings.Column7Index = DataGridView1.Columns(7).DisplayIndex
        My.Settings.Column8Index = DataGridView1.Columns(8).DisplayIndex
        My.Settings.Column9Index = DataGridView1.Columns(9).DisplayIndex
        My.Settings.Column10Index = DataGridView1.Columns(10).DisplayIndex
        My.Settings.Column11Index = DataGridView1.Columns(11).DisplayIndex
        My.Settings.Column12Index = DataGridView1.Columns(12).DisplayIndex
        My.Settings.Column13Index = DataGridView1.Columns(13).DisplayIndex
        My.Settings.Column14Index = DataGridView1.Columns(14).DisplayIndex
        My.Settings.Column15Index = DataGridView1.Columns(15).DisplayIndex

        ' Without Save the values above last only for this run.
        My.Settings.Save()

        ' Focus returns to the main window's ComboBox4 with its text selected, so typing replaces
        ' it at once.
        Form1.BringToFront()
        Form1.ComboBox4.Focus()
        Form1.ComboBox4.SelectAll()

    End Sub

    Private Sub formResultsGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The size handlers are detached while bounds and WindowState are set below and reattached
        ' at the end, so restoring them does not fire those handlers in the middle of setup.
        RemoveHandler SizeChanged, AddressOf formResultsGrid_SizeChanged
        RemoveHandler ResizeBegin, AddressOf formResultsGrid_ResizeBegin
        RemoveHandler ResizeEnd, AddressOf formResultsGrid_ResizeEnd

        Me.Icon = My.Resources.icon1

        ' This also sizes the buttons like the main window's.
        ApplyNewFontformResultsGrid(My.Settings.FontInterface)
        Label9.Font = My.Settings.FontInterface

        If My.Settings.StartMax2 = True Then

            Me.WindowState = FormWindowState.Maximized

        ElseIf My.Settings.StartSizeWidth2 > 0 And My.Settings.StartSizeHeight2 > 0 Then

            Me.Left = My.Settings.StartLocationX2
            Me.Top = My.Settings.StartLocationY2
            Me.Width = My.Settings.StartSizeWidth2
            Me.Height = My.Settings.StartSizeHeight2

        End If

        InitialiseResultsGrid()

        Label9.Text = ""

        ' The saved file name appears on the menu items only when the path is set and the file
        ' still exists. Otherwise this form's and formResultsBrowser's items show the generic
        ' caption.
        If Not My.Settings.SaveAirportDetailsPath = Nothing Then
            If System.IO.File.Exists(My.Settings.SaveAirportDetailsPath) Then
                MyFileToolStripMenuItem.Text = My.Settings.SaveAirportDetailsFileName & " (append)"
                ToolStripMenuItem14.Text = My.Settings.SaveAirportDetailsFileName & " (overwrite)"
                formResultsBrowser.ToolStripMenuItem4.Text = My.Settings.SaveAirportDetailsFileName & " (append)"
                formResultsBrowser.ToolStripMenuItem5.Text = My.Settings.SaveAirportDetailsFileName & " (overwrite)"
            Else
                MyFileToolStripMenuItem.Text = "My file (append)"
                ToolStripMenuItem14.Text = "My file (overwrite)"
                formResultsBrowser.ToolStripMenuItem4.Text = "My file (append)"
                formResultsBrowser.ToolStripMenuItem5.Text = "My file (overwrite)"
            End If
        Else
            MyFileToolStripMenuItem.Text = "My file (append)"
            ToolStripMenuItem14.Text = "My file (overwrite)"
            formResultsBrowser.ToolStripMenuItem4.Text = "My file (append)"
            formResultsBrowser.ToolStripMenuItem5.Text = "My file (overwrite)"
        End If

        If Not My.Settings.ResultsGridSingleRowChosen Then
            DataGridView1.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
            ToolStripMenuItem9.Text = "Show each result on a single line"
            ToolStripMenuItem10.Text = "Show each result on a single line"
        Else
            DataGridView1.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
            ' The captions name the mode a click would switch to, not the current one.
            ToolStripMenuItem9.Text = "Show each result on multiple lines"
            ToolStripMenuItem10.Text = "Show each result on multiple lines"
            For lngR As Short = 0 To CShort(DataGridView1.RowCount) - 1
                ' Font.Size is added as a plain pixel count. For example, size 9 with top and
                ' bottom margins of 3 gives rows 15 high.
                DataGridView1.Rows(lngR).Height = (My.Settings.FontResultsGrid.Size + DataGridView1.Margin.Top) + DataGridView1.Margin.Bottom
            Next
        End If

        ToolTip1.Active = My.Settings.ToolTipsEnabled
        ' The settings hold seconds and ToolTip delays are milliseconds, so a setting of 2 becomes
        ' 2000.
        ToolTip1.InitialDelay = My.Settings.ToolTipsDelay * 1000
        ToolTip1.AutoPopDelay = My.Settings.ToolTipsDuration * 1000
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.SetToolTip(Button1, "Return to the main interface" & ControlChars.NewLine & ControlChars.NewLine & _
                                "Or use ALT + TAB instead.")

        ToolTip1.SetToolTip(Button2, "Close the whole program")

        AddHandler SizeChanged, AddressOf formResultsGrid_SizeChanged
        AddHandler ResizeBegin, AddressOf formResultsGrid_ResizeBegin
        AddHandler ResizeEnd, AddressOf formResultsGrid_ResizeEnd

        ' Set last, so the window counts as created only once setup has finished.
        ResultsGridIsCreated = True

    End Sub

    ''' <summary>
    ''' Selection-sorts ResultsSortedFull ascending by the numeric value in column Index. Each pass
    ''' takes the smallest remaining row, copies it to the next output row and clears it. For
    ''' example, values 5, 2, 9 in rows 0 to 2 come out as 2, 5, 9. Rows whose column 0 is empty are
    ''' never picked and end up empty at the bottom.
    ''' </summary>
    Public Function ColumnOrder(ByVal Index As Integer) As Object

        Dim intOuter As Integer
        Dim intInner As Integer
        Dim intFind As Integer
        Dim intCount1 As Integer
        Dim intCount2 As Integer
        Dim DbOutLow As Double
        Dim DbOutHigh As Double

        DbOutLow = 0
        DbOutHigh = 0

        Dim intUBound1 As Integer = ResultsSortedFull.GetUpperBound(0)
        Dim intUBound2 As Integer = ResultsSortedFull.GetUpperBound(1)
        Dim TarraySorted(intUBound1, intUBound2) As Object

        ' DbOutHigh starts at 0, so it ends as the largest value or 0, whichever is greater; each
        ' pass starts its minimum search from it.
        For intOuter = 0 To intUBound1

            If ResultsSortedFull(intOuter, Index) > DbOutHigh Then DbOutHigh = CDbl(ResultsSortedFull(intOuter, Index))

        Next

        For intCount1 = 0 To intUBound1

            DbOutLow = DbOutHigh

            ' If no row qualifies, intFind stays 0, which points at a row already cleared or
            ' empty, so the leftover output rows are empty.
            intFind = 0

            For intInner = 0 To intUBound1

                If Not ResultsSortedFull(intInner, 0) = Nothing Then

                    ' Using <= lets a later equal value replace an earlier one, so among ties the
                    ' last in scan order is taken first and ties come out in reverse of their
                    ' input order.
                    If ResultsSortedFull(intInner, Index) <= DbOutLow Then

                        DbOutLow = CDbl(ResultsSortedFull(intInner, Index))
                        intFind = intInner

                    End If

                End If

            Next

            ' Clearing every cell, column 0 included, removes the chosen row from later passes.
            For intCount2 = 0 To intUBound2

                TarraySorted(intCount1, intCount2) = ResultsSortedFull(intFind, intCount2)
                ResultsSortedFull(intFind, intCount2) = Nothing

            Next

        Next

        For intOuter = 0 To intUBound1

            For intInner = 0 To intUBound2

                ResultsSortedFull(intOuter, intInner) = TarraySorted(intOuter, intInner)

            Next

        Next

    End Function

    ''' <summary>
    ''' Sorts ResultsSortedFull by column Index as case-insensitive text, using the same
    ''' pick-and-clear selection sort as ColumnOrder.
    ''' </summary>
    Public Function ColumnOrderText(ByVal Index As Integer) As Object

        Dim intOuter As Integer
        Dim intInner As Integer
        Dim intFind As Integer
        Dim intCount1 As Integer
        Dim intCount2 As Integer

        Dim strTextLow As String = ""
        Dim strTextHigh As String = ""

        Dim intUBound1 As Integer = ResultsSortedFull.GetUpperBound(0)
        Dim intUBound2 As Integer = ResultsSortedFull.GetUpperBound(1)
        Dim TarraySorted(intUBound1, intUBound2) As Object

        ' Sorting by the second-to-last column and reversing leaves rows descending by that
        ' column. Because the text pass takes the last of equal keys first, rows with the same
        ' text end up ascending by that column. For tied IDs with values 7 and 3, the 7 row is
        ' scanned first, so the 3 row is output first.
        ColumnOrder(intUBound2 - 1)
        ReverseColumnOrder()

        For intOuter = 0 To intUBound1

            ' StrComp with mode 1 compares as text, ignoring case; a result of 1 means the cell
            ' sorts after the current highest.
            If StrComp(ResultsSortedFull(intOuter, Index), strTextHigh, 1) = 1 Then strTextHigh = ResultsSortedFull(intOuter, Index)

        Next

        For intCount1 = 0 To intUBound1

            strTextLow = strTextHigh

            intFind = 0

            For intInner = 0 To intUBound1

                If Not ResultsSortedFull(intInner, 0) = Nothing Then

                    If StrComp(ResultsSortedFull(intInner, Index), strTextLow, 1) <= 0 Then

                        strTextLow = ResultsSortedFull(intInner, Index)
                        intFind = intInner

                    End If

                End If

            Next

            For intCount2 = 0 To intUBound2

                TarraySorted(intCount1, intCount2) = ResultsSortedFull(intFind, intCount2)
                ResultsSortedFull(intFind, intCount2) = Nothing

            Next

        Next

        For intOuter = 0 To intUBound1

            For intInner = 0 To intUBound2

                ResultsSortedFull(intOuter, intInner) = TarraySorted(intOuter, intInner)

            Next

        Next

    End Function

    ''' <summary>
    ''' Expects ResultsSortedFull already ascending by column Index in degrees. It finds the first
    ''' adjacent jump of 180 or more and rotates the rows so those after the jump come first,
    ''' letting the list run continuously through north. For example, 10, 20, 300, 350 jumps after
    ''' row 1 and becomes 300, 350, 10, 20. With no such jump the order is unchanged.
    ''' </summary>
    Public Function ColumnOrderBearing(ByVal Index As Integer) As Object

        Dim intOuter As Integer
        Dim intInner As Integer
        Dim intFind As Integer
        Dim intCount1 As Integer
        Dim DbOutLow As Double
        Dim DbOutHigh As Double

        Dim intUBound1 As Integer
        Dim intUBound2 As Integer

        DbOutLow = 0
        DbOutHigh = 0

        Dim intFlip As Integer = -1

        intUBound1 = ResultsSortedFull.GetUpperBound(0)
        intUBound2 = ResultsSortedFull.GetUpperBound(1)

        ' Only the first qualifying jump is used.
        For intOuter = 0 To intUBound1 - 1
            If ResultsSortedFull(intOuter + 1, Index) - ResultsSortedFull(intOuter, Index) >= 180 Then
                intFlip = intOuter
                Exit For
            End If
        Next


        If intFlip > -1 Then

            Dim TarraySorted(intUBound1, intUBound2) As Object

            ' Rows after the jump move to the top. Rows 0 to intFlip fill the slots from
            ' intUBound1 - intFlip on, so with intUBound1 3 and intFlip 1, rows 2 and 3 go to 0
            ' and 1, and rows 0 and 1 go to 2 and 3.
            For intOuter = intFlip + 1 To intUBound1
                For intCount1 = 0 To intUBound2
                    TarraySorted(intOuter - (intFlip + 1), intCount1) = ResultsSortedFull(intOuter, intCount1)
                Next
            Next
            For intOuter = 0 To intFlip
                For intCount1 = 0 To intUBound2
                    TarraySorted(intOuter + (intUBound1 - intFlip), intCount1) = ResultsSortedFull(intOuter, intCount1)
                Next
            Next

            For intOuter = 0 To intUBound1
                For intInner = 0 To intUBound2
                    ResultsSortedFull(intOuter, intInner) = TarraySorted(intOuter, intInner)
                Next
            Next

        End If

    End Function

    Private Sub DataGridView1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseWheel

    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged

        Dim sintR As Short
        Dim sintCtrlCStatusPos As Short
        Dim blnCellSelected As Boolean

        ' While results are shown, each grid row's Selected state is written into the last column
        ' of the same row of ResultsSortedFull. The flag then moves with its row when the array is
        ' re-sorted. The loop runs to the array's row bound, so the grid must have at least that
        ' many rows.
        If ResultsAreOutResultsGrid = True Then

            sintCtrlCStatusPos = CShort(ResultsSortedFull.GetUpperBound(1))

            For sintR = 0 To CShort(ResultsSortedFull.GetUpperBound(0))

                blnCellSelected = DataGridView1.Rows(sintR).Selected

                ResultsSortedFull(sintR, sintCtrlCStatusPos) = blnCellSelected

            Next

        End If

    End Sub

    ''' <summary>
    ''' Walks the selected grid rows from first to last with GetNextRow and takes column 0 of the
    ''' matching ResultsSortedFull row. It then sorts the IDs and puts them on the clipboard, each
    ''' followed by a line break.
    ''' </summary>
    Public Function CopySelectedAirportIDToClipboard()

        Dim sintFirst As Short
        Dim sintLast As Short
        Dim sintTotal As Short
        Dim sintCount As Short
        Dim strText As String = ""

        sintFirst = CShort(DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected))
        sintLast = CShort(DataGridView1.Rows.GetLastRow(DataGridViewElementStates.Selected))
        ' The count minus one is the upper bound, giving exactly one slot per selected row.
        sintTotal = CShort(DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)) - 1

        Dim ArrayIDs(sintTotal) As String

        sintCount = 0

        ' With one row selected, first equals last, so the loop is skipped and only the ID below
        ' is stored.
        If sintLast > sintFirst Then
            Do
                ArrayIDs(sintCount) = ResultsSortedFull(sintFirst, 0)
                sintFirst = CShort(DataGridView1.Rows.GetNextRow(sintFirst, DataGridViewElementStates.Selected))
                sintCount = CShort(sintCount + 1)
            Loop Until sintLast = sintFirst
        End If

        ' Loop Until stops on reaching the last selected row before storing it, so that row is
        ' added here.
        ArrayIDs(sintCount) = ResultsSortedFull(sintLast, 0)

        ' Array.Sort on strings uses the default culture-sensitive comparer.
        Array.Sort(ArrayIDs)

        For sintCount = 0 To CShort(ArrayIDs.GetUpperBound(0))

            strText = strText & ArrayIDs(sintCount) & ControlChars.NewLine

        Next

        Clipboard.SetText(strText, TextDataFormat.Text)

    End Function

    Public Function CopyAllAirportIDToClipboard()

        Dim strText As String = ""
        Dim intCount As Integer
        Dim sintUBound As Short = CShort(ResultsSortedFull.GetUpperBound(0))

        ' Sorting by column 0 makes the list come out in ID order.
        ColumnOrderText(0)

        For intCount = 0 To sintUBound

            strText = strText & ResultsSortedFull(intCount, 0) & ControlChars.NewLine

        Next

        Clipboard.SetText(strText, TextDataFormat.Text)

        ' The sort reordered ResultsSortedFull in place, so ColumnsResumeOrder runs after the text
        ' is built.
        ColumnsResumeOrder()

    End Function

    Public Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click

        ' Copies only while the grid shows results, matching the flag cleared in FormClosed.
        If ResultsAreOutResultsGrid = True Then

            CopyAllAirportIDToClipboard()

        End If

    End Sub

    Public Sub ToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem3.Click

        ' This item copies the comma-separated four-field form, not the plain ID list.
        CopySelectedAirportIDToClipboardTTools()

    End Sub

    Public Sub ContextMenuStrip1_Opening(sender As System.Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening

        Dim sintTotal As Short

        sintTotal = CShort(DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected))

        ' With nothing selected, the selection-based items are disabled. Items 2 and 4, which act
        ' on all results, keep whatever state they had.
        If sintTotal = 0 Then

            ToolStripMenuItem1.Enabled = False
            ToolStripMenuItem3.Enabled = False
            ToolStripMenuItem5.Enabled = False
            ToolStripMenuItem12.Enabled = False
            ToolStripMenuItem13.Enabled = False

        ElseIf sintTotal = 1 Then

            ToolStripMenuItem1.Enabled = True
            ToolStripMenuItem2.Enabled = True
            ToolStripMenuItem3.Enabled = True
            ToolStripMenuItem4.Enabled = True

            ' Items 5 and 12 need exactly one selection and AlternateAirportIndex at -1.
            If AlternateAirportIndex = -1 Then
                ToolStripMenuItem5.Enabled = True
                ToolStripMenuItem12.Enabled = True
            Else
                ToolStripMenuItem5.Enabled = False
                ToolStripMenuItem12.Enabled = False
            End If

            ToolStripMenuItem13.Enabled = True

        Else

            ToolStripMenuItem1.Enabled = True
            ToolStripMenuItem2.Enabled = True
            ToolStripMenuItem3.Enabled = True
            ToolStripMenuItem4.Enabled = True
            ToolStripMenuItem5.Enabled = False
            ToolStripMenuItem12.Enabled = False
            ToolStripMenuItem13.Enabled = False

        End If

        If AlternateAirportIndex = -1 Then
            ' Item 18 is available only while AlternateAirportIndex is set.
            ToolStripMenuItem18.Enabled = False
        Else
            ToolStripMenuItem18.Enabled = True
        End If

        If Sim = "FS2002" Then
            ToolStripMenuItem19.Enabled = False
        Else
            ToolStripMenuItem19.Enabled = True
        End If

    End Sub

    Public Function CopySelectedAirportIDToClipboardTTools()

        Dim sintCount As Integer
        Dim sintCountInner As Integer
        Dim sintTotal As Integer
        Dim sintOuterUBound As Integer
        Dim strText As String = ""

        ' Sorting first gives ID order. The selection flags are stored inside each array row, so
        ' they survive the reorder even though grid indices no longer line up with array rows.
        ColumnOrderText(0)

        sintTotal = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected) - 1
        sintOuterUBound = ResultsSortedFull.GetUpperBound(0)
        ' Each selected result gets four fields: its ID and DataArray columns 9, 10 and 5, in that
        ' output order.
        Dim ArrayIDs(sintTotal, 3) As String

        sintTotal = 0

        For sintCount = 0 To sintOuterUBound
            ' Column 17 is read as the selection flag that SelectionChanged writes to the array's
            ' last column.
            If ResultsSortedFull(sintCount, 17) = True Then
                ArrayIDs(sintTotal, 0) = ResultsSortedFull(sintCount, 0)
                sintTotal = sintTotal + 1
            End If
        Next

        For sintCount = 0 To sintTotal - 1
            ' Linear search of DataArray by column 0, where the first match wins. An ID with no
            ' match keeps only itself and produces a line such as "ID,,,".
            For sintCountInner = 0 To DataArray.GetUpperBound(0)
                If DataArray(sintCountInner, 0) = ArrayIDs(sintCount, 0) Then
                    ArrayIDs(sintCount, 0) = DataArray(sintCountInner, 0)
                    ArrayIDs(sintCount, 1) = DataArray(sintCountInner, 9)
                    ArrayIDs(sintCount, 2) = DataArray(sintCountInner, 10)
                    ArrayIDs(sintCount, 3) = DataArray(sintCountInner, 5)
                    Exit For
                End If
            Next
        Next

        For sintCount = 0 To sintTotal - 1
            ' Produces one comma-separated line per result, each ending in a line break.
            strText = strText & ArrayIDs(sintCount, 0) & "," & ArrayIDs(sintCount, 1) & "," & ArrayIDs(sintCount, 2) & "," & ArrayIDs(sintCount, 3) & ControlChars.NewLine
        Next

        Clipboard.SetText(strText, TextDataFormat.Text)

        ColumnsResumeOrder()

    End Function


    Public Function CopyAllAirportIDToClipboardTTools()

        Dim sintCount As Integer
        Dim sintCountInner As Integer
        Dim sintOuterUBound As Integer
        Dim strText As String = ""

        ColumnOrderText(0)

        sintOuterUBound = ResultsSortedFull.GetUpperBound(0)
        ' Sized to every result row rather than to the selection.
        Dim ArrayIDs(sintOuterUBound, 3) As String

        For sintCount = 0 To sintOuterUBound
            ArrayIDs(sintCount, 0) = ResultsSortedFull(sintCount, 0)
        Next

        For sintCount = 0 To sintOuterUBound
            For sintCountInner = 0 To DataArray.GetUpperBound(0)
                If DataArray(sintCountInner, 0) = ArrayIDs(sintCount, 0) Then
                    ArrayIDs(sintCount, 0) = DataArray(sintCountInner, 0)
                    ArrayIDs(sintCount, 1) = DataArray(sintCountInner, 9)
                    ArrayIDs(sintCount, 2) = DataArray(sintCountInner, 10)
                    ArrayIDs(sintCount, 3) = DataArray(sintCountInner, 5)
                    Exit For
                End If
            Next
        Next

        For sintCount = 0 To sintOuterUBound
            strText = strText & ArrayIDs(sintCount, 0) & "," & ArrayIDs(sintCount, 1) & "," & ArrayIDs(sintCount, 2) & "," & ArrayIDs(sintCount, 3) & ControlChars.NewLine
        Next

        Clipboard.SetText(strText, TextDataFormat.Text)

        ColumnsResumeOrder()

    End Function

    Public Sub ToolStripMenuItem4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem4.Click

        CopyAllAirportIDToClipboardTTools()

    End Sub

#Region " Misc Functions Here "

    ''' <summary>
    ''' Builds a new array with the rows in reverse order, where row i takes row UBound - i. With
    ''' upper bound 3, rows 3, 2, 1, 0 become rows 0 to 3.
    ''' </summary>
    Public Function ReverseColumnOrder()

        Dim sintUBoundOuter As Short = ResultsSortedFull.GetUpperBound(0)
        Dim sintUboundInner As Short = ResultsSortedFull.GetUpperBound(1)
        Dim sintCountOuter As Short
        Dim sintCountInner As Short
        Dim sintFlip As Short

        Dim ArraySortedReverse(sintUBoundOuter, sintUboundInner)

        For sintCountOuter = 0 To sintUBoundOuter
            sintFlip = CShort((sintCountOuter * -1) + sintUBoundOuter)
            For sintCountInner = 0 To sintUboundInner
                ArraySortedReverse(sintCountOuter, sintCountInner) = ResultsSortedFull(sintFlip, sintCountInner)
            Next
        Next

        ' The reference is replaced rather than copied back, so later code sees the new array
        ' object.
        ResultsSortedFull = ArraySortedReverse

    End Function

    ''' <summary>
    ''' Sizes row 0 and columns 1 and 2 of TableLayoutPanel1 from Form1's Button2 plus this form's
    ''' Button2 margins.
    ''' </summary>
    Public Sub SizeButtons()
        TableLayoutPanel1.RowStyles(0).Height = Form1.Button2.Height + Button2.Margin.Top + Button2.Margin.Bottom
        TableLayoutPanel1.ColumnStyles(1).Width = Form1.Button2.Width + Button2.Margin.Left + Button2.Margin.Right
        TableLayoutPanel1.ColumnStyles(2).Width = Form1.Button2.Width + Button2.Margin.Left + Button2.Margin.Right
    End Sub

    Public Function ContextMenus()

        Dim sintTotalRows As Short
        Dim sintCountRows As Short
        ' GetRowCount with None counts every row, since every row state includes None.
        sintTotalRows = CShort(DataGridView1.Rows.GetRowCount(DataGridViewElementStates.None))

        For sintCountRows = 0 To sintTotalRows - 1
            ' Only rows present now get the menu; rows added later need this to run again.
            DataGridView1.Rows(sintCountRows).ContextMenuStrip = ContextMenuStrip1
        Next

    End Function

    ''' <summary>
    ''' Mono's grid never opens the menu set on a row, so a right click on a row opens it here, as
    ''' a right click on a header opens ContextMenuStrip2.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        ' MousePosition is in screen coordinates, which Show expects. A RowIndex of -1 means a
        ' header, which is left alone here.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then ContextMenuStrip1.Show(MousePosition)
    End Sub

    Private Sub DataGridView1_ColumnHeadersHeightChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.ColumnHeadersHeightChanged
        FitColumnHeaders(DataGridView1)
    End Sub

#End Region

End Class
