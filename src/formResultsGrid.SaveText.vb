' Builds a plain-text summary of the flight and airports for the result selected in the grid, then
' sends it to the Clipboard or appends it to a file. AirportInfoString formats one DataArray row,
' or the current-position start, as a block of lines. ResultsCopyString finds the DataArray index
' of the selected grid row, calls FlightString and AirportInfoString, and joins the pieces with
' the Asterisks separator. The menu handlers choose the output by the target file's extension,
' using ResultsCopyStringHTML for .htm and .html. The flight and info strings live in form fields,
' so a call with an alternate airport reuses the primary pieces that an earlier call stored.
Imports System.IO

Partial Public Class formResultsGrid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lines appear in this order: the name (with column 4 in parentheses when present), then
    ''' columns 3, 2 and 1. Each is trimmed and skipped when the column compares equal to Nothing.
    ''' Then come a blank line and the altitude, variation and civil/military lines. Columns 34, 33
    ''' and 36 hold several lines packed with "#", which Replace turns into CRLF breaks. The
    ''' function has no As clause, so it returns Object, but callers concatenate it as text.
    ''' </summary>
    Public Function AirportInfoString(ByVal airportindex As Integer)
        'Returns a string containing basic information for the airport at airportindex.


        Dim InfoString As String

        ' A search from the current position has no start airport row (index -1).
        If airportindex = -1 Then Return "Current Position" & vbCrLf & DegreeString(strStartLat, True) & ", " & DegreeString(strStartLon, False) & vbCrLf & vbCrLf & vbCrLf

        Dim CivMil As String
        ' Any value of column 7 other than True, including Nothing, labels the airport Military.
        If DataArray(airportindex, 7) = True Then
            CivMil = "Civil"
        Else
            CivMil = "Military"
        End If

        'Assemble the information to be displayed:
        If DataArray(airportindex, 4) <> Nothing Then
            'Add airport name (ICAO):
            InfoString = DataArray(airportindex, 0) & " (" & Trim(DataArray(airportindex, 4)) & ")" & vbCrLf
        Else
            InfoString = DataArray(airportindex, 0) & vbCrLf
        End If
        If DataArray(airportindex, 3) <> Nothing Then
            'Add region name:
            InfoString = InfoString & Trim(DataArray(airportindex, 3)) & vbCrLf
        End If
        If DataArray(airportindex, 2) <> Nothing Then
            'Add state/county name:
            InfoString = InfoString & Trim(DataArray(airportindex, 2)) & vbCrLf
        End If
        If DataArray(airportindex, 1) <> Nothing Then
            'Add country name:
            InfoString = InfoString & Trim(DataArray(airportindex, 1)) & vbCrLf
        End If

        ' CInt rounds to the nearest whole number, with halves going to the even one, so an
        ' altitude of 1234.5 prints as "1234 ft" and a variation of -3.6 prints as -4. Unlike
        ' columns 2 to 4 and 36, columns 33 and 34 are added without a Nothing check.
        InfoString = InfoString & vbCrLf & "Altitude: " & CInt(DataArray(airportindex, 5)) & " ft" & vbCrLf & "Magnetic Variation: " & CInt(DataArray(airportindex, 6)) & vbCrLf & "Civil/Military: " & CivMil & vbCrLf & vbCrLf & _
            Replace(DataArray(airportindex, 34), "#", vbCrLf) & vbCrLf & vbCrLf & Replace(DataArray(airportindex, 33), "#", vbCrLf) & vbCrLf & vbCrLf

        ' When column 36 is present the block ends with three line breaks; otherwise it ends with
        ' the two after column 33.
        If DataArray(airportindex, 36) <> Nothing Then
            'Add US sectional name:
            InfoString = InfoString & Replace(DataArray(airportindex, 36), "#", vbCrLf) & vbCrLf & vbCrLf & vbCrLf
        End If
        Return InfoString

    End Function

    ''' <summary>
    ''' Assumes that row n of the grid matches row n of ResultsSortedFull, whose column 0 holds the
    ''' name matched against DataArray column 0. As side effects it sets PrimaryFlightString,
    ''' SecondaryFlightString and the three info-string fields, which later calls read back.
    ''' </summary>
    Public Function ResultsCopyString()
        'Compile text to be copied to the Clipboard:

        Dim AllInfoString As String

        'Flight details:
        'Find the array index of the selected row (destination airport):

        Dim SelectedRow As Short
        ' GetFirstRow returns the lowest-indexed selected row, so with several rows selected only
        ' that one is used.
        SelectedRow = DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected)
        Dim SelectedID As String
        SelectedID = ResultsSortedFull(SelectedRow, 0)
        Dim SelectedIndex As Integer
        Dim i As Integer
        ' Takes the first DataArray row whose name matches. A duplicate name resolves to the
        ' earlier row, and if no row matches, SelectedIndex stays 0.
        For i = 0 To DataArray.GetUpperBound(0)
            If DataArray(i, 0) = SelectedID Then
                SelectedIndex = i
                Exit For
            End If
        Next

        ' An AlternateAirportIndex of -1 means no alternate is set. The flight then runs from
        ' StartAirportIndex to the selected airport, or the other way when Reverse is True, and
        ' the start and end info blocks swap with it.
        If AlternateAirportIndex = -1 Then
            'If the airport with an alternate runway has not been selected:
            If Reverse = False Then
                PrimaryFlightString = FlightString(StartAirportIndex, SelectedIndex, SelectedRow)
                StartAirportInfoString = AirportInfoString(StartAirportIndex)
                EndAirportInfoString = AirportInfoString(SelectedIndex)

                ' Output order is flight, start info, then end info, each separated by Asterisks.
                AllInfoString = PrimaryFlightString & Asterisks & StartAirportInfoString & Asterisks & EndAirportInfoString
            Else
                PrimaryFlightString = FlightString(SelectedIndex, StartAirportIndex, SelectedRow)
                StartAirportInfoString = AirportInfoString(SelectedIndex)
                EndAirportInfoString = AirportInfoString(StartAirportIndex)

                AllInfoString = PrimaryFlightString & Asterisks & StartAirportInfoString & Asterisks & EndAirportInfoString
            End If

        Else
            'If the airport with an alternate runway has been selected:
            If Reverse = False Then
                ' With an alternate set, only the second leg and the selected airport's block are
                ' rebuilt. PrimaryFlightString, StartAirportInfoString and EndAirportInfoString
                ' keep whatever an earlier call stored, so they must already hold the primary leg.
                ' This leg runs from AlternateAirportIndex to the selected airport whichever way
                ' Reverse is set.
                SecondaryFlightString = FlightString(AlternateAirportIndex, SelectedIndex, SelectedRow)
                AlternateAirportInfoString = AirportInfoString(SelectedIndex)

                ' Five sections: primary leg, alternate leg, start info, end info and alternate
                ' airport info.
                AllInfoString = PrimaryFlightString & Asterisks & SecondaryFlightString & Asterisks & StartAirportInfoString & Asterisks & EndAirportInfoString & Asterisks & AlternateAirportInfoString
            Else
                SecondaryFlightString = FlightString(AlternateAirportIndex, SelectedIndex, SelectedRow)
                AlternateAirportInfoString = AirportInfoString(SelectedIndex)

                AllInfoString = PrimaryFlightString & Asterisks & SecondaryFlightString & Asterisks & StartAirportInfoString & Asterisks & EndAirportInfoString & Asterisks & AlternateAirportInfoString
            End If
        End If
        Return AllInfoString
    End Function

    ''' <summary>
    ''' Sends the same text that ResultsCopyString builds, with no file handling;
    ''' TextDataFormat.Text stores it as ANSI text.
    ''' </summary>
    Private Sub ClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClipboardToolStripMenuItem.Click
        'Copy the text to the Clipboard:

        Dim DetailsText As String
        DetailsText = ResultsCopyString()

        Clipboard.SetText(DetailsText, TextDataFormat.Text)

    End Sub

    ''' <summary>
    ''' The saved path decides one of three cases. An existing file gets the details appended at
    ''' once. A path that is unset prompts Yes/No/Cancel, and VB's = Nothing treats an empty string
    ''' the same as Nothing here. A path whose file no longer exists gets the same prompt. Yes lets
    ''' the user pick a file and remembers it, No copies to the Clipboard instead, and Cancel
    ''' returns before the final directory reset.
    ''' </summary>
    Private Sub MyFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyFileToolStripMenuItem.Click
        'Copy the text to the user's specified file:

        Dim DetailsText As String
        DetailsText = ""

        Dim Extn As String

        If File.Exists(My.Settings.SaveAirportDetailsPath) Then
            'The file still exists.

            'Get the file extension from the stored path:
            Extn = Path.GetExtension(My.Settings.SaveAirportDetailsPath)
            ' StrComp with CompareMethod.Text ignores case, so ".HTML" or ".Htm" also selects the
            ' HTML builder; any other extension, or none, gets plain text.
            If StrComp(Extn, ".htm", CompareMethod.Text) = 0 OrElse StrComp(Extn, ".html", CompareMethod.Text) = 0 Then
                DetailsText = ResultsCopyStringHTML()
            Else
                ' The two leading line breaks and Asterisks separate this entry from text already
                ' in the file; HTML output is appended with no separator.
                DetailsText = vbCrLf & vbCrLf & Asterisks & ResultsCopyString()
            End If
            ' The True argument opens the file for appending and creates it if absent; Close
            ' flushes the buffered text to disk.
            Dim ReadText = New StreamWriter(My.Settings.SaveAirportDetailsPath, True)
            ReadText.Write(DetailsText)
            ReadText.Close()

        ElseIf My.Settings.SaveAirportDetailsPath = Nothing Then
            'Specified file not set previously and the setting is Nothing:
            Dim Message As String
            Message = ("You can specify a permanent file where you want to save the airport/flight details for easy recall during flight (for example, a text file on your desktop). You have not yet chosen the location of this file. You can choose to specify the location of this " & _
                "file now. Do you want to do this now?" & vbCrLf & vbCrLf & _
                "Click Yes to open an Open File Dialog box in which you can specify the location of this file. (You can change this location later by clicking 'Options', then 'My file', on the main program interface.)" & vbCrLf & vbCrLf & _
                "Click No to save the airport/flight details to the Clipboard instead." & vbCrLf & vbCrLf & _
                "Click Cancel to take no further action.")
            Dim Response As MsgBoxResult
            Response = MsgBox(Message, MsgBoxStyle.YesNoCancel)

            Dim FileName As String

            If Response = MsgBoxResult.Yes Then
                ' For the three known Sim values the dialog opens in that simulator's folder only
                ' when the setting is non-empty and the folder exists; otherwise InitialDirectory
                ' keeps its previous value. Any other Sim value starts on the Desktop.
                If Sim = "FSX" Then
                    If My.Settings.FSXPath <> Nothing And Directory.Exists(My.Settings.FSXPath) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FSXPath
                    End If

                ElseIf Sim = "FS9" Then
                    If My.Settings.FS9Path <> Nothing And Directory.Exists(My.Settings.FS9Path) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FS9Path
                    End If

                ElseIf Sim = "FS2002" Then
                    If My.Settings.FS2002Path <> Nothing And Directory.Exists(My.Settings.FS2002Path) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FS2002Path
                    End If

                Else
                    OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
                End If

                ' Clearing FileName stops the dialog from proposing the previously chosen file.
                OpenFileDialog1.FileName = ""
                OpenFileDialog1.Filter = "Text files (*.txt), HTML documents (*.htm, *.html)|*.txt;*.htm;*.html|All files (*.*)|*.*"

                ' If the user cancels the dialog, nothing is saved or written, and execution falls
                ' through to the directory reset at the end.
                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    FileName = OpenFileDialog1.FileName
                    Dim lnFileName, i As Short
                    lnFileName = Len(FileName)
                    ' Walks back from the last character to the final backslash or slash and keeps
                    ' only the text after it. Example: "C:\a\b.txt" has length 10, the backslash is
                    ' found at i = 5, and Mid(FileName, 6, 5) gives "b.txt".
                    For i = 0 To lnFileName - 1
                        If Mid(FileName, (lnFileName - i), 1) = "\" OrElse Mid(FileName, (lnFileName - i), 1) = "/" Then
                            FileName = Mid(FileName, (FileName.Length - i + 1), i)
                            Exit For
                        End If
                    Next i

                    ' The full path is stored for later appends and the bare file name for menu
                    ' captions. Save persists both so the next session finds the file.
                    My.Settings.SaveAirportDetailsPath = OpenFileDialog1.FileName
                    My.Settings.SaveAirportDetailsFileName = FileName
                    My.Settings.Save()

                    ' Captions in both this form and formResultsBrowser show the chosen name, for
                    ' example "notes.txt (append)" and "notes.txt (overwrite)".
                    MyFileToolStripMenuItem.Text = My.Settings.SaveAirportDetailsFileName & " (append)"
                    ToolStripMenuItem14.Text = My.Settings.SaveAirportDetailsFileName & " (overwrite)"
                    formResultsBrowser.ToolStripMenuItem4.Text = My.Settings.SaveAirportDetailsFileName & " (append)"
                    formResultsBrowser.ToolStripMenuItem5.Text = My.Settings.SaveAirportDetailsFileName & " (overwrite)"
                    'Now, copy the data to the file:
                    Extn = Path.GetExtension(My.Settings.SaveAirportDetailsPath)
                    If StrComp(Extn, ".htm", CompareMethod.Text) = 0 OrElse StrComp(Extn, ".html", CompareMethod.Text) = 0 Then
                        DetailsText = ResultsCopyStringHTML()
                    Else
                        DetailsText = vbCrLf & vbCrLf & Asterisks & ResultsCopyString()
                    End If
                    Dim ReadText = New StreamWriter(My.Settings.SaveAirportDetailsPath, True)
                    ReadText.Write(DetailsText)
                    ReadText.Close()
                End If

            ElseIf Response = MsgBoxResult.No Then
                ' No writes nothing to disk and leaves the saved path unchanged, so the same
                ' prompt appears on the next click.
                DetailsText = ResultsCopyString()
                Clipboard.SetText(DetailsText, TextDataFormat.Text)

            ElseIf Response = MsgBoxResult.Cancel Then
                Exit Sub

            End If

        ElseIf My.Settings.SaveAirportDetailsPath <> Nothing And Not (File.Exists(My.Settings.SaveAirportDetailsPath)) Then
            'Specified file set previously, but it no longer exists:
            Dim Response As MsgBoxResult
            Dim Message As String
            ' This is the same prompt flow as the unset case, reached when the saved path is
            ' non-empty but File.Exists returns False.
            Message = ("The file that you specified where you want to save the airport/flight details appears no longer to exist. You can choose to specify a new location for this file now. Do you want to do this now?" & vbCrLf & vbCrLf & _
                 "Click Yes to open an Open File Dialog box in which you can specify the location of this file. (You can change this location later by clicking 'Options', then 'My file', on the main program interface.)" & vbCrLf & vbCrLf & _
                 "Click No to save the airport/flight details to the Clipboard instead." & vbCrLf & vbCrLf & _
                 "Click Cancel to take no further action.")
            Response = MsgBox(Message, MsgBoxStyle.YesNoCancel)

            Dim FileName As String

            If Response = MsgBoxResult.Yes Then
                If Sim = "FSX" Then
                    If My.Settings.FSXPath <> Nothing And Directory.Exists(My.Settings.FSXPath) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FSXPath
                    End If

                ElseIf Sim = "FS9" Then
                    If My.Settings.FS9Path <> Nothing And Directory.Exists(My.Settings.FS9Path) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FS9Path
                    End If

                ElseIf Sim = "FS2002" Then
                    If My.Settings.FS2002Path <> Nothing And Directory.Exists(My.Settings.FS2002Path) Then
                        OpenFileDialog1.InitialDirectory = My.Settings.FS2002Path
                    End If

                Else
                    OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
                End If

                OpenFileDialog1.FileName = ""
                OpenFileDialog1.Filter = "Text files (*.txt), HTML documents (*.htm, *.html)|*.txt;*.htm;*.html|All files (*.*)|*.*"

                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    FileName = OpenFileDialog1.FileName
                    Dim lnFileName, i As Short
                    lnFileName = Len(FileName)
                    ' Same scan as above: keeps only the file name after the last "\" or "/".
                    For i = 0 To lnFileName - 1
                        If Mid(FileName, (lnFileName - i), 1) = "\" OrElse Mid(FileName, (lnFileName - i), 1) = "/" Then
                            FileName = Mid(FileName, (FileName.Length - i + 1), i)
                            Exit For
                        End If
                    Next i

                    ' Replacing the missing path here means later clicks take the direct append
                    ' branch again.
                    My.Settings.SaveAirportDetailsPath = OpenFileDialog1.FileName
                    My.Settings.SaveAirportDetailsFileName = FileName
                    My.Settings.Save()

                    MyFileToolStripMenuItem.Text = My.Settings.SaveAirportDetailsFileName & " (append)"
                    ToolStripMenuItem14.Text = My.Settings.SaveAirportDetailsFileName & " (overwrite)"
                    formResultsBrowser.ToolStripMenuItem4.Text = My.Settings.SaveAirportDetailsFileName & " (append)"
                    formResultsBrowser.ToolStripMenuItem5.Text = My.Settings.SaveAirportDetailsFileName & " (overwrite)"
                    'Now, copy the data to the file:
                    Extn = Path.GetExtension(My.Settings.SaveAirportDetailsPath)
                    If StrComp(Extn, ".htm", CompareMethod.Text) = 0 OrElse StrComp(Extn, ".html", CompareMethod.Text) = 0 Then
                        DetailsText = ResultsCopyStringHTML()
                    Else
                        DetailsText = vbCrLf & vbCrLf & Asterisks & ResultsCopyString()
                    End If
                    Dim ReadText = New StreamWriter(My.Settings.SaveAirportDetailsPath, True)
                    ReadText.Write(DetailsText)
                    ReadText.Close()
                End If

            ElseIf Response = MsgBoxResult.No Then
                DetailsText = ResultsCopyString()
                Clipboard.SetText(DetailsText, TextDataFormat.Text)

            ElseIf Response = MsgBoxResult.Cancel Then
                Exit Sub

            End If
        End If

        ' OpenFileDialog can move the process's current directory to the folder the user browsed,
        ' so it is set back to AppPath and later relative file access starts from there. The
        ' Cancel branches exit before reaching this line.
        My.Computer.FileSystem.CurrentDirectory = AppPath

    End Sub

    ''' <summary>
    ''' Writes to a file chosen afresh each time. The choice updates only
    ''' SaveAirportDetailsBrowsePath, not the path used by the My file item. The starting folder is
    ''' tried in this order: last browse folder, the current simulator's folder, the folder of the
    ''' saved details file, then the Desktop. Each candidate must be non-empty and exist.
    ''' </summary>
    Private Sub BrowseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseToolStripMenuItem.Click
        'Copy the text to the user's specified file:

        Dim DetailsText As String
        DetailsText = ""

        Dim Extn As String

        If My.Settings.SaveAirportDetailsBrowsePath <> Nothing And Directory.Exists(My.Settings.SaveAirportDetailsBrowsePath) Then
            'Initial directory is not nothing and exists as a directory:
            OpenFileDialog1.InitialDirectory = My.Settings.SaveAirportDetailsBrowsePath

        ElseIf Sim = "FSX" AndAlso My.Settings.FSXPath <> Nothing AndAlso Directory.Exists(My.Settings.FSXPath) Then
            'Initial directory is Nothing, but specified FS directory exists as a directory:
            OpenFileDialog1.InitialDirectory = My.Settings.FSXPath

        ElseIf Sim = "FS9" AndAlso My.Settings.FS9Path <> Nothing AndAlso Directory.Exists(My.Settings.FS9Path) Then
            'Initial directory is Nothing, but specified FS directory exists as a directory:
            OpenFileDialog1.InitialDirectory = My.Settings.FS9Path

        ElseIf Sim = "FS2002" AndAlso My.Settings.FS2002Path <> Nothing AndAlso Directory.Exists(My.Settings.FS2002Path) Then
            'Initial directory is Nothing, but specified FS directory exists as a directory:
            OpenFileDialog1.InitialDirectory = My.Settings.FS2002Path

        ElseIf My.Settings.SaveAirportDetailsPath <> Nothing AndAlso File.Exists(My.Settings.SaveAirportDetailsPath) Then
            ' GetParent turns a saved path such as "C:\x\log.txt" into its folder "C:\x".
            OpenFileDialog1.InitialDirectory = Directory.GetParent(My.Settings.SaveAirportDetailsPath).ToString

        Else
            'FS and Saved directory do not exist, set initial directory to 'Desktop':
            OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        End If

        OpenFileDialog1.Filter = "Text files (*.txt), HTML documents (*.htm, *.html)|*.txt;*.htm;*.html|All files (*.*)|*.*"
        OpenFileDialog1.FileName = ""

        ' With the dialog's default settings, the chosen file must already exist.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim FileName As String
            FileName = OpenFileDialog1.FileName

            'Save the directory path as the default path for future file browsing:
            My.Settings.SaveAirportDetailsBrowsePath = Directory.GetParent(FileName).ToString()

            'Now, copy the data to the file:
            Extn = Path.GetExtension(FileName)
            If StrComp(Extn, ".htm", CompareMethod.Text) = 0 OrElse StrComp(Extn, ".html", CompareMethod.Text) = 0 Then
                DetailsText = ResultsCopyStringHTML()
            Else
                DetailsText = vbCrLf & vbCrLf & Asterisks & ResultsCopyString()
            End If
            ' Appends as the My file handler does, so repeated saves to one file accumulate
            ' entries.
            Dim ReadText = New StreamWriter(FileName, True)
            ReadText.Write(DetailsText)
            ReadText.Close()
        End If

        ' The reset runs after both OK and Cancel of the dialog, since no path in this handler
        ' exits early.
        My.Computer.FileSystem.CurrentDirectory = AppPath
    End Sub

End Class
