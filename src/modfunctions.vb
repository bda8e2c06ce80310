Option Compare Text

''' <summary>
''' Option Compare Text makes StrComp, "=" and "&lt;&gt;" on strings in this file ignore case.
''' AircraftArray holds one scenario per row, and NoOfAircraft is the last row index, -1 when there
''' are none.
''' </summary>
Module modFunctions

    Public Function ReadDataIntoVariables()
        Dim TotalLength As Short, mystring As String, x As Short, y As Short, z As Short = 0
        ' The file must exist, because the reader is opened without a check. SaveData deletes the
        ' file when no scenarios remain.
        Dim myStreamReader As New System.IO.StreamReader("SAVEDDATA.TXT")
        Do
            mystring = myStreamReader.ReadLine 'reads a line of text from file
            If mystring Is Nothing Then Exit Do
            ' The counter is a Short, so a file over 32767 lines raises an overflow.
            x = x + 1
        Loop
        myStreamReader.Close()
        ' The record count comes from the line count, SituationFields lines a record. "/" yields a
        ' Double that is rounded into a Short. An empty file gives -1, which means no scenarios.
        y = (x / SituationFields) - 1 'this uses the no. of rows and columns to work out how many articles there are and from there
        'the level to which the Articles array must be redimensioned
        NoOfAircraft = y
        ReDim AircraftArray(y, SituationFields)
        x = 0 'Defines the row to be Read into
        y = 0 'Defines the column to be read into
        myStreamReader = New System.IO.StreamReader("SAVEDDATA.TXT")
        Do
            mystring = myStreamReader.ReadLine 'reads a line of text from file
            If mystring Is Nothing Then Exit Do
            TotalLength = Len(mystring) 'works out the length of each line
            z = InStr(mystring, "=") 'works out where the "=" sign is
            ' Only the first "=" splits key from value, so any later "=" stays in the value, and a
            ' line with no "=" is taken whole. Example: "Distance=250" gives z = 9 and Mid(s, 10,
            ' 3) = "250".
            AircraftArray(x, y) = Mid(mystring, z + 1, TotalLength - z) 'works out the string to be entered into the array
            y = y + 1 'moves up one field as every line read in is a field
            ' Each row takes SituationFields lines, so column SituationFields is never read from
            ' the file.
            If y > SituationFields - 1 Then x = x + 1 : y = 0 'when all fields are filled move up a row in the Articles array
        Loop
        myStreamReader.Close()
    End Function

    Public Function PopulateComboBox()
        Dim c As Short
        'this puts the articles titles into the ComboBox
        Form1.ComboBox3.Items.Clear()
        For c = 0 To NoOfAircraft
            Form1.ComboBox3.Items.Add(AircraftArray(c, 0))
        Next
    End Function

    Public Function IncreaseAircraftArraySize()
        Dim SAAux(,) As String, x As Short, y As Short
        ReDim SAAux(NoOfAircraft, SituationFields)
        ' This makes SAAux refer to the current array, so the ReDim below leaves the old rows
        ' reachable through SAAux for copying. It also works from empty: -1 becomes 0 and nothing
        ' is copied.
        SAAux = AircraftArray
        NoOfAircraft = NoOfAircraft + 1 'increase the array by one
        ReDim AircraftArray(NoOfAircraft, SituationFields)
        'the next section repopulates the Articles array with the data that has been duplicated into the AAux array
        For x = 0 To NoOfAircraft - 1
            For y = 0 To SituationFields
                AircraftArray(x, y) = SAAux(x, y)
            Next
        Next
    End Function

    Public Function SortAircraftArray()
        'V1.6.1
        'SAAux Array containing the sorted results
        Dim SAAux(,) As String, c, d As String, x, y, t As Short, b As Short
        ReDim SAAux(NoOfAircraft, SituationFields)
        d = ""
        c = ""
        For x = 0 To NoOfAircraft
            ' c ends as the largest title, so every pass below starts from an upper bound.
            If StrComp(AircraftArray(x, 0), c) = 1 Then c = AircraftArray(x, 0)
        Next
        For x = 0 To NoOfAircraft
            d = c
            For y = 0 To NoOfAircraft
                ' Picks the smallest remaining title, and with equal titles the later row wins.
                ' Rows already taken are set to Nothing and skipped. Rows with an empty title are
                ' skipped the same way, so every row needs a non-empty title to be placed.
                If AircraftArray(y, 0) <> Nothing And (StrComp(AircraftArray(y, 0), d) = -1 Or StrComp(AircraftArray(y, 0), d) = 0) Then
                    d = AircraftArray(y, 0)
                    t = y
                End If
            Next
            ' The loop runs to SituationFields so the default flag moves with its row, and
            ' FindDefault still finds it after sorting.
            For b = 0 To SituationFields
                SAAux(x, b) = AircraftArray(t, b)  'put the results for the current record into the adequate record for the displayed values
                AircraftArray(t, b) = Nothing
            Next
        Next
        AircraftArray = SAAux
    End Function

    Public Function SaveData()
        'original procedure copied from Expenditure 
        Dim WriteString As String, v As Short
        ' NoOfAircraft -1 means no scenarios, and the file is removed instead of written empty.
        If NoOfAircraft <> -1 Then
            Dim myStreamWriter As System.IO.StreamWriter
            ' CreateText replaces any existing file.
            myStreamWriter = System.IO.File.CreateText("SAVEDDATA.TXT")
            For v = 0 To NoOfAircraft
                ' ReadDataIntoVariables ignores these key names and fills columns by line
                ' position, so this line order must match the column numbers. A value holding a
                ' line break would shift every later field on reload.
                WriteString = _
                "ScenarioTitle=" + AircraftArray(v, 0) + vbCrLf + _
                "StartAirportID=" + AircraftArray(v, 1) + vbCrLf + _
                "DestinationAirportID=" + AircraftArray(v, 2) + vbCrLf + _
                "StartAirportName=" + AircraftArray(v, 3) + vbCrLf + _
                "DestinationAirportName=" + AircraftArray(v, 4) + vbCrLf + _
                "Distance=" + AircraftArray(v, 5) + vbCrLf + _
                "MinDistance=" + AircraftArray(v, 6) + vbCrLf + _
                "MaxDistance=" + AircraftArray(v, 7) + vbCrLf + _
                "Heading=" + AircraftArray(v, 8) + vbCrLf + _
                "MinHeading=" + AircraftArray(v, 9) + vbCrLf + _
                "MaxHeading=" + AircraftArray(v, 10) + vbCrLf + _
                "MinRunwayLength=" + AircraftArray(v, 11) + vbCrLf + _
                "MaxRunwayLength=" + AircraftArray(v, 12) + vbCrLf + _
                "MaxElevation=" + AircraftArray(v, 13) + vbCrLf + _
                "MinElevation=" + AircraftArray(v, 14) + vbCrLf + _
                "HasILS=" + AircraftArray(v, 15) + vbCrLf + _
                "Civil=" + AircraftArray(v, 16) + vbCrLf + _
                "Military=" + AircraftArray(v, 17) + vbCrLf + _
                "CivilOrMilitary=" + AircraftArray(v, 18) + vbCrLf + _
                "Hard=" + AircraftArray(v, 19) + vbCrLf + _
                "Soft=" + AircraftArray(v, 20) + vbCrLf + _
                "HardOrSoft=" + AircraftArray(v, 21) + vbCrLf + _
                "Tower=" + AircraftArray(v, 22) + vbCrLf + _
                "NoTower=" + AircraftArray(v, 23) + vbCrLf + _
                "TowerOrNoTower=" + AircraftArray(v, 24) + vbCrLf + _
                "AtLeastOneRunwayOpenForLanding=" + AircraftArray(v, 25) + vbCrLf + _
                "AtLeastOneRunwayOpenForTakeoff=" + AircraftArray(v, 26) + vbCrLf + _
                "MustHaveAny=" + AircraftArray(v, 27) + vbCrLf + _
                "MustHaveAnyRampGA=" + AircraftArray(v, 28) + vbCrLf + _
                "MustHaveRampGASmall=" + AircraftArray(v, 29) + vbCrLf + _
                "MustHaveRampGAMedium=" + AircraftArray(v, 30) + vbCrLf + _
                "MustHaveRampGALarge=" + AircraftArray(v, 31) + vbCrLf + _
                "MustHaveRampCargo=" + AircraftArray(v, 32) + vbCrLf + _
                "MustHaveRampMilitaryCargo=" + AircraftArray(v, 33) + vbCrLf + _
                "MustHaveRampMilitaryCombat=" + AircraftArray(v, 34) + vbCrLf + _
                "MustHaveGateSmall=" + AircraftArray(v, 35) + vbCrLf + _
                "MustHaveGateMedium=" + AircraftArray(v, 36) + vbCrLf + _
                "MustHaveGateHeavy=" + AircraftArray(v, 37) + vbCrLf + _
                "MustHaveAnyGate=" + AircraftArray(v, 38) + vbCrLf + _
                "MustNotHaveRampGASmall=" + AircraftArray(v, 39) + vbCrLf + _
                "MustNotHaveRampGAMedium=" + AircraftArray(v, 40) + vbCrLf + _
                "MustNotHaveRampGALarge=" + AircraftArray(v, 41) + vbCrLf + _
                "MustNotHaveRampCargo=" + AircraftArray(v, 42) + vbCrLf + _
                "MustNotHaveRampMilitaryCargo=" + AircraftArray(v, 43) + vbCrLf + _
                "MustNotHaveRampMilitaryCombat=" + AircraftArray(v, 44) + vbCrLf + _
                "MustNotHaveGateSmall=" + AircraftArray(v, 45) + vbCrLf + _
                "MustNotHaveGateMedium=" + AircraftArray(v, 46) + vbCrLf + _
                "MustNotHaveGateHeavy=" + AircraftArray(v, 47) + vbCrLf + _
                "Country=" + AircraftArray(v, 48) + vbCrLf + _
                "StateProvince=" + AircraftArray(v, 49) + vbCrLf + _
                "CruiseSpeed=" + AircraftArray(v, 50) + vbCrLf + _
                "ExtraTime=" + AircraftArray(v, 51) + vbCrLf + _
                "MaxNoOfResults=" + AircraftArray(v, 52) + vbCrLf + _
                "SimFSX=" + AircraftArray(v, 53) + vbCrLf + _
                "SimFS9=" + AircraftArray(v, 54) + vbCrLf + _
                "SimFS2002=" + AircraftArray(v, 55) + vbCrLf

                myStreamWriter.Write(WriteString)
            Next
            myStreamWriter.Close()
        Else
            If System.IO.File.Exists("SAVEDDATA.TXT") Then
                System.IO.File.Delete("SAVEDDATA.TXT")
            End If
        End If
    End Function

    Public Function ReduceAircraftArraySize()
        'this deals with the removal of an entry from the Article Summary
        Dim AAux(,) As Object, a, b, c As Short, g
        ' Removes the row FindDefault returns. A flagged row must exist, since AAux has one row
        ' fewer than AircraftArray. Example: with rows 0 to 2 and row 1 flagged, rows 0 and 2
        ' become rows 0 and 1.
        ReDim AAux(NoOfAircraft - 1, SituationFields)
        c = 0
        g = FindDefault()
        For a = 0 To NoOfAircraft
            If a <> g Then
                For b = 0 To SituationFields
                    AAux(c, b) = AircraftArray(a, b)
                Next
                c = c + 1
            End If
        Next
        ' The removed row was the flagged one, so with SetDefault's single flag no row is flagged
        ' afterwards. Removing the only row leaves NoOfAircraft at -1.
        NoOfAircraft = NoOfAircraft - 1
        ReDim AircraftArray(NoOfAircraft, SituationFields)
        'the next section transfers back the main Articles array from the Aux Array not including the Artice deleted
        For a = 0 To NoOfAircraft
            For b = 0 To SituationFields
                AircraftArray(a, b) = AAux(a, b)
            Next
        Next
    End Function

    ''' <summary>
    ''' Column SituationFields holds the default flag. Exactly one row gets True, or none when x2 is
    ''' out of range.
    ''' </summary>
    Public Function SetDefault(ByVal x2 As Short)
        'this procedure sets the specified article to default
        Dim x As Short
        For x = 0 To NoOfAircraft
            If x <> x2 Then
                AircraftArray(x, SituationFields) = False 'set to not default
            Else
                AircraftArray(x, SituationFields) = True 'set to default
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the last flagged row, or -1 when none is flagged.
    ''' </summary>
    Public Function FindDefault()
        'this function is supposed to find the default item in the articles array and pass the row where this default item is found
        Dim x As Short, y As Short = -1
        For x = 0 To NoOfAircraft
            If CBool(AircraftArray(x, SituationFields)) = True Then y = x
        Next
        FindDefault = y
    End Function

    Public Function SetComboBoxSelection()
        Dim y As Short
        y = FindDefault()
        ' Keep this before the SelectedIndex change, which raises SelectedIndexChanged.
        ComboboxFlag = False
        ' Combo items were added in array row order by PopulateComboBox, so the array row is also
        ' the item index. -1 clears the selection.
        Form1.ComboBox3.SelectedIndex = y
    End Function

    Public Sub EnableButtons()
        If NoOfAircraft > -1 Then
            Form1.Button19.Enabled = True
            My.Settings.UserCriteriaDefined = True
        Else
            Form1.Button19.Enabled = False
            My.Settings.UserCriteriaDefined = False
        End If
    End Sub

    Public Sub FillInUserCriteria()
        Dim y As Short
        y = FindDefault()
        Position = False
        ' The column order here mirrors SavedScenario and SaveData. A flagged row must exist,
        ' since y = -1 is out of range.
        Form1.ComboBox4.Text = AircraftArray(y, 1)
        Form1.ComboBox5.Text = AircraftArray(y, 2)
        Form1.Label8.Text = AircraftArray(y, 3)
        Form1.Label23.Text = AircraftArray(y, 4)
        Form1.TextBox3.Text = AircraftArray(y, 5)
        Form1.TextBox6.Text = AircraftArray(y, 6)
        Form1.TextBox8.Text = AircraftArray(y, 7)
        Form1.TextBox4.Text = AircraftArray(y, 8)
        Form1.TextBox9.Text = AircraftArray(y, 9)
        Form1.TextBox10.Text = AircraftArray(y, 10)
        Form1.TextBox1.Text = AircraftArray(y, 11)
        Form1.TextBox2.Text = AircraftArray(y, 12)
        Form1.TextBox5.Text = AircraftArray(y, 13)
        Form1.TextBox7.Text = AircraftArray(y, 14)
        Form1.CheckBox1.Checked = CBool(AircraftArray(y, 15))
        Form1.RadioButton5.Checked = CBool(AircraftArray(y, 16))
        Form1.RadioButton6.Checked = CBool(AircraftArray(y, 17))
        Form1.RadioButton7.Checked = CBool(AircraftArray(y, 18))
        Form1.RadioButton1.Checked = CBool(AircraftArray(y, 19))
        Form1.RadioButton2.Checked = CBool(AircraftArray(y, 20))
        Form1.RadioButton3.Checked = CBool(AircraftArray(y, 21))
        Form1.RadioButton10.Checked = CBool(AircraftArray(y, 22))
        Form1.RadioButton11.Checked = CBool(AircraftArray(y, 23))
        Form1.RadioButton12.Checked = CBool(AircraftArray(y, 24))
        Form1.CheckBox25.Checked = CBool(AircraftArray(y, 25))
        Form1.CheckBox26.Checked = CBool(AircraftArray(y, 26))
        Form1.CheckBox13.Checked = CBool(AircraftArray(y, 27))
        Form1.CheckBox2.Checked = CBool(AircraftArray(y, 28))
        Form1.CheckBox3.Checked = CBool(AircraftArray(y, 29))
        Form1.CheckBox4.Checked = CBool(AircraftArray(y, 30))
        Form1.CheckBox5.Checked = CBool(AircraftArray(y, 31))
        Form1.CheckBox6.Checked = CBool(AircraftArray(y, 32))
        Form1.CheckBox7.Checked = CBool(AircraftArray(y, 33))
        Form1.CheckBox8.Checked = CBool(AircraftArray(y, 34))
        Form1.CheckBox9.Checked = CBool(AircraftArray(y, 35))
        Form1.CheckBox10.Checked = CBool(AircraftArray(y, 36))
        Form1.CheckBox11.Checked = CBool(AircraftArray(y, 37))
        Form1.CheckBox12.Checked = CBool(AircraftArray(y, 38))
        Form1.CheckBox14.Checked = CBool(AircraftArray(y, 39))
        Form1.CheckBox15.Checked = CBool(AircraftArray(y, 40))
        Form1.CheckBox16.Checked = CBool(AircraftArray(y, 41))
        Form1.CheckBox17.Checked = CBool(AircraftArray(y, 42))
        Form1.CheckBox18.Checked = CBool(AircraftArray(y, 43))
        Form1.CheckBox19.Checked = CBool(AircraftArray(y, 44))
        Form1.CheckBox20.Checked = CBool(AircraftArray(y, 45))
        Form1.CheckBox21.Checked = CBool(AircraftArray(y, 46))
        Form1.CheckBox22.Checked = CBool(AircraftArray(y, 47))
        ' An empty value, or one missing from the list, selects item 0. SavedScenario stores item
        ' 0 as "", so the two map to each other.
        If AircraftArray(y, 48) <> Nothing Then
            If Form1.ComboBox1.FindStringExact(AircraftArray(y, 48)) > -1 Then
                Form1.ComboBox1.SelectedIndex = Form1.ComboBox1.FindStringExact(AircraftArray(y, 48))
            Else
                Form1.ComboBox1.SelectedIndex = 0
            End If
        Else
            Form1.ComboBox1.SelectedIndex = 0
        End If
        If AircraftArray(y, 49) <> Nothing Then
            If Form1.ComboBox2.FindStringExact(AircraftArray(y, 49)) > -1 Then
                Form1.ComboBox2.SelectedIndex = Form1.ComboBox2.FindStringExact(AircraftArray(y, 49))
            Else
                Form1.ComboBox2.SelectedIndex = 0
            End If
        Else
            Form1.ComboBox2.SelectedIndex = 0
        End If
        Form1.TextBox11.Text = AircraftArray(y, 50)
        Form1.TextBox12.Text = AircraftArray(y, 51)
        ' Column 52 is kept within the control's Minimum and Maximum, which a lower largest number
        ' of results (Options) may have moved below it.
        Form1.NumericUpDown1.Value = Math.Max(Form1.NumericUpDown1.Minimum, Math.Min(Form1.NumericUpDown1.Maximum, CDec(AircraftArray(y, 52))))
        ' A simulator's option is restored only when its data file exists. Otherwise the radio
        ' button keeps its current state.
        If System.IO.File.Exists("FSXDATA.CSV") = True Then
            Form1.RadioButton9.Checked = CBool(AircraftArray(y, 53))
        End If
        If System.IO.File.Exists("FS9DATA.CSV") = True Then
            Form1.RadioButton8.Checked = CBool(AircraftArray(y, 54))
        End If
        If System.IO.File.Exists("FS2002DATA.CSV") = True Then
            Form1.RadioButton4.Checked = CBool(AircraftArray(y, 55))
        End If
    End Sub

    Public Sub SavedScenario(ByVal CurrentText As String)
        'V1.6.1
        'this adds in the data in the personal database into the Aircraft Array ready to be preserved
        Dim x As Short
        ' -1 appends a new row. Any other value overwrites the flagged row, not the row numbered
        ' by AircraftToBeEdited.
        If AircraftToBeEdited = -1 Then
            IncreaseAircraftArraySize()
            x = NoOfAircraft
        Else
            x = FindDefault()
        End If
        AircraftArray(x, 0) = CurrentText
        AircraftArray(x, 1) = Form1.ComboBox4.Text
        AircraftArray(x, 2) = Form1.ComboBox5.Text
        ' Airport names are kept only when an ID is entered, so a cleared ID does not leave a
        ' stale name.
        If Form1.ComboBox4.Text = Nothing Then
            AircraftArray(x, 3) = ""
        Else
            AircraftArray(x, 3) = Form1.Label8.Text
        End If
        If Form1.ComboBox5.Text = Nothing Then
            AircraftArray(x, 4) = ""
        Else
            AircraftArray(x, 4) = Form1.Label23.Text
        End If
        AircraftArray(x, 5) = Form1.TextBox3.Text
        AircraftArray(x, 6) = Form1.TextBox6.Text
        AircraftArray(x, 7) = Form1.TextBox8.Text
        AircraftArray(x, 8) = Form1.TextBox4.Text
        AircraftArray(x, 9) = Form1.TextBox9.Text
        AircraftArray(x, 10) = Form1.TextBox10.Text
        AircraftArray(x, 11) = Form1.TextBox1.Text
        AircraftArray(x, 12) = Form1.TextBox2.Text
        AircraftArray(x, 13) = Form1.TextBox5.Text
        AircraftArray(x, 14) = Form1.TextBox7.Text
        AircraftArray(x, 15) = Form1.CheckBox1.Checked
        AircraftArray(x, 16) = Form1.RadioButton5.Checked
        AircraftArray(x, 17) = Form1.RadioButton6.Checked
        AircraftArray(x, 18) = Form1.RadioButton7.Checked
        AircraftArray(x, 19) = Form1.RadioButton1.Checked
        AircraftArray(x, 20) = Form1.RadioButton2.Checked
        AircraftArray(x, 21) = Form1.RadioButton3.Checked
        AircraftArray(x, 22) = Form1.RadioButton10.Checked
        AircraftArray(x, 23) = Form1.RadioButton11.Checked
        AircraftArray(x, 24) = Form1.RadioButton12.Checked
        AircraftArray(x, 25) = Form1.CheckBox25.Checked
        AircraftArray(x, 26) = Form1.CheckBox26.Checked
        AircraftArray(x, 27) = Form1.CheckBox13.Checked
        AircraftArray(x, 28) = Form1.CheckBox2.Checked
        AircraftArray(x, 29) = Form1.CheckBox3.Checked
        AircraftArray(x, 30) = Form1.CheckBox4.Checked
        AircraftArray(x, 31) = Form1.CheckBox5.Checked
        AircraftArray(x, 32) = Form1.CheckBox6.Checked
        AircraftArray(x, 33) = Form1.CheckBox7.Checked
        AircraftArray(x, 34) = Form1.CheckBox8.Checked
        AircraftArray(x, 35) = Form1.CheckBox9.Checked
        AircraftArray(x, 36) = Form1.CheckBox10.Checked
        AircraftArray(x, 37) = Form1.CheckBox11.Checked
        AircraftArray(x, 38) = Form1.CheckBox12.Checked
        AircraftArray(x, 39) = Form1.CheckBox14.Checked
        AircraftArray(x, 40) = Form1.CheckBox15.Checked
        AircraftArray(x, 41) = Form1.CheckBox16.Checked
        AircraftArray(x, 42) = Form1.CheckBox17.Checked
        AircraftArray(x, 43) = Form1.CheckBox18.Checked
        AircraftArray(x, 44) = Form1.CheckBox19.Checked
        AircraftArray(x, 45) = Form1.CheckBox20.Checked
        AircraftArray(x, 46) = Form1.CheckBox21.Checked
        AircraftArray(x, 47) = Form1.CheckBox22.Checked
        If Form1.ComboBox1.SelectedIndex > 0 Then AircraftArray(x, 48) = Form1.ComboBox1.SelectedItem.ToString Else AircraftArray(x, 48) = ""
        If Form1.ComboBox2.SelectedIndex > 0 Then AircraftArray(x, 49) = Form1.ComboBox2.SelectedItem.ToString Else AircraftArray(x, 49) = ""
        AircraftArray(x, 50) = Form1.TextBox11.Text
        AircraftArray(x, 51) = Form1.TextBox12.Text
        AircraftArray(x, 52) = Form1.NumericUpDown1.Value
        AircraftArray(x, 53) = Form1.RadioButton9.Checked
        AircraftArray(x, 54) = Form1.RadioButton8.Checked
        AircraftArray(x, 55) = Form1.RadioButton4.Checked
        ' The saved row becomes the default and the whole array is rewritten to disk. The array is
        ' not re-sorted here.
        SetDefault(x)
        SaveData()
    End Sub

    Public Sub ApplyNewFontForm1(ByRef newFont As Font)
        Dim ctl As Control
        ' Only top-level controls are set. Their children take the parent's font unless they set
        ' their own.
        For Each ctl In Form1.Controls
            ctl.Font = newFont
        Next
        ' ToolStrip buttons are items, not controls, so the loop above misses them. Each gets its
        ' own bold copy of the font.
        Form1.ToolStripButton1.Font = New Font(newFont, FontStyle.Bold)
        Form1.ToolStripButton2.Font = New Font(newFont, FontStyle.Bold)
        Form1.ToolStripButton3.Font = New Font(newFont, FontStyle.Bold)
        Form1.ToolStripButton5.Font = New Font(newFont, FontStyle.Bold)
        Form1.ToolStripButton6.Font = New Font(newFont, FontStyle.Bold)
        ' The buttons are sized to the new font.
        Form1.ChangeButtonSize()
    End Sub

    Public Sub ApplyNewFontformAbout(ByRef newFont As Font)
        Dim ctl As Control
        For Each ctl In formAbout.Controls
            ctl.Font = newFont
        Next
    End Sub

    Public Sub ApplyNewFontformDatabase(ByRef newFont As Font)
        Dim ctl As Control
        For Each ctl In formDatabase.Controls
            ctl.Font = newFont
        Next
    End Sub

    Public Sub ApplyNewFontformLookup(ByRef newFont As Font)
        Dim ctl As Control
        For Each ctl In formLookup.Controls
            ' In effect only DataGridView controls are skipped here. The grid font is set in
            ' ApplyNewFontDataGridViews.
            If TypeOf ctl IsNot DataGridView Or TypeOf ctl Is RichTextBox Then
                ctl.Font = newFont
            End If
        Next
    End Sub

    Public Sub ApplyNewFontformResultsBrowser(ByRef newFont As Font)
        Dim ctl As Control
        For Each ctl In formResultsBrowser.Controls
            If TypeOf ctl IsNot WebBrowser Then
                ctl.Font = newFont
            End If
        Next
    End Sub

    Public Sub ApplyNewFontformOptions(ByRef newFont As Font)
        Dim ctl As Control
        For Each ctl In formOptions.Controls
            ctl.Font = newFont
        Next
        ' Its Save and Close buttons take the height of the main window's, which follow the font.
        formOptions.TableLayoutPanel12.RowStyles(1).Height = Form1.Button2.Height + Form1.Button2.Margin.Vertical
    End Sub

    Public Sub ApplyNewFontformResultsGrid(ByRef newFont As Font)
        Dim ctl As Control
        For Each ctl In formResultsGrid.Controls
            ' The grid is left out and gets the interface font only through
            ' ApplyNewFontDataGridViews when FontSame is set.
            If TypeOf ctl IsNot DataGridView Then
                ctl.Font = newFont
            End If
        Next
        ' Its buttons copy the size of the main window's, which follow the interface font.
        formResultsGrid.SizeButtons()
        formResultsGrid.Label9.Font = newFont
    End Sub

    Public Sub ApplyNewFontDataGridViews(ByRef newFont As Font)
        'procedure to apply the right font to the Grid shwoing the results and the grid showing the record
        SetGridFont(formResultsGrid.DataGridView1, newFont)
        formResultsGrid.DataGridView1.Refresh()
        SetGridFont(formLookup.DataGridView1, newFont)
        formLookup.DataGridView1.Refresh()
        formLookup.RichTextBox1.Font = newFont
        formLookup.RichTextBox1.Refresh()
        ' Row heights depend on the grid font, so they are recomputed after it changes.
        RowHeight()
    End Sub

    ''' <summary>
    ''' Gives a grid the font. A font that its cell styles hold (the designer's, or Mono's copy of
    ''' the first font) is not replaced by the grid's, so the cells and headers get it too.
    ''' </summary>
    Public Sub SetGridFont(ByVal Grid As DataGridView, ByVal newFont As Font)
        Grid.Font = newFont
        Grid.DefaultCellStyle.Font = newFont
        Grid.ColumnHeadersDefaultCellStyle.Font = newFont
        FitColumnHeaders(Grid)
    End Sub

    ''' <summary>
    ''' Mono keeps the header row's height when the font changes, and sizes it to the text alone,
    ''' and then draws no header text, which needs 2 more pixels. Where the header row sizes itself,
    ''' the height set here is ignored.
    ''' </summary>
    Public Sub FitColumnHeaders(ByVal Grid As DataGridView)
        Dim Needed As Integer = TextRenderer.MeasureText("X", Grid.ColumnHeadersDefaultCellStyle.Font).Height + 2
        If Grid.ColumnHeadersHeight < Needed Then Grid.ColumnHeadersHeight = Needed
    End Sub

    Public Sub ChangeFontsSize()
        'this procedure is meant to change the font sizes of all the controls in the window to reflect the new size of the window when resized.
        Dim FontInterfaceSize As Font, FontInterfaceSizeActual As Font, fsize As Short, fsizeSingle As Double, propor As Double, properheight As Double, properwidth As Double

        ' A minimized window is skipped because its small size would round the font size to 0,
        ' which the Font constructor rejects. So is any other size that rounds it to 0, a height
        ' below 67 or a width below 92.
        If Form1.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then


            ' Only the size changes. Name and style come from the default interface font.
            FontInterfaceSize = My.Settings.FontInterfaceDefault
            properwidth = Form1.Width / 800 ' USE "NORMAL" width for this version of the software which is 800 * 584
            properheight = Form1.Height / 584 '  USE "NORMAL" height for this version of the software which is 800 * 584
            If properwidth >= properheight Then propor = properheight Else propor = properwidth
            ' 8.75 is the font size at the 800 x 584 layout, and the smaller ratio is used so text
            ' fits the tighter direction. Example: 1000 x 730 gives ratios 1.25 and 1.25, then
            ' 10.9375, and Int gives size 10. At 800 x 584 the size is 8.
            fsizeSingle = propor * 8.75
            fsize = Int(fsizeSingle)
            If fsize < 1 Then Exit Sub
            FontInterfaceSizeActual = New Font(FontInterfaceSize.Name, fsize, FontInterfaceSize.Style)
            ' The new font is saved on every resize, and with FontSame the results grid font
            ' follows it.
            My.Settings.FontInterface = FontInterfaceSizeActual
            If My.Settings.FontSame Then My.Settings.FontResultsGrid = FontInterfaceSizeActual
            My.Settings.Save()

            ApplyNewFontForm1(FontInterfaceSizeActual)
            If formOptions.Created Then ApplyNewFontformOptions(FontInterfaceSizeActual)
            If formAbout.Created Then ApplyNewFontformAbout(FontInterfaceSizeActual)
            If formDatabase.Created Then ApplyNewFontformDatabase(FontInterfaceSizeActual)
            If formLookup.Created Then ApplyNewFontformLookup(FontInterfaceSizeActual)
            If formResultsGrid.Created Then ApplyNewFontformResultsGrid(FontInterfaceSizeActual)

            If My.Settings.FontSame Then
                If formResultsGrid.Created Then ApplyNewFontDataGridViews(FontInterfaceSizeActual)
            End If
        End If
    End Sub

    Public Sub RowHeight()
        'work out the proper size for the row height for the grid and apply it.
        Dim counter As Short, MyRowHeight As Short, CurrentNoCells As Short, counter3 As Short, MyRowHeight2 As Short, CurrentNoCells2 As Short
        'adjust row height so that all vertical cells show up.
        If ResultsAreOutResultsGrid = True Then
            If My.Settings.ResultsGridSingleRowChosen = True Then
                ' Autosizing is switched off first so the fixed heights set below are kept.
                formResultsGrid.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                MyRowHeight = LinesHeight(formResultsGrid.DataGridView1, 1)
                CurrentNoCells = formResultsGrid.DataGridView1.RowCount
                For counter = 0 To CurrentNoCells - 1
                    formResultsGrid.DataGridView1.Rows(counter).Height = MyRowHeight
                Next
            Else
                formResultsGrid.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
            End If
            ' Each row keeps room for its longest list in the grid's present font. Mono does not
            ' size the rows again after a font change, so they are given that height; a grid that
            ' sizes its rows itself ignores it. This comes after the mode is set, because Mono sizes
            ' the rows without their cell padding when AllCells is set.
            For Each Row As DataGridViewRow In formResultsGrid.DataGridView1.Rows
                Row.MinimumHeight = LinesHeight(formResultsGrid.DataGridView1, Row)
                Row.Height = Row.MinimumHeight
            Next
        End If
        ' The lookup grid always uses the fixed single-line height.
        If ResultsAreOutLookup = True Then
            MyRowHeight2 = LinesHeight(formLookup.DataGridView1, 1)
            CurrentNoCells2 = formLookup.DataGridView1.RowCount
            For counter3 = 0 To CurrentNoCells2 - 1
                formLookup.DataGridView1.Rows(counter3).Height = MyRowHeight2
            Next
        End If
    End Sub

    ''' <summary>
    ''' The height a grid row needs to show the given number of lines in the grid's cell font:
    ''' the lines as drawn, the cell padding, and the 4 pixels of border and inner margin that
    ''' Mono keeps below the text. Mono draws no text at all in a cell shorter than that.
    ''' </summary>
    Public Function LinesHeight(ByVal Grid As DataGridView, ByVal Lines As Integer) As Integer
        Return Lines * TextRenderer.MeasureText("X", If(Grid.DefaultCellStyle.Font, Grid.Font)).Height + Grid.DefaultCellStyle.Padding.Vertical + 4
    End Function

    ''' <summary>The height a grid row needs for the longest list that one of its cells holds.</summary>
    Public Function LinesHeight(ByVal Grid As DataGridView, ByVal Row As DataGridViewRow) As Integer
        Return LinesHeight(Grid, Row.Cells.Cast(Of DataGridViewCell)().Max(Function(c) Split(c.Value & "", vbCrLf).Length))
    End Function

    ''' <summary>
    ''' A latitude or longitude in decimal degrees, shown in the format chosen in the degree display
    ''' menu (DegreeDisplay 0: decimal degrees, 1: degrees and minutes, 2: degrees, minutes and
    ''' seconds), after N or S, E or W. Example: -118.408075 as a longitude gives W 118.408075°,
    ''' W 118° 24.484' or W 118° 24' 29.1".
    ''' </summary>
    Public Function DegreeString(ByVal Degrees As String, ByVal Latitude As Boolean) As String
        Dim Value As Double = Val(Degrees)
        Dim Hemisphere As String = If(Latitude, If(Value < 0, "S ", "N "), If(Value < 0, "W ", "E "))
        Value = Math.Abs(Value)
        Select Case My.Settings.DegreeDisplay
            Case 1
                Dim Minutes As Double = Math.Round(Value * 60, 3)
                Return Hemisphere & Int(Minutes / 60) & "° " & (Minutes - Int(Minutes / 60) * 60).ToString("0.000", Globalization.CultureInfo.InvariantCulture) & "'"
            Case 2
                Dim Seconds As Double = Math.Round(Value * 3600, 1)
                Return Hemisphere & Int(Seconds / 3600) & "° " & Int(Seconds / 60) Mod 60 & "' " & (Seconds - Int(Seconds / 60) * 60).ToString("0.0", Globalization.CultureInfo.InvariantCulture) & Chr(34)
            Case Else
                Return Hemisphere & Value.ToString("0.000000", Globalization.CultureInfo.InvariantCulture) & "°"
        End Select
    End Function

    Public Sub AllCountries()
        Dim mystring As String, totallength As Short = 0, myStreamReader As System.IO.StreamReader, x As Short, y As String
        ' This first pass only counts lines across the three files to size the array, and a
        ' missing file adds nothing.
        If System.IO.File.Exists("FS2002COUNTRIES.TXT") Then
            myStreamReader = New System.IO.StreamReader("FS2002COUNTRIES.TXT")
            Do
                mystring = myStreamReader.ReadLine() 'reads a line of text from file
                If mystring Is Nothing Then Exit Do
                totallength = totallength + 1

            Loop
            myStreamReader.Close()
        End If
        If System.IO.File.Exists("FS9COUNTRIES.TXT") Then
            myStreamReader = New System.IO.StreamReader("FS9COUNTRIES.TXT")
            Do
                mystring = myStreamReader.ReadLine() 'reads a line of text from file
                If mystring Is Nothing Then Exit Do
                totallength = totallength + 1

            Loop
            myStreamReader.Close()
        End If
        If System.IO.File.Exists("FSXCOUNTRIES.TXT") Then
            myStreamReader = New System.IO.StreamReader("FSXCOUNTRIES.TXT")
            Do
                mystring = myStreamReader.ReadLine() 'reads a line of text from file
                If mystring Is Nothing Then Exit Do
                totallength = totallength + 1
            Loop
            myStreamReader.Close()
        End If
        ' When no country file has lines, an existing ALLCOUNTRIES.TXT is left as is.
        If totallength > 0 Then
            ' The array has one more slot than there are lines, and that slot stays Nothing.
            ' Array.Sort puts it first. Example: three files of 3 lines each give 9 lines and 10
            ' slots.
            Dim CountriesArray(totallength) As String, GoodCountriesArray()
            x = 0
            ' The files are read in a different order than they were counted. The order does not
            ' matter since the array is sorted next.
            If System.IO.File.Exists("FSXCOUNTRIES.TXT") Then
                myStreamReader = New System.IO.StreamReader("FSXCOUNTRIES.TXT")
                Do
                    mystring = myStreamReader.ReadLine() 'reads a line of text from file
                    If mystring Is Nothing Then Exit Do
                    CountriesArray(x) = mystring
                    x = x + 1
                Loop
                myStreamReader.Close()
            End If
            If System.IO.File.Exists("FS9COUNTRIES.TXT") Then
                myStreamReader = New System.IO.StreamReader("FS9COUNTRIES.TXT")
                Do
                    mystring = myStreamReader.ReadLine() 'reads a line of text from file
                    If mystring Is Nothing Then Exit Do
                    CountriesArray(x) = mystring
                    x = x + 1
                Loop
                myStreamReader.Close()
            End If
            If System.IO.File.Exists("FS2002COUNTRIES.TXT") Then
                myStreamReader = New System.IO.StreamReader("FS2002COUNTRIES.TXT")
                Do
                    mystring = myStreamReader.ReadLine() 'reads a line of text from file
                    If mystring Is Nothing Then Exit Do
                    CountriesArray(x) = mystring
                    x = x + 1
                Loop
                myStreamReader.Close()
            End If
            ' Array.Sort uses the default culture comparison, while duplicates below are matched
            ' with StrComp.
            Array.Sort(CountriesArray) 'sort countries into alphabetical order
            totallength = 0
            ' The walk runs downward so each entry is compared with its right neighbour before
            ' that neighbour is blanked. With three equal entries, x+2 is blanked at one step and
            ' x+1 at the next, so only the first is kept. Under Option Compare Text the match
            ' ignores case.
            For x = CountriesArray.GetUpperBound(0) - 1 To 0 Step -1
                If StrComp(CountriesArray(x), CountriesArray(x + 1)) = 0 Then
                    CountriesArray(x + 1) = ""
                    totallength = totallength + 1
                End If
            Next
            ' Sized as the kept entries plus the Nothing slot, so one slot stays empty and the
            ' writer skips it.
            ReDim GoodCountriesArray(CountriesArray.GetUpperBound(0) - totallength)
            totallength = 0
            For x = 0 To CountriesArray.GetUpperBound(0)
                ' Blanked duplicates and the Nothing slot both equal Nothing here, so empty lines
                ' are dropped too.
                If CountriesArray(x) <> Nothing Then
                    GoodCountriesArray(totallength) = CountriesArray(x)
                    totallength = totallength + 1
                End If
            Next
            Dim myStreamWriter As System.IO.StreamWriter
            myStreamWriter = New System.IO.StreamWriter("ALLCOUNTRIES.TXT")
            For x = 0 To GoodCountriesArray.GetUpperBound(0)
                y = GoodCountriesArray(x)
                If y <> Nothing Then myStreamWriter.WriteLine(y)
            Next
            myStreamWriter.Close()
        End If
    End Sub

End Module
