' Turns the selected result row into an HTML flight briefing and sends it to a simulator kneeboard
' file, the clipboard or the results browser form, and restores the grid after a reversed or
' alternate search. ResultsCopyStringHTML is the shared builder. It maps the row's airport
' identifier back to a DataArray index and joins pieces from FlightStringHTML and
' AirportInfoStringHTML, reading the form state Reverse, StartAirportIndex and
' AlternateAirportIndex. Both export handlers call it on each click, so their output follows the
' current selection and those fields. The restore handler copies ResultsSortedFullBackup and
' ReverseOriginal back and sets AlternateAirportIndex to -1, which sends later builds down the
' primary-only path.
Partial Class formResultsGrid
    Inherits System.Windows.Forms.Form

#Region "'Results to clipboard' Functions"

    ''' <summary>
    ''' Declared without an As clause, so the HTML string is returned as Object. Every branch wraps
    ''' its pieces in a single html/body pair: three pieces for a primary-only flight, five when an
    ''' alternate is involved.
    ''' </summary>
    Public Function ResultsCopyStringHTML()

        Dim StartIndex, EndIndex As Integer
        Dim EndAirport As String = ""
        ' GetFirstRow returns the lowest-indexed selected row, so with several rows selected only
        ' that one is used. The grid row index is used directly as the first subscript of
        ' ResultsSortedFull.
        Dim LastSelectedRowIndex As Short = DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected)

        ' Column 0 of a result row holds the airport identifier that is matched against column 0
        ' of DataArray below.
        EndAirport = CType(ResultsSortedFull(LastSelectedRowIndex, _
                                    0), String)

        ' Linear scan for the first DataArray row whose column 0 equals that identifier. If
        ' nothing matches, EndIndex keeps its default of 0, so the HTML describes DataArray row 0.
        For StartIndex = 0 To DataArray.GetUpperBound(0)
            If DataArray(StartIndex, 0) = EndAirport Then
                EndIndex = StartIndex
                Exit For
            End If
        Next StartIndex

        Dim TempString As String

        ' AlternateAirportIndex is -1 unless an alternates search is active; the restore handler
        ' below sets it back to -1.
        If AlternateAirportIndex = -1 Then
            If Reverse = False Then
                ' Not reversed: the flight runs from the start airport to the selected result, and
                ' the start info comes before the destination info. For example, start index 12
                ' and selected index 40 give FlightStringHTML(12, 40, row).
                PrimaryFlightStringHTML = FlightStringHTML(StartAirportIndex, EndIndex, LastSelectedRowIndex)
                StartAirportInfoStringHTML = AirportInfoStringHTML(StartAirportIndex)
                EndAirportInfoStringHTML = AirportInfoStringHTML(EndIndex)
                TempString = "<html><body>" & PrimaryFlightStringHTML & StartAirportInfoStringHTML & EndAirportInfoStringHTML & "</body></html>"
            Else
                ' Reversed: the selected result becomes the departure and the start airport the
                ' destination, so the two indexes swap in FlightStringHTML and the selected
                ' airport's info is written first.
                PrimaryFlightStringHTML = FlightStringHTML(EndIndex, StartAirportIndex, LastSelectedRowIndex)
                StartAirportInfoStringHTML = AirportInfoStringHTML(EndIndex)
                EndAirportInfoStringHTML = AirportInfoStringHTML(StartAirportIndex)
                TempString = "<html><body>" & PrimaryFlightStringHTML & StartAirportInfoStringHTML & EndAirportInfoStringHTML & "</body></html>"
            End If
        Else
            ' The alternate branch only rebuilds the secondary flight and the alternate airport.
            ' It reuses PrimaryFlightStringHTML and the start and end airport HTML that the
            ' alternates handlers built before the search. Both Reverse branches here build the
            ' same output.
            If Reverse = False Then
                ' The second leg runs from the alternate airport to the selected result, and the
                ' selected result's info is stored as the alternate airport info, placed after the
                ' start and end info.
                SecondaryFlightStringHTML = FlightStringHTML(AlternateAirportIndex, EndIndex, LastSelectedRowIndex)
                AlternateAirportInfoStringHTML = AirportInfoStringHTML(EndIndex)
                TempString = "<html><body>" & PrimaryFlightStringHTML & SecondaryFlightStringHTML & StartAirportInfoStringHTML & EndAirportInfoStringHTML & AlternateAirportInfoStringHTML & "</body></html>"
            Else
                SecondaryFlightStringHTML = FlightStringHTML(AlternateAirportIndex, EndIndex, LastSelectedRowIndex)
                AlternateAirportInfoStringHTML = AirportInfoStringHTML(EndIndex)
                TempString = "<html><body>" & PrimaryFlightStringHTML & SecondaryFlightStringHTML & StartAirportInfoStringHTML & EndAirportInfoStringHTML & AlternateAirportInfoStringHTML & "</body></html>"
            End If
        End If



        ' Degree signs and en dashes become numeric character references, so these two symbols
        ' reach the markup as ASCII. All other characters pass through unchanged.
        TempString = Replace(TempString, "°", "&#176;")
        TempString = Replace(TempString, "–", "&#8211;")

        Return TempString

    End Function

    ''' <summary>
    ''' Undoes a reversed or alternate view. It reapplies column visibility and headers, copies back
    ''' the backed-up results and Reverse flag, refills and reselects the grid, then resets sorting
    ''' and export state to their defaults.
    ''' </summary>
    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click

        Dim ColumnEmpty As Boolean, MyIndex1 As Integer, MyIndex2, NumberOfRows As Short

        'hide empty columns
        If My.Settings.ResultsGridHideEmptyColumns = True Then
            'column 1
            ColumnEmpty = True
            ' An en dash in a results cell marks an empty value, and a column counts as empty only
            ' when every backup row holds one. Grid column 1 is fed from array column 8.
            For MyIndex1 = 0 To ResultsSortedFullBackup.GetUpperBound(0)
                If ResultsSortedFullBackup(MyIndex1, 8) <> "–" Then
                    ColumnEmpty = False
                    Exit For
                Else
                End If
            Next MyIndex1
            ' An empty column is hidden whatever the user chose. A non-empty one is shown only if
            ' the user has not hidden it in settings; otherwise its visibility is left unchanged,
            ' here and in the branch below.
            If ColumnEmpty = True Then
                DataGridView1.Columns(1).Visible = False
            Else
                If My.Settings.Column1Hidden = False Then DataGridView1.Columns(1).Visible = True
            End If
            'column 12
            ColumnEmpty = True
            ' Same test for grid column 12, which is fed from array column 15.
            For MyIndex1 = 0 To ResultsSortedFullBackup.GetUpperBound(0)
                If ResultsSortedFullBackup(MyIndex1, 15) <> "–" Then
                    ColumnEmpty = False
                    Exit For
                Else
                End If
            Next MyIndex1
            If ColumnEmpty = True Then
                DataGridView1.Columns(12).Visible = False
            Else
                If My.Settings.Column12Hidden = False Then DataGridView1.Columns(12).Visible = True
            End If
            'column 9
            ColumnEmpty = True
            ' Same test for grid column 9, which is fed from array column 2.
            For MyIndex1 = 0 To ResultsSortedFullBackup.GetUpperBound(0)
                If ResultsSortedFullBackup(MyIndex1, 2) <> "–" Then
                    ColumnEmpty = False
                    Exit For
                Else
                End If
            Next MyIndex1
            If ColumnEmpty = True Then
                DataGridView1.Columns(9).Visible = False
            Else
                If My.Settings.Column9Hidden = False Then DataGridView1.Columns(9).Visible = True
            End If
        Else
            'all hideable columns displayed
            If My.Settings.Column1Hidden = False Then DataGridView1.Columns(1).Visible = True
            If My.Settings.Column12Hidden = False Then DataGridView1.Columns(12).Visible = True
            If My.Settings.Column9Hidden = False Then DataGridView1.Columns(9).Visible = True
        End If

        'default column headers
        DataGridView1.Columns(1).HeaderText = ColumnHead1
        DataGridView1.Columns(3).HeaderText = ColumnHead3
        DataGridView1.Columns(4).HeaderText = ColumnHead4
        DataGridView1.Columns(11).HeaderText = ColumnHead11

        'control row heights
        If ResultsSortedFullBackup.GetUpperBound(0) = 0 Then
            ' GetUpperBound(0) = 0 means exactly one result. In that case row heights are left
            ' alone and the menu offers the single-line option.
            ToolStripMenuItem9.Text = "Show each result on a single line"
        Else
            If My.Settings.ResultsGridSingleRowChosen = True Then
                NumberOfRows = DataGridView1.RowCount
                For MyIndex2 = 0 To NumberOfRows - 1
                    ' Each row height becomes the font size plus the grid's top and bottom
                    ' margins. For example, a 9-point font with margins of 3 and 3 gives 15.
                    DataGridView1.Rows(MyIndex2).Height = My.Settings.FontResultsGrid.Size + DataGridView1.Margin.Top + DataGridView1.Margin.Bottom
                Next
                ToolStripMenuItem9.Text = "Show each result on multiple lines"
            Else
                ToolStripMenuItem9.Text = "Show each result on a single line"
            End If
        End If

        'restore datagridview content before reverse
        ResultsSortedFull = ResultsSortedFullBackup
        ' Together with the array assignment above, this returns the form to the pre-reverse
        ' direction. ResultsCopyStringHTML and the menu labels below both read this flag.
        Reverse = ReverseOriginal
        'refill columns
        Form1.FillColumnsWithData()
        ' The count is the upper bound plus one; for example, an upper bound of 24 shows 25
        ' results.
        Label9.Text = "Number of results: " & CType(ResultsSortedFull.GetUpperBound(0) + 1, String)

        'restore focus, context menu and then column sorting 
        DataGridView1.Focus()
        ContextMenus()
        ResultsAreOutResultsGrid = True

        RowHeight()

        ' With a single result, its row is deselected and its column 17 flag set to False; with
        ' more, ReinstateSelections restores the selection. Arrays are reference types, so after
        ' the assignment above ResultsSortedFull and the backup are the same array, and the column
        ' 17 write changes both.
        If ResultsSortedFull.GetUpperBound(0) = 0 Then
            DataGridView1.Rows(0).Selected = False
            ResultsSortedFull(0, 17) = False
        Else
            ReinstateSelections()
        End If

        ' The direction flag of every sortable column is reset to ascending.
        ColumnOrderAscending_No = True
        ColumnOrderAscending_DistanceTarget = True
        ColumnOrderAscending_DistanceStart = True
        ColumnOrderAscending_Bearing = True
        ColumnOrderAscending_MagHeading = True
        ColumnOrderAscending_Elevation = True
        ColumnOrderAscending_AirportID = True
        ColumnOrderAscending_AirportName = True
        ColumnOrderAscending_City = True
        ColumnOrderAscending_StateProvince = True
        ColumnOrderAscending_Country = True
        ColumnOrderAscending_Description = True
        LastClicked = 0

        ' Array column 16 becomes the primary sort key with column 0 as the tie-breaker, and grid
        ' column 0 shows an ascending glyph to match.
        LastSortIndex(0) = 16
        LastSortIndex(1) = 0			'details to sort by if column with index 0 has identical values
        DataGridView1.Columns(0).HeaderCell.SortGlyphDirection = SortOrder.Ascending

        'reset string to airport info and flight details for clipboard
        StartAirportInfoString = ""
        ' Only the plain-text clipboard strings are cleared here. The HTML fields are rebuilt by
        ' ResultsCopyStringHTML on its primary-only path, which the AlternateAirportIndex reset
        ' below selects.
        EndAirportInfoString = ""
        AlternateAirportInfoString = ""
        PrimaryFlightString = ""
        SecondaryFlightString = ""
        ReturnFlightString = ""

        'reset AlternateAirportIndex
        AlternateAirportIndex = -1

        'reset context menu text
        If Reverse = False Then
            ' Reverse has just been restored, so the alternates menu items are relabelled for that
            ' direction. They refer to the selected airport when not reversed, and name the start
            ' airport when reversed.
            ToolStripMenuItem5.Text = "Find alternates for the selected airport using current criteria"
            ToolStripMenuItem12.Text = "Find alternates for the selected airport using widest criteria"
        Else
            ToolStripMenuItem5.Text = "Find alternates for " & StartAirport & " using current criteria"
            ToolStripMenuItem12.Text = "Find alternates for " & StartAirport & " using widest criteria"
        End If

        ' Header height is recalculated last, after the header texts and column visibility have
        ' changed.
        DataGridView1.AutoResizeColumnHeadersHeight()

    End Sub

    ''' <summary>
    ''' Writes the briefing HTML into the kneeboard page uires\nobrief.htm under the stored FS9 or
    ''' FSX root folder. It first asks for the root when that is unset or missing. When Sim is
    ''' FS2002, nothing is written.
    ''' </summary>
    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click

        ' The HTML is built before any dialog appears, so it reflects the selection at the moment
        ' of the click.
        Dim ResultsString As String = ResultsCopyStringHTML()

        If Sim = "FS9" Then
            ' A root folder is requested when the setting is Nothing or points to a folder that no
            ' longer exists.
            If My.Settings.FS9Path = Nothing OrElse IO.Directory.Exists(My.Settings.FS9Path) = False Then
                Dim Answer As MsgBoxResult
                Dim FileMissingMessage As String
                FileMissingMessage = "Destination Finder does not know where your root FS9 folder is. " _
                                    & "Do you want to define where your root FS9 folder is now? " _
                                    & vbCrLf & vbCrLf _
                                    & "Click Yes to open a dialog box which will enable you to browse " _
                                    & "to your root FS9 folder." _
                                    & vbCrLf & vbCrLf _
                                    & "Click No to save the airport/flight details to the Clipboard instead." _
                                    & vbCrLf & vbCrLf _
                                    & "Click Cancel to take no further action."
                Answer = MsgBox(FileMissingMessage, MsgBoxStyle.YesNoCancel)
                Select Case Answer
                    Case MsgBoxResult.Yes
                        ' Loops until a folder is accepted. Cancelling the browser ends the
                        ' handler; a rejected folder prompts to try again, and answering No there
                        ' also ends the handler.
                        Do
                            Dim FolderBrowserDialog1Result As DialogResult = FolderBrowserDialog1.ShowDialog()
                            If FolderBrowserDialog1Result <> Windows.Forms.DialogResult.OK Then
                                Exit Sub
                            End If
                            Dim FS9Path As String = FolderBrowserDialog1.SelectedPath
                            Dim FS9PathLength As Short = Len(FS9Path)
                            ' A folder is accepted if its path ends with the 18 characters of
                            ' Flight Simulator 9; otherwise it must contain fs9.exe. The accepted
                            ' path is saved to My.Settings.
                            If Microsoft.VisualBasic.Right(FS9Path, 18) <> "Flight Simulator 9" Then
                                If IO.File.Exists(FS9Path & "\fs9.exe") = False Then
                                    Dim Answer1 As MsgBoxResult
                                    Me.DialogResult = Windows.Forms.DialogResult.None
                                    FileMissingMessage = "The folder you specified does not appear to be a root FS9 folder." _
                                                        & vbCrLf & vbCrLf _
                                                        & "The root FS9 folder is usually the following folder:" _
                                                        & vbCrLf & vbCrLf _
                                                        & "C:\Program Files\Microsoft Games\Flight Simulator 9" _
                                                        & vbCrLf & vbCrLf _
                                                        & "Do you want to try again?"
                                    Answer1 = MsgBox(FileMissingMessage, MsgBoxStyle.YesNo)
                                    If Answer1 = MsgBoxResult.No Then Exit Sub
                                Else
                                    My.Settings.FS9Path = FS9Path
                                    Exit Do
                                End If
                            Else
                                My.Settings.FS9Path = FS9Path
                                Exit Do
                            End If
                        Loop

                    Case MsgBoxResult.No
                        ' TextDataFormat.Text puts the markup on the clipboard as plain text, tags
                        ' included, not in the clipboard's HTML format.
                        Clipboard.SetText(ResultsString, TextDataFormat.Text)
                        Exit Sub
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
            End If

            ' Whether this file already exists is the only thing that decides if the user is asked
            ' before writing.
            Dim NoBriefFile As String = My.Settings.FS9Path & "\uires\nobrief.htm"
            If IO.File.Exists(NoBriefFile) = True Then
                ' Append is False, so the file's previous contents are replaced by the new
                ' briefing.
                Dim FileWriter As IO.StreamWriter = New IO.StreamWriter(NoBriefFile, False)
                FileWriter.Write(ResultsString)
                FileWriter.Close()
            Else
                Dim Answer As MsgBoxResult
                Dim NoBriefMissingMessage As String
                NoBriefMissingMessage = "The kneeboard file used for this purpose (NOBRIEF.HTM) appears to be missing from your FS9 installation. " _
                                        & "Do you want to recreate it?" _
                                        & vbCrLf & vbCrLf _
                                        & "Click Yes to recreate the file and copy the airport/flight details to the new file." _
                                        & vbCrLf & vbCrLf _
                                        & "Click No to save the airport/flight details to the Clipboard instead." _
                                        & vbCrLf & vbCrLf _
                                        & "Click Cancel to take no further action."
                ' Yes creates the file at the same path. No copies to the clipboard and, unlike No
                ' at the root-folder prompt, still reaches the directory reset at the end.
                Answer = MsgBox(NoBriefMissingMessage, MsgBoxStyle.YesNoCancel)
                Select Case Answer
                    Case MsgBoxResult.Yes
                        Dim NoBriefWriter As IO.StreamWriter = New IO.StreamWriter(NoBriefFile, False)
                        NoBriefWriter.Write(ResultsString)
                        NoBriefWriter.Close()

                    Case MsgBoxResult.No
                        Clipboard.SetText(ResultsString, TextDataFormat.Text)
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
            End If

        ElseIf Sim = "FSX" Then
            ' Mirrors the FS9 branch, using the FSX settings, messages and paths.
            If My.Settings.FSXPath = Nothing OrElse IO.Directory.Exists(My.Settings.FSXPath) = False Then
                Dim Answer As MsgBoxResult
                Dim FileMissingMessage As String
                FileMissingMessage = "Destination Finder does not know where your root FSX folder is. " _
                                    & "Do you want to define where your root FSX folder is now? " _
                                    & vbCrLf & vbCrLf _
                                    & "Click Yes to open a dialog box which will enable you to browse " _
                                    & "to your root FSX folder." _
                                    & vbCrLf & vbCrLf _
                                    & "Click No to save the airport/flight details to the Clipboard instead." _
                                    & vbCrLf & vbCrLf _
                                    & "Click Cancel to take no further action."
                Answer = MsgBox(FileMissingMessage, MsgBoxStyle.YesNoCancel)
                Select Case Answer
                    Case MsgBoxResult.Yes
                        Do
                            Dim FolderBrowserDialog1Result As DialogResult = FolderBrowserDialog1.ShowDialog()
                            If FolderBrowserDialog1Result <> Windows.Forms.DialogResult.OK Then
                                Exit Sub
                            End If
                            Dim FSXPath As String = FolderBrowserDialog1.SelectedPath
                            Dim FSXPathLength As Short = Len(FSXPath)
                            ' Takes the last 28 characters, the length of Microsoft Flight
                            ' Simulator X; if they don't match, fsx.exe must be present instead.
                            If Microsoft.VisualBasic.Right(FSXPath, 28) <> "Microsoft Flight Simulator X" Then
                                If IO.File.Exists(FSXPath & "\fsx.exe") = False Then
                                    Dim Answer1 As MsgBoxResult
                                    Me.DialogResult = Windows.Forms.DialogResult.None
                                    FileMissingMessage = "The folder you specified does not appear to be a root FSX folder." _
                                                        & vbCrLf & vbCrLf _
                                                        & "The root FSX folder is usually the following folder:" _
                                                        & vbCrLf & vbCrLf _
                                                        & "C:\Program Files\Microsoft Games\Microsoft Flight Simulator X" _
                                                        & vbCrLf & vbCrLf _
                                                        & "Do you want to try again?"
                                    Answer1 = MsgBox(FileMissingMessage, MsgBoxStyle.YesNo)
                                    If Answer1 = MsgBoxResult.No Then Exit Sub
                                Else
                                    My.Settings.FSXPath = FSXPath
                                    Exit Do
                                End If
                            Else
                                My.Settings.FSXPath = FSXPath
                                Exit Do
                            End If
                        Loop

                    Case MsgBoxResult.No
                        Clipboard.SetText(ResultsString, TextDataFormat.Text)
                        Exit Sub
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
            End If

            Dim NoBriefFile As String = My.Settings.FSXPath & "\uires\nobrief.htm"
            If IO.File.Exists(NoBriefFile) = True Then
                Dim FileWriter As IO.StreamWriter = New IO.StreamWriter(NoBriefFile, False)
                FileWriter.Write(ResultsString)
                FileWriter.Close()
            Else
                Dim Answer As MsgBoxResult
                Dim NoBriefMissingMessage As String
                NoBriefMissingMessage = "The kneeboard file used for this purpose (NOBRIEF.HTM) appears to be missing from your FSX installation. " _
                                        & "Do you want to recreate it?" _
                                        & vbCrLf & vbCrLf _
                                        & "Click Yes to recreate the file and copy the airport/flight details to the new file." _
                                        & vbCrLf & vbCrLf _
                                        & "Click No to save the airport/flight details to the Clipboard instead." _
                                        & vbCrLf & vbCrLf _
                                        & "Click Cancel to take no further action."
                Answer = MsgBox(NoBriefMissingMessage, MsgBoxStyle.YesNoCancel)
                Select Case Answer
                    Case MsgBoxResult.Yes
                        Dim NoBriefWriter As IO.StreamWriter = New IO.StreamWriter(NoBriefFile, False)
                        NoBriefWriter.Write(ResultsString)
                        NoBriefWriter.Close()

                    Case MsgBoxResult.No
                        Clipboard.SetText(ResultsString, TextDataFormat.Text)
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
            End If


        ElseIf Sim = "FS2002" Then
        End If

        ' Sets the process working directory back to AppPath. The Exit Sub paths above leave
        ' before reaching this line.
        My.Computer.FileSystem.CurrentDirectory = AppPath

    End Sub

    ''' <summary>
    ''' Opens or refreshes the results browser form for the current selection. Plain-text and HTML
    ''' versions are stored in the shared ResultsBrowser fields before display.
    ''' </summary>
    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click

        ResultsBrowserText = ResultsCopyString()
        ResultsBrowserHTML = ResultsCopyStringHTML()

        ' ResultsBrowserIsCreated chooses between showing the form for the first time and
        ' restoring an existing one. An existing form is set to maximized or normal according to
        ' StartMax3, then brought to the front.
        If ResultsBrowserIsCreated = False Then
            formResultsBrowser.Show()
        Else
            If My.Settings.StartMax3 = True Then
                formResultsBrowser.WindowState = FormWindowState.Maximized
            Else
                formResultsBrowser.WindowState = FormWindowState.Normal
            End If
            formResultsBrowser.BringToFront()
        End If

        ' Assigning DocumentText loads the HTML into the WebBrowser control, and the form's own
        ' context menu strip is attached again on every click.
        formResultsBrowser.WebBrowser1.DocumentText = ResultsBrowserHTML
        formResultsBrowser.WebBrowser1.ContextMenuStrip = formResultsBrowser.ContextMenuStrip1

    End Sub

#End Region

End Class
