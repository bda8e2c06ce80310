' Builds per-simulator airport databases from CSV files in a simulator folder, and can first run
' an external tool executable in that folder that produces those files. Button handlers validate
' the chosen folder, save the three paths to settings, swap the folder panel for a progress panel
' and start BackgroundWorker1 with a three-item array: simulator name, folder, and job code "MR"
' (run the tool) or "DC" (build the database). DoWork dispatches on that code. CreateDatabase
' fills the shared DataArray stage by stage, reporting progress and checking for cancellation
' after each row, then writes DATA.CSV and the country, state and city lists. RunWorkerCompleted
' restores the panels and reloads the main form's data, and the module-level Sim set by each
' button must agree with the array's simulator name, since CreateDatabase reads both.
Imports System.IO
Imports System.Threading

Public Class formDatabase
    ''' <summary>
    ''' Set to True only by the button handlers once a folder passes validation; nothing in this
    ''' form sets them back to False.
    ''' </summary>
    Public FS9Found, FSXFound, FS2002Found As Boolean
    ''' <summary>
    ''' Validated folder for each simulator, with any trailing backslash already removed; the jobs
    ''' receive it through element 1 of the worker argument, and later code appends "\" plus a file
    ''' name to it.
    ''' </summary>
    Public FS9Path As String = ""
    Public FSXPath As String = ""
    Public FS2002Path As String = ""
    ''' <summary>
    ''' Denominator for progress percentages, set once per database build from the row count and the
    ''' stage weights, and read by every stage's progress step.
    ''' </summary>
    Dim Max As Integer

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only requests cancellation. CreateDatabase sees CancellationPending at its per-row
        ' checks and jumps to its end label; RunMakeRwys never checks it, and the button is hidden
        ' during those runs.
        BackgroundWorker1.CancelAsync()
    End Sub


    ''' <summary>
    ''' Runs on a pool thread. The argument must be the three-element Object array built by a button
    ''' handler; any job code other than "MR" or "DC" leaves e.Result unset and does nothing.
    ''' </summary>
    Private Sub backgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The worker is taken from sender rather than the field so the job functions receive the
        ' instance that raised this event and can report progress and poll cancellation on it.
        Dim mybackgroundworker As System.ComponentModel.BackgroundWorker
        Dim InputArray() As Object
        mybackgroundworker = CType(sender, System.ComponentModel.BackgroundWorker)
        InputArray = e.Argument
        ' Element 2 selects the job, element 0 is the simulator name and element 1 its folder;
        ' both job functions read elements 0 and 1 themselves.
        If InputArray(2) = "MR" Then
            e.Result = RunMakeRwys(CType(e.Argument, Object()), mybackgroundworker, e)
        ElseIf InputArray(2) = "DC" Then
            e.Result = CreateDatabase(CType(e.Argument, Object()), mybackgroundworker, e)
        End If
    End Sub

    ''' <summary>
    ''' Raised on the UI thread by ReportProgress, so the control can be set directly here without
    ''' marshalling.
    ''' </summary>
    Private Sub backgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after either job finishes, including after a cancellation. It undoes
    ''' the panel changes made by the button handlers, showing the progress bar and cancel button
    ''' again because the tool-run handlers hide them.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        TableLayoutPanel1.Show()
        ProgressBar1.Show()
        ' Reset to 0 so the next job's first report starts from an empty bar rather than where
        ' this one stopped.
        ProgressBar1.Value = 0
        Button2.Show()
        ' Clears the waiting message set by the button that started the job.
        Label1.Text = ""
        TableLayoutPanel2.Hide()
        ' A job that failed says why, and the data it did not make is not reloaded.
        If e.Error IsNot Nothing Then
            MsgBox("The job could not be completed:" & vbNewLine & vbNewLine & e.Error.Message)
            Exit Sub
        End If
        ' After a successful or cancelled job the main form's arrays and combo boxes are reloaded
        ' for the simulator chosen by its radio buttons, which need not be the one just processed;
        ' with none of the three checked nothing is reloaded.
        If Form1.RadioButton8.Checked = True Then
            Form1.LoadFS9Array()
            Form1.PopulateComboboxesFS9(True)
        ElseIf Form1.RadioButton9.Checked = True Then
            Form1.LoadFSXArray()
            Form1.PopulateComboboxesFSX(True)
        ElseIf Form1.RadioButton4.Checked = True Then
            Form1.LoadFS2002Array()
            Form1.PopulateComboboxesFS2002(True)
        End If
    End Sub

    ''' <summary>
    ''' Builds the database on the worker thread in stages: read runway rows, attach names by key,
    ''' attach surfaces, fill gaps from neighbouring runways, mark military airports, group runways
    ''' per airport, summarise parking, summarise frequencies, flag surface categories, then write
    ''' the output files. Each stage walks every DataArray row and adds its settings weight to the
    ''' progress total. The Boolean result is never assigned, and RunWorkerCompleted does not read
    ''' e.Result.
    ''' </summary>
    Function CreateDatabase(ByVal InputArray() As Object, ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As Boolean
        ' Lowers the priority of the pool thread running this job so the interface stays
        ' responsive during the long nested loops; it is not restored before the function returns.
        Thread.CurrentThread.Priority = ThreadPriority.BelowNormal

        ' Relative weights of the eight stages, read from settings. Each row of a stage adds its
        ' weight to the progress numerator, so a larger weight gives that stage a larger share of
        ' the bar.
        Dim TimeStage1 As Double = My.Settings.TimeStage1
        Dim TimeStage2 As Double = My.Settings.TimeStage2
        Dim TimeStage3 As Double = My.Settings.TimeStage3
        Dim TimeStage4 As Double = My.Settings.TimeStage4
        Dim TimeStage5 As Double = My.Settings.TimeStage5
        Dim TimeStage6 As Double = My.Settings.TimeStage6
        Dim TimeStage7 As Double = My.Settings.TimeStage7
        Dim TimeStage8 As Double = My.Settings.TimeStage8

        'Assign local variables
        Dim CurrentSim As String = CType(InputArray(0), String)
        Dim SimPath As String = CType(InputArray(1), String)

        ' Passed to ParseILSFreqFlags, where True drops the bracketed list of ILS components from
        ' the text.
        Dim FS2002Boolean As Boolean
        If CurrentSim = "FS2002" Then
            FS2002Boolean = True
        Else
            FS2002Boolean = False
        End If

        Dim NamesFiltered As Boolean = False

        Dim i, j, k As Integer

        ' The first pass only counts lines so DataArray can be sized exactly; the file is then
        ' reopened for the real read, because a StreamReader cannot be rewound here.
        Dim InputFile As New StreamReader(SimPath & "\R5.CSV")
        Dim RunwayRecCount As Integer = 0
        Do
            Dim InputLine = InputFile.ReadLine
            If InputLine Is Nothing Then Exit Do
            RunwayRecCount += 1
        Loop
        ' Closing before reopening matters: the same variable is reassigned to a new reader, and
        ' an unclosed reader would keep the file handle open.
        InputFile.Close()

        ' One row per line of R5.CSV with columns 0 to Field. Stages below write columns up to 37,
        ' so Field must be at least 37 or those writes throw.
        ReDim DataArray(RunwayRecCount - 1, Field)

        ' Reopened from the start for the reading pass; both passes see the same file, so the line
        ' count matches the row count.
        InputFile = New StreamReader(SimPath & "\R5.CSV")

        i = 0
        j = 0
        ' Its initial size does not matter, since Split replaces the array with one sized to the
        ' line's field count.
        Dim NewCSVArray(14) As String

        ' Every line needs at least 15 comma-separated fields, since indices 0 to 14 are read;
        ' fields are split on bare commas with no quote handling.
        For i = 0 To DataArray.GetUpperBound(0)

            Dim InputLine = InputFile.ReadLine
            If InputLine Is Nothing Then Exit For
            NewCSVArray = InputLine.Split(",") 'Read content of next CSV string into array.

            'Assign text strings to variables
            DataArray(i, 0) = NewCSVArray(0)
            ' Fields 4 and 5 go through CInt, so a non-numeric value throws and surfaces as
            ' e.Error in RunWorkerCompleted. Column 0 is the key used to match names, gates and
            ' frequencies, and later stages assume rows with the same key are adjacent.
            DataArray(i, 5) = CInt(NewCSVArray(4))
            DataArray(i, 6) = NewCSVArray(9)
            ' Runway designator text, e.g. "0271" becomes "27L" through ParseRunwayNo; stage 2
            ' compares it with NAMES.CSV after stripping one leading zero.
            DataArray(i, 8) = ParseRunwayNo(NewCSVArray(1))
            ' Column 9 acts as a second key: the neighbour-fill stage copies data only between
            ' rows whose columns 0 and 9 both match.
            DataArray(i, 9) = NewCSVArray(10)
            DataArray(i, 10) = NewCSVArray(11)
            ' Column 11 is printed with a degree sign and column 12 with "ft" in the runway list;
            ' column 12 is also converted with CInt to find the airport's longest runway.
            DataArray(i, 11) = CInt(NewCSVArray(5))
            DataArray(i, 12) = NewCSVArray(6)

            ' Column 18 holds ILS text until the grouping stage folds it into the runway list and
            ' replaces it with True or False.
            DataArray(i, 18) = ParseILSFreqFlags(NewCSVArray(7), FS2002Boolean)
            ' Column 34 holds a status sentence until the grouping stage replaces it with the
            ' airport's full runway list.
            DataArray(i, 34) = ParseStatus(NewCSVArray(13), NewCSVArray(14))
            ' Columns 19 and 20 are landing-open and takeoff-open flags: only "CL" in field 14
            ' closes landing and only "CT" in field 13 closes takeoff; anything else, including an
            ' empty field, leaves them open.
            If NewCSVArray(13) = "CT" Then
                DataArray(i, 20) = False
            Else
                DataArray(i, 20) = True
            End If
            If NewCSVArray(14) = "CL" Then
                DataArray(i, 19) = False
            Else
                DataArray(i, 19) = True
            End If
        Next
        InputFile.Close()

        ' G5.CSV and F5.CSV are optional here: a missing file leaves its count at 0, its stage is
        ' skipped entirely, and columns 21 to 33 or 35 and 36 stay empty.
        Dim GatesRecCount As Integer
        Dim NamesRecCount As Integer
        Dim FreqRecCount As Integer
        ' Counting again uses the same read-to-end loop as the runway file, so blank lines are
        ' counted as records too.
        If File.Exists(SimPath & "\G5.CSV") = True Then
            InputFile = New StreamReader(SimPath & "\G5.CSV")
            GatesRecCount = 0
            Do
                Dim InputLine = InputFile.ReadLine
                If InputLine Is Nothing Then Exit Do
                GatesRecCount += 1
            Loop
            InputFile.Close()
        Else
            GatesRecCount = 0
        End If

        NamesRecCount = 0
        ' NAMES.CSV is opened by relative name, so it is found in the current directory;
        ' RunMakeRwys sets that back to AppPath after running the tool, and the output files below
        ' are written the same way.
        InputFile = New StreamReader("NAMES.CSV")
        Do
            Dim InputLine = InputFile.ReadLine
            If InputLine Is Nothing Then Exit Do
            NamesRecCount += 1
        Loop
        InputFile.Close()

        ' The frequency count is taken now, but the file itself is only read in stage 6.
        If File.Exists(SimPath & "\F5.CSV") = True Then
            InputFile = New StreamReader(SimPath & "\F5.CSV")
            FreqRecCount = 0
            Do
                Dim InputLine = InputFile.ReadLine
                If InputLine Is Nothing Then Exit Do
                FreqRecCount += 1
            Loop
            InputFile.Close()
        Else
            FreqRecCount = 0
        End If

        Dim NewNamesArray(6) As String
        ' Seven trimmed fields per line: 0 key, 1 to 4 copied into DataArray columns 1 to 4, 5
        ' runway designator and 6 surface name. A line with fewer than seven fields throws on the
        ' inner loop.
        Dim NamesArray(NamesRecCount - 1, 6) As Object
        InputFile = New StreamReader("NAMES.CSV")
        ' If the file changed between the counting pass and this one and now has fewer lines, the
        ' Exit For leaves the remaining rows empty rather than failing.
        For i = 0 To NamesRecCount - 1
            Dim InputLine = InputFile.ReadLine
            If InputLine Is Nothing Then Exit For
            ' Trimming removes spaces around each field so key and designator comparisons in
            ' stages 1 and 2 are not defeated by padding.
            NewNamesArray = InputLine.Split(",") 'Read content of next CSV string into array.
            For k = 0 To 6
                NamesArray(i, k) = (Trim(NewNamesArray(k)))
            Next
        Next
        InputFile.Close()

        ' Running numerator for the progress bar, shared by all stages and never reset between
        ' them, so the bar moves forward continuously across stages.
        Dim StagesValue As Double = 0

        'Calculate the total weighting of all stages.
        Dim TotalValue As Double
        ' FS2002 builds leave the weights of stages 5 and 6 out of the total; those stages still
        ' add their weights per row when their files exist, and the guards keep the numerator
        ' below Max.
        If CurrentSim = "FS2002" Then
            TotalValue = TimeStage1 + TimeStage2 + TimeStage3 + TimeStage4 + TimeStage7 + TimeStage8
        Else
            TotalValue = TimeStage1 + TimeStage2 + TimeStage3 + TimeStage4 + TimeStage5 + TimeStage6 + TimeStage7 + TimeStage8
        End If
        ' Uses the upper bound rather than the row count, so Max is one stage-sum smaller than
        ' rows times weights; e.g. 500 rows with a total weight of 10 give 499 × 10 = 4990.
        Max = CInt(DataArray.GetUpperBound(0) * TotalValue) 'Gets a very accurate estimation for total stages for progress bar calculations.

        ' Each stage adds its weight once per row to StagesValue. The guard before each addition
        ' stops short of Max, so the percentage stays below 100 and never exceeds the bar's
        ' maximum. A report is sent only when the value has risen by at least one whole point,
        ' which keeps cross-thread progress messages to about one hundred per run. Example: with
        ' Max 7992 and a weight of 1, row 80 gives 1.001 % and triggers the first report.
        Dim ProgressValue As Double
        ' Last whole percentage reported; it is truncated with Int so the next report comes at the
        ' next whole-point crossing.
        Dim PreviousProgressValue As Double = 0

        ' Sim is the module-level value set by the button that started the job, not CurrentSim;
        ' the two branches differ only in the direction they scan NamesArray.
        If Sim <> "FSX" Then
            'First go through each row of DataArray and try to find an entry in NamesArray with the matching ICAO code
            For i = 0 To DataArray.GetUpperBound(0)
                Dim FirstRun As Boolean = False
                ' FirstRun turns True at the first matching row, and the next non-matching row
                ' ends the scan, so NamesArray must keep each key's rows together. Each matching
                ' row overwrites columns 1 to 4, so here the last row of the group in file order
                ' wins.
                For j = 0 To NamesArray.GetUpperBound(0)
                    If DataArray(i, 0) = NamesArray(j, 0) Then
                        FirstRun = True
                        DataArray(i, 1) = NamesArray(j, 1)
                        DataArray(i, 2) = NamesArray(j, 2)
                        DataArray(i, 3) = NamesArray(j, 3)
                        DataArray(i, 4) = NamesArray(j, 4)
                    ElseIf FirstRun = True Then
                        Exit For
                    End If
                Next

                'Update Progress Bar
                If StagesValue + TimeStage1 < Max Then StagesValue += TimeStage1
                ProgressValue = (StagesValue / Max) * 100
                ' ReportProgress takes an Integer, so the Double is narrowed implicitly; a report
                ' only fires once the gap since the last one reaches a whole point.
                If ProgressValue - PreviousProgressValue >= 1 Then
                    worker.ReportProgress(ProgressValue)
                    ' Storing the truncated value, e.g. 3.7 as 3, means the next report fires at
                    ' 4.0 rather than 4.7.
                    PreviousProgressValue = Int(ProgressValue)
                End If
                ' Cancellation is checked once per row in every stage. Each input reader has
                ' already been closed before the stage loops, and the jump skips all remaining
                ' stages and every file write, so earlier output files stay as they were.
                If worker.CancellationPending = True Then

                    GoTo CancelledEntry

                End If
            Next
        Else ' If Sim is FSX
            'First go through each row of DataArray and try to find an entry in NamesArray with the matching ICAO code
            For i = 0 To DataArray.GetUpperBound(0)
                Dim FirstRun As Boolean = False
                ' Scanning from the last row backwards, each matching row still overwrites the
                ' previous one, so the first row of the key's group in file order is the one kept,
                ' the reverse of the other branch.
                For j = NamesArray.GetUpperBound(0) To 0 Step -1
                    If DataArray(i, 0) = NamesArray(j, 0) Then
                        FirstRun = True
                        DataArray(i, 1) = NamesArray(j, 1)
                        DataArray(i, 2) = NamesArray(j, 2)
                        DataArray(i, 3) = NamesArray(j, 3)
                        DataArray(i, 4) = NamesArray(j, 4)
                    ElseIf FirstRun = True Then
                        Exit For
                    End If
                Next

                'Update Progress Bar
                If StagesValue + TimeStage1 < Max Then StagesValue += TimeStage1
                ProgressValue = (StagesValue / Max) * 100
                If ProgressValue - PreviousProgressValue >= 1 Then
                    worker.ReportProgress(ProgressValue)
                    PreviousProgressValue = Int(ProgressValue)
                End If
                If worker.CancellationPending = True Then

                    GoTo CancelledEntry

                End If
            Next
        End If

        ' Stage 2 finds the surface for each runway by matching both the key and the runway
        ' designator against NAMES.CSV.
        If Sim <> "FSX" Then
            For i = 0 To DataArray.GetUpperBound(0)
                Dim FirstRun As Boolean = False
                For j = 0 To NamesArray.GetUpperBound(0)
                    If DataArray(i, 0) = NamesArray(j, 0) Then
                        FirstRun = True
                        ' Designators are compared after removing one leading zero from each side,
                        ' so "09L" from the runways file matches "9L" in NAMES.CSV. Only the first
                        ' character is tested, so "009" becomes "09".
                        Dim RunwayNoDataArray As String = ""
                        RunwayNoDataArray = DataArray(i, 8)
                        Dim RunwayNoNamesArray As String = ""
                        RunwayNoNamesArray = NamesArray(j, 5)
                        If Strings.Left(RunwayNoDataArray, 1) = "0" Then
                            Dim length As Integer = Len(RunwayNoDataArray)
                            RunwayNoDataArray = Strings.Right(RunwayNoDataArray, length - 1)
                        End If
                        If Strings.Left(RunwayNoNamesArray, 1) = "0" Then
                            Dim length As Integer = Len(RunwayNoNamesArray)
                            RunwayNoNamesArray = Strings.Right(RunwayNoNamesArray, length - 1)
                        End If
                        If RunwayNoDataArray = RunwayNoNamesArray Then
                            ' An empty surface field gives "Unknown"; otherwise underscores become
                            ' spaces and the text is put in proper case, so "GRASS_STRIP" becomes
                            ' "Grass Strip". The first matching designator in scan order ends the
                            ' search.
                            If NamesArray(j, 6) = Nothing Then
                                DataArray(i, 13) = "Unknown"
                                Exit For
                            Else
                                DataArray(i, 13) = StrConv(Replace(NamesArray(j, 6), "_", " "), VbStrConv.ProperCase)
                                Exit For
                            End If
                        End If
                    ElseIf FirstRun = True Then
                        ' A runway whose designator never matches within its key's group leaves
                        ' column 13 empty, which the neighbour-fill stage then tries to fill.
                        Exit For
                    End If
                Next

                'Update Progress Bar
                If StagesValue + TimeStage2 < Max Then StagesValue += TimeStage2
                ProgressValue = (StagesValue / Max) * 100
                If ProgressValue - PreviousProgressValue >= 1 Then
                    worker.ReportProgress(ProgressValue)
                    PreviousProgressValue = Int(ProgressValue)
                End If
                worker.ReportProgress(ProgressValue)
                If worker.CancellationPending = True Then
                    GoTo CancelledEntry

                End If
            Next
        Else
            For i = 0 To DataArray.GetUpperBound(0)
                Dim FirstRun As Boolean = False
                ' Backward scan as in stage 1, so when two rows of the group share a designator,
                ' the later one in file order is used here.
                For j = NamesArray.GetUpperBound(0) To 0 Step -1
                    If DataArray(i, 0) = NamesArray(j, 0) Then
                        FirstRun = True
                        Dim RunwayNoDataArray As String = ""
                        RunwayNoDataArray = DataArray(i, 8)
                        Dim RunwayNoNamesArray As String = ""
                        RunwayNoNamesArray = NamesArray(j, 5)
                        If Strings.Left(RunwayNoDataArray, 1) = "0" Then
                            Dim length As Integer = Len(RunwayNoDataArray)
                            RunwayNoDataArray = Strings.Right(RunwayNoDataArray, length - 1)
                        End If
                        If Strings.Left(RunwayNoNamesArray, 1) = "0" Then
                            Dim length As Integer = Len(RunwayNoNamesArray)
                            RunwayNoNamesArray = Strings.Right(RunwayNoNamesArray, length - 1)
                        End If
                        If RunwayNoDataArray = RunwayNoNamesArray Then
                            If NamesArray(j, 6) = Nothing Then
                                DataArray(i, 13) = "Unknown"
                                Exit For
                            Else
                                DataArray(i, 13) = StrConv(Replace(NamesArray(j, 6), "_", " "), VbStrConv.ProperCase)
                                Exit For
                            End If
                        End If
                    ElseIf FirstRun = True Then
                        Exit For
                    End If
                Next

                'Update Progress Bar
                If StagesValue + TimeStage2 < Max Then StagesValue += TimeStage2
                ProgressValue = (StagesValue / Max) * 100
                If ProgressValue - PreviousProgressValue >= 1 Then
                    worker.ReportProgress(ProgressValue)
                    PreviousProgressValue = Int(ProgressValue)
                End If
                worker.ReportProgress(ProgressValue)
                If worker.CancellationPending = True Then
                    GoTo CancelledEntry

                End If
            Next
        End If

        ' NamesArray is no longer needed after stage 2; shrinking it drops the reference to the
        ' large table before the remaining stages run.
        ReDim NamesArray(0, 0)

        ' Stage 3: a row still missing its country (column 1) or surface (column 13) borrows empty
        ' fields from the nearest row up to 8 away with the same columns 0 and 9.
        Dim k2 As Short
        For i = 0 To DataArray.GetUpperBound(0)
            If DataArray(i, 1) = Nothing OrElse DataArray(i, 13) = Nothing Then
                'Location and runway surface information not filled in. This bit of code copies it from neighbouring runways of the same airport
                For k2 = 1 To 8 Step 1
                    ' For each distance the earlier row is tried before the later one. The bounds
                    ' tests come first so AndAlso never indexes outside the array; e.g. at i = 2
                    ' and k2 = 3 the first test fails on i > 2, so only row 5 is considered.
                    If i > k2 - 1 AndAlso DataArray(i, 0) = DataArray(i - k2, 0) AndAlso DataArray(i, 9) = DataArray(i - k2, 9) Then
                        ' Only empty fields are filled, so values already found by stages 1 and 2
                        ' are never overwritten.
                        If DataArray(i, 1) = Nothing Then
                            DataArray(i, 1) = DataArray(i - k2, 1)
                        End If
                        If DataArray(i, 2) = Nothing Then
                            DataArray(i, 2) = DataArray(i - k2, 2)
                        End If
                        If DataArray(i, 3) = Nothing Then
                            DataArray(i, 3) = DataArray(i - k2, 3)
                        End If
                        If DataArray(i, 4) = Nothing Then
                            DataArray(i, 4) = DataArray(i - k2, 4)
                        End If
                        If DataArray(i, 13) = Nothing Then
                            DataArray(i, 13) = DataArray(i - k2, 13)
                        End If
                        ' The search stops at the first row with matching keys, even when that row
                        ' was itself missing the same fields.
                        Exit For
                    ElseIf i <= DataArray.GetUpperBound(0) - k2 AndAlso DataArray(i, 0) = DataArray(i + k2, 0) AndAlso DataArray(i, 9) = DataArray(i + k2, 9) Then
                        If DataArray(i, 1) = Nothing Then
                            DataArray(i, 1) = DataArray(i + k2, 1)
                        End If
                        If DataArray(i, 2) = Nothing Then
                            DataArray(i, 2) = DataArray(i + k2, 2)
                        End If
                        If DataArray(i, 3) = Nothing Then
                            DataArray(i, 3) = DataArray(i + k2, 3)
                        End If
                        If DataArray(i, 4) = Nothing Then
                            DataArray(i, 4) = DataArray(i + k2, 4)
                        End If
                        If DataArray(i, 13) = Nothing Then
                            DataArray(i, 13) = DataArray(i + k2, 13)
                        End If
                        Exit For
                    End If
                Next
            End If

            'Update Progress Bar
            If StagesValue + TimeStage3 < Max Then StagesValue += TimeStage3
            ProgressValue = (StagesValue / Max) * 100
            If ProgressValue - PreviousProgressValue >= 1 Then
                worker.ReportProgress(ProgressValue)
                PreviousProgressValue = Int(ProgressValue)
            End If
            If worker.CancellationPending = True Then
                GoTo CancelledEntry
            End If
        Next

        'Decide whether or not each entry is a Military base or not, and update the entries in the array accordingly
        MilitaryArray = My.Settings.MilitaryUser.Split(",")
        ' Stage 7: an airport counts as military when any space-separated word of column 4 equals
        ' any comma-separated entry of the MilitaryUser setting, compared case-sensitively.
        Dim DescCivil As String = My.Settings.DescCivil
        Dim DescMilitary As String = My.Settings.DescMilitary
        For i = 0 To DataArray.GetUpperBound(0)
            ' Later rows of the same airport copy the first row's flag and description, so the
            ' word test runs once per airport; this depends on the airport's rows being adjacent.
            If i > 0 AndAlso DataArray(i, 0) = DataArray(i - 1, 0) Then
                DataArray(i, 7) = DataArray(i - 1, 7)
                DataArray(i, 37) = DataArray(i - 1, 37)
            Else
                Dim value() As String = Split(DataArray(i, 4), " ")
                Dim k3 As Short = value.GetUpperBound(0)
                Dim k4, k5 As Short

                k4 = 0
                k5 = 0
                ' Starts as civil and turns False at the first word that matches; both loops then
                ' exit.
                Dim NotIsMilitarybase As Boolean = True
                For k4 = 0 To k3
                    For k5 = 0 To MilitaryArray.GetUpperBound(0)
                        ' Example with the setting "AAA,BBB": a column 4 of "Town BBB" splits into
                        ' "Town" and "BBB", the second matches, and the airport is marked
                        ' military. "bbb" would not match.
                        If System.String.Compare(value(k4), MilitaryArray(k5), False) = 0 Then
                            NotIsMilitarybase = False
                            Exit For
                        End If
                    Next
                    If NotIsMilitarybase = False Then
                        Exit For
                    End If
                Next
                ' Column 7 is True for civil and False for military. Column 37 starts the
                ' description with the matching label plus a "#" separator, or stays empty when
                ' that label setting is empty.
                DataArray(i, 7) = NotIsMilitarybase
                If NotIsMilitarybase = True And DescCivil <> Nothing Then
                    DataArray(i, 37) = DescCivil & "#"
                ElseIf NotIsMilitarybase = False And DescMilitary <> Nothing Then
                    DataArray(i, 37) = DescMilitary & "#"
                End If
            End If

            'Update Progress Bar
            If StagesValue + TimeStage7 < Max Then StagesValue += TimeStage7
            ProgressValue = (StagesValue / Max) * 100
            If ProgressValue - PreviousProgressValue >= 1 Then
                worker.ReportProgress(ProgressValue)
                PreviousProgressValue = Int(ProgressValue)
            End If
            If worker.CancellationPending = True Then
                GoTo CancelledEntry
            End If
        Next

        ' Stage 4 groups consecutive rows with the same key into one airport and accumulates the
        ' runway list, the open flags and the longest runway across the group; these are reset
        ' after each group.
        Dim GroupFirstRow As Integer = 0
        Dim GroupLastRow As Integer = 0
        Dim RunwayList As String = ""
        ' The airport is open for landing or takeoff if any runway in the group is, so these start
        ' False and only ever turn True within a group.
        Dim LandingOpen As Boolean = False
        Dim TakeoffOpen As Boolean = False
        Dim MaxLength As Integer = 0
        Dim Last As String = ""

        ' Size boundaries and labels from settings: the Large boundary pairs with the VeryLarge
        ' label, Medium with Large, Small with Medium, and anything shorter gets the Small label.
        Dim DescSizeBoundaryIntermL As Integer = My.Settings.DescSizeBoundaryLarge
        Dim DescSizeBoundaryIntermM As Integer = My.Settings.DescSizeBoundaryMedium
        Dim DescSizeBoundaryIntermS As Integer = My.Settings.DescSizeBoundarySmall

        Dim DescSizeDescIntermL As String = My.Settings.DescSizeDescVeryLarge
        Dim DescSizeDescIntermM As String = My.Settings.DescSizeDescLarge
        Dim DescSizeDescIntermS As String = My.Settings.DescSizeDescMedium
        Dim DescSizeDescIntermN As String = My.Settings.DescSizeDescSmall

        ' The loop runs one step past the last row so that the final airport's group is also
        ' closed. GroupFirstRow is the first row of the current group and GroupLastRow the last.
        ' Example: rows 0-2 belong to one airport and row 3 to another. At i = 1 and 2 GroupLastRow
        ' rises to 2; at i = 3 rows 0 to 2 are processed, then both indices move to 3.
        For i = 1 To (DataArray.GetUpperBound(0) + 1)
            If i <= DataArray.GetUpperBound(0) AndAlso DataArray(i, 0) = DataArray(i - 1, 0) Then
                GroupLastRow += 1
            Else
                For j = GroupFirstRow To GroupLastRow
                    If j = GroupFirstRow Then
                        ' Builds one entry per runway, separated by "#", e.g. "Rwy 27L 270° 8000
                        ' ft Asphalt ILS 110.30 (LOC/GS)"; the ILS and status texts are appended
                        ' only when present.
                        RunwayList = "Rwy " & DataArray(j, 8) & " " & DataArray(j, 11) & "° " & DataArray(j, 12) & " ft " & DataArray(j, 13)
                    Else
                        RunwayList = RunwayList & "#" & "Rwy " & DataArray(j, 8) & " " & DataArray(j, 11) & "° " & DataArray(j, 12) & " ft " & DataArray(j, 13) 'Runways
                    End If
                    ' A non-empty ILS text turns into True here, so after this stage column 18
                    ' holds a Boolean rather than text.
                    If DataArray(j, 18) <> Nothing Then
                        RunwayList = RunwayList & " " & DataArray(j, 18) 'ILSFrequencyFlags
                        DataArray(j, 18) = True
                    Else
                        DataArray(j, 18) = False
                    End If
                    ' Status text is cleared so that the second loop can overwrite column 34 with
                    ' the whole list on every row of the group.
                    If DataArray(j, 34) <> Nothing Then
                        RunwayList = RunwayList & " " & DataArray(j, 34) 'RunwayStatus
                        DataArray(j, 34) = ""
                    End If
                    If DataArray(j, 19) = True Then
                        LandingOpen = True
                    End If
                    If DataArray(j, 20) = True Then
                        TakeoffOpen = True
                    End If
                    ' CInt throws on a non-numeric length, which ends the job through e.Error.
                    If CInt(DataArray(j, 12)) > MaxLength Then
                        MaxLength = CInt(DataArray(j, 12))
                    End If
                Next
                ' Example with boundaries 8000, 5000 and 2500: a longest runway of 6000 ft fails
                ' the first test and passes the second, giving the Large label.
                If MaxLength >= DescSizeBoundaryIntermL Then
                    Last = DescSizeDescIntermL
                ElseIf MaxLength >= DescSizeBoundaryIntermM Then
                    Last = DescSizeDescIntermM
                ElseIf MaxLength >= DescSizeBoundaryIntermS Then
                    Last = DescSizeDescIntermS
                Else
                    Last = DescSizeDescIntermN
                End If
                ' Every row of the group receives the same list, open flags and size label.
                For j = GroupFirstRow To GroupLastRow
                    DataArray(j, 34) = RunwayList
                    DataArray(j, 19) = LandingOpen
                    DataArray(j, 20) = TakeoffOpen
                    ' The size label is lower-cased when appended after a civil or military
                    ' prefix, and used as is when column 37 is still empty.
                    If DataArray(j, 37) <> Nothing Then
                        DataArray(j, 37) = DataArray(j, 37) & StrConv(Last, VbStrConv.Lowercase)
                    Else
                        DataArray(j, 37) = Last
                    End If
                Next
                ' Reset for the next group, which starts at row i; at the final step i is one past
                ' the last row and these values are never used.
                RunwayList = ""
                GroupFirstRow = i
                GroupLastRow = i
                LandingOpen = False
                TakeoffOpen = False
                MaxLength = 0
            End If
            'Update Progress Bar
            If StagesValue + TimeStage4 < Max Then StagesValue += TimeStage4
            ProgressValue = (StagesValue / Max) * 100
            If ProgressValue - PreviousProgressValue >= 1 Then
                worker.ReportProgress(ProgressValue)
                PreviousProgressValue = Int(ProgressValue)
            End If
            If worker.CancellationPending = True Then
                GoTo CancelledEntry
            End If
        Next

        ' Stage 5 summarises parking from G5.CSV, whose lines need at least eight fields; field 0
        ' is the key and field 7 a type code from "0" to "11".
        If GatesRecCount > 0 Then
            InputFile = New StreamReader(SimPath & "\G5.CSV")

            Dim NewGatesArray(7) As String
            ' Sized with GatesRecCount + 1 rows; the loops below read only rows 0 to GatesRecCount
            ' - 1.
            Dim GatesArray(GatesRecCount, 7) As Object

            ' Fields are kept as strings, so the type code is compared as text below rather than
            ' parsed.
            For i = 0 To GatesRecCount - 1
                Dim InputLine = InputFile.ReadLine
                If InputLine Is Nothing Then Exit For
                NewGatesArray = InputLine.Split(",") 'Read content of next CSV string into array.

                For j = 0 To 7
                    GatesArray(i, j) = NewGatesArray(j)
                Next
            Next

            InputFile.Close()

            ' Activity thresholds are counts of parking spots; type thresholds are fractions of
            ' the total used to compare each category's share.
            Dim ActivityBoundaryBusy As Short = My.Settings.DescActivityBoundaryBusy
            Dim ActivityBoundaryModerate As Short = My.Settings.DescActivityBoundaryModerate
            Dim ActivityBoundaryLight As Short = My.Settings.DescActivityBoundaryLight

            Dim ActivityDescVeryBusy As String = My.Settings.DescActivityDescVeryBusy
            Dim ActivityDescBusy As String = My.Settings.DescActivityDescBusy
            Dim ActivityDescModerate As String = My.Settings.DescActivityDescModerate
            Dim ActivityDescLight As String = My.Settings.DescActivityDescLight
            Dim ActivityDescUnused As String = My.Settings.DescActivityDescUnused

            Dim TypeBoundaryUpper As Double = My.Settings.DescTypeBoundaryUpper
            Dim TypeBoundaryLower As Double = My.Settings.DescTypeBoundaryLower

            Dim TypeDescGA As String = My.Settings.DescTypeDescGA
            Dim TypeDescCargo As String = My.Settings.DescTypeDescCargo
            Dim TypeDescMilitary As String = My.Settings.DescTypeDescMilitary
            Dim TypeDescCommercial As String = My.Settings.DescTypeDescCommercial
            Dim TypeDescMixed As String = My.Settings.DescTypeDescMixed

            For i = 0 To DataArray.GetUpperBound(0) 'Cycle through each row of DataArray in turn:
                ' Later rows of the same airport copy columns 21 to 33 and the description from
                ' the row before, so the gate scan runs once per airport.
                If i > 0 AndAlso DataArray(i, 0) = DataArray(i - 1, 0) Then
                    For j = 21 To 33
                        DataArray(i, j) = DataArray(i - 1, j)
                    Next
                    DataArray(i, 37) = DataArray(i - 1, 37)
                Else
                    ' Short counters, one per type code; they are declared inside the else branch
                    ' so each airport starts from zero.
                    Dim TypeNoneCount As Short = 0
                    Dim TypeRampGACount As Short = 0
                    Dim TypeRampGASmallCount As Short = 0
                    Dim TypeRampGAMediumCount As Short = 0
                    Dim TypeRampGALargeCount As Short = 0
                    Dim TypeRampCargoCount As Short = 0
                    Dim TypeRampMilitaryCargoCount As Short = 0
                    Dim TypeRampMilitaryCombatCount As Short = 0
                    Dim TypeGateSmallCount As Short = 0
                    Dim TypeGateMediumCount As Short = 0
                    Dim TypeGateHeavyCount As Short = 0
                    Dim TypeDockGACount As Short = 0

                    Dim ActivityTotal As Short = 0
                    Dim TempGATotal As Short = 0
                    Dim TempCargoTotal As Short = 0
                    Dim TempMilitaryTotal As Short = 0
                    Dim TempCommercialTotal As Short = 0

                    Dim NewActivityDesc As String = ""
                    Dim NewTypeDesc As String = ""

                    'Cycle through each row of GatesArray.
                    Dim LastICAOMatch As Boolean = False
                    Dim AnyMatch As Boolean = False
                    Dim x As Integer = 0
                    ' Each airport scans G5.CSV from the top and stops at the first non-matching
                    ' line after a match, so the file must keep each key's lines together.
                    For x = 0 To GatesRecCount - 1
                        If GatesArray(x, 0) = DataArray(i, 0) Then
                            LastICAOMatch = True
                            AnyMatch = True
                            ' Codes are compared as text; any other code, including one with
                            ' spaces around it, is counted nowhere.
                            If GatesArray(x, 7) = "0" Then
                                TypeNoneCount += 1
                            ElseIf GatesArray(x, 7) = "1" Then
                                TypeRampGACount += 1
                            ElseIf GatesArray(x, 7) = "2" Then
                                TypeRampGASmallCount += 1
                            ElseIf GatesArray(x, 7) = "3" Then
                                TypeRampGAMediumCount += 1
                            ElseIf GatesArray(x, 7) = "4" Then
                                TypeRampGALargeCount += 1
                            ElseIf GatesArray(x, 7) = "5" Then
                                TypeRampCargoCount += 1
                            ElseIf GatesArray(x, 7) = "6" Then
                                TypeRampMilitaryCargoCount += 1
                            ElseIf GatesArray(x, 7) = "7" Then
                                TypeRampMilitaryCombatCount += 1
                            ElseIf GatesArray(x, 7) = "8" Then
                                TypeGateSmallCount += 1
                            ElseIf GatesArray(x, 7) = "9" Then
                                TypeGateMediumCount += 1
                            ElseIf GatesArray(x, 7) = "10" Then
                                TypeGateHeavyCount += 1
                            ElseIf GatesArray(x, 7) = "11" Then
                                TypeDockGACount += 1
                            End If
                        End If
                        If GatesArray(x, 0) <> DataArray(i, 0) And LastICAOMatch Then Exit For
                    Next
                    ' Each non-zero count adds an entry such as "4 Gate Medium", joined by "#" in
                    ' code order; an airport with no counted spots keeps "No parking available".
                    Dim TypeParkDesc As String = "No parking available"
                    Dim ParkDescFirstAdd As Boolean = True
                    If TypeNoneCount = 0 Then
                        TypeParkDesc = "No parking available"
                    End If
                    If TypeRampGACount > 0 Then
                        If ParkDescFirstAdd Then
                            TypeParkDesc = TypeRampGACount & " Ramp GA"
                            ParkDescFirstAdd = False
                        Else
                            TypeParkDesc = TypeParkDesc & "#" & TypeRampGACount & " Ramp GA"
                        End If
                    End If
                    If TypeRampGASmallCount > 0 Then
                        If ParkDescFirstAdd Then
                            TypeParkDesc = TypeRampGASmallCount & " Ramp GA Small"
                            ParkDescFirstAdd = False
                        Else
                            TypeParkDesc = TypeParkDesc & "#" & TypeRampGASmallCount & " Ramp GA Small"
                        End If
                    End If
                    If TypeRampGAMediumCount > 0 Then
                        If ParkDescFirstAdd Then
                            TypeParkDesc = TypeRampGAMediumCount & " Ramp GA Medium"
                            ParkDescFirstAdd = False
                        Else
                            TypeParkDesc = TypeParkDesc & "#" & TypeRampGAMediumCount & " Ramp GA Medium"
                        End If
                    End If
                    If TypeRampGALargeCount > 0 Then
                        If ParkDescFirstAdd Then
                            TypeParkDesc = TypeRampGALargeCount & " Ramp GA Large"
                            ParkDescFirstAdd = False
                        Else
                            TypeParkDesc = TypeParkDesc & "#" & TypeRampGALargeCount & " Ramp GA Large"
                        End If
                    End If
                    If TypeRampCargoCount > 0 Then
                        If ParkDescFirstAdd Then
                            TypeParkDesc = TypeRampCargoCount & " Ramp Cargo"
                            ParkDescFirstAdd = False
                        Else
                            TypeParkDesc = TypeParkDesc & "#" & TypeRampCargoCount & " Ramp Cargo"
                        End If
                    End If
                    If TypeRampMilitaryCargoCount > 0 Then
                        If ParkDescFirstAdd Then
                            TypeParkDesc = TypeRampMilitaryCargoCount & " Ramp Military Cargo"
                            ParkDescFirstAdd = False
                        Else
                            TypeParkDesc = TypeParkDesc & "#" & TypeRampMilitaryCargoCount & " Ramp Military Cargo"
                        End If
                    End If
                    If TypeRampMilitaryCombatCount > 0 Then
                        If ParkDescFirstAdd Then
                            TypeParkDesc = TypeRampMilitaryCombatCount & " Ramp Military Combat"
                            ParkDescFirstAdd = False
                        Else
                            TypeParkDesc = TypeParkDesc & "#" & TypeRampMilitaryCombatCount & " Ramp Military Combat"
                        End If
                    End If
                    If TypeGateSmallCount > 0 Then
                        If ParkDescFirstAdd Then
                            TypeParkDesc = TypeGateSmallCount & " Gate Small"
                            ParkDescFirstAdd = False
                        Else
                            TypeParkDesc = TypeParkDesc & "#" & TypeGateSmallCount & " Gate Small"
                        End If
                    End If
                    If TypeGateMediumCount > 0 Then
                        If ParkDescFirstAdd Then
                            TypeParkDesc = TypeGateMediumCount & " Gate Medium"
                            ParkDescFirstAdd = False
                        Else
                            TypeParkDesc = TypeParkDesc & "#" & TypeGateMediumCount & " Gate Medium"
                        End If
                    End If
                    If TypeGateHeavyCount > 0 Then
                        If ParkDescFirstAdd Then
                            TypeParkDesc = TypeGateHeavyCount & " Gate Heavy"
                            ParkDescFirstAdd = False
                        Else
                            TypeParkDesc = TypeParkDesc & "#" & TypeGateHeavyCount & " Gate Heavy"
                        End If
                    End If
                    If TypeDockGACount > 0 Then
                        If ParkDescFirstAdd Then
                            TypeParkDesc = TypeDockGACount & " Dock GA"
                            ParkDescFirstAdd = False
                        Else
                            TypeParkDesc = TypeParkDesc & "#" & TypeDockGACount & " Dock GA"
                        End If
                    End If

                    ' Type 0 spots are left out of the activity total and of every category.
                    ActivityTotal = TypeRampGACount + TypeRampGASmallCount + TypeRampGAMediumCount + TypeRampGALargeCount + TypeRampCargoCount + TypeRampMilitaryCargoCount + TypeRampMilitaryCombatCount + TypeGateSmallCount + TypeGateMediumCount + TypeGateHeavyCount + TypeDockGACount
                    ' Column 21 records whether the airport has any counted parking at all.
                    If ActivityTotal = 0 Then
                        DataArray(i, 21) = False
                    Else
                        DataArray(i, 21) = True
                    End If

                    DataArray(i, 22) = TypeRampGACount
                    DataArray(i, 23) = TypeRampGASmallCount
                    DataArray(i, 24) = TypeRampGAMediumCount
                    DataArray(i, 25) = TypeRampGALargeCount
                    DataArray(i, 26) = TypeRampCargoCount
                    DataArray(i, 27) = TypeRampMilitaryCargoCount
                    DataArray(i, 28) = TypeRampMilitaryCombatCount
                    DataArray(i, 29) = TypeGateSmallCount
                    DataArray(i, 30) = TypeGateMediumCount
                    DataArray(i, 31) = TypeGateHeavyCount
                    DataArray(i, 32) = TypeDockGACount
                    DataArray(i, 33) = TypeParkDesc

                    ' The GA share uses the larger of the generic GA ramp count and the sum of the
                    ' sized GA ramps, not their total; e.g. 3 generic plus 1 small and 1 medium
                    ' gives 3.
                    If TypeRampGACount > TypeRampGASmallCount + TypeRampGAMediumCount + TypeRampGALargeCount Then
                        TempGATotal = TypeRampGACount
                    Else
                        TempGATotal = TypeRampGASmallCount + TypeRampGAMediumCount + TypeRampGALargeCount
                    End If
                    TempCargoTotal = TypeRampCargoCount
                    TempMilitaryTotal = TypeRampMilitaryCargoCount + TypeRampMilitaryCombatCount
                    TempCommercialTotal = TypeGateSmallCount + TypeGateMediumCount + TypeGateHeavyCount
                    ' Example with boundaries 50, 20 and 5: 12 spots is below 20 but at least 5,
                    ' giving the Moderate label; 0 spots gives the Unused label.
                    If ActivityTotal >= ActivityBoundaryBusy Then
                        NewActivityDesc = ActivityDescVeryBusy
                    ElseIf ActivityTotal >= ActivityBoundaryModerate Then
                        NewActivityDesc = ActivityDescBusy
                    ElseIf ActivityTotal >= ActivityBoundaryLight Then
                        NewActivityDesc = ActivityDescModerate
                    ElseIf ActivityTotal > 0 Then
                        NewActivityDesc = ActivityDescLight
                    ElseIf ActivityTotal = 0 Then
                        NewActivityDesc = ActivityDescUnused
                    End If
                    ' The first category whose share reaches the upper bound names the airport
                    ' outright. Otherwise the Mixed label is followed by every category reaching
                    ' the lower bound, and the slash after it becomes a space; e.g. bounds 0.75
                    ' and 0.25 with shares GA 0.5, cargo 0.25 and commercial 0.25 give Mixed, a
                    ' space, then GA/Cargo/Commercial.
                    If ActivityTotal > 0 Then
                        If TempGATotal / ActivityTotal >= TypeBoundaryUpper Then
                            NewTypeDesc = TypeDescGA
                        ElseIf TempCargoTotal / ActivityTotal >= TypeBoundaryUpper Then
                            NewTypeDesc = TypeDescCargo
                        ElseIf TempMilitaryTotal / ActivityTotal >= TypeBoundaryUpper Then
                            NewTypeDesc = TypeDescMilitary
                        ElseIf TempCommercialTotal / ActivityTotal >= TypeBoundaryUpper Then
                            NewTypeDesc = TypeDescCommercial
                        Else
                            NewTypeDesc = TypeDescMixed
                            If TempGATotal > 0 And TempGATotal / ActivityTotal >= TypeBoundaryLower Then
                                NewTypeDesc = NewTypeDesc & "/" & TypeDescGA
                            End If
                            If TempCargoTotal > 0 And TempCargoTotal / ActivityTotal >= TypeBoundaryLower Then
                                NewTypeDesc = NewTypeDesc & "/" & TypeDescCargo
                            End If
                            If TempMilitaryTotal > 0 And TempMilitaryTotal / ActivityTotal >= TypeBoundaryLower Then
                                NewTypeDesc = NewTypeDesc & "/" & TypeDescMilitary
                            End If
                            If TempCommercialTotal > 0 And TempCommercialTotal / ActivityTotal >= TypeBoundaryLower Then
                                NewTypeDesc = NewTypeDesc & "/" & TypeDescCommercial
                            End If
                            ' Replace turns only the separator directly after the Mixed label into
                            ' a space, leaving the slashes between the categories.
                            NewTypeDesc = Replace(NewTypeDesc, TypeDescMixed & "/", TypeDescMixed & " ")
                        End If
                    End If

                    ' Activity and type labels are added to the existing civil, military and size
                    ' text with "#" between parts; an empty label adds nothing.
                    If NewActivityDesc <> Nothing Then
                        If DataArray(i, 37) = Nothing Then
                            DataArray(i, 37) = NewActivityDesc
                        Else
                            DataArray(i, 37) = DataArray(i, 37) & "#" & NewActivityDesc
                        End If
                    End If
                    If NewTypeDesc <> Nothing Then
                        If DataArray(i, 37) = Nothing Then
                            DataArray(i, 37) = NewTypeDesc
                        Else
                            DataArray(i, 37) = DataArray(i, 37) & "#" & NewTypeDesc
                        End If
                    End If
                    ' An airport closed for both takeoff and landing has its whole description
                    ' replaced by the Unused label; columns 19 and 20 already hold the group-level
                    ' flags from stage 4.
                    If DataArray(i, 19) = False AndAlso DataArray(i, 20) = False Then
                        DataArray(i, 37) = ActivityDescUnused
                    End If

                End If

                'Update Progress Bar
                If StagesValue + TimeStage5 < Max Then StagesValue += TimeStage5
                ProgressValue = (StagesValue / Max) * 100
                If ProgressValue - PreviousProgressValue >= 1 Then
                    worker.ReportProgress(ProgressValue)
                    PreviousProgressValue = Int(ProgressValue)
                End If
                If worker.CancellationPending = True Then
                    GoTo CancelledEntry
                End If
            Next
            ' Frees the gate table once every row has its parking summary.
            ReDim GatesArray(0, 0)
        End If

        ' Stage 6 builds frequency text from F5.CSV, whose lines need at least three fields: key,
        ' a numeric type code and the frequency.
        If FreqRecCount > 0 Then
            Dim ATSArray(FreqRecCount - 1, 2) As Object
            Dim NewATSArray(2) As String
            InputFile = New StreamReader(SimPath & "\F5.CSV")

            ' As with the other tables, a shorter file than counted leaves trailing rows empty
            ' instead of failing.
            For i = 0 To FreqRecCount - 1
                Dim InputLine = InputFile.ReadLine
                If InputLine Is Nothing Then Exit For
                NewATSArray = InputLine.Split(",") 'Read content of next CSV string into array.

                For j = 0 To 2
                    ATSArray(i, j) = NewATSArray(j)
                Next
            Next
            InputFile.Close()

            ' Every row gets columns 35 and 36 set here, either computed from the file or copied
            ' from the row above.
            For i = 0 To DataArray.GetUpperBound(0)

                Dim NewFreqDesc As String = ""

                Dim Match As Boolean = False
                Dim FirstRun As Boolean = False
                Dim TowerMatch As Boolean = False

                ' Column 35 defaults to False, so airports with no tower frequency, or with no
                ' match at all, still hold a Boolean.
                DataArray(i, 35) = False

                ' Later rows of the same airport copy the first row's tower flag and text, so the
                ' file scan runs once per airport.
                If i > 0 AndAlso DataArray(i, 0) = DataArray(i - 1, 0) Then
                    DataArray(i, 35) = DataArray(i - 1, 35)
                    DataArray(i, 36) = DataArray(i - 1, 36)
                Else

                    ' Scans F5.CSV from the top, stopping at the first non-matching line after a
                    ' match, so each key's lines must be adjacent. Known codes 1 to 15 become
                    ' labelled entries joined by "#" in file order.
                    For j = 0 To ATSArray.GetUpperBound(0)
                        If (DataArray(i, 0) = ATSArray(j, 0)) Then
                            Match = True
                            If FirstRun = False Then
                                ' CShort throws on a non-numeric code, which ends the job through
                                ' e.Error. An unknown code adds nothing and leaves FirstRun False,
                                ' so the next known code starts the text without a leading "#".
                                If CShort(ATSArray(j, 1)) = 1 Then
                                    NewFreqDesc = "ATIS " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 2 Then
                                    NewFreqDesc = "Multicom " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 3 Then
                                    NewFreqDesc = "Unicom " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 4 Then
                                    NewFreqDesc = "CTAF " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 5 Then
                                    NewFreqDesc = "Ground " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 6 Then
                                    ' Code 6 also sets TowerMatch, which is written to column 35
                                    ' after each matching line.
                                    NewFreqDesc = "Tower " & ATSArray(j, 2)
                                    FirstRun = True
                                    TowerMatch = True
                                ElseIf CShort(ATSArray(j, 1)) = 7 Then
                                    NewFreqDesc = "Clearance " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 8 Then
                                    NewFreqDesc = "Approach " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 9 Then
                                    NewFreqDesc = "Departure " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 10 Then
                                    NewFreqDesc = "Center " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 11 Then
                                    NewFreqDesc = "FSS " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 12 Then
                                    NewFreqDesc = "AWOS " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 13 Then
                                    NewFreqDesc = "ASOS " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 14 Then
                                    NewFreqDesc = "Pre-taxi Clearance " & ATSArray(j, 2)
                                    FirstRun = True
                                ElseIf CShort(ATSArray(j, 1)) = 15 Then
                                    NewFreqDesc = "Remote Clearance " & ATSArray(j, 2)
                                    FirstRun = True
                                End If
                            Else
                                ' Once text exists, each further known code is appended after a
                                ' "#" separator.
                                If CShort(ATSArray(j, 1)) = 1 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "ATIS " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 2 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "Multicom " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 3 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "Unicom " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 4 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "CTAF " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 5 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "Ground " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 6 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "Tower " & ATSArray(j, 2)
                                    TowerMatch = True
                                ElseIf CShort(ATSArray(j, 1)) = 7 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "Clearance " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 8 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "Approach " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 9 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "Departure " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 10 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "Center " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 11 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "FSS " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 12 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "AWOS " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 13 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "ASOS " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 14 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "Pre-taxi Clearance " & ATSArray(j, 2)
                                ElseIf CShort(ATSArray(j, 1)) = 15 Then
                                    NewFreqDesc = NewFreqDesc & "#" & "Remote Clearance " & ATSArray(j, 2)
                                End If
                            End If
                            ' Written on every matching line, so the final values reflect all of
                            ' the airport's lines once the scan ends.
                            DataArray(i, 35) = TowerMatch
                            If NewFreqDesc <> Nothing Then
                                DataArray(i, 36) = NewFreqDesc
                            End If
                        ElseIf Match Then
                            Exit For
                        Else
                            ' Lines before the first match write the default text; it stays only
                            ' when no line matches or when no matching line has a known code,
                            ' since a non-empty text overwrites it.
                            DataArray(i, 36) = "Traffic 122.90"
                        End If
                    Next
                End If
                'Update Progress Bar
                If StagesValue + TimeStage6 < Max Then StagesValue += TimeStage6
                ProgressValue = (StagesValue / Max) * 100
                If ProgressValue - PreviousProgressValue >= 1 Then
                    worker.ReportProgress(ProgressValue)
                    PreviousProgressValue = Int(ProgressValue)
                End If
                If worker.CancellationPending = True Then
                    GoTo CancelledEntry
                End If
            Next
            ' Frees the frequency table.
            ReDim ATSArray(0, 0)
        End If

        ' Stage 8 reads the SurfacesUser setting as name,category pairs, e.g.
        ' "Asphalt,Hard,Grass,Soft" gives two rows, so the setting must hold an even number of
        ' items.
        Dim NewSurfacesArraystring As String() = My.Settings.SurfacesUser.Split(",")
        Dim m As Short = 0
        Dim l As Short
        ReDim SurfacesArray(((NewSurfacesArraystring.GetUpperBound(0) + 1) / 2) - 1, 5)
        ' m steps by two through the split setting, so row l takes items 2l and 2l + 1.
        For l = 0 To ((NewSurfacesArraystring.GetUpperBound(0) + 1) / 2) - 1
            SurfacesArray(l, 0) = NewSurfacesArraystring(m)
            SurfacesArray(l, 1) = NewSurfacesArraystring(m + 1)
            m = m + 2
            ' Columns 2 to 5 become four Boolean flags per category: Hard and Soft differ in flags
            ' 2 and 3, Water sets only flag 5, and Unknown sets 2, 3 and 4. An unrecognised
            ' category leaves all four empty.
            If SurfacesArray(l, 1) = "Hard" Then
                SurfacesArray(l, 2) = True
                SurfacesArray(l, 3) = False
                SurfacesArray(l, 4) = True
                SurfacesArray(l, 5) = False
            ElseIf SurfacesArray(l, 1) = "Soft" Then
                SurfacesArray(l, 2) = False
                SurfacesArray(l, 3) = True
                SurfacesArray(l, 4) = True
                SurfacesArray(l, 5) = False
            ElseIf SurfacesArray(l, 1) = "Water" Then
                SurfacesArray(l, 2) = False
                SurfacesArray(l, 3) = False
                SurfacesArray(l, 4) = False
                SurfacesArray(l, 5) = True
            ElseIf SurfacesArray(l, 1) = "Unknown" Then
                SurfacesArray(l, 2) = True
                SurfacesArray(l, 3) = True
                SurfacesArray(l, 4) = True
                SurfacesArray(l, 5) = False
            End If
        Next

        For i = 0 To DataArray.GetUpperBound(0)
            For j = 0 To SurfacesArray.GetUpperBound(0)
                ' Copies the four flags into columns 14 to 17 for the first name equal to the
                ' runway's surface text, which stage 2 left in proper case or as "Unknown"; a
                ' surface not listed leaves those columns empty.
                If DataArray(i, 13) = SurfacesArray(j, 0) Then
                    DataArray(i, 14) = SurfacesArray(j, 2)
                    DataArray(i, 15) = SurfacesArray(j, 3)
                    DataArray(i, 16) = SurfacesArray(j, 4)
                    DataArray(i, 17) = SurfacesArray(j, 5)
                    Exit For
                End If
            Next

            'Update Progress Bar
            If StagesValue + TimeStage8 < Max Then StagesValue += TimeStage8
            ProgressValue = (StagesValue / Max) * 100
            If ProgressValue - PreviousProgressValue >= 1 Then
                worker.ReportProgress(ProgressValue)
                PreviousProgressValue = Int(ProgressValue)
            End If
            If worker.CancellationPending = True Then
                GoTo CancelledEntry
            End If
        Next

        'Create DATA.CSV file.
        Dim NewCSVFile As StreamWriter = New StreamWriter(CurrentSim & "DATA.CSV")

        ' Each row is written as columns 0 to Field joined by bare commas, with Booleans as True
        ' or False text, to a file named by the simulator name followed by DATA.CSV in the current
        ' directory. Multi-part texts use "#" inside a field.
        For i = 0 To DataArray.GetUpperBound(0)
            Dim NewString As String = ""
            ' The last column is written after the loop so the line has no trailing comma.
            For j = 0 To Field - 1
                NewString = NewString & DataArray(i, j) & ","
            Next
            NewString = NewString & DataArray(i, Field)

            NewCSVFile.WriteLine(NewString)
        Next
        NewCSVFile.Close()

        ' Country list: sort column 1, blank the earlier of each pair of neighbours that are equal
        ' ignoring case, and count those blanks in j; e.g. "A","A","B" becomes "","A","B" with j =
        ' 1, so Countries gets 2 slots.
        Dim Temp(DataArray.GetUpperBound(0)) As String

        For i = 0 To DataArray.GetUpperBound(0)
            Temp(i) = DataArray(i, 1)
        Next
        ' Sorting first puts duplicates next to each other, which is what lets the neighbour
        ' comparison below find them.
        Array.Sort(Temp)
        j = 0
        For i = 1 To Temp.GetUpperBound(0)
            ' Blanking the earlier item keeps the later one, so a run of three equal values leaves
            ' only the last and adds 2 to j.
            If StrComp(Temp(i), Temp(i - 1), CompareMethod.Text) = 0 Then
                Temp(i - 1) = ""
                j = j + 1
            End If
        Next
        ' Countries is sized for the unique values; empty values are not copied, so a slot at the
        ' end can stay Nothing, and the write loop skips it.
        Dim Countries(Temp.GetUpperBound(0) - j) As Object
        j = 0
        For i = 0 To Temp.GetUpperBound(0)
            If Temp(i) <> Nothing Then
                Countries(j) = Temp(i)
                j = j + 1
            End If
        Next

        ' Written in sorted order, one value per line, to COUNTRIES.TXT prefixed with the
        ' simulator name.
        NewCSVFile = New StreamWriter(CurrentSim & "COUNTRIES.TXT")

        For i = 0 To Countries.GetUpperBound(0)
            Dim NewString As String
            NewString = Countries(i)
            ' Skips the slots left empty by the compaction above.
            If NewString <> Nothing Then
                NewCSVFile.WriteLine(NewString)
            End If
        Next
        NewCSVFile.Close()


        ' The same sort-and-blank deduplication for column 2, written to the STATES.TXT file for
        ' this simulator.
        Dim Temp2(DataArray.GetUpperBound(0)) As String

        For i = 0 To DataArray.GetUpperBound(0)
            Temp2(i) = DataArray(i, 2)
        Next
        Array.Sort(Temp2)
        j = 0
        For i = 1 To Temp2.GetUpperBound(0)
            If StrComp(Temp2(i), Temp2(i - 1), CompareMethod.Text) = 0 Then
                Temp2(i - 1) = ""
                j = j + 1
            End If
        Next
        Dim States(Temp2.GetUpperBound(0) - j) As Object
        j = 0
        For i = 0 To Temp2.GetUpperBound(0)
            If Temp2(i) <> Nothing Then
                States(j) = Temp2(i)
                j = j + 1
            End If
        Next

        NewCSVFile = New StreamWriter(CurrentSim & "STATES.TXT")

        For i = 0 To States.GetUpperBound(0)
            Dim NewString As String
            NewString = States(i)
            If NewString <> Nothing Then
                NewCSVFile.WriteLine(NewString)
            End If
        Next
        NewCSVFile.Close()

        ' The same deduplication again for column 3, written to the CITIES.TXT file for this
        ' simulator.
        Dim Temp3(DataArray.GetUpperBound(0)) As String

        For i = 0 To DataArray.GetUpperBound(0)
            Temp3(i) = DataArray(i, 3)
        Next
        Array.Sort(Temp3)
        j = 0
        For i = 1 To Temp3.GetUpperBound(0)
            If StrComp(Temp3(i), Temp3(i - 1), CompareMethod.Text) = 0 Then
                Temp3(i - 1) = ""
                j = j + 1
            End If
        Next
        Dim Cities(Temp3.GetUpperBound(0) - j) As Object
        j = 0
        For i = 0 To Temp3.GetUpperBound(0)
            If Temp3(i) <> Nothing Then
                Cities(j) = Temp3(i)
                j = j + 1
            End If
        Next

        NewCSVFile = New StreamWriter(CurrentSim & "CITIES.TXT")

        For i = 0 To Cities.GetUpperBound(0)
            Dim NewString As String
            NewString = Cities(i)
            If NewString <> Nothing Then
                NewCSVFile.WriteLine(NewString)
            End If
        Next
        NewCSVFile.Close()

        AllCountries()


        ' Reached only when no cancellation occurred. The message box is shown from the worker
        ' thread and blocks it until closed, so RunWorkerCompleted fires only after the user
        ' dismisses it.
        Dim Message As String = "Your " & CurrentSim & " database was successfully created, and can be used straight away."
        MsgBox(Message)

' Target of every cancellation jump; control falls through to the end with the function result
' left False.
CancelledEntry:

    End Function

    ''' <summary>
    ''' Ensures a recent enough copy of the tool executable exists in the simulator folder, then
    ''' runs it there and waits. No copy anywhere ends with a message; only an AppPath copy is
    ''' copied over when recent enough; only a sim copy is run when recent enough; with both, the
    ''' user may be asked to replace an outdated sim copy with a newer AppPath copy.
    ''' </summary>
    Function RunMakeRwys(ByVal InputArray() As Object, ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As Boolean
        Dim CurrentSim As String = CType(InputArray(0), String)
        Dim SimPath As String = CType(InputArray(1), String)

        ' Neither location has the executable, so the job ends with a message and nothing is run.
        If File.Exists(SimPath & "\MakeRwys.exe") = False And File.Exists(AppPath & "\MakeRwys.exe") = False Then
            Dim Message As String = "A problem has occurred trying to run MAKERWYS.EXE, and Destination Finder is unable to continue with this operation." _
                & vbNewLine & vbNewLine & "The problem is that the MAKERWYS.EXE file is missing from Destination Finder's application folder. " _
                & "You will need to obtain an up-to-date copy (at least version 4.27) of MAKERWYS.EXE either from Tom Fairley's website or from your original " _
                & "download of Destination Finder, and place it in Destination Finder’s application folder. See the Readme for details of Tom Fairley's web address." _
                & vbNewLine & vbNewLine & "Destination Finder's application folder is:" & vbNewLine & vbNewLine & AppPath
            MsgBox(Message)
            GoTo CancelledEntry
        End If

        ' Set by the version tests below; True means the copy being checked is at least version
        ' 4,2,7,0.
        Dim UpdateTRUE As Boolean

        If Not File.Exists(SimPath & "\MakeRwys.exe") Then
            Dim versionInfo = FileVersionInfo.GetVersionInfo(AppPath & "\MakeRwys.exe")

            ' FileVersion is expected as four comma-separated numbers; spaces are removed before
            ' splitting, and a value with fewer parts makes the indexing below throw.
            Dim Version As String = versionInfo.FileVersion
            Dim iMakeRwys(3) As String

            Version = Replace(Version, " ", "")

            ' Example: "4, 2, 8, 0" becomes 4, 2, 8 and 0; the first two parts equal the minimum,
            ' the third beats 7, and the copy counts as recent enough.
            iMakeRwys = Version.Split(",")

            ' Parts are compared most significant first and the first differing part decides; a
            ' version exactly equal to 4,2,7,0 is accepted.
            If CShort(iMakeRwys(0)) > 4 Then
                UpdateTRUE = True
            ElseIf CShort(iMakeRwys(0)) < 4 Then
                UpdateTRUE = False
            Else
                If CShort(iMakeRwys(1)) > 2 Then
                    UpdateTRUE = True
                ElseIf CShort(iMakeRwys(1)) < 2 Then
                    UpdateTRUE = False
                Else
                    If CShort(iMakeRwys(2)) > 7 Then
                        UpdateTRUE = True
                    ElseIf CShort(iMakeRwys(2)) < 7 Then
                        UpdateTRUE = False
                    Else
                        If CShort(iMakeRwys(3)) > 0 Then
                            UpdateTRUE = True
                        ElseIf CShort(iMakeRwys(3)) < 0 Then
                            UpdateTRUE = False
                        Else
                            UpdateTRUE = True
                        End If
                    End If
                End If
            End If
            ' Copying overwrites any file of that name in the simulator folder; this block only
            ' runs when none exists there.
            If UpdateTRUE Then
                File.Copy(AppPath & "\MakeRwys.exe", SimPath & "\MakeRwys.exe", True)
                GoTo StartMakeRwys
            Else
                Dim Message As String = "A problem has occurred trying to run MAKERWYS.EXE, and Destination Finder is unable to continue " _
                    & "with this operation." _
                    & vbNewLine & vbNewLine & "The problem is that the MAKERWYS.EXE file is in Destination Finder's application folder is not " _
                    & "sufficiently up-to-date. You will need to obtain an up-to-date copy (at least version 4.27) of MAKERWYS.EXE either from Tom Fairley's " _
                    & "website or from your original download of Destination Finder, and place it in Destination Finder’s application folder. See the Readme for details of " _
                    & "Tom Fairley's web address." _
                    & vbNewLine & vbNewLine & "Destination Finder's application folder is:" & vbNewLine & vbNewLine & AppPath
                MsgBox(Message)
                GoTo CancelledEntry
            End If
        End If

        ' Only the simulator folder has the tool: it is run in place when recent enough, otherwise
        ' the job stops without copying anything.
        If Not File.Exists(AppPath & "\MakeRwys.exe") Then
            Dim versionInfo = FileVersionInfo.GetVersionInfo(SimPath & "\MakeRwys.exe")

            Dim Version As String = versionInfo.FileVersion
            Dim iMakeRwys(3) As String

            Version = Replace(Version, " ", "")

            iMakeRwys = Version.Split(",")

            If CShort(iMakeRwys(0)) > 4 Then
                UpdateTRUE = True
            ElseIf CShort(iMakeRwys(0)) < 4 Then
                UpdateTRUE = False
            Else
                If CShort(iMakeRwys(1)) > 2 Then
                    UpdateTRUE = True
                ElseIf CShort(iMakeRwys(1)) < 2 Then
                    UpdateTRUE = False
                Else
                    If CShort(iMakeRwys(2)) > 7 Then
                        UpdateTRUE = True
                    ElseIf CShort(iMakeRwys(2)) < 7 Then
                        UpdateTRUE = False
                    Else
                        If CShort(iMakeRwys(3)) > 0 Then
                            UpdateTRUE = True
                        ElseIf CShort(iMakeRwys(3)) < 0 Then
                            UpdateTRUE = False
                        Else
                            UpdateTRUE = True
                        End If
                    End If
                End If
            End If
            If UpdateTRUE Then
                GoTo StartMakeRwys
            Else
                Dim Message As String = "A problem has occurred trying to run MAKERWYS.EXE, and Destination Finder is unable to continue with this operation." _
                    & vbNewLine & vbNewLine & "The problem is that the MAKERWYS.EXE file is missing from Destination Finder's application folder, and, although there is a copy of MAKERWYS.EXE in the root folder of your FS installation, it is not sufficiently up-to-date. You will need to obtain an up-to-date copy (at least version 4.27) of MAKERWYS.EXE either from Tom Fairley's website or from your original download of Destination Finder, and place it in Destination Finder’s application folder. See the Readme for details of Tom Fairley's web address." _
                    & vbNewLine & vbNewLine & "Destination Finder's application folder is:" & vbNewLine & vbNewLine & AppPath
                MsgBox(Message)
                GoTo CancelledEntry
            End If
        End If

        ' Both copies exist. The user is asked only when the sim copy is below the minimum and the
        ' AppPath copy is newer; in every other case the sim copy runs unchanged.
        If File.Exists(SimPath & "\MakeRwys.exe") And File.Exists(AppPath & "\MakeRwys.exe") Then
            Dim versionInfo = FileVersionInfo.GetVersionInfo(SimPath & "\MakeRwys.exe")

            Dim Versionleft As String = versionInfo.FileVersion

            versionInfo = FileVersionInfo.GetVersionInfo(AppPath & "\MakeRwys.exe")

            Dim Versionright As String = versionInfo.FileVersion

            ' Versionleft is the sim-folder copy and Versionright the AppPath copy; iLeft and
            ' iRight hold their four parts.
            Dim AppCopyNewer, SimCopyUpToDate As Boolean

            Dim iLeft(3) As String
            Versionleft = Replace(Versionleft, " ", "")

            iLeft = Versionleft.Split(",")

            Dim iRight(3) As String
            Versionright = Replace(Versionright, " ", "")

            iRight = Versionright.Split(",")

            ' AppCopyNewer is True only when the AppPath copy is strictly newer than the sim copy; equal
            ' versions give False.
            If CShort(iRight(0)) > CShort(iLeft(0)) Then
                AppCopyNewer = True
            ElseIf CShort(iRight(0)) < CShort(iLeft(0)) Then
                AppCopyNewer = False
            Else
                If CShort(iRight(1)) > CShort(iLeft(1)) Then
                    AppCopyNewer = True
                ElseIf CShort(iRight(1)) < CShort(iLeft(1)) Then
                    AppCopyNewer = False
                Else
                    If CShort(iRight(2)) > CShort(iLeft(2)) Then
                        AppCopyNewer = True
                    ElseIf CShort(iRight(2)) < CShort(iLeft(2)) Then
                        AppCopyNewer = False
                    Else
                        If CShort(iRight(3)) > CShort(iLeft(3)) Then
                            AppCopyNewer = True
                        ElseIf CShort(iRight(3)) < CShort(iLeft(3)) Then
                            AppCopyNewer = False
                        Else
                            AppCopyNewer = False
                        End If
                    End If
                End If
            End If

            ' SimCopyUpToDate is True when the sim-folder copy meets the minimum.
            If CShort(iLeft(0)) > 4 Then
                SimCopyUpToDate = True
            ElseIf CShort(iLeft(0)) < 4 Then
                SimCopyUpToDate = False
            Else
                If CShort(iLeft(1)) > 2 Then
                    SimCopyUpToDate = True
                ElseIf CShort(iLeft(1)) < 2 Then
                    SimCopyUpToDate = False
                Else
                    If CShort(iLeft(2)) > 7 Then
                        SimCopyUpToDate = True
                    ElseIf CShort(iLeft(2)) < 7 Then
                        SimCopyUpToDate = False
                    Else
                        If CShort(iLeft(3)) > 0 Then
                            SimCopyUpToDate = True
                        ElseIf CShort(iLeft(3)) < 0 Then
                            SimCopyUpToDate = False
                        Else
                            SimCopyUpToDate = True
                        End If
                    End If
                End If
            End If

            ' Example: sim copy 4,2,5,0 and AppPath copy 4,2,8,0 give SimCopyUpToDate False and
            ' AppCopyNewer True, so the dialog appears; Yes copies over, No runs the old copy,
            ' Cancel ends the job.
            If SimCopyUpToDate = False Then
                If AppCopyNewer = True Then
                    Dim Message As String = "Destination Finder has determined that there is a copy of MAKERWYS.EXE already in the root folder of your FS installation, but that this copy of MAKERWYS.EXE is not sufficiently up-to-date for the purposes for which Destination Finder wants to use it." _
                          & vbNewLine & vbNewLine & "Do you want Destination Finder to overwrite your old copy of MAKERWYS.EXE with a more up-to-date copy?" _
                          & vbNewLine & vbNewLine & "Click Yes to overwrite." & vbNewLine & vbNewLine & "Click No to use your old copy instead." & vbNewLine & vbNewLine & "Click Cancel to stop the operation entirely."
                    Dim Answer As DialogResult
                    ' MsgBox returns a MsgBoxResult; comparing it with DialogResult works because
                    ' both enumerations use the same underlying values for Yes and Cancel.
                    Answer = MsgBox(Message, MsgBoxStyle.YesNoCancel)
                    If Answer = DialogResult.Cancel Then
                        GoTo CancelledEntry
                    ElseIf Answer = DialogResult.Yes Then
                        ' Overwrites the sim copy in place; choosing No skips this and the
                        ' outdated copy is run.
                        File.Copy(AppPath & "\MakeRwys.exe", SimPath & "\MakeRwys.exe", True)
                    End If
                End If
            End If
        End If

StartMakeRwys:
        Dim MakeRwys As New System.Diagnostics.Process
        ' The working directory is set to SimPath before starting, and the relative file name is
        ' resolved against it; WaitForExit blocks the worker thread until the tool ends.
        My.Computer.FileSystem.CurrentDirectory = SimPath
        MakeRwys.StartInfo.FileName = "MakeRwys.exe"

        MakeRwys.Start()
        MakeRwys.WaitForExit()
        ' Restoring AppPath matters because CreateDatabase and the button handlers open NAMES.CSV
        ' and write their output by relative name.
        My.Computer.FileSystem.CurrentDirectory = AppPath

' Target of the early exits; the tool is not started and the Boolean result stays False.
CancelledEntry:

    End Function

    ''' <summary>
    ''' Turns the ILS field of a runway line into display text. Empty or "0" gives "", which the
    ''' grouping stage treats as no ILS. Otherwise the first six characters are the frequency, e.g.
    ''' "110.30GD" gives "ILS 110.30 (LOC/GS/DME)", or just "ILS 110.30" when FS2002Boolean is True.
    ''' </summary>
    Function ParseILSFreqFlags(ByVal FlagString As String, ByRef FS2002Boolean As Boolean) As Object
        'Converts ILS Flags from the runways file into text information
        If FlagString = "" Then
            Return ""
        End If
        If FlagString = "0" Then
            Return ""
        End If
        Dim ILS As String
        ILS = "ILS " & Strings.Left(FlagString, 6)
        Dim ReturnValue As String
        If FS2002Boolean = False Then
            Dim AdditionalString As String = " (LOC"
            ' InStr is 1-based and returns 0 when absent, so a letter counts only when it appears
            ' after the first character.
            If InStr(FlagString, "G") > 1 Then
                AdditionalString = AdditionalString & "/GS"
            End If
            If InStr(FlagString, "D") > 1 Then
                AdditionalString = AdditionalString & "/DME"
            End If
            If InStr(FlagString, "B") > 1 Then
                AdditionalString = AdditionalString & "/BC"
            End If
            AdditionalString = AdditionalString & ")"
            ReturnValue = ILS & AdditionalString
        Else
            ReturnValue = ILS
        End If
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Builds a designator from a code whose second and third characters are the number and whose
    ''' last character is the suffix digit; e.g. "0271" gives "27L". Numbers 37 to 44 become compass
    ''' words, so "0370" gives "NORTH". Empty input gives "".
    ''' </summary>
    Function ParseRunwayNo(ByVal RunwayNo As String) As Object
        If RunwayNo = "" Then
            Return ""
        End If
        Dim RunwayString1 As String = Mid(RunwayNo, 2, 2)
        If RunwayString1 = "37" Then
            RunwayString1 = "NORTH"
        ElseIf RunwayString1 = "38" Then
            RunwayString1 = "NORTHEAST"
        ElseIf RunwayString1 = "39" Then
            RunwayString1 = "EAST"
        ElseIf RunwayString1 = "40" Then
            RunwayString1 = "SOUTHEAST"
        ElseIf RunwayString1 = "41" Then
            RunwayString1 = "SOUTH"
        ElseIf RunwayString1 = "42" Then
            RunwayString1 = "SOUTHWEST"
        ElseIf RunwayString1 = "43" Then
            RunwayString1 = "WEST"
        ElseIf RunwayString1 = "44" Then
            RunwayString1 = "NORTHWEST"
        End If
        ' Suffix 0 adds nothing, 1 gives L, 2 R, 3 C and 4 " Water"; any other character is kept
        ' as is. The tests never cascade, since each replacement is not a digit.
        Dim RunwayString2 As String = Strings.Right(RunwayNo, 1)
        If RunwayString2 = "0" Then
            RunwayString2 = ""
        End If
        If RunwayString2 = "1" Then
            RunwayString2 = "L"
        End If
        If RunwayString2 = "2" Then
            RunwayString2 = "R"
        End If
        If RunwayString2 = "3" Then
            RunwayString2 = "C"
        End If
        If RunwayString2 = "4" Then
            RunwayString2 = " Water"
        End If
        Dim ReturnValue As String = RunwayString1 & RunwayString2
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Only the exact codes "CT" for takeoff and "CL" for landing count; the combinations listed
    ''' produce a sentence, and anything else, including both empty, gives "" so no status is
    ''' appended to the runway list.
    ''' </summary>
    Function ParseStatus(ByVal Takeoff As String, ByVal Landing As String) As Object
        If Takeoff = "" And Landing = "" Then
            Return ""
        End If
        If Takeoff = "CT" And Landing = "CL" Then
            Return "Closed for takeoff and landing"
        End If
        If Takeoff = "CT" And Landing = "" Then
            Return "Closed for takeoff; open for landing"
        End If
        If Takeoff = "" And Landing = "CL" Then
            Return "Open for takeoff; closed for landing"
        End If
        Return ""
    End Function


    ''' <summary>
    ''' Restores normal priority on the thread raising this event, which is the UI thread, and
    ''' returns focus to the main form's combo box.
    ''' </summary>
    Private Sub formDatabase_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Thread.CurrentThread.Priority = ThreadPriority.Normal
        Form1.ComboBox4.Focus()
        Form1.ComboBox4.SelectAll()
    End Sub

    ''' <summary>
    ''' Sizes the layout from the main form's Button2 so buttons here match it: row height is its
    ''' height plus Button1's top and bottom margins, column width its width plus the side margins.
    ''' Then loads the saved folders into the three boxes.
    ''' </summary>
    Private Sub formDatabase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Settings
            ApplyNewFontformDatabase(.FontInterface)
        End With
        Dim RowHeight As Int16 = (Form1.Button2.Height + Button1.Margin.Top) + Button1.Margin.Bottom
        Dim ColumnWidth As Int16 = (Form1.Button2.Width + Button1.Margin.Left + Button1.Margin.Right)
        Dim ButtonHeight As Int16 = Form1.Button2.Height

        ' The first column of each panel is left as designed; columns from index 1 on are set to
        ' one button width.
        TableLayoutPanel3.ColumnStyles(1).Width = ColumnWidth
        TableLayoutPanel3.ColumnStyles(2).Width = ColumnWidth
        TableLayoutPanel3.ColumnStyles(3).Width = ColumnWidth

        TableLayoutPanel5.ColumnStyles(1).Width = ColumnWidth
        TableLayoutPanel5.ColumnStyles(2).Width = ColumnWidth
        TableLayoutPanel5.ColumnStyles(3).Width = ColumnWidth

        TableLayoutPanel4.ColumnStyles(1).Width = ColumnWidth
        TableLayoutPanel4.ColumnStyles(2).Width = ColumnWidth

        TableLayoutPanel4.RowStyles(1).Height = RowHeight
        TableLayoutPanel4.RowStyles(3).Height = RowHeight
        TableLayoutPanel4.RowStyles(5).Height = RowHeight

        ' This panel's first sized column spans two button widths and the next one button width.
        TableLayoutPanel6.ColumnStyles(1).Width = (ColumnWidth * 2)
        TableLayoutPanel6.ColumnStyles(2).Width = (ColumnWidth * 1)

        Button1.Height = ButtonHeight
        Button7.Height = ButtonHeight
        Button8.Height = ButtonHeight
        Button9.Height = ButtonHeight
        Button10.Height = ButtonHeight
        Button13.Height = ButtonHeight
        Button14.Height = ButtonHeight

        TableLayoutPanel2.RowStyles(0).Height = RowHeight
        TableLayoutPanel2.RowStyles(1).Height = RowHeight

        TableLayoutPanel2.ColumnStyles(1).Width = ColumnWidth

        ' The progress panel stays hidden until a job starts.
        TableLayoutPanel2.Hide()

        TextBox1.Text = My.Settings.FS9Path
        TextBox2.Text = My.Settings.FSXPath
        TextBox3.Text = My.Settings.FS2002Path

        ' Select(0, 0) places the caret at the start without selecting the loaded path.
        TextBox1.Select(0, 0)
        TextBox2.Select(0, 0)
        TextBox3.Select(0, 0)

        Button8.Focus()

    End Sub

    ''' <summary>
    ''' The Browse buttons write the chosen folder into their box only when the dialog returns OK;
    ''' nothing is saved until a job button or Button7 runs.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox2.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Opens the folder in the shell: starting a process with a directory path as its file name
        ' hands it to the shell, which opens the folder. The path must exist first.
        If TextBox1.Text = Nothing Or Not System.IO.Directory.Exists(TextBox1.Text) Then
            ' Setting DialogResult to None keeps the form open if it was shown modally.
            Me.DialogResult = DialogResult.None
            Dim Message As String = "The path you specified does not exist. Use the Browse button to find the correct path to your root FS9 folder."
            MsgBox(Message)
            Exit Sub
        End If
        Dim myRunProcess As System.Diagnostics.Process = New System.Diagnostics.Process()
        myRunProcess.StartInfo.FileName = TextBox1.Text
        myRunProcess.Start()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If TextBox2.Text = Nothing Or Not System.IO.Directory.Exists(TextBox2.Text) Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "The path you specified does not exist. Use the Browse button to find the correct path to your root FSX folder."
            MsgBox(Message)
            Exit Sub
        End If
        Dim myRunProcess As System.Diagnostics.Process = New System.Diagnostics.Process()
        myRunProcess.StartInfo.FileName = TextBox2.Text
        myRunProcess.Start()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' The three paths are saved here. The form is hosted inside Form1.Panel1, so after
        ' closing it is removed from that panel and the main layout is shown again.
        My.Settings.FS9Path = TextBox1.Text
        My.Settings.FSXPath = TextBox2.Text
        My.Settings.FS2002Path = TextBox3.Text
        My.Settings.Save() 'Save Settings.
        formResultsGrid.Button2.Enabled = True
        Me.Close()
        Form1.Panel1.Visible = False
        Form1.Panel1.Controls.Remove(Me)
        Form1.TableLayoutPanel25.Visible = True
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox3.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If TextBox3.Text = Nothing Or Not System.IO.Directory.Exists(TextBox3.Text) Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "The path you specified does not exist. Use the Browse button to find the correct path to your root FS2002 folder."
            MsgBox(Message)
            Exit Sub
        End If
        Dim myRunProcess As System.Diagnostics.Process = New System.Diagnostics.Process()
        myRunProcess.StartInfo.FileName = TextBox3.Text
        myRunProcess.Start()
    End Sub

    ''' <summary>
    ''' Keeps Button7 aligned to the right edge of TableLayoutPanel1 as the form resizes.
    ''' </summary>
    Private Sub formDatabase_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Button7.Left = TableLayoutPanel1.Width - Button7.Width
    End Sub

    ''' <summary>
    ''' Starts the tool for the folder in the second box. The path loses one trailing backslash,
    ''' since later code appends "\" plus a file name, and is then accepted if it ends with the
    ''' usual folder name or contains the simulator's exe.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = Nothing Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "If you want to create a database for your FS9 installation, you must enter your root FS9 folder in the second box, " _
            & "Use the Browse button to navigate to your root FS9 folder." & vbNewLine & vbNewLine _
            & "The root FS9 folder is usually the following folder:" & vbNewLine & vbNewLine _
            & "C:\Program Files\Microsoft Games\Flight Simulator 9"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        Dim Length As Integer = Len(TextBox1.Text)

        If Strings.Right(TextBox1.Text, 1) = "\" Then
            TextBox1.Text = Strings.Left(TextBox1.Text, Length - 1)
        End If

        If Not System.IO.Directory.Exists(TextBox1.Text) Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "The folder you specified in the second box does not exist. " & _
            "You must enter your root FS9 folder in the second box. " & _
            "Use the Browse button to navigate to your root FS9 folder." & vbNewLine & vbNewLine & _
            "The root FS9 folder is usually the following folder:" & vbNewLine & vbNewLine & _
            "C:\Program Files\Microsoft Games\Flight Simulator 9"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        ' The name test compares only the last 18 characters, so any folder whose path ends with
        ' that text is accepted without looking for the exe.
        If Not Strings.Right(TextBox1.Text, 18) = "Flight Simulator 9" Then
            If Not System.IO.File.Exists(TextBox1.Text & "\fs9.exe") Then
                Me.DialogResult = DialogResult.None
                Dim Message As String = "The folder you specified in the second box does not appear to be a root FS9 folder. " & _
                "You must enter your root FS9 folder in the second box, " & _
                "Use the Browse button to navigate to your root FS9 folder." & vbNewLine & vbNewLine & _
                "The root FS9 folder is usually the following folder:" & vbNewLine & vbNewLine & _
                "C:\Program Files\Microsoft Games\Flight Simulator 9"
                MsgBox(Message, MsgBoxStyle.SystemModal)
                Exit Sub
            Else
                FS9Found = True
                FS9Path = TextBox1.Text
            End If
        Else
            FS9Found = True
            FS9Path = TextBox1.Text
        End If

        ' All three boxes are saved, not just the one validated, so whatever text the other boxes
        ' hold is stored too.
        My.Settings.FS9Path = FS9Path
        My.Settings.FSXPath = TextBox2.Text
        My.Settings.FS2002Path = TextBox3.Text
        My.Settings.Save() 'Save Settings.
        TableLayoutPanel1.Hide()
        TableLayoutPanel2.Top = TableLayoutPanel1.Top
        TableLayoutPanel2.Left = TableLayoutPanel1.Left
        TableLayoutPanel2.Show()
        ' The tool run reports no progress and is never cancelled, so the bar and cancel button
        ' are hidden; RunWorkerCompleted shows them again.
        ProgressBar1.Hide()
        Button2.Hide()
        Label1.Text = "Please wait while Make Runways is running ..."

        Dim InputArray(2) As Object
        ' Sim must be set before RunWorkerAsync because CreateDatabase reads it on the worker
        ' thread; RunWorkerAsync throws InvalidOperationException if the worker is still busy.
        Sim = "FS9"
        InputArray(0) = "FS9"
        InputArray(1) = FS9Path
        InputArray(2) = "MR"

        BackgroundWorker1.RunWorkerAsync(InputArray)
    End Sub

    ''' <summary>
    ''' Starts a database build from the folder in the first box after checking for NAMES.CSV in the
    ''' current directory and for R5.CSV, G5.CSV and F5.CSV in the folder; all missing folder files
    ''' are listed together in one message.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim NamesMissing As Boolean = False
        Dim FilesMissing As String = ""
        If Not File.Exists("NAMES.CSV") Then
            NamesMissing = True
            FilesMissing = "    NAMES.CSV" & vbNewLine
        End If
        If NamesMissing = True Then
            Dim Message As String = "The following files are missing from Destination Finder's application folder:" & vbNewLine _
            & vbNewLine & FilesMissing & vbNewLine _
            & "These files are needed by the Database Creator. " _
            & "The Database Creator cannot run until all of these files are replaced. You should copy " _
            & "these files from your original download of Destination Finder into Destination Finder's application folder." _
            & vbNewLine & vbNewLine & "Destination Finder's application folder is:" & vbNewLine & vbNewLine & AppPath
            MsgBox(Message)
            Exit Sub
        End If

        If TextBox2.Text = Nothing Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "If you want to create a database for your FSX installation, you must enter your root FSX folder in the first box. " _
            & "Use the Browse button to navigate to your root FSX folder." & vbNewLine & vbNewLine _
            & "The root FSX folder is usually the following folder:" & vbNewLine & vbNewLine _
            & "C:\Program Files\Microsoft Games\Microsoft Flight Simulator X"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        Dim Length As Integer = Len(TextBox2.Text)

        If Strings.Right(TextBox2.Text, 1) = "\" Then
            TextBox2.Text = Strings.Left(TextBox2.Text, Length - 1)
        End If

        If Not System.IO.Directory.Exists(TextBox2.Text) Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "The folder you specified in the first box does not exist. " & _
            "You must enter your root FSX folder in the first box. " & _
            "Use the Browse button to navigate to your root FSX folder." & vbNewLine & vbNewLine & _
            "The root FSX folder is usually the following folder:" & vbNewLine & vbNewLine & _
            "C:\Program Files\Microsoft Games\Microsoft Flight Simulator X"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        ' The 28-character suffix test works like the other name tests; the exe check runs only
        ' for folders whose names do not end with that text.
        If Not Strings.Right(TextBox2.Text, 28) = "Microsoft Flight Simulator X" Then
            If Not System.IO.File.Exists(TextBox2.Text & "\fsx.exe") Then
                Me.DialogResult = DialogResult.None
                Dim Message As String = "The folder you specified in the first box does not appear to be a root FSX folder. " & _
                "You must enter your root FSX folder in the first box. " & _
                "Use the Browse button to navigate to your root FSX folder." & vbNewLine & vbNewLine & _
                "The root FSX folder is usually the following folder:" & vbNewLine & vbNewLine & _
                "C:\Program Files\Microsoft Games\Microsoft Flight Simulator X"
                MsgBox(Message, MsgBoxStyle.SystemModal)
                Exit Sub
            Else
                FSXFound = True
                FSXPath = TextBox2.Text
            End If
        Else
            FSXFound = True
            FSXPath = TextBox2.Text
        End If

        My.Settings.FS9Path = TextBox1.Text
        My.Settings.FSXPath = FSXPath
        My.Settings.FS2002Path = TextBox3.Text
        My.Settings.Save() 'Save Settings.

        ' NamesMissing and FilesMissing are reused for the simulator-folder check, so they are
        ' cleared first.
        NamesMissing = False
        FilesMissing = ""

        ' Uses &= so each missing file adds its own line to the list shown to the user.
        If Not File.Exists(FSXPath & "\R5.CSV") Then
            NamesMissing = True
            FilesMissing &= "    R5.CSV" & vbNewLine
        End If
        If Not File.Exists(FSXPath & "\G5.CSV") Then
            NamesMissing = True
            FilesMissing &= "    G5.CSV" & vbNewLine
        End If
        If Not File.Exists(FSXPath & "\F5.CSV") Then
            NamesMissing = True
            FilesMissing &= "    F5.CSV" & vbNewLine
        End If
        If NamesMissing = True Then
            Dim Message As String = "The following files are missing from the root folder of your FSX installation:" & vbNewLine _
            & vbNewLine & FilesMissing & vbNewLine _
            & "These files are needed by the Database Creator. " _
            & "The Database Creator cannot run until this problem has been remedied." _
            & vbNewLine & vbNewLine & "The probable reason for this is that either MAKERWYS.EXE has not been run, or has failed to complete, " _
            & "or an out-of-date version of MAKERWYS.EXE has been used." _
            & vbNewLine & vbNewLine & "You will need to obtain an up-to-date copy (at least version 4.27) of MAKERWYS.EXE either " _
            & "from Tom Fairley's website or from your original download of Destination Finder, and place it in Destination Finder’s a" _
            & "pplication folder, and then run it using one or more of the three buttons at the top of Destination Finder’s Database screen. See the Readme for details of " _
            & "Tom Fairley's website address." _
            & vbNewLine & vbNewLine & "Destination Finder's application folder is:" & vbNewLine & vbNewLine & AppPath
            MsgBox(Message)
            Exit Sub
        End If

        Dim InputArray(2) As Object
        Sim = "FSX"
        InputArray(0) = "FSX"
        InputArray(1) = FSXPath
        InputArray(2) = "DC"

        ' Unlike the tool runs, the progress bar and cancel button stay visible, because
        ' CreateDatabase reports progress and checks for cancellation.
        TableLayoutPanel1.Hide()
        TableLayoutPanel2.Top = TableLayoutPanel1.Top
        TableLayoutPanel2.Left = TableLayoutPanel1.Left
        TableLayoutPanel2.Show()
        Label1.Text = "Please wait while the program creates a database of your FSX scenery ..."

        BackgroundWorker1.RunWorkerAsync(InputArray)

    End Sub

    ''' <summary>
    ''' Same flow as the other tool buttons, but for the third box with its own folder name and exe
    ''' tests.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        If TextBox3.Text = Nothing Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "If you want to create a database for your FS2002 installation, you must enter your root FS2002 folder in the third box, " _
            & "Use the Browse button to navigate to your root FS2002 folder." & vbNewLine & vbNewLine _
            & "The root FS2002 folder is usually the following folder:" & vbNewLine & vbNewLine _
            & "C:\Program Files\Microsoft Games\FS2002"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        Dim Length As Integer = Len(TextBox3.Text)

        If Strings.Right(TextBox3.Text, 1) = "\" Then
            TextBox3.Text = Strings.Left(TextBox3.Text, Length - 1)
        End If

        If Not System.IO.Directory.Exists(TextBox3.Text) Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "The folder you specified in the third box does not exist. " & _
            "You must enter your root FS2002 folder in the third box. " & _
            "Use the Browse button to navigate to your root FS2002 folder." & vbNewLine & vbNewLine & _
            "The root FS2002 folder is usually the following folder:" & vbNewLine & vbNewLine & _
            "C:\Program Files\Microsoft Games\FS2002"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        ' Only the last six characters are compared, so any path ending in that text is accepted
        ' without the exe check.
        If Not Strings.Right(TextBox3.Text, 6) = "FS2002" Then
            If Not System.IO.File.Exists(TextBox3.Text & "\fs2002.exe") Then
                Me.DialogResult = DialogResult.None
                Dim Message As String = "The folder you specified in the third box does not appear to be a root FS2002 folder. " & _
                "You must enter your root FS2002 folder in the third box, " & _
                "Use the Browse button to navigate to your root FS2002 folder." & vbNewLine & vbNewLine & _
                "The root FS2002 folder is usually the following folder:" & vbNewLine & vbNewLine & _
                "C:\Program Files\Microsoft Games\FS2002"
                MsgBox(Message, MsgBoxStyle.SystemModal)
                Exit Sub
            Else
                FS2002Found = True
                FS2002Path = TextBox3.Text
            End If
        Else
            FS2002Found = True
            FS2002Path = TextBox3.Text
        End If

        My.Settings.FS9Path = TextBox1.Text
        My.Settings.FSXPath = TextBox2.Text
        My.Settings.FS2002Path = FS2002Path
        My.Settings.Save() 'Save Settings.
        TableLayoutPanel1.Hide()
        TableLayoutPanel2.Top = TableLayoutPanel1.Top
        TableLayoutPanel2.Left = TableLayoutPanel1.Left
        TableLayoutPanel2.Show()
        ProgressBar1.Hide()
        Button2.Hide()
        Label1.Text = "Please wait while Make Runways is running ..."

        Dim InputArray(2) As Object
        Sim = "FS2002"
        InputArray(0) = "FS2002"
        InputArray(1) = FS2002Path
        InputArray(2) = "MR"

        BackgroundWorker1.RunWorkerAsync(InputArray)
    End Sub

    ''' <summary>
    ''' Builds the database from the third box's folder; only R5.CSV is required there, since
    ''' CreateDatabase treats G5.CSV and F5.CSV as optional.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim NamesMissing As Boolean = False
        Dim FilesMissing As String = ""
        If Not File.Exists("NAMES.CSV") Then
            NamesMissing = True
            FilesMissing = "    NAMES.CSV" & vbNewLine
        End If
        If NamesMissing = True Then
            Dim Message As String = "The following files are missing from Destination Finder's application folder:" & vbNewLine _
            & vbNewLine & FilesMissing & vbNewLine _
            & "These files are needed by the Database Creator. " _
            & "The Database Creator cannot run until all of these files are replaced. You should copy " _
            & "these files from your original download of Destination Finder into Destination Finder's application folder." _
            & vbNewLine & vbNewLine & "Destination Finder's application folder is:" & vbNewLine & vbNewLine & AppPath
            MsgBox(Message)
            Exit Sub
        End If

        If TextBox3.Text = Nothing Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "If you want to create a database for your FS2002 installation, you must enter your root FS2002 folder in the third box, " _
            & "Use the Browse button to navigate to your root FS2002 folder." & vbNewLine & vbNewLine _
            & "The root FS2002 folder is usually the following folder:" & vbNewLine & vbNewLine _
            & "C:\Program Files\Microsoft Games\FS2002"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        Dim Length As Integer = Len(TextBox3.Text)

        If Strings.Right(TextBox3.Text, 1) = "\" Then
            TextBox3.Text = Strings.Left(TextBox3.Text, Length - 1)
        End If

        If Not System.IO.Directory.Exists(TextBox3.Text) Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "The folder you specified in the third box does not exist. " & _
            "You must enter your root FS2002 folder in the third box. " & _
            "Use the Browse button to navigate to your root FS2002 folder." & vbNewLine & vbNewLine & _
            "The root FS2002 folder is usually the following folder:" & vbNewLine & vbNewLine & _
            "C:\Program Files\Microsoft Games\FS2002"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        If Not Strings.Right(TextBox3.Text, 6) = "FS2002" Then
            If Not System.IO.File.Exists(TextBox3.Text & "\fs2002.exe") Then
                Me.DialogResult = DialogResult.None
                Dim Message As String = "The folder you specified in the third box does not appear to be a root FS2002 folder. " & _
                "You must enter your root FS2002 folder in the third box, " & _
                "Use the Browse button to navigate to your root FS2002 folder." & vbNewLine & vbNewLine & _
                "The root FS2002 folder is usually the following folder:" & vbNewLine & vbNewLine & _
                "C:\Program Files\Microsoft Games\FS2002"
                MsgBox(Message, MsgBoxStyle.SystemModal)
                Exit Sub
            Else
                FS2002Found = True
                FS2002Path = TextBox3.Text
            End If
        Else
            FS2002Found = True
            FS2002Path = TextBox3.Text
        End If

        My.Settings.FS9Path = TextBox1.Text

        My.Settings.FSXPath = TextBox2.Text

        My.Settings.FS2002Path = FS2002Path
        My.Settings.Save() 'Save Settings.

        NamesMissing = False
        FilesMissing = ""

        If Not File.Exists(FS2002Path & "\R5.CSV") Then
            NamesMissing = True
            ' Plain assignment rather than &= is enough here because this is the only file
            ' checked.
            FilesMissing = "    R5.CSV" & vbNewLine
        End If
        If NamesMissing = True Then
            Dim Message As String = "The following files are missing from the root folder of your FS2002 installation:" & vbNewLine _
            & vbNewLine & FilesMissing & vbNewLine _
            & "These files are needed by the Database Creator. " _
            & "The Database Creator cannot run until this problem has been remedied." _
            & vbNewLine & vbNewLine & "The probable reason for this is that either MAKERWYS.EXE has not been run, or has failed to complete, " _
            & "or an out-of-date version of MAKERWYS.EXE has been used." _
            & vbNewLine & vbNewLine & "You will need to obtain an up-to-date copy (at least version 4.27) of MAKERWYS.EXE either " _
            & "from Tom Fairley's website or from your original download of Destination Finder, and place it in Destination Finder’s a" _
            & "pplication folder, and then run it using one or more of the three buttons at the top of Destination Finder’s Database screen. See the Readme for details of " _
            & "Tom Fairley's website address." _
            & vbNewLine & vbNewLine & "Destination Finder's application folder is:" & vbNewLine & vbNewLine & AppPath
            MsgBox(Message)
            Exit Sub
        End If

        ' - Switch to Panel2, ready to indicate progress.


        TableLayoutPanel1.Hide()
        ' Places the progress panel where the folder panel was, so it appears in the same spot.
        TableLayoutPanel2.Top = TableLayoutPanel1.Top
        TableLayoutPanel2.Left = TableLayoutPanel1.Left
        TableLayoutPanel2.Show()
        Label1.Text = "Please wait while the program creates a database of your FS2002 scenery ..."

        Dim InputArray(2) As Object

        Sim = "FS2002"
        InputArray(0) = "FS2002"
        InputArray(1) = FS2002Path
        InputArray(2) = "DC"
        BackgroundWorker1.RunWorkerAsync(InputArray)
    End Sub

    ''' <summary>
    ''' Tool run for the first box: asks for confirmation first, then validates the folder the same
    ''' way as the matching build button, and saves all three paths before starting.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Dim SuggestMakeRwys As String = "For FSX, you should run MAKERWYS.EXE while logged on to your computer using the same user account as you do when you fly." & vbNewLine & vbNewLine _
            & "Do you want to continue to run MAKERWYS.EXE?"
        Dim Answer As DialogResult
        ' Answering No leaves the screen unchanged and starts nothing.
        Answer = MsgBox(SuggestMakeRwys, MsgBoxStyle.YesNo)
        If Answer = DialogResult.No Then
            Exit Sub
        End If

        If TextBox2.Text = Nothing Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "If you want to create a database for your FSX installation, you must enter your root FSX folder in the first box. " _
            & "Use the Browse button to navigate to your root FSX folder." & vbNewLine & vbNewLine _
            & "The root FSX folder is usually the following folder:" & vbNewLine & vbNewLine _
            & "C:\Program Files\Microsoft Games\Microsoft Flight Simulator X"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        Dim Length As Integer = Len(TextBox2.Text)

        If Strings.Right(TextBox2.Text, 1) = "\" Then
            TextBox2.Text = Strings.Left(TextBox2.Text, Length - 1)
        End If

        If Not System.IO.Directory.Exists(TextBox2.Text) Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "The folder you specified in the first box does not exist. " & _
            "You must enter your root FSX folder in the first box. " & _
            "Use the Browse button to navigate to your root FSX folder." & vbNewLine & vbNewLine & _
            "The root FSX folder is usually the following folder:" & vbNewLine & vbNewLine & _
            "C:\Program Files\Microsoft Games\Microsoft Flight Simulator X"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        If Not Strings.Right(TextBox2.Text, 28) = "Microsoft Flight Simulator X" Then
            If Not System.IO.File.Exists(TextBox2.Text & "\fsx.exe") Then
                Me.DialogResult = DialogResult.None
                Dim Message As String = "The folder you specified in the first box does not appear to be a root FSX folder. " & _
                "You must enter your root FSX folder in the first box. " & _
                "Use the Browse button to navigate to your root FSX folder." & vbNewLine & vbNewLine & _
                "The root FSX folder is usually the following folder:" & vbNewLine & vbNewLine & _
                "C:\Program Files\Microsoft Games\Microsoft Flight Simulator X"
                MsgBox(Message, MsgBoxStyle.SystemModal)
                Exit Sub
            Else
                FSXFound = True
                FSXPath = TextBox2.Text
            End If
        Else
            FSXFound = True
            FSXPath = TextBox2.Text
        End If

        My.Settings.FS9Path = TextBox1.Text

        My.Settings.FS2002Path = TextBox3.Text

        My.Settings.FSXPath = FSXPath
        My.Settings.Save() 'Save Settings.

        Dim InputArray(2) As Object

        Sim = "FSX"
        InputArray(0) = "FSX"
        InputArray(1) = FSXPath
        InputArray(2) = "MR"

        ' This is a relative name, looked up in the current directory. RunMakeRwys itself looks
        ' for the tool in AppPath and in the sim folder. It is checked before the screen changes,
        ' so a missing file leaves the folder screen in place.
        If File.Exists("MAKERWYS.EXE") = False Then
            Dim Message As String = "The file MAKERWYS.EXE is missing from Destination Finder's application folder." _
                & " You will need to download Destination Finder again to obtain a fresh copy of MAKERWYS.EXE." _
                & " Alternatively, you can download it direct from Tom Fairley's homepage." _
                & " You will need version 4.28 or greater of MAKERWYS.EXE."
            MsgBox(Message)
            Exit Sub
        End If

        TableLayoutPanel1.Hide()
        ProgressBar1.Hide()
        Button2.Hide()
        Label1.Text = "Please wait while Make Runways is running ..."

        TableLayoutPanel2.Show()
        TableLayoutPanel2.Top = TableLayoutPanel1.Top
        TableLayoutPanel2.Left = TableLayoutPanel1.Left
        ' Update forces an immediate repaint so the waiting message shows before the worker
        ' starts.
        TableLayoutPanel2.Update()

        BackgroundWorker1.RunWorkerAsync(InputArray)
    End Sub

    ''' <summary>
    ''' Builds the database from the second box's folder after the same NAMES.CSV check; unlike the
    ''' matching third-box build, R5.CSV, G5.CSV and F5.CSV must all be present in the folder.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim NamesMissing As Boolean = False
        Dim FilesMissing As String = ""
        If Not File.Exists("NAMES.CSV") Then
            NamesMissing = True
            FilesMissing = "    NAMES.CSV" & vbNewLine
        End If
        If NamesMissing = True Then
            Dim Message As String = "The following files are missing from Destination Finder's application folder:" & vbNewLine _
            & vbNewLine & FilesMissing & vbNewLine _
            & "These files are needed by the Database Creator. " _
            & "The Database Creator cannot run until all of these files are replaced. You should copy " _
            & "these files from your original download of Destination Finder into Destination Finder's application folder." _
            & vbNewLine & vbNewLine & "Destination Finder's application folder is:" & vbNewLine & vbNewLine & AppPath
            MsgBox(Message)
            Exit Sub
        End If

        If TextBox1.Text = Nothing Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "If you want to create a database for your FS9 installation, you must enter your root FS9 folder in the second box, " _
            & "Use the Browse button to navigate to your root FS9 folder." & vbNewLine & vbNewLine _
            & "The root FS9 folder is usually the following folder:" & vbNewLine & vbNewLine _
            & "C:\Program Files\Microsoft Games\Flight Simulator 9"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        Dim Length As Integer = Len(TextBox1.Text)

        If Strings.Right(TextBox1.Text, 1) = "\" Then
            TextBox1.Text = Strings.Left(TextBox1.Text, Length - 1)
        End If

        If Not System.IO.Directory.Exists(TextBox1.Text) Then
            Me.DialogResult = DialogResult.None
            Dim Message As String = "The folder you specified in the second box does not exist. " & _
            "You must enter your root FS9 folder in the second box. " & _
            "Use the Browse button to navigate to your root FS9 folder." & vbNewLine & vbNewLine & _
            "The root FS9 folder is usually the following folder:" & vbNewLine & vbNewLine & _
            "C:\Program Files\Microsoft Games\Flight Simulator 9"
            MsgBox(Message, MsgBoxStyle.SystemModal)
            Exit Sub
        End If

        ' The 18-character suffix test accepts the usual folder name; any other folder must
        ' contain the exe.
        If Not Strings.Right(TextBox1.Text, 18) = "Flight Simulator 9" Then
            If Not System.IO.File.Exists(TextBox1.Text & "\fs9.exe") Then
                Me.DialogResult = DialogResult.None
                Dim Message As String = "The folder you specified in the second box does not appear to be a root FS9 folder. " & _
                "You must enter your root FS9 folder in the second box, " & _
                "Use the Browse button to navigate to your root FS9 folder." & vbNewLine & vbNewLine & _
                "The root FS9 folder is usually the following folder:" & vbNewLine & vbNewLine & _
                "C:\Program Files\Microsoft Games\Flight Simulator 9"
                MsgBox(Message, MsgBoxStyle.SystemModal)
                Exit Sub
            Else
                FS9Found = True
                FS9Path = TextBox1.Text
            End If
        Else
            FS9Found = True
            FS9Path = TextBox1.Text
        End If

        My.Settings.FS9Path = FS9Path
        My.Settings.FSXPath = TextBox2.Text
        My.Settings.FS2002Path = TextBox3.Text
        My.Settings.Save() 'Save Settings.

        NamesMissing = False
        FilesMissing = ""

        ' Each missing file adds its own line, so one message reports every absent file at once.
        If Not File.Exists(FS9Path & "\R5.CSV") Then
            NamesMissing = True
            FilesMissing &= "    R5.CSV" & vbNewLine
        End If
        If Not File.Exists(FS9Path & "\G5.CSV") Then
            NamesMissing = True
            FilesMissing &= "    G5.CSV" & vbNewLine
        End If
        If Not File.Exists(FS9Path & "\F5.CSV") Then
            NamesMissing = True
            FilesMissing &= "    F5.CSV" & vbNewLine
        End If
        If NamesMissing = True Then
            Dim Message As String = "The following files are missing from the root folder of your FS9 installation:" & vbNewLine _
            & vbNewLine & FilesMissing & vbNewLine _
            & "These files are needed by the Database Creator. " _
            & "The Database Creator cannot run until this problem has been remedied." _
            & vbNewLine & vbNewLine & "The probable reason for this is that either MAKERWYS.EXE has not been run, or has failed to complete, " _
            & "or an out-of-date version of MAKERWYS.EXE has been used." _
            & vbNewLine & vbNewLine & "You will need to obtain an up-to-date copy (at least version 4.27) of MAKERWYS.EXE either " _
            & "from Tom Fairley's website or from your original download of Destination Finder, and place it in Destination Finder’s a" _
            & "pplication folder, and then run it using one or more of the three buttons at the top of Destination Finder’s Database screen. See the Readme for details of " _
            & "Tom Fairley's website address." _
            & vbNewLine & vbNewLine & "Destination Finder's application folder is:" & vbNewLine & vbNewLine & AppPath
            MsgBox(Message)
            Exit Sub
        End If

        TableLayoutPanel1.Hide()
        TableLayoutPanel2.Top = TableLayoutPanel1.Top
        TableLayoutPanel2.Left = TableLayoutPanel1.Left
        TableLayoutPanel2.Show()
        Label1.Text = "Please wait while the program creates a database of your FS9 scenery ..."

        Dim InputArray(2) As Object
        Sim = "FS9"
        InputArray(0) = "FS9"
        InputArray(1) = FS9Path
        InputArray(2) = "DC"

        BackgroundWorker1.RunWorkerAsync(InputArray)
    End Sub

    ''' <summary>
    ''' Selects the whole path on entry so typing replaces it; an empty box is left as it is.
    ''' </summary>
    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        If TextBox1.Text = Nothing Then Return
        TextBox1.SelectAll()
    End Sub

    Private Sub TextBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Enter
        If TextBox2.Text = Nothing Then Return
        TextBox2.SelectAll()
    End Sub

    Private Sub TextBox3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Enter
        If TextBox3.Text = Nothing Then Return
        TextBox3.SelectAll()
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
