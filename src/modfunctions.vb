Option Compare Text

''' <summary>
''' Option Compare Text makes StrComp, "=" and "&lt;&gt;" on strings in this file ignore case.
''' ScenarioArray holds one scenario per row, and NoOfScenarios is the last row index, -1 when there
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
        y = (x / SituationFields) - 1 'this uses the no. of rows and columns to work out how many scenarios there are and from there
        'the level to which the scenario array must be redimensioned
        NoOfScenarios = y
        ReDim ScenarioArray(y, SituationFields)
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
            ScenarioArray(x, y) = Mid(mystring, z + 1, TotalLength - z) 'works out the string to be entered into the array
            y = y + 1 'moves up one field as every line read in is a field
            ' Each row takes SituationFields lines, so column SituationFields is never read from
            ' the file.
            If y > SituationFields - 1 Then x = x + 1 : y = 0 'when all fields are filled move up a row in the scenario array
        Loop
        myStreamReader.Close()
    End Function

    Public Function PopulateComboBox()
        Dim c As Short
        'this puts the scenario titles into the ComboBox
        Form1.ComboBox3.Items.Clear()
        For c = 0 To NoOfScenarios
            Form1.ComboBox3.Items.Add(ScenarioArray(c, 0))
        Next
    End Function

    Public Function IncreaseScenarioArraySize()
        Dim ScenarioAux(,) As String, x As Short, y As Short
        ReDim ScenarioAux(NoOfScenarios, SituationFields)
        ' This makes ScenarioAux refer to the current array, so the ReDim below leaves the old rows
        ' reachable through ScenarioAux for copying. It also works from empty: -1 becomes 0 and nothing
        ' is copied.
        ScenarioAux = ScenarioArray
        NoOfScenarios = NoOfScenarios + 1 'increase the array by one
        ReDim ScenarioArray(NoOfScenarios, SituationFields)
        'the next section repopulates the scenario array with the data that has been duplicated into the ScenarioAux array
        For x = 0 To NoOfScenarios - 1
            For y = 0 To SituationFields
                ScenarioArray(x, y) = ScenarioAux(x, y)
            Next
        Next
    End Function

    Public Function SortScenarioArray()
        'ScenarioAux Array containing the sorted results
        Dim ScenarioAux(,) As String, c, d As String, x, y, t As Short, b As Short
        ReDim ScenarioAux(NoOfScenarios, SituationFields)
        d = ""
        c = ""
        For x = 0 To NoOfScenarios
            ' c ends as the largest title, so every pass below starts from an upper bound.
            If StrComp(ScenarioArray(x, 0), c) = 1 Then c = ScenarioArray(x, 0)
        Next
        For x = 0 To NoOfScenarios
            d = c
            For y = 0 To NoOfScenarios
                ' Picks the smallest remaining title, and with equal titles the later row wins.
                ' Rows already taken are set to Nothing and skipped. Rows with an empty title are
                ' skipped the same way, so every row needs a non-empty title to be placed.
                If ScenarioArray(y, 0) <> Nothing And (StrComp(ScenarioArray(y, 0), d) = -1 Or StrComp(ScenarioArray(y, 0), d) = 0) Then
                    d = ScenarioArray(y, 0)
                    t = y
                End If
            Next
            ' The loop runs to SituationFields so the default flag moves with its row, and
            ' FindDefault still finds it after sorting.
            For b = 0 To SituationFields
                ScenarioAux(x, b) = ScenarioArray(t, b)  'put the results for the current record into the adequate record for the displayed values
                ScenarioArray(t, b) = Nothing
            Next
        Next
        ScenarioArray = ScenarioAux
    End Function

    Public Function SaveData()
        Dim WriteString As String, v As Short
        ' NoOfScenarios -1 means no scenarios, and the file is removed instead of written empty.
        If NoOfScenarios <> -1 Then
            Dim myStreamWriter As System.IO.StreamWriter
            ' CreateText replaces any existing file.
            myStreamWriter = System.IO.File.CreateText("SAVEDDATA.TXT")
            For v = 0 To NoOfScenarios
                ' ReadDataIntoVariables ignores these key names and fills columns by line
                ' position, so this line order must match the column numbers. A value holding a
                ' line break would shift every later field on reload.
                WriteString = _
                "ScenarioTitle=" + ScenarioArray(v, 0) + vbCrLf + _
                "StartAirportID=" + ScenarioArray(v, 1) + vbCrLf + _
                "DestinationAirportID=" + ScenarioArray(v, 2) + vbCrLf + _
                "StartAirportName=" + ScenarioArray(v, 3) + vbCrLf + _
                "DestinationAirportName=" + ScenarioArray(v, 4) + vbCrLf + _
                "Distance=" + ScenarioArray(v, 5) + vbCrLf + _
                "MinDistance=" + ScenarioArray(v, 6) + vbCrLf + _
                "MaxDistance=" + ScenarioArray(v, 7) + vbCrLf + _
                "Heading=" + ScenarioArray(v, 8) + vbCrLf + _
                "MinHeading=" + ScenarioArray(v, 9) + vbCrLf + _
                "MaxHeading=" + ScenarioArray(v, 10) + vbCrLf + _
                "MinRunwayLength=" + ScenarioArray(v, 11) + vbCrLf + _
                "MaxRunwayLength=" + ScenarioArray(v, 12) + vbCrLf + _
                "MaxElevation=" + ScenarioArray(v, 13) + vbCrLf + _
                "MinElevation=" + ScenarioArray(v, 14) + vbCrLf + _
                "HasILS=" + ScenarioArray(v, 15) + vbCrLf + _
                "Civil=" + ScenarioArray(v, 16) + vbCrLf + _
                "Military=" + ScenarioArray(v, 17) + vbCrLf + _
                "CivilOrMilitary=" + ScenarioArray(v, 18) + vbCrLf + _
                "Hard=" + ScenarioArray(v, 19) + vbCrLf + _
                "Soft=" + ScenarioArray(v, 20) + vbCrLf + _
                "HardOrSoft=" + ScenarioArray(v, 21) + vbCrLf + _
                "Tower=" + ScenarioArray(v, 22) + vbCrLf + _
                "NoTower=" + ScenarioArray(v, 23) + vbCrLf + _
                "TowerOrNoTower=" + ScenarioArray(v, 24) + vbCrLf + _
                "AtLeastOneRunwayOpenForLanding=" + ScenarioArray(v, 25) + vbCrLf + _
                "AtLeastOneRunwayOpenForTakeoff=" + ScenarioArray(v, 26) + vbCrLf + _
                "MustHaveAny=" + ScenarioArray(v, 27) + vbCrLf + _
                "MustHaveAnyRampGA=" + ScenarioArray(v, 28) + vbCrLf + _
                "MustHaveRampGASmall=" + ScenarioArray(v, 29) + vbCrLf + _
                "MustHaveRampGAMedium=" + ScenarioArray(v, 30) + vbCrLf + _
                "MustHaveRampGALarge=" + ScenarioArray(v, 31) + vbCrLf + _
                "MustHaveRampCargo=" + ScenarioArray(v, 32) + vbCrLf + _
                "MustHaveRampMilitaryCargo=" + ScenarioArray(v, 33) + vbCrLf + _
                "MustHaveRampMilitaryCombat=" + ScenarioArray(v, 34) + vbCrLf + _
                "MustHaveGateSmall=" + ScenarioArray(v, 35) + vbCrLf + _
                "MustHaveGateMedium=" + ScenarioArray(v, 36) + vbCrLf + _
                "MustHaveGateHeavy=" + ScenarioArray(v, 37) + vbCrLf + _
                "MustHaveAnyGate=" + ScenarioArray(v, 38) + vbCrLf + _
                "MustNotHaveRampGASmall=" + ScenarioArray(v, 39) + vbCrLf + _
                "MustNotHaveRampGAMedium=" + ScenarioArray(v, 40) + vbCrLf + _
                "MustNotHaveRampGALarge=" + ScenarioArray(v, 41) + vbCrLf + _
                "MustNotHaveRampCargo=" + ScenarioArray(v, 42) + vbCrLf + _
                "MustNotHaveRampMilitaryCargo=" + ScenarioArray(v, 43) + vbCrLf + _
                "MustNotHaveRampMilitaryCombat=" + ScenarioArray(v, 44) + vbCrLf + _
                "MustNotHaveGateSmall=" + ScenarioArray(v, 45) + vbCrLf + _
                "MustNotHaveGateMedium=" + ScenarioArray(v, 46) + vbCrLf + _
                "MustNotHaveGateHeavy=" + ScenarioArray(v, 47) + vbCrLf + _
                "Country=" + ScenarioArray(v, 48) + vbCrLf + _
                "StateProvince=" + ScenarioArray(v, 49) + vbCrLf + _
                "CruiseSpeed=" + ScenarioArray(v, 50) + vbCrLf + _
                "ExtraTime=" + ScenarioArray(v, 51) + vbCrLf + _
                "MaxNoOfResults=" + ScenarioArray(v, 52) + vbCrLf + _
                "SimFSX=" + ScenarioArray(v, 53) + vbCrLf + _
                "SimFS9=" + ScenarioArray(v, 54) + vbCrLf + _
                "SimFS2002=" + ScenarioArray(v, 55) + vbCrLf

                myStreamWriter.Write(WriteString)
            Next
            myStreamWriter.Close()
        Else
            If System.IO.File.Exists("SAVEDDATA.TXT") Then
                System.IO.File.Delete("SAVEDDATA.TXT")
            End If
        End If
    End Function

    Public Function ReduceScenarioArraySize()
        'this deals with the removal of an entry from the scenario list
        Dim ScenarioAux(,) As Object, a, b, c As Short, g
        ' Removes the row FindDefault returns. A flagged row must exist, since ScenarioAux has one row
        ' fewer than ScenarioArray. Example: with rows 0 to 2 and row 1 flagged, rows 0 and 2
        ' become rows 0 and 1.
        ReDim ScenarioAux(NoOfScenarios - 1, SituationFields)
        c = 0
        g = FindDefault()
        For a = 0 To NoOfScenarios
            If a <> g Then
                For b = 0 To SituationFields
                    ScenarioAux(c, b) = ScenarioArray(a, b)
                Next
                c = c + 1
            End If
        Next
        ' The removed row was the flagged one, so with SetDefault's single flag no row is flagged
        ' afterwards. Removing the only row leaves NoOfScenarios at -1.
        NoOfScenarios = NoOfScenarios - 1
        ReDim ScenarioArray(NoOfScenarios, SituationFields)
        'the next section transfers back the main scenario array from the Aux Array not including the scenario deleted
        For a = 0 To NoOfScenarios
            For b = 0 To SituationFields
                ScenarioArray(a, b) = ScenarioAux(a, b)
            Next
        Next
    End Function

    ''' <summary>
    ''' Column SituationFields holds the default flag. Exactly one row gets True, or none when DefaultRow is
    ''' out of range.
    ''' </summary>
    Public Function SetDefault(ByVal DefaultRow As Short)
        'this procedure sets the specified scenario to default
        Dim x As Short
        For x = 0 To NoOfScenarios
            If x <> DefaultRow Then
                ScenarioArray(x, SituationFields) = False 'set to not default
            Else
                ScenarioArray(x, SituationFields) = True 'set to default
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the last flagged row, or -1 when none is flagged.
    ''' </summary>
    Public Function FindDefault()
        'this function is supposed to find the default item in the scenario array and pass the row where this default item is found
        Dim x As Short, y As Short = -1
        For x = 0 To NoOfScenarios
            If CBool(ScenarioArray(x, SituationFields)) = True Then y = x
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
        If NoOfScenarios > -1 Then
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
        Form1.ComboBox4.Text = ScenarioArray(y, 1)
        Form1.ComboBox5.Text = ScenarioArray(y, 2)
        Form1.Label8.Text = ScenarioArray(y, 3)
        Form1.Label23.Text = ScenarioArray(y, 4)
        Form1.TextBox3.Text = ScenarioArray(y, 5)
        Form1.TextBox6.Text = ScenarioArray(y, 6)
        Form1.TextBox8.Text = ScenarioArray(y, 7)
        Form1.TextBox4.Text = ScenarioArray(y, 8)
        Form1.TextBox9.Text = ScenarioArray(y, 9)
        Form1.TextBox10.Text = ScenarioArray(y, 10)
        Form1.TextBox1.Text = ScenarioArray(y, 11)
        Form1.TextBox2.Text = ScenarioArray(y, 12)
        Form1.TextBox5.Text = ScenarioArray(y, 13)
        Form1.TextBox7.Text = ScenarioArray(y, 14)
        Form1.CheckBox1.Checked = CBool(ScenarioArray(y, 15))
        Form1.RadioButton5.Checked = CBool(ScenarioArray(y, 16))
        Form1.RadioButton6.Checked = CBool(ScenarioArray(y, 17))
        Form1.RadioButton7.Checked = CBool(ScenarioArray(y, 18))
        Form1.RadioButton1.Checked = CBool(ScenarioArray(y, 19))
        Form1.RadioButton2.Checked = CBool(ScenarioArray(y, 20))
        Form1.RadioButton3.Checked = CBool(ScenarioArray(y, 21))
        Form1.RadioButton10.Checked = CBool(ScenarioArray(y, 22))
        Form1.RadioButton11.Checked = CBool(ScenarioArray(y, 23))
        Form1.RadioButton12.Checked = CBool(ScenarioArray(y, 24))
        Form1.CheckBox25.Checked = CBool(ScenarioArray(y, 25))
        Form1.CheckBox26.Checked = CBool(ScenarioArray(y, 26))
        Form1.CheckBox13.Checked = CBool(ScenarioArray(y, 27))
        Form1.CheckBox2.Checked = CBool(ScenarioArray(y, 28))
        Form1.CheckBox3.Checked = CBool(ScenarioArray(y, 29))
        Form1.CheckBox4.Checked = CBool(ScenarioArray(y, 30))
        Form1.CheckBox5.Checked = CBool(ScenarioArray(y, 31))
        Form1.CheckBox6.Checked = CBool(ScenarioArray(y, 32))
        Form1.CheckBox7.Checked = CBool(ScenarioArray(y, 33))
        Form1.CheckBox8.Checked = CBool(ScenarioArray(y, 34))
        Form1.CheckBox9.Checked = CBool(ScenarioArray(y, 35))
        Form1.CheckBox10.Checked = CBool(ScenarioArray(y, 36))
        Form1.CheckBox11.Checked = CBool(ScenarioArray(y, 37))
        Form1.CheckBox12.Checked = CBool(ScenarioArray(y, 38))
        Form1.CheckBox14.Checked = CBool(ScenarioArray(y, 39))
        Form1.CheckBox15.Checked = CBool(ScenarioArray(y, 40))
        Form1.CheckBox16.Checked = CBool(ScenarioArray(y, 41))
        Form1.CheckBox17.Checked = CBool(ScenarioArray(y, 42))
        Form1.CheckBox18.Checked = CBool(ScenarioArray(y, 43))
        Form1.CheckBox19.Checked = CBool(ScenarioArray(y, 44))
        Form1.CheckBox20.Checked = CBool(ScenarioArray(y, 45))
        Form1.CheckBox21.Checked = CBool(ScenarioArray(y, 46))
        Form1.CheckBox22.Checked = CBool(ScenarioArray(y, 47))
        ' An empty value, or one missing from the list, selects item 0. SavedScenario stores item
        ' 0 as "", so the two map to each other.
        If ScenarioArray(y, 48) <> Nothing Then
            If Form1.ComboBox1.FindStringExact(ScenarioArray(y, 48)) > -1 Then
                Form1.ComboBox1.SelectedIndex = Form1.ComboBox1.FindStringExact(ScenarioArray(y, 48))
            Else
                Form1.ComboBox1.SelectedIndex = 0
            End If
        Else
            Form1.ComboBox1.SelectedIndex = 0
        End If
        If ScenarioArray(y, 49) <> Nothing Then
            If Form1.ComboBox2.FindStringExact(ScenarioArray(y, 49)) > -1 Then
                Form1.ComboBox2.SelectedIndex = Form1.ComboBox2.FindStringExact(ScenarioArray(y, 49))
            Else
                Form1.ComboBox2.SelectedIndex = 0
            End If
        Else
            Form1.ComboBox2.SelectedIndex = 0
        End If
        Form1.TextBox11.Text = ScenarioArray(y, 50)
        Form1.TextBox12.Text = ScenarioArray(y, 51)
        ' Column 52 is kept within the control's Minimum and Maximum, which a lower largest number
        ' of results (Options) may have moved below it.
        Form1.NumericUpDown1.Value = Math.Max(Form1.NumericUpDown1.Minimum, Math.Min(Form1.NumericUpDown1.Maximum, CDec(ScenarioArray(y, 52))))
        ' A simulator's option is restored only when its data file exists. Otherwise the radio
        ' button keeps its current state.
        If System.IO.File.Exists("FSXDATA.CSV") = True Then
            Form1.RadioButton9.Checked = CBool(ScenarioArray(y, 53))
        End If
        If System.IO.File.Exists("FS9DATA.CSV") = True Then
            Form1.RadioButton8.Checked = CBool(ScenarioArray(y, 54))
        End If
        If System.IO.File.Exists("FS2002DATA.CSV") = True Then
            Form1.RadioButton4.Checked = CBool(ScenarioArray(y, 55))
        End If
    End Sub

    Public Sub SavedScenario(ByVal CurrentText As String)
        'this adds in the data in the personal database into the scenario array ready to be preserved
        Dim x As Short
        ' -1 appends a new row. Any other value overwrites the flagged row, not the row numbered
        ' by ScenarioToBeEdited.
        If ScenarioToBeEdited = -1 Then
            IncreaseScenarioArraySize()
            x = NoOfScenarios
        Else
            x = FindDefault()
        End If
        ScenarioArray(x, 0) = CurrentText
        ScenarioArray(x, 1) = Form1.ComboBox4.Text
        ScenarioArray(x, 2) = Form1.ComboBox5.Text
        ' Airport names are kept only when an ID is entered, so a cleared ID does not leave a
        ' stale name.
        If Form1.ComboBox4.Text = Nothing Then
            ScenarioArray(x, 3) = ""
        Else
            ScenarioArray(x, 3) = Form1.Label8.Text
        End If
        If Form1.ComboBox5.Text = Nothing Then
            ScenarioArray(x, 4) = ""
        Else
            ScenarioArray(x, 4) = Form1.Label23.Text
        End If
        ScenarioArray(x, 5) = Form1.TextBox3.Text
        ScenarioArray(x, 6) = Form1.TextBox6.Text
        ScenarioArray(x, 7) = Form1.TextBox8.Text
        ScenarioArray(x, 8) = Form1.TextBox4.Text
        ScenarioArray(x, 9) = Form1.TextBox9.Text
        ScenarioArray(x, 10) = Form1.TextBox10.Text
        ScenarioArray(x, 11) = Form1.TextBox1.Text
        ScenarioArray(x, 12) = Form1.TextBox2.Text
        ScenarioArray(x, 13) = Form1.TextBox5.Text
        ScenarioArray(x, 14) = Form1.TextBox7.Text
        ScenarioArray(x, 15) = Form1.CheckBox1.Checked
        ScenarioArray(x, 16) = Form1.RadioButton5.Checked
        ScenarioArray(x, 17) = Form1.RadioButton6.Checked
        ScenarioArray(x, 18) = Form1.RadioButton7.Checked
        ScenarioArray(x, 19) = Form1.RadioButton1.Checked
        ScenarioArray(x, 20) = Form1.RadioButton2.Checked
        ScenarioArray(x, 21) = Form1.RadioButton3.Checked
        ScenarioArray(x, 22) = Form1.RadioButton10.Checked
        ScenarioArray(x, 23) = Form1.RadioButton11.Checked
        ScenarioArray(x, 24) = Form1.RadioButton12.Checked
        ScenarioArray(x, 25) = Form1.CheckBox25.Checked
        ScenarioArray(x, 26) = Form1.CheckBox26.Checked
        ScenarioArray(x, 27) = Form1.CheckBox13.Checked
        ScenarioArray(x, 28) = Form1.CheckBox2.Checked
        ScenarioArray(x, 29) = Form1.CheckBox3.Checked
        ScenarioArray(x, 30) = Form1.CheckBox4.Checked
        ScenarioArray(x, 31) = Form1.CheckBox5.Checked
        ScenarioArray(x, 32) = Form1.CheckBox6.Checked
        ScenarioArray(x, 33) = Form1.CheckBox7.Checked
        ScenarioArray(x, 34) = Form1.CheckBox8.Checked
        ScenarioArray(x, 35) = Form1.CheckBox9.Checked
        ScenarioArray(x, 36) = Form1.CheckBox10.Checked
        ScenarioArray(x, 37) = Form1.CheckBox11.Checked
        ScenarioArray(x, 38) = Form1.CheckBox12.Checked
        ScenarioArray(x, 39) = Form1.CheckBox14.Checked
        ScenarioArray(x, 40) = Form1.CheckBox15.Checked
        ScenarioArray(x, 41) = Form1.CheckBox16.Checked
        ScenarioArray(x, 42) = Form1.CheckBox17.Checked
        ScenarioArray(x, 43) = Form1.CheckBox18.Checked
        ScenarioArray(x, 44) = Form1.CheckBox19.Checked
        ScenarioArray(x, 45) = Form1.CheckBox20.Checked
        ScenarioArray(x, 46) = Form1.CheckBox21.Checked
        ScenarioArray(x, 47) = Form1.CheckBox22.Checked
        If Form1.ComboBox1.SelectedIndex > 0 Then ScenarioArray(x, 48) = Form1.ComboBox1.SelectedItem.ToString Else ScenarioArray(x, 48) = ""
        If Form1.ComboBox2.SelectedIndex > 0 Then ScenarioArray(x, 49) = Form1.ComboBox2.SelectedItem.ToString Else ScenarioArray(x, 49) = ""
        ScenarioArray(x, 50) = Form1.TextBox11.Text
        ScenarioArray(x, 51) = Form1.TextBox12.Text
        ScenarioArray(x, 52) = Form1.NumericUpDown1.Value
        ScenarioArray(x, 53) = Form1.RadioButton9.Checked
        ScenarioArray(x, 54) = Form1.RadioButton8.Checked
        ScenarioArray(x, 55) = Form1.RadioButton4.Checked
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
        Dim FontInterfaceBase As Font, FontInterfaceSizeActual As Font, fsize As Short, fsizeSingle As Double, propor As Double, properheight As Double, properwidth As Double

        ' A minimized window is skipped because its small size would round the font size to 0,
        ' which the Font constructor rejects. So is any other size that rounds it to 0, a height
        ' below 67 or a width below 92.
        If Form1.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then


            ' Only the size changes. Name and style come from the default interface font.
            FontInterfaceBase = My.Settings.FontInterfaceDefault
            properwidth = Form1.Width / 800 ' USE "NORMAL" width for this version of the software which is 800 * 584
            properheight = Form1.Height / 584 '  USE "NORMAL" height for this version of the software which is 800 * 584
            If properwidth >= properheight Then propor = properheight Else propor = properwidth
            ' 8.75 is the font size at the 800 x 584 layout, and the smaller ratio is used so text
            ' fits the tighter direction. Example: 1000 x 730 gives ratios 1.25 and 1.25, then
            ' 10.9375, and Int gives size 10. At 800 x 584 the size is 8.
            fsizeSingle = propor * 8.75
            fsize = Int(fsizeSingle)
            If fsize < 1 Then Exit Sub
            FontInterfaceSizeActual = New Font(FontInterfaceBase.Name, fsize, FontInterfaceBase.Style)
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
        Dim counter As Short, MyRowHeight As Short, CurrentNoRows As Short, counter3 As Short, MyRowHeight2 As Short, CurrentNoRows2 As Short
        'adjust row height so that all vertical cells show up.
        If ResultsAreOutResultsGrid = True Then
            If My.Settings.ResultsGridSingleRowChosen = True Then
                ' Autosizing is switched off first so the fixed heights set below are kept.
                formResultsGrid.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                MyRowHeight = LinesHeight(formResultsGrid.DataGridView1, 1)
                CurrentNoRows = formResultsGrid.DataGridView1.RowCount
                For counter = 0 To CurrentNoRows - 1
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
            CurrentNoRows2 = formLookup.DataGridView1.RowCount
            For counter3 = 0 To CurrentNoRows2 - 1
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
