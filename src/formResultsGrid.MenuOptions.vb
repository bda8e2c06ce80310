' Handles the results window's menu commands: saving or copying the results as plain text or HTML,
' switching between single-line and multi-line rows, choosing the grid font, remembering window
' size and position, and building the HTML blocks for a flight leg and an airport. Save handlers
' pick the format from the file extension and send it to ResultsCopyStringHTML or
' ResultsCopyString. The remembered "my file" path and name live in My.Settings, and its name is
' copied into menu captions on both this form and formResultsBrowser so the two stay alike. While
' the window is being dragged, SizeChanged is detached and reattached so the size is saved once,
' at ResizeEnd.
Imports System.IO

Partial Public Class formResultsGrid
    Inherits System.Windows.Forms.Form

#Region "Menu options"

    ''' <summary>
    ''' Saves the current results to a file the user picks, and remembers its folder. The dialog
    ''' starts in the last browse folder, then in the folder for the simulator named in Sim, then in
    ''' the folder of the remembered "my file", and otherwise on the Desktop.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        ' Save results to file

        Dim filename As String ' As specified in FileOpen
        ' Receives the generated HTML or plain-text content that is written to the file, not a
        ' path.
        Dim DetailsText As String = "" ' The full file path selected by the user
        Dim strfile1 As String ' The filename part of the filepath
        Dim StrFileExt As String ' The file extension part of the filepath

        ' Set initial directory to the existing airport file path on hard drive
        If My.Settings.SaveAirportDetailsBrowsePath <> Nothing And
            System.IO.Directory.Exists(My.Settings.SaveAirportDetailsBrowsePath) Then

            ' VB compares a string with Nothing as if it were an empty string, so an empty setting
            ' counts as unset. Because And evaluates both sides, Directory.Exists also runs on an
            ' empty value and simply returns False.
            OpenFileDialog1.InitialDirectory = My.Settings.SaveAirportDetailsBrowsePath

        Else

            ' AndAlso tests Sim first, so only the folder for the matching simulator is tried, and
            ' only if it exists on disk.
            If (Sim = "FSX" AndAlso My.Settings.FSXPath <> Nothing And System.IO.Directory.Exists(My.Settings.FSXPath)) Then
                OpenFileDialog1.InitialDirectory = My.Settings.FSXPath
            ElseIf (Sim = "FS9" AndAlso My.Settings.FS9Path <> Nothing And System.IO.Directory.Exists(My.Settings.FS9Path)) Then
                OpenFileDialog1.InitialDirectory = My.Settings.FS9Path
            ElseIf (Sim = "FS2002" AndAlso My.Settings.FS2002Path <> Nothing And System.IO.Directory.Exists(My.Settings.FS2002Path)) Then
                OpenFileDialog1.InitialDirectory = My.Settings.FS2002Path
            ElseIf My.Settings.SaveAirportDetailsPath <> Nothing And System.IO.File.Exists(My.Settings.SaveAirportDetailsPath) Then
                ' Opens the dialog in the folder that holds the remembered file, but only while
                ' that file still exists.
                OpenFileDialog1.InitialDirectory = System.IO.Directory.GetParent(My.Settings.SaveAirportDetailsPath).ToString
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            End If

        End If


        ' The first filter entry shows .txt, .htm and .html files together, and the second shows
        ' all files.
        OpenFileDialog1.Filter = "Text files (*.txt), HTML documents (*.htm, *.html)|*.txt;*.htm;*.html|All files (*.*)|*.*"

        ' Clearing FileName keeps the previous choice from being offered again.
        OpenFileDialog1.FileName = ""

        ' If the dialog is cancelled, no file is written and no setting changes.
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            ' get file name
            filename = OpenFileDialog1.FileName

            ' The parent folder is stored so the next save starts there, since this setting is the
            ' first choice checked above.
            My.Settings.SaveAirportDetailsBrowsePath = System.IO.Directory.GetParent(filename).ToString

            ' Find the extension part of the file
            StrFileExt = System.IO.Path.GetExtension(filename)
            ' Check if the file extension is htm or html, any case
            If StrComp(StrFileExt, ".htm", CompareMethod.Text) = 0 OrElse StrComp(StrFileExt, ".html", CompareMethod.Text) = 0 Then
                ' HTML document
                DetailsText = ResultsCopyStringHTML()
            Else
                ' txt document
                DetailsText = ResultsCopyString()
            End If

            ' False opens the file for overwrite, replacing any earlier content rather than
            ' appending to it.
            Dim writer As New StreamWriter(filename, False) ' False denotes overwrite existing file(s)
            writer.Write(DetailsText)
            writer.Close()

            ' Puts the working directory back to AppPath in case browsing in the dialog moved it.
            My.Computer.FileSystem.CurrentDirectory = AppPath

        End If

    End Sub

    ''' <summary>
    ''' Overwrites the remembered "my file" with the results. If the file exists, it is written at
    ''' once. If no file is set, or the set file is gone, the user is asked: Yes picks and stores a
    ''' new file and then writes it, No copies plain text to the Clipboard, and Cancel stops.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        ' Receives the generated HTML or plain-text content, not a path.
        Dim DetailsText As String = "" ' The full file path selected by the user
        Dim strfile1 As String ' The filename part of the filepath

        Dim strfile As String

        Dim strfileext As String
        Dim Response As MsgBoxResult
        Dim tempstring As String

        Dim writer As System.IO.StreamWriter

        ' Now read or write the actual data.

        If My.Settings.SaveAirportDetailsPath <> Nothing And System.IO.File.Exists(My.Settings.SaveAirportDetailsPath) Then

            ' File already existst, so find the extension part of the file
            strfileext = System.IO.Path.GetExtension(My.Settings.SaveAirportDetailsPath)
            ' Check if the file extension is htm or html, any case
            If StrComp(strfileext, ".htm", CompareMethod.Text) = 0 OrElse StrComp(strfileext, ".html", CompareMethod.Text) = 0 Then
                ' HTML document
                DetailsText = ResultsCopyStringHTML()
            Else
                ' txt document
                DetailsText = ResultsCopyString()
            End If

            ' The format follows the remembered file's extension, so a .htm or .html file gets
            ' HTML markup and any other file gets plain text.
            writer = New StreamWriter(My.Settings.SaveAirportDetailsPath, False) ' Overwrite existing file(s)
            writer.Write(DetailsText)
            writer.Close()

        ElseIf My.Settings.SaveAirportDetailsPath = Nothing Then

            ' Prompt shown when no "my file" has been set yet.
            strfile = "You can specify a permanent file where you want to save the airport/flight details for easy recall during flight (for example, a text file on your desktop). You have not yet chosen the location of this file. You can choose to specify the location of this file now. Do you want to do this now?" & vbNewLine & vbNewLine & "Click Yes to open an Open File Dialog box in which you can specify the location of this file. (You can change this location later by clicking 'Options', then 'My file', on the main program interface.)" & vbNewLine & vbNewLine & "Click No to save the airport/flight details details to the Clipboard instead." & vbNewLine & vbNewLine & "Click Cancel to take no further action."

            ' YesNoCancel gives three outcomes, and each is handled below.
            Response = MsgBox(strfile, MsgBoxStyle.YesNoCancel)

            If Response = MsgBoxResult.Yes Then

                ' Set initial directory to the appropriate default directory, grabbed from previous location of this setting
                If Sim = "FSX" Then
                    ' Unlike the save-as handler, a known Sim whose folder is missing leaves
                    ' InitialDirectory as it was last set; only an unknown Sim falls back to the
                    ' Desktop.
                    If My.Settings.FSXPath <> Nothing And System.IO.Directory.Exists(My.Settings.FSXPath) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FSXPath
                    End If
                ElseIf Sim = "FS9" Then
                    If My.Settings.FS9Path <> Nothing And System.IO.Directory.Exists(My.Settings.FS9Path) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FS9Path
                    End If
                ElseIf Sim = "FS2002" Then
                    If My.Settings.FS2002Path <> Nothing And System.IO.Directory.Exists(My.Settings.FS2002Path) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FS2002Path
                    End If
                Else
                    OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
                End If


                ' Clearing FileName keeps the previous selection from being offered.
                OpenFileDialog1.FileName = ""

                OpenFileDialog1.Filter = "Text files (*.txt), HTML documents (*.htm, *.html)|*.txt;*.htm;*.html|All files (*.*)|*.*"

                If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                    ' get file name
                    strfile1 = OpenFileDialog1.FileName
                    ' Finds the last backslash or slash and keeps what follows it as the bare name.
                    ' For "C:\a\b.txt" (k = 10) the loop stops at i = 5, where the character at
                    ' position 5 is "\", and Mid(s, 6, 5) gives "b.txt". Short limits k to 32767.
                    Dim i, k As Short

                    k = CShort(Len(strfile1))
                    For i = 0 To k - 1
                        If Mid(strfile1, k - i, 1) = "\" OrElse Mid(strfile1, k - i, 1) = "/" Then
                            tempstring = Mid(strfile1, (k - i) + 1, i)
                            Exit For
                        End If
                    Next i

                    ' Full path and bare name are stored together and saved at once so the choice
                    ' lasts between runs; the name feeds the menu captions below.
                    My.Settings.SaveAirportDetailsPath = strfile1
                    My.Settings.SaveAirportDetailsFileName = tempstring
                    My.Settings.Save()

                    ' Both captions show the new file name, marked append or overwrite, so the
                    ' menu reflects the current file.
                    MyFileToolStripMenuItem.Text = My.Settings.SaveAirportDetailsFileName & " (append)"
                    ToolStripMenuItem14.Text = My.Settings.SaveAirportDetailsFileName & " (overwrite)"

                    ' The captions on formResultsBrowser are updated the same way so both windows
                    ' show the same file.
                    formResultsBrowser.ToolStripMenuItem4.Text = My.Settings.SaveAirportDetailsFileName & " (append)"
                    formResultsBrowser.ToolStripMenuItem5.Text = My.Settings.SaveAirportDetailsFileName & " (overwrite)"


                    ' Find the extension part of the file
                    strfileext = System.IO.Path.GetExtension(strfile1)
                    ' Check if the file extension is htm or html, any case
                    If StrComp(strfileext, ".htm", CompareMethod.Text) = 0 OrElse StrComp(strfileext, ".html", CompareMethod.Text) = 0 Then
                        ' HTML document
                        DetailsText = ResultsCopyStringHTML()
                    Else
                        ' txt document
                        DetailsText = ResultsCopyString()
                    End If


                    ' Writes to the newly stored path, overwriting any content already in the
                    ' chosen file.
                    writer = New StreamWriter(My.Settings.SaveAirportDetailsPath, False) ' Overwrite existing file(s)
                    writer.Write(DetailsText)
                    writer.Close()

                End If


            ElseIf Response = MsgBoxResult.No Then

                ' The Clipboard fallback always uses plain text, whatever the remembered file's
                ' extension.
                DetailsText = ResultsCopyString()
                Clipboard.SetText(DetailsText, TextDataFormat.Text)

            ElseIf Response = MsgBoxResult.Cancel Then

                ' Leaving here skips the working-directory reset at the end of the method.
                Exit Sub

            End If

        ElseIf My.Settings.SaveAirportDetailsPath <> Nothing And Not System.IO.File.Exists(My.Settings.SaveAirportDetailsPath) Then
            ' File existed but has been deleted

            strfile = "The file that you specified where you want to save the airport/flight details appears no longer to exist. You can choose to specify a new location fof this file now. Do you want to do this now?" & vbNewLine & vbNewLine & "Click Yes to open an Open File Dialog box in which you can specify the location of this file. (You can change this location later by clicking 'Options', then 'My file', on the main program interface.)" & vbNewLine & vbNewLine & "Click No to save the airport/flight details details to the Clipboard instead." & vbNewLine & vbNewLine & "Click Cancel to take no further action."

            ' Same three-way flow as when no file is set; only the prompt text differs.
            Response = MsgBox(strfile, MsgBoxStyle.YesNoCancel)

            If Response = MsgBoxResult.Yes Then

                ' Set initial directory to the appropriate default directory, grabbed from previous location of this setting
                If Sim = "FSX" Then
                    If My.Settings.FSXPath <> Nothing And System.IO.Directory.Exists(My.Settings.FSXPath) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FSXPath
                    End If
                ElseIf Sim = "FS9" Then
                    If My.Settings.FS9Path <> Nothing And System.IO.Directory.Exists(My.Settings.FS9Path) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FS9Path
                    End If
                ElseIf Sim = "FS2002" Then
                    If My.Settings.FS2002Path <> Nothing And System.IO.Directory.Exists(My.Settings.FS2002Path) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FS2002Path
                    End If
                Else
                    OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
                End If

                OpenFileDialog1.FileName = ""

                OpenFileDialog1.Filter = "Text files (*.txt), HTML documents (*.htm, *.html)|*.txt;*.htm;*.html|All files (*.*)|*.*"

                If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                    ' get file name
                    strfile1 = OpenFileDialog1.FileName
                    ' Same backward search for the last slash or backslash as in the branch above,
                    ' giving the bare file name.
                    Dim i, k As Short

                    k = CShort(Len(strfile1))
                    For i = 0 To k - 1
                        If Mid(strfile1, k - i, 1) = "\" OrElse Mid(strfile1, k - i, 1) = "/" Then
                            tempstring = Mid(strfile1, (k - i) + 1, i)
                            Exit For
                        End If
                    Next i

                    My.Settings.SaveAirportDetailsPath = strfile1
                    My.Settings.SaveAirportDetailsFileName = tempstring
                    My.Settings.Save()

                    MyFileToolStripMenuItem.Text = My.Settings.SaveAirportDetailsFileName & " (append)"
                    ToolStripMenuItem14.Text = My.Settings.SaveAirportDetailsFileName & " (overwrite)"

                    formResultsBrowser.ToolStripMenuItem4.Text = My.Settings.SaveAirportDetailsFileName & " (append)"
                    formResultsBrowser.ToolStripMenuItem5.Text = My.Settings.SaveAirportDetailsFileName & " (overwrite)"


                    ' Find the extension part of the file
                    strfileext = System.IO.Path.GetExtension(strfile1)
                    ' Check if the file extension is htm or html, any case
                    If StrComp(strfileext, ".htm", CompareMethod.Text) = 0 OrElse StrComp(strfileext, ".html", CompareMethod.Text) = 0 Then
                        ' HTML document
                        DetailsText = ResultsCopyStringHTML()
                    Else
                        ' txt document
                        DetailsText = ResultsCopyString()
                    End If


                    writer = New StreamWriter(My.Settings.SaveAirportDetailsPath, False) ' Overwrite existing file(s)
                    writer.Write(DetailsText)
                    writer.Close()

                End If

            ElseIf Response = MsgBoxResult.No Then

                DetailsText = ResultsCopyString()
                Clipboard.SetText(DetailsText, TextDataFormat.Text)

            ElseIf Response = MsgBoxResult.Cancel Then

                Exit Sub

            End If


        End If  ' ElseIf ...

        ' Reset current working directory

        My.Computer.FileSystem.CurrentDirectory = AppPath


    End Sub


    ' Toggle between single-line and multi-line results

    Private Sub ToolStripMenuItem10_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click

        ' Flips the single-row preference and rebuilds the grid through Form1.FillColumnsWithData,
        ' then restores the selections and context menus for the refilled grid. Both captions name
        ' the other mode, the one the next click will switch to.
        If My.Settings.ResultsGridSingleRowChosen = True Then
            ToolStripMenuItem9.Text = "Show each result on a single line"
            ToolStripMenuItem10.Text = "Show each result on a single line"
            My.Settings.ResultsGridSingleRowChosen = False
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

        ' Row height is reset after either branch so it suits the new layout.
        RowHeight()

    End Sub

    ''' <summary>
    ''' ShowApply lets the user preview a font through FontDialog1_Apply before pressing OK.
    ''' </summary>
    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click

        ' Choose font

        FontDialog1.ShowApply = True
        FontDialog1.ShowEffects = False
        FontDialog1.ShowColor = False
        ' The dialog opens on the stored grid font.
        FontDialog1.Font = My.Settings.FontResultsGrid

        Dim result As New System.Windows.Forms.DialogResult

        result = FontDialog1.ShowDialog()

        If result = System.Windows.Forms.DialogResult.OK Then
            My.Settings.FontResultsGrid = FontDialog1.Font
            ' Picking a font here clears FontSame along with saving the new grid font.
            My.Settings.FontSame = False
            My.Settings.Save()
        End If

        ' Runs even when the dialog is cancelled, so any font previewed with Apply is replaced by
        ' the saved font again.
        ApplyNewFontDataGridViews(My.Settings.FontResultsGrid)

    End Sub

    Private Sub FontDialog1_Apply(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontDialog1.Apply

        ' Preview only: the font is applied to the grids but not stored, so OK or Cancel in the
        ' menu handler decides what is kept.
        ApplyNewFontDataGridViews(FontDialog1.Font)

    End Sub

#End Region

    Private Sub formResultsGrid_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin

        ' Detached during a drag so the size is not saved for every step of the drag; ResizeEnd
        ' reattaches the handler and saves once.
        RemoveHandler SizeChanged, AddressOf formResultsGrid_SizeChanged

    End Sub

    Private Sub formResultsGrid_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

        ' If the grid is still being created, do not process the SizeChanged event/s until this has finished

        AddHandler SizeChanged, AddressOf formResultsGrid_SizeChanged

        ' Size is saved only after the grid is fully created, so values set during setup are not
        ' stored.
        If ResultsGridIsCreated = True Then
            SaveResulysGridSize()
        End If

    End Sub

    Private Sub formResultsGrid_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        ' If the grid is still being created, do not process the SizeChanged event/s until this has finished


        If ResultsGridIsCreated = True Then
            SaveResulysGridSize()
        End If


    End Sub

    ''' <summary>
    ''' When the window is maximized, only the flag is set, keeping the last normal bounds for later
    ''' restores. When it is minimized nothing is saved, so a minimized position is never stored.
    ''' </summary>
    Sub SaveResulysGridSize()


        If WindowState = FormWindowState.Maximized Then
            My.Settings.StartMax2 = True
        ElseIf Not WindowState = FormWindowState.Minimized Then
            My.Settings.StartMax2 = False
            My.Settings.StartLocationX2 = Left
            My.Settings.StartLocationY2 = Top
            My.Settings.StartSizeWidth2 = Width
            My.Settings.StartSizeHeight2 = Height
        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Keyboard shortcut
        ' Openform with distance selection box on top of all forms and having focus

        Form1.TopMost = True
        ' Setting TopMost on and then off brings Form1 to the front without leaving it always on
        ' top.
        Form1.TopMost = False
        ' Focusing and selecting the whole box lets typing replace the current distance at once.
        Form1.ComboBox4.Focus()
        Form1.ComboBox4.SelectAll()

    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click

        ' Copy results to clipboard as HTML

        Dim strHTML As String

        strHTML = ResultsCopyStringHTML()

        ' The markup goes on the Clipboard as Unicode text rather than in the HTML Clipboard
        ' format, so pasting gives the HTML source.
        Clipboard.SetText(strHTML, TextDataFormat.UnicodeText)

    End Sub

    ''' <summary>
    ''' start and ends are DataArray rows and r1 is a ResultsSortedFull row. When start is -1 the
    ''' flight starts from "Current Position".
    ''' </summary>
    Public Function FlightStringHTML(ByVal start As Integer, ByVal ends As Integer, ByVal r1 As Short)
        ' r1 = resultssortedfull row number

        Dim str As String
        ' Built from DataArray column 0 followed by the trimmed column 4 in parentheses.
        Dim StartID As String

        If start = -1 Then
            StartID = "Current Position"
        Else
            StartID = DataArray(start, 0) & " " & "(" & Trim(DataArray(start, 4)) & ")" ' Full ident
        End If
        ' Distance, true heading and magnetic heading come from ResultsSortedFull columns 9, 10
        ' and 14, rounded by CInt to the nearest even number on a tie (12.5 gives 12). Column 15,
        ' the time en route, is inserted as stored.
        str = "<p style='line-height:125%'><b>From " & StartID & " to " & DataArray(ends, 0) & " " & "(" & Trim(DataArray(ends, 4)) & ")" & "</b></p>" & "<p style='line-height:125%;margin-left:1.0cm'>" & "Distance = " & CInt(ResultsSortedFull(r1, 9)) & " nm" & "<br>" & "True Heading = " & CInt(ResultsSortedFull(r1, 10)) & "°" & "<br>" & "Mag Heading = " & CInt(ResultsSortedFull(r1, 14)) & "°" & "<br>" & "Estimated Time Enroute = " & ResultsSortedFull(r1, 15) & "</p>"

        FlightStringHTML = str


    End Function

    ''' <summary>
    ''' Builds the HTML block for one DataArray airport row; index -1 gives a block for the current
    ''' position with its latitude and longitude.
    ''' </summary>
    Public Function AirportInfoStringHTML(ByVal airportindex As Integer)
        Dim str As String
        Dim str1 As String
        ' A search from the current position has no start airport row (index -1).
        If airportindex = -1 Then Return "<p style='line-height:125%'><b>Current Position</b></p><p style='line-height:125%;margin-left:1.0cm'>" & DegreeString(strStartLat, True) & ", " & DegreeString(strStartLon, False) & "</p>"
        ' Column 7 true gives "Civil"; any other value gives "Military".
        If DataArray(airportindex, 7) = True Then
            str1 = "Civil"
        Else
            str1 = "Military"
        End If

        ' Column 4 is added in parentheses only when it is not empty.
        If DataArray(airportindex, 4) <> Nothing Then
            str = "<p style='line-height:125%'><b>" & DataArray(airportindex, 0) & " " & "(" & Trim(DataArray(airportindex, 4)) & ")" & "</b></p>"
        Else
            str = "<p style='line-height:125%'><b>" & DataArray(airportindex, 0) & "</b></p>"
        End If

        ' Columns 3, 2 and 1 are added as lines in that order, and each one is skipped when it is
        ' empty.
        If DataArray(airportindex, 3) <> Nothing Then
            str = str & "<p style='line-height:125%;margin-left:1.0cm'>" & _
                  Trim(DataArray(airportindex, 3)) & "<br>"
        End If

        If DataArray(airportindex, 2) <> Nothing Then
            str = str & Trim(DataArray(airportindex, 2)) & "<br>"
        End If

        If DataArray(airportindex, 1) <> Nothing Then
            str = str & Trim(DataArray(airportindex, 1)) & "</p>"
        End If

        ' Altitude and magnetic variation are rounded with CInt. In columns 34 and 33, "#" marks a
        ' line break and becomes <br>, so "A#B" shows as two lines. These two paragraphs are
        ' always written, even when empty.
        str = str & "<p style='line-height:125%;margin-left:1.0cm'>" & _
                  "Altitude: " & CInt(DataArray(airportindex, 5)) & " ft<br>" & _
                  "Magnetic Variation: " & CInt(DataArray(airportindex, 6)) & "<br>" & _
                  "Civil/Military: " & str1 & _
                  "</p><p style='line-height:125%;margin-left:1.0cm'>" & _
                  Replace(DataArray(airportindex, 34), "#", "<br>") & _
                  "</p><p style='line-height:125%;margin-left:1.0cm'>" & _
                  Replace(DataArray(airportindex, 33), "#", "<br>") & _
                  "</p>"

        ' Column 36 gets its own paragraph only when it is not empty, using the same "#" to <br>
        ' conversion.
        If DataArray(airportindex, 36) <> Nothing Then
            str = str & "<p style='line-height:125%;margin-left:1.0cm'>" & _
                  Replace(DataArray(airportindex, 36), "#", "<br>") & "</p>"
        End If

        AirportInfoStringHTML = str

    End Function

End Class
