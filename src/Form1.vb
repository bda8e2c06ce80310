Imports FSUIPC

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel25 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form stays hidden while settings are applied so controls do not visibly jump. It is
        ' shown again once setup is complete.
        Me.Visible = False
        ' The resize handlers are detached so that restoring WindowState, position and size below
        ' does not run them before the form is built. They are reattached once loading is
        ' complete.
        RemoveHandler Me.SizeChanged, AddressOf Form1_SizeChanged
        RemoveHandler Me.ResizeEnd, AddressOf Form1_ResizeEnd
        RemoveHandler Me.ResizeBegin, AddressOf Form1_ResizeBegin

        Me.Icon = My.Resources.icon1

        'ensures that application characteristics remain the same regardless of where it is run from

        'This makes sure that the application settings remain the same irrespective of the computer on which
        'Destination Finder is run
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-us")
        AppPath = System.IO.Directory.GetParent(Application.ExecutablePath).ToString

        If My.Settings.FirstTimeOpen = False Then

            If My.Settings.StartMax = True Then
                Me.WindowState = FormWindowState.Maximized

            Else
                ' Saved bounds are applied only when both sizes meet the minimum. A saved 640 x
                ' 480, for example, keeps the designer size and location.
                If My.Settings.StartSizeWidth >= 800 And My.Settings.StartSizeHeight >= 584 Then
                    ' Mono would centre the window again after Load.
                    Me.StartPosition = FormStartPosition.Manual
                    Me.Left = My.Settings.StartLocationX
                    Me.Top = My.Settings.StartLocationY
                    Me.Width = My.Settings.StartSizeWidth
                    Me.Height = My.Settings.StartSizeHeight

                End If

            End If

        Else
            Me.WindowState = FormWindowState.Maximized

        End If

        ' The largest number of results is chosen in Options.
        NumericUpDown1.Maximum = My.Settings.MaxResults

        InitialiseToolTips() 'turn on tooltips before any checks are made

        'set sim on opening according to what was last used
        RemoveHandler RadioButton8.CheckedChanged, AddressOf RadioButton8_CheckedChanged
        ' These handlers are detached so that setting Checked from the settings does not run the
        ' simulator-switch logic before any data is loaded. They are reattached after the initial
        ' load.
        RemoveHandler RadioButton9.CheckedChanged, AddressOf RadioButton9_CheckedChanged
        RemoveHandler RadioButton4.CheckedChanged, AddressOf RadioButton4_CheckedChanged

        ' Values 1, 2 and 3 map to FS9, FSX and FS2002. Any other value leaves no radio checked
        ' and Sim unchanged.
        If My.Settings.Sim = 1 Then

            RadioButton8.Checked = True
            Sim = "FS9"
        ElseIf My.Settings.Sim = 2 Then
            RadioButton9.Checked = True
            Sim = "FSX"
        ElseIf My.Settings.Sim = 3 Then
            RadioButton4.Checked = True

            'set sim in variable
            Sim = "FS2002"
        End If

        Label8.Text = ""
        Label23.Text = ""

        ToolTipStart = ""
        ToolTipDestination = ""

        'need to set start up form options
        'Start with a fresh form
        RemoveHandler ComboBox4.TextChanged, AddressOf ComboBox4_TextChanged
        ' Restoring the saved text must not run the text-change handlers, so they stay detached
        ' until the airport lists are filled.
        RemoveHandler ComboBox5.TextChanged, AddressOf ComboBox5_TextChanged
        ' StartCriteria 1 starts with a cleared form and 2 restores the last saved filters. With
        ' 3, nothing is restored here; the saved situation is selected in ComboBox3 further down.
        If My.Settings.StartCriteria = 1 Then

            ClearForm()

        ElseIf My.Settings.StartCriteria = 2 Then

            ' For Surface, CivilMilitary and ControlTower, a value outside 1 to 3 leaves that
            ' radio group at its designer state.
            If My.Settings.Surface = 1 Then
                RadioButton1.Checked = True
            End If

            If My.Settings.Surface = 2 Then
                RadioButton2.Checked = True
            End If

            If My.Settings.Surface = 3 Then
                RadioButton3.Checked = True
            End If

            If My.Settings.CivilMilitary = 1 Then
                RadioButton5.Checked = True
            End If

            If My.Settings.CivilMilitary = 2 Then
                RadioButton6.Checked = True
            End If

            If My.Settings.CivilMilitary = 3 Then
                RadioButton7.Checked = True
            End If

            If My.Settings.ControlTower = 1 Then
                RadioButton10.Checked = True
            End If

            If My.Settings.ControlTower = 2 Then
                RadioButton11.Checked = True
            End If

            If My.Settings.ControlTower = 3 Then
                RadioButton12.Checked = True
            End If

            CheckBox25.Checked = My.Settings.RunwayStatusCL
            CheckBox26.Checked = My.Settings.RunwayStatusCT
            CheckBox1.Checked = My.Settings.HasILS
            CheckBox13.Checked = My.Settings.CheckBox13
            CheckBox2.Checked = My.Settings.CheckBox2
            CheckBox3.Checked = My.Settings.CheckBox3
            CheckBox4.Checked = My.Settings.CheckBox4
            CheckBox5.Checked = My.Settings.CheckBox5
            CheckBox6.Checked = My.Settings.CheckBox6
            CheckBox7.Checked = My.Settings.CheckBox7
            CheckBox8.Checked = My.Settings.CheckBox8
            CheckBox9.Checked = My.Settings.CheckBox9
            CheckBox10.Checked = My.Settings.CheckBox10
            CheckBox11.Checked = My.Settings.CheckBox11
            CheckBox12.Checked = My.Settings.CheckBox12
            CheckBox14.Checked = My.Settings.CheckBox14
            CheckBox15.Checked = My.Settings.CheckBox15
            CheckBox16.Checked = My.Settings.CheckBox16
            CheckBox17.Checked = My.Settings.CheckBox17
            CheckBox18.Checked = My.Settings.CheckBox18
            CheckBox19.Checked = My.Settings.CheckBox19
            CheckBox20.Checked = My.Settings.CheckBox20
            CheckBox21.Checked = My.Settings.CheckBox21
            CheckBox22.Checked = My.Settings.CheckBox22
            ' NumericUpDown.Value throws if the saved number is outside the control's Minimum and
            ' Maximum.
            NumericUpDown1.Value = CDec(My.Settings.NumberOfResults)
            Label8.Text = My.Settings.AirportNameStart
            ToolTipStart = My.Settings.AirportNameStart
            Label23.Text = My.Settings.AirportNameEnd
            ToolTipDestination = My.Settings.AirportNameEnd

            TextBox1.Text = My.Settings.MinRunway
            TextBox2.Text = My.Settings.MaxRunway
            TextBox3.Text = My.Settings.Distance
            TextBox4.Text = My.Settings.Bearing
            TextBox5.Text = My.Settings.ElevationMax
            TextBox7.Text = My.Settings.ElevationMin
            TextBox6.Text = My.Settings.MinDistance
            ComboBox4.Text = My.Settings.Airport
            TextBox8.Text = My.Settings.MaxDistance
            TextBox9.Text = My.Settings.MinHeading
            TextBox10.Text = My.Settings.MaxHeading
            TextBox11.Text = My.Settings.CruiseSpeed
            TextBox12.Text = My.Settings.AddedTime
            ComboBox5.Text = My.Settings.DestinationAirport

        End If

        Dim StringArray As String()

        ' The registry is read only when no path is saved, so a path entered in Options is never
        ' overwritten. Registry.GetValue returns Nothing when the key or value is absent.
        If My.Settings.FS9Path = Nothing Then

            Dim fs9 As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft Games\Flight Simulator\9.0", "EXE Path", Nothing)
            If fs9 <> Nothing Then
                My.Settings.FS9Path = fs9

            End If

        End If

        If My.Settings.FSXPath = Nothing Then

            Dim FSX As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft Games\Flight Simulator\10.0", "SetupPath", Nothing)
            If FSX <> Nothing Then
                ' Drops the trailing character of SetupPath, e.g. "C:\FSX\" becomes "C:\FSX". An
                ' empty registry value compares equal to Nothing in VB, so Left is never called
                ' with a length of -1.
                FSX = Strings.Left(FSX, Len(FSX) - 1)
                My.Settings.FSXPath = FSX

            End If
        End If

        If My.Settings.FS2002Path = Nothing Then

            Dim FS2002 As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft Games\Flight Simulator\8.0", "EXE Path", Nothing)
            If FS2002 <> Nothing Then
                My.Settings.FS2002Path = FS2002

            End If
        End If

        If My.Settings.FirstTimeOpen = True Then
            ' On first run, the single installed simulator is preselected. When none or several
            ' are found, FSX is chosen.
            If My.Settings.FS9Path <> Nothing And My.Settings.FSXPath = Nothing And My.Settings.FS2002Path = Nothing Then

                RadioButton8.Checked = True

            ElseIf My.Settings.FS9Path = Nothing And My.Settings.FSXPath <> Nothing And My.Settings.FS2002Path = Nothing Then

                RadioButton9.Checked = True

            ElseIf My.Settings.FS9Path = Nothing And My.Settings.FSXPath = Nothing And My.Settings.FS2002Path <> Nothing Then

                RadioButton4.Checked = True

            Else
                RadioButton9.Checked = True
            End If
        End If

        ' The bare file names resolve against the current directory, while AppPath only appears in
        ' the message. When all three files are missing, no simulator stays checked, so no data is
        ' loaded and the lists show "No data available".
        If System.IO.File.Exists("FSXDATA.CSV") = False AndAlso System.IO.File.Exists("FS9DATA.CSV") = False AndAlso _
            System.IO.File.Exists("FS2002DATA.CSV") = False Then

            Dim Message As String

            Message = "The FSXDATA.CSV file, the FS9DATA.CSV file and the FS2002DATA.CSV file are all missing from Destination Finder’s application folder." & _
            vbCrLf & vbCrLf & "You will not be able to use Destination Finder until at least one of these files are replaced. You can replace these files either by copying them from the original download or (preferably) by running the Database Creator (click ‘Database’ on the main interface to do this)." & _
            vbCrLf & vbCrLf & "Destination Finder’s application folder is:" & _
            vbCrLf & vbCrLf & AppPath

            MsgBox(Message)

            RadioButton4.Checked = False
            RadioButton8.Checked = False
            RadioButton9.Checked = False
            Sim = ""

        End If

        ' Only the checked simulator's data is loaded. If loading fails, the radio is unchecked,
        ' which leads to the "No data available" placeholders below.
        If RadioButton8.Checked = True Then

            If LoadFS9Array() = True Then

                My.Settings.Sim = 1
                Sim = "FS9"

                'this procedure loads the fs9 database of airports

                PopulateComboboxesFS9(False)

            Else

                RadioButton8.Checked = False

            End If
        ElseIf RadioButton9.Checked = True Then

            If LoadFSXArray() = True Then

                My.Settings.Sim = 2
                Sim = "FSX"
                'this procedure loads the fsx database of airports

                PopulateComboboxesFSX(False)
                ' The runway status checkboxes stay enabled only for FS9. FS2002 also disables two
                ' filter panels.
                CheckBox25.Enabled = False
                CheckBox26.Enabled = False

            Else
                RadioButton9.Checked = False
            End If


        ElseIf RadioButton4.Checked = True Then

            If LoadFS2002Array() = True Then 'set to FS2002 only if it exists

                My.Settings.Sim = 3
                Sim = "FS2002"

                'this procedure loads the fs2002 database of airports

                PopulateComboboxesFS2002(False)
                TableLayoutPanel13.Enabled = False
                TableLayoutPanel8.Enabled = False
                CheckBox25.Enabled = False
                CheckBox26.Enabled = False

            Else
                RadioButton4.Checked = False

            End If
        End If

        ' A placeholder at index 0 keeps SelectedIndex = 0 valid when no simulator data was
        ' loaded.
        If RadioButton4.Checked = False AndAlso RadioButton8.Checked = False AndAlso RadioButton9.Checked = False Then
            ComboBox1.Items.Add("No data available")
            ComboBox1.SelectedIndex = 0
            ComboBox2.Items.Add("No data available")
            ComboBox2.SelectedIndex = 0
        End If

        AddHandler RadioButton8.CheckedChanged, AddressOf RadioButton8_CheckedChanged
        AddHandler RadioButton9.CheckedChanged, AddressOf RadioButton9_CheckedChanged
        AddHandler RadioButton4.CheckedChanged, AddressOf RadioButton4_CheckedChanged

        'now the database array has been populated from the database, if start criteria is from last save, select start criteria
        If RadioButton4.Checked = True OrElse RadioButton8.Checked = True _
            OrElse RadioButton9.Checked = True Then
            If My.Settings.StartCriteria = 1 Then

                ComboBox1.SelectedIndex = 0
                ComboBox2.SelectedIndex = 0

            ElseIf My.Settings.StartCriteria = 2 Then

                If My.Settings.ComboChoiceCountry <> Nothing Then
                    ' FindStringExact returns -1 when there is no match. A match at index 0 also
                    ' takes the Else branch, which selects index 0 anyway, so the result is either
                    ' the saved entry or the first item. SelectedIndex = 0 needs at least one item
                    ' in the list.
                    If ComboBox1.FindStringExact(My.Settings.ComboChoiceCountry) > 0 Then
                        ComboBox1.SelectedIndex = ComboBox1.FindStringExact(My.Settings.ComboChoiceCountry)
                    Else
                        ComboBox1.SelectedIndex = 0
                    End If
                Else
                    ComboBox1.SelectedIndex = 0
                End If


                If My.Settings.ComboChoiceState <> Nothing Then
                    If ComboBox2.FindStringExact(My.Settings.ComboChoiceState) > 0 Then
                        ComboBox2.SelectedIndex = ComboBox2.FindStringExact(My.Settings.ComboChoiceState)
                    Else
                        ComboBox2.SelectedIndex = 0
                    End If
                Else
                    ComboBox2.SelectedIndex = 0
                End If

            ElseIf My.Settings.StartCriteria = 3 Then
                'user starting situation

                If My.Settings.UserComboBox1 <> Nothing Then
                    If ComboBox1.FindStringExact(My.Settings.UserComboBox1) > 0 Then
                        ComboBox1.SelectedIndex = ComboBox1.FindStringExact(My.Settings.UserComboBox1)
                    Else
                        ComboBox1.SelectedIndex = 0
                    End If
                Else
                    ComboBox1.SelectedIndex = 0
                End If


                If My.Settings.UserComboBox2 <> Nothing Then
                    If ComboBox2.FindStringExact(My.Settings.UserComboBox2) > 0 Then
                        ComboBox2.SelectedIndex = ComboBox2.FindStringExact(My.Settings.UserComboBox2)
                    Else
                        ComboBox2.SelectedIndex = 0
                    End If
                Else
                    ComboBox2.SelectedIndex = 0
                End If

            End If
        End If

        ' NoOfScenarios = -1 marks that there are no saved scenarios.
        If System.IO.File.Exists("SAVEDDATA.TXT") = False Then
            NoOfScenarios = -1
        Else

            'this procedure reads the data in the scenario data file into a set of arrays
            ReadDataIntoVariables()

            SortScenarioArray()

            'this procedure populates the combobox dropdown list from the user saves
            PopulateComboBox()

            ' If the saved situation is no longer in the list, StartCriteria falls back to 1 so
            ' the missing entry is not looked for on every start.
            If My.Settings.StartCriteria = 3 AndAlso My.Settings.StartSituation <> Nothing Then

                If ComboBox3.FindStringExact(My.Settings.StartSituation) > -1 Then

                    ' ComboboxFlag is set before the index changes so that it is already in place
                    ' when the selection changes.
                    ComboboxFlag = True

                    ComboBox3.SelectedIndex = ComboBox3.FindStringExact(My.Settings.StartSituation)

                Else
                    My.Settings.StartCriteria = 1

                End If

            End If

        End If

        'this procedure sets the enabled properties of various buttons
        EnableButtons()

        ComboboxFlag = True

        Dim LoopCounter As Short
        If My.Settings.AirportArrayStart <> Nothing Then
            ' Each comma-separated entry goes into the combo box and into StartArray at the same
            ' index. StartArray must hold at least as many slots as there are entries, or the
            ' assignment throws IndexOutOfRangeException. Consecutive commas give empty entries.
            StringArray = My.Settings.AirportArrayStart.Split(","c)
            For LoopCounter = 0 To StringArray.GetUpperBound(0)
                Me.ComboBox4.Items.Add(StringArray(LoopCounter))
                StartArray(LoopCounter) = StringArray(LoopCounter)
            Next
        End If

        If My.Settings.AirportArrayDestination <> Nothing Then
            ' Same rule as the start list: DestArray must be large enough for every saved entry.
            StringArray = My.Settings.AirportArrayDestination.Split(","c)
            For LoopCounter = 0 To StringArray.GetUpperBound(0)
                Me.ComboBox5.Items.Add(StringArray(LoopCounter))
                DestArray(LoopCounter) = StringArray(LoopCounter)
            Next
        End If

        AddHandler ComboBox4.TextChanged, AddressOf ComboBox4_TextChanged
        AddHandler ComboBox5.TextChanged, AddressOf ComboBox5_TextChanged

        ' CB4Done and CB5Done record whether an airport name was restored into the labels.
        If Label8.Text <> Nothing Then
            CB4Done = True
        Else
            CB4Done = False
        End If

        If Label23.Text <> Nothing Then
            CB5Done = True
        Else
            CB5Done = False
        End If

        If ComboBox4.Text <> Nothing Then
            ToolTip2.SetToolTip(Label8, AirportToolTip(ComboBox4.Text))
        End If
        If ComboBox5.Text <> Nothing Then
            ToolTip2.SetToolTip(Label23, AirportToolTip(ComboBox5.Text))
        End If


        ' Or evaluates both checks. Either one missing disables Button6.
        If System.IO.File.Exists("README.HTM") = False Or System.IO.Directory.Exists("README_FILES") = False Then
            Dim message As String
            message = "The README.HTM file and/or the README_FILES folder are missing from Destination Finder's" & _
            " application folder. You should copy this file and/or this folder from your original download" & _
            " of Destination Finder into Destination Finder's application folder." & _
            " In the meantime, the Readme button will be disabled." & vbCrLf & vbCrLf & "Destination Finder's application folder is:" & _
            vbCrLf & vbCrLf & AppPath
            MsgBox(message)
            Button6.Enabled = False
        End If

        ' This only warns; loading carries on and the rest of the program stays usable.
        If System.IO.File.Exists("FSUIPCClient.dll") = False Then
            Dim message As String
            message = "The FSUIPCCLIENT.DLL file is missing from Destination Finder's" & _
            " application folder. You should copy this file from your original download" & _
            " of Destination Finder into Destination Finder's application folder." & _
            " In the meantime, you will not be able to use the feature which enables you to read your aircraft’s currect position." & vbCrLf & vbCrLf & "Destination Finder's application folder is:" & _
            vbCrLf & vbCrLf & AppPath
            MsgBox(message)
        End If

        If My.Settings.FontAutoSize = False Then

            ApplyNewFontForm1(My.Settings.FontInterface)

        Else

            ChangeFontsSize()

        End If

        My.Settings.ResultsGridSingleRowChosen = My.Settings.ResultsGridSingleRow 'Added to assist in testing

        ' Split fails if ExcludedCountries is Nothing. An empty setting gives a single empty entry
        ' rather than an empty array.
        ExcludedArray = My.Settings.ExcludedCountries.Split(",")

        TableLayoutPanel25.Visible = True

        'added to make FS search capabilities faster 
        FSIsActive = False

        ' The size is now final, so resizing can safely be handled again.
        AddHandler Me.SizeChanged, AddressOf Form1_SizeChanged
        AddHandler Me.ResizeEnd, AddressOf Form1_ResizeEnd
        AddHandler Me.ResizeBegin, AddressOf Form1_ResizeBegin

        FormIsLoaded = True
        Position = False

        ' DegreeDisplay 0, 1 and 2 check items 12, 13 and 14. Any other value leaves the designer
        ' check states.
        If My.Settings.DegreeDisplay = 0 Then
            ToolStripMenuItem12.Checked = True
            ToolStripMenuItem13.Checked = False
            ToolStripMenuItem14.Checked = False
        ElseIf My.Settings.DegreeDisplay = 1 Then
            ToolStripMenuItem12.Checked = False
            ToolStripMenuItem13.Checked = True
            ToolStripMenuItem14.Checked = False
        ElseIf My.Settings.DegreeDisplay = 2 Then
            ToolStripMenuItem12.Checked = False
            ToolStripMenuItem13.Checked = False
            ToolStripMenuItem14.Checked = True
        End If

        ' Select(0, 0) clears the text highlight left behind by setting Text or SelectedIndex.
        ComboBox1.Select(0, 0)
        ComboBox2.Select(0, 0)
        ComboBox3.Select(0, 0)
        ComboBox4.Select(0, 0)
        ComboBox5.Select(0, 0)

        ' Under Mono, showing a maximized form from its own Load never returns, so the window is
        ' shown in its normal state and then given back the state chosen above.
        Dim LoadedState As FormWindowState = Me.WindowState
        Me.WindowState = FormWindowState.Normal
        Me.Visible = True
        Me.WindowState = LoadedState

        ' FirstTimeOpen is cleared here, so the options page and path message appear only on this
        ' first run.
        If My.Settings.FirstTimeOpen = True Then
            ComboBox4.Text = "KLAX"
            TableLayoutPanel25.Hide()

            ' A Form must have TopLevel set to False before it can be added to another control's
            ' Controls collection. The options form then fills Panel1 in place of the main layout.
            formOptions.TopLevel = False
            Panel1.Controls.Add(formOptions)
            formOptions.Dock = DockStyle.Fill
            formOptions.Show()
            formOptions.TreeView1.SelectedNode = formOptions.TreeView1.Nodes(0)


            Panel1.Visible = True

            My.Settings.FirstTimeOpen = False

            Me.DialogResult = Windows.Forms.DialogResult.None

            Dim Message As String

            Message = "As this is the first time that you have opened the program, you need to check that the paths of your FS installations are correctly shown" & _
                " here." & vbCrLf & vbCrLf & "If any of the paths are missing or incorrect, then use the 'Browse' buttons to add or correct them." & _
            vbCrLf & vbCrLf & "You do not have to do this now. You can come back to this page at a later time by clicking 'Options' on the main program interface, and" & _
            " then clicking 'FS paths'." & vbCrLf & vbCrLf & "Once you are done click 'Save'."
            MsgBox(Message)
        Else

            'if not first time open then set focus to combobox4
            ComboBox4.Focus()
            ComboBox4.SelectAll()
        End If


    End Sub

    ''' <summary>
    ''' The FSUIPC connection is closed first. End then stops the process at once, so FormClosing
    ''' and FormClosed handlers do not run.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

            FSUIPCConnection.Close()

            End

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Go(0)

    End Sub

    ''' <summary>
    ''' LoadFSXArray, LoadFS9Array and LoadFS2002Array read that simulator's DATA.CSV from the
    ''' current folder into DataArray, one row per line and in file order, so that the runways of
    ''' one airport stay adjacent. False when the file is missing or empty.
    ''' </summary>
    Public Function LoadFSXArray() As Boolean
        Return LoadDataArray("FSX")
    End Function

    Public Function LoadFS9Array() As Boolean
        Return LoadDataArray("FS9")
    End Function

    Public Function LoadFS2002Array() As Boolean
        Return LoadDataArray("FS2002")
    End Function

    Private Function LoadDataArray(ByVal SimName As String) As Boolean
        Dim FileName As String = SimName & "DATA.CSV"
        If System.IO.File.Exists(FileName) = False Then Return False

        Dim Lines As New List(Of String)
        For Each Line As String In System.IO.File.ReadAllLines(FileName)
            If Line <> "" Then Lines.Add(Line)
        Next
        If Lines.Count = 0 Then Return False

        ' A line with fewer than 38 values leaves the rest empty, and extra values are ignored.
        ReDim DataArray(Lines.Count - 1, Field)
        For n As Integer = 0 To Lines.Count - 1
            Dim Values() As String = Lines(n).Split(","c)
            For j As Integer = 0 To Field
                If j <= Values.GetUpperBound(0) Then DataArray(n, j) = Values(j) Else DataArray(n, j) = ""
            Next
        Next

        Sim = SimName
        Return True
    End Function

    ''' <summary>
    ''' Fills the country and state boxes from the simulator's COUNTRIES.TXT and STATES.TXT, with
    ''' the prompt items at index 0. With KeepSelection the previous country and state are chosen
    ''' again where the new lists hold them, otherwise the prompts; without it the caller selects.
    ''' </summary>
    Public Sub PopulateComboboxesFSX(ByVal KeepSelection As Boolean)
        PopulateComboboxes("FSX", KeepSelection)
    End Sub

    Public Sub PopulateComboboxesFS9(ByVal KeepSelection As Boolean)
        PopulateComboboxes("FS9", KeepSelection)
    End Sub

    Public Sub PopulateComboboxesFS2002(ByVal KeepSelection As Boolean)
        PopulateComboboxes("FS2002", KeepSelection)
    End Sub

    Private Sub PopulateComboboxes(ByVal SimName As String, ByVal KeepSelection As Boolean)
        Dim Country As String = ComboBox1.Text
        Dim State As String = ComboBox2.Text
        FillList(ComboBox1, "Select a country (optional)", SimName & "COUNTRIES.TXT")
        FillList(ComboBox2, "Select a state or province (optional)", SimName & "STATES.TXT")
        If KeepSelection = True Then
            ComboBox1.SelectedIndex = Math.Max(0, ComboBox1.FindStringExact(Country))
            ComboBox2.SelectedIndex = Math.Max(0, ComboBox2.FindStringExact(State))
        End If
    End Sub

    Private Sub FillList(ByVal Box As ComboBox, ByVal Prompt As String, ByVal FileName As String)
        Box.Items.Clear()
        Box.Items.Add(Prompt)
        If System.IO.File.Exists(FileName) Then
            For Each Line As String In System.IO.File.ReadAllLines(FileName)
                If Line <> "" Then Box.Items.Add(Line)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns every search box to its empty or "either" state. The country and state lists are
    ''' filled later at start-up, so they are reset only when they hold items.
    ''' </summary>
    Sub ClearForm()
        ComboBox4.Text = ""
        ComboBox5.Text = ""
        Label8.Text = ""
        Label23.Text = ""
        ToolTipStart = ""
        ToolTipDestination = ""
        ToolTip2.SetToolTip(Label8, "")
        ToolTip2.SetToolTip(Label23, "")
        For Each Box As TextBox In New TextBox() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12}
            Box.Text = ""
        Next
        For Each Box As CheckBox In New CheckBox() {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10, CheckBox11, CheckBox12, CheckBox13, CheckBox14, CheckBox15, CheckBox16, CheckBox17, CheckBox18, CheckBox19, CheckBox20, CheckBox21, CheckBox22, CheckBox25, CheckBox26}
            Box.Checked = False
        Next
        RadioButton3.Checked = True
        RadioButton7.Checked = True
        RadioButton12.Checked = True
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
        If ComboBox2.Items.Count > 0 Then ComboBox2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Empties the results grid before a new search is written into it.
    ''' </summary>
    Sub ClearResultsGridAndForm()
        formResultsGrid.DataGridView1.Rows.Clear()
        formResultsGrid.DataGridView1.Columns(LastClicked).HeaderCell.SortGlyphDirection = SortOrder.None
        formResultsGrid.Label9.Text = ""
    End Sub

    ''' <summary>
    ''' The name of the airport whose ID is given, or Nothing when it is not in DataArray. The ID
    ''' must match exactly, as in Go's own scan.
    ''' </summary>
    Function FindAirport(ByVal ID As String) As String
        Dim n As Integer = FindAirportIndex(ID)
        If n = -1 Then Return Nothing
        If DataArray(n, 4) & "" = "" Then Return ID
        Return DataArray(n, 4)
    End Function

    Private Function FindAirportIndex(ByVal ID As String) As Integer
        For n As Integer = 0 To DataArray.GetUpperBound(0)
            If DataArray(n, 0) & "" = ID Then Return n
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The airport-details text shown by ToolTip2 over the airport name labels; "" when the ID is
    ''' not in DataArray.
    ''' </summary>
    Function AirportToolTip(ByVal ID As String) As String
        Dim n As Integer = FindAirportIndex(ID)
        If n = -1 Then Return ""
        Return DataArray(n, 0) & " (" & DataArray(n, 4) & ")" & vbCrLf & DataArray(n, 3) & ", " & DataArray(n, 2) & ", " & DataArray(n, 1) & vbCrLf & _
            DegreeString(DataArray(n, 9), True) & ", " & DegreeString(DataArray(n, 10), False) & vbCrLf & _
            "Elevation: " & DataArray(n, 5) & " ft" & vbCrLf & vbCrLf & Replace(DataArray(n, 34) & "", "#", vbCrLf) & vbCrLf & vbCrLf & _
            Replace(DataArray(n, 33) & "", "#", vbCrLf) & vbCrLf & vbCrLf & Replace(DataArray(n, 36) & "", "#", vbCrLf)
    End Function

    ''' <summary>
    ''' Switches the general tooltips (ToolTip1 and the tool strips) and the airport-details
    ''' tooltip (ToolTip2) on or off and times them from the settings, as Options' Save does.
    ''' </summary>
    Sub InitialiseToolTips()
        ToolStrip1.ShowItemToolTips = My.Settings.ToolTipsEnabled
        ToolStrip2.ShowItemToolTips = My.Settings.ToolTipsEnabled
        ToolTip1.Active = My.Settings.ToolTipsEnabled
        ToolTip1.InitialDelay = My.Settings.ToolTipsDelay * 1000
        ToolTip1.AutoPopDelay = My.Settings.ToolTipsDuration * 1000
        ToolTip2.Active = My.Settings.ToolTipsEnabledAirportInfo
        ToolTip2.InitialDelay = My.Settings.ToolTipsDelayAirportInfo * 1000
        ToolTip2.AutoPopDelay = My.Settings.ToolTipsDurationAirportInfo * 1000
    End Sub

    ''' <summary>
    ''' Sizes the main window's buttons to the interface font. Other windows copy Button2's size so
    ''' that their buttons line up with these.
    ''' </summary>
    Sub ChangeButtonSize()
        For Each Btn As Button In New Button() {Button1, Button2, Button6, Button7, Button15, Button16, Button17, Button19}
            Btn.Height = Btn.Font.Height + 10
            Btn.Width = Math.Max(75, TextRenderer.MeasureText(Btn.Text, Btn.Font).Width + 16)
        Next
    End Sub

    ''' <summary>
    ''' Stores the criteria that StartCriteria 2 restores, puts the searched IDs at the top of the
    ''' recent-airport lists, and saves the settings.
    ''' </summary>
    Sub SaveSettings()
        My.Settings.Surface = If(RadioButton1.Checked, 1, If(RadioButton2.Checked, 2, 3))
        My.Settings.CivilMilitary = If(RadioButton5.Checked, 1, If(RadioButton6.Checked, 2, 3))
        My.Settings.ControlTower = If(RadioButton10.Checked, 1, If(RadioButton11.Checked, 2, 3))
        My.Settings.RunwayStatusCL = CheckBox25.Checked
        My.Settings.RunwayStatusCT = CheckBox26.Checked
        My.Settings.HasILS = CheckBox1.Checked
        My.Settings.CheckBox2 = CheckBox2.Checked
        My.Settings.CheckBox3 = CheckBox3.Checked
        My.Settings.CheckBox4 = CheckBox4.Checked
        My.Settings.CheckBox5 = CheckBox5.Checked
        My.Settings.CheckBox6 = CheckBox6.Checked
        My.Settings.CheckBox7 = CheckBox7.Checked
        My.Settings.CheckBox8 = CheckBox8.Checked
        My.Settings.CheckBox9 = CheckBox9.Checked
        My.Settings.CheckBox10 = CheckBox10.Checked
        My.Settings.CheckBox11 = CheckBox11.Checked
        My.Settings.CheckBox12 = CheckBox12.Checked
        My.Settings.CheckBox13 = CheckBox13.Checked
        My.Settings.CheckBox14 = CheckBox14.Checked
        My.Settings.CheckBox15 = CheckBox15.Checked
        My.Settings.CheckBox16 = CheckBox16.Checked
        My.Settings.CheckBox17 = CheckBox17.Checked
        My.Settings.CheckBox18 = CheckBox18.Checked
        My.Settings.CheckBox19 = CheckBox19.Checked
        My.Settings.CheckBox20 = CheckBox20.Checked
        My.Settings.CheckBox21 = CheckBox21.Checked
        My.Settings.CheckBox22 = CheckBox22.Checked
        My.Settings.NumberOfResults = NumericUpDown1.Value
        My.Settings.AirportNameStart = Label8.Text
        My.Settings.AirportNameEnd = Label23.Text
        My.Settings.MinRunway = TextBox1.Text
        My.Settings.MaxRunway = TextBox2.Text
        My.Settings.Distance = TextBox3.Text
        My.Settings.Bearing = TextBox4.Text
        My.Settings.ElevationMax = TextBox5.Text
        My.Settings.ElevationMin = TextBox7.Text
        My.Settings.MinDistance = TextBox6.Text
        My.Settings.MaxDistance = TextBox8.Text
        My.Settings.MinHeading = TextBox9.Text
        My.Settings.MaxHeading = TextBox10.Text
        My.Settings.CruiseSpeed = TextBox11.Text
        My.Settings.AddedTime = TextBox12.Text
        My.Settings.Airport = ComboBox4.Text
        My.Settings.DestinationAirport = ComboBox5.Text
        My.Settings.ComboChoiceCountry = ComboBox1.Text
        My.Settings.ComboChoiceState = ComboBox2.Text
        My.Settings.AirportArrayStart = AddRecentAirport(ComboBox4, StartArray)
        My.Settings.AirportArrayDestination = AddRecentAirport(ComboBox5, DestArray)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Moves the box's ID to the top of its list and of the recent array, which holds at most 31
    ''' IDs, and returns the array comma-joined.
    ''' </summary>
    Private Function AddRecentAirport(ByVal Box As ComboBox, ByVal Recent() As String) As String
        Dim ID As String = Box.Text
        Dim IDs As New List(Of String)
        If ID <> "" Then IDs.Add(ID)
        For Each Item As String In Recent
            If Item <> "" AndAlso Item <> ID AndAlso IDs.Count <= Recent.GetUpperBound(0) Then IDs.Add(Item)
        Next
        Array.Clear(Recent, 0, Recent.Length)
        IDs.CopyTo(Recent)
        If ID <> "" AndAlso (Box.Items.Count = 0 OrElse CStr(Box.Items(0)) <> ID) Then
            Box.Items.Remove(ID)
            Box.Items.Insert(0, ID)
            Box.Text = ID
        End If
        Return String.Join(",", IDs)
    End Function

    ''' <summary>
    ''' True when airport row n meets every ticked parking requirement. Empty counts, as in a
    ''' database built without G5.CSV, count as none.
    ''' </summary>
    Function Gates(ByVal n As Integer) As Boolean
        Dim Count(32) As Integer
        Dim AnyParking As Boolean = False
        For j As Integer = 22 To 32
            Integer.TryParse(DataArray(n, j) & "", Count(j))
            If Count(j) > 0 Then AnyParking = True
        Next
        If CheckBox13.Checked AndAlso AnyParking = False Then Return False
        If CheckBox2.Checked AndAlso Count(22) + Count(23) + Count(24) + Count(25) = 0 Then Return False
        If CheckBox12.Checked AndAlso Count(29) + Count(30) + Count(31) = 0 Then Return False
        ' Both lists run over the columns 23 to 31: GA small, medium and large, cargo, military
        ' cargo, military combat, and small, medium and heavy gates.
        Dim MustHave() As CheckBox = {CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10, CheckBox11}
        Dim MustNotHave() As CheckBox = {CheckBox14, CheckBox15, CheckBox16, CheckBox17, CheckBox18, CheckBox19, CheckBox20, CheckBox21, CheckBox22}
        For k As Integer = 0 To 8
            If MustHave(k).Checked AndAlso Count(23 + k) = 0 Then Return False
            If MustNotHave(k).Checked AndAlso Count(23 + k) > 0 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Writes ResultsSortedFull into the results grid, one row per array row and in array order.
    ''' The "#" lists are joined with ", " for single-line results and with line breaks otherwise.
    ''' </summary>
    Public Sub FillColumnsWithData()
        ' Before a search there is no results grid and no result to write.
        If ResultsGridIsCreated = False OrElse ResultsSortedFull.GetUpperBound(1) < 16 Then Exit Sub
        ' Clearing the rows raises SelectionChanged, which must not read the selection flags of
        ' rows that are gone; the flag gets its value back after the refill.
        Dim ResultsWereOut As Boolean = ResultsAreOutResultsGrid
        ResultsAreOutResultsGrid = False
        Dim Grid As DataGridView = formResultsGrid.DataGridView1
        Dim Separator As String = If(My.Settings.ResultsGridSingleRowChosen, ", ", vbCrLf)
        ' Grid column k shows array column Source(k).
        Dim Source() As Integer = {16, 8, 0, 9, 10, 5, 7, 4, 3, 2, 1, 14, 15, 6, 11, 13}
        Grid.Rows.Clear()
        For i As Integer = 0 To ResultsSortedFull.GetUpperBound(0)
            Dim Cells(15) As Object
            For k As Integer = 0 To 15
                Dim Value As Object = ResultsSortedFull(i, Source(k))
                Dim Number As Double
                ' Distances and headings are shown as whole numbers, the magnetic heading
                ' within 0 to 360.
                If (k = 1 Or k = 3 Or k = 4 Or k = 11) AndAlso Double.TryParse(Value & "", Number) Then
                    If k = 11 Then Number = (Number + 720) Mod 360
                    Value = CInt(Number)
                End If
                Cells(k) = Replace(Value & "", "#", Separator)
            Next
            Dim Row As Integer = Grid.Rows.Add(Cells)
            ' Mono sizes rows without the cell padding, and then draws no text at all, so each row
            ' keeps room for its longest list and the padding.
            Grid.Rows(Row).MinimumHeight = LinesHeight(Grid, Grid.Rows(Row))
        Next
        ResultsAreOutResultsGrid = ResultsWereOut
    End Sub

    ''' <summary>
    ''' The simulator switch: loads the checked simulator's data and lists, and enables the filters
    ''' that its database supports. A simulator without data is refused and the previous one stays.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If RadioButton8.Checked Then SwitchSim("FS9", 1, RadioButton8)
    End Sub

    Private Sub RadioButton9_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If RadioButton9.Checked Then SwitchSim("FSX", 2, RadioButton9)
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If RadioButton4.Checked Then SwitchSim("FS2002", 3, RadioButton4)
    End Sub

    Private Sub SwitchSim(ByVal SimName As String, ByVal SimNumber As Integer, ByVal Radio As RadioButton)
        Dim PreviousSim As String = Sim
        If LoadDataArray(SimName) = False Then
            MsgBox("The " & SimName & "DATA.CSV file is missing from Destination Finder's application folder. Run the Database Creator (click 'Database' on the main interface) to create it.")
            RemoveHandler RadioButton8.CheckedChanged, AddressOf RadioButton8_CheckedChanged
            RemoveHandler RadioButton9.CheckedChanged, AddressOf RadioButton9_CheckedChanged
            RemoveHandler RadioButton4.CheckedChanged, AddressOf RadioButton4_CheckedChanged
            Radio.Checked = False
            RadioButton8.Checked = (PreviousSim = "FS9")
            RadioButton9.Checked = (PreviousSim = "FSX")
            RadioButton4.Checked = (PreviousSim = "FS2002")
            AddHandler RadioButton8.CheckedChanged, AddressOf RadioButton8_CheckedChanged
            AddHandler RadioButton9.CheckedChanged, AddressOf RadioButton9_CheckedChanged
            AddHandler RadioButton4.CheckedChanged, AddressOf RadioButton4_CheckedChanged
            Exit Sub
        End If
        My.Settings.Sim = SimNumber
        PopulateComboboxes(SimName, True)
        TableLayoutPanel13.Enabled = (SimName <> "FS2002")
        TableLayoutPanel8.Enabled = (SimName <> "FS2002")
        CheckBox25.Enabled = (SimName = "FS9")
        CheckBox26.Enabled = (SimName = "FS9")
        ' The names in the labels came from the previous database, so Go looks the IDs up again.
        Label8.Text = ""
        Label23.Text = ""
    End Sub

    ''' <summary>
    ''' A changed airport ID empties its cached name, so that Go looks the airport up again.
    ''' </summary>
    Private Sub ComboBox4_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Label8.Text = ""
        ToolTipStart = ""
        ToolTip2.SetToolTip(Label8, "")
    End Sub

    Private Sub ComboBox5_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Label23.Text = ""
        ToolTipDestination = ""
        ToolTip2.SetToolTip(Label23, "")
    End Sub

    ''' <summary>
    ''' Dragging the border detaches SizeChanged until ResizeEnd, which saves the bounds once.
    ''' Maximize and restore raise SizeChanged alone, so that saves them too.
    ''' </summary>
    Private Sub Form1_ResizeBegin(ByVal sender As Object, ByVal e As EventArgs)
        RemoveHandler Me.SizeChanged, AddressOf Form1_SizeChanged
    End Sub

    Private Sub Form1_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs)
        AddHandler Me.SizeChanged, AddressOf Form1_SizeChanged
        SaveForm1Size()
    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        SaveForm1Size()
    End Sub

    ''' <summary>
    ''' When maximized only the flag is stored, so the last normal bounds are kept. When minimized
    ''' nothing is stored.
    ''' </summary>
    Private Sub SaveForm1Size()
        If WindowState = FormWindowState.Minimized Then Exit Sub
        If WindowState = FormWindowState.Maximized Then
            My.Settings.StartMax = True
        Else
            My.Settings.StartMax = False
            My.Settings.StartLocationX = Left
            My.Settings.StartLocationY = Top
            My.Settings.StartSizeWidth = Width
            My.Settings.StartSizeHeight = Height
        End If
        ' Only a font that follows the window, and with it the buttons' size, changes.
        If My.Settings.FontAutoSize = True Then ChangeFontsSize()
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Options, Database and Lookup each show their form inside Panel1 in place of the search
    ''' layout, as the first-run options page does; their own Save or Close buttons undo it.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        ShowInPanel1(formOptions)
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click
        ShowInPanel1(formDatabase)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.Click
        ' The lookup reads the chosen simulator's data and lists.
        If RadioButton4.Checked = False And RadioButton8.Checked = False And RadioButton9.Checked = False Then
            MsgBox("You must choose which Sim you are using, in the Sim box.")
            Exit Sub
        End If
        ShowInPanel1(formLookup)
    End Sub

    Private Sub ShowInPanel1(ByVal Page As Form)
        ' A page already shown is closed first, so only one fills the panel.
        For Each Shown As Form In Panel1.Controls.OfType(Of Form)().ToList()
            If Shown IsNot Page Then Shown.Close()
        Next
        TableLayoutPanel25.Hide()
        Page.TopLevel = False
        Panel1.Controls.Add(Page)
        Page.Dock = DockStyle.Fill
        Page.Show()
        Panel1.Visible = True
    End Sub

    ''' <summary>
    ''' Random start (Caller 1) and random destination (Caller 2): Go puts a random airport that
    ''' meets the criteria into the start or destination box.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton5.Click
        Caller = 1
        Go(6)
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton6.Click
        Caller = 2
        Go(6)
    End Sub

    ''' <summary>Opens README.HTM from the program folder with the system's viewer.</summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
        Process.Start(New ProcessStartInfo(System.IO.Path.Combine(AppPath, "README.HTM")) With {.UseShellExecute = True})
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton4.Click
        formAbout.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The degree display: the clicked item alone is checked and its place (0, 1 or 2) is stored
    ''' as DegreeDisplay.
    ''' </summary>
    Private Sub DegreeDisplay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem12.Click, ToolStripMenuItem13.Click, ToolStripMenuItem14.Click
        Dim Items() As ToolStripMenuItem = {ToolStripMenuItem12, ToolStripMenuItem13, ToolStripMenuItem14}
        For i As Integer = 0 To 2
            Items(i).Checked = (Items(i) Is sender)
            If Items(i) Is sender Then My.Settings.DegreeDisplay = i
        Next
        ' The airport tooltips show their positions in the new format.
        If ToolTip2.GetToolTip(Label8) <> "" Then ToolTip2.SetToolTip(Label8, AirportToolTip(ComboBox4.Text))
        If ToolTip2.GetToolTip(Label23) <> "" Then ToolTip2.SetToolTip(Label23, AirportToolTip(ComboBox5.Text))
        My.Settings.Save()
    End Sub

    ''' <summary>The Clear buttons return the country and state boxes to their prompt items.</summary>
    Private Sub Button15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button15.Click
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Button16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button16.Click
        If ComboBox2.Items.Count > 0 Then ComboBox2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Ticking a must-have parking box unticks the must-not-have boxes of the same kind, so no
    ''' search asks for a parking type both present and absent.
    ''' </summary>
    Private Sub MustHave_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox2.CheckedChanged, CheckBox3.CheckedChanged, CheckBox4.CheckedChanged, CheckBox5.CheckedChanged, CheckBox6.CheckedChanged, CheckBox7.CheckedChanged, CheckBox12.CheckedChanged
        If sender.Checked = False Then Exit Sub
        Dim Twins() As CheckBox = {}
        If sender Is CheckBox2 Then Twins = {CheckBox14, CheckBox15, CheckBox16}
        If sender Is CheckBox3 Then Twins = {CheckBox14}
        If sender Is CheckBox4 Then Twins = {CheckBox15}
        If sender Is CheckBox5 Then Twins = {CheckBox16}
        If sender Is CheckBox6 Then Twins = {CheckBox17}
        If sender Is CheckBox7 Then Twins = {CheckBox18}
        If sender Is CheckBox12 Then Twins = {CheckBox20, CheckBox21, CheckBox22}
        For Each Twin As CheckBox In Twins
            Twin.Checked = False
        Next
    End Sub

    ''' <summary>Setting SelectedIndex leaves the text highlighted, which is cleared.</summary>
    Private Sub CountryState_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        sender.Select(0, 0)
    End Sub

    ''' <summary>Selecting all the text on entry lets a new value be typed over the old one.</summary>
    Private Sub SelectText_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.Enter, TextBox2.Enter, TextBox5.Enter, NumericUpDown1.Enter, ComboBox3.Enter
        If sender.Text = Nothing Then Return
        sender.Select(0, sender.Text.Length)
    End Sub

    ''' <summary>
    ''' FS: reads the aircraft's position through FSUIPC (opening the connection once) and searches
    ''' from it with the start box empty, which Go turns into the nearest search. When no simulator
    ''' answers, the reason is shown and nothing changes.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button7.Click
        Try
            If FSIsActive = False Then
                FSUIPCConnection.Open()
                FSIsActive = True
            End If
            FSUIPCConnection.Process()
        Catch ex As Exception
            FSUIPCError = ex.Message
            MsgBox("Destination Finder cannot read your aircraft's position from FS." & vbCrLf & vbCrLf & FSUIPCError)
            Exit Sub
        End Try

        ' FSUIPC units: latitude in 90 / (10001750 * 65536 * 65536) degrees, longitude in
        ' 360 / 65536^4 degrees, and magnetic variation in the low 16 bits, signed, in 360 / 65536
        ' degrees. North, east and east variation are positive, as DataArray and Go expect.
        Dim Variation As Integer = MagVarFS.Value And &HFFFF
        If Variation > 32767 Then Variation -= 65536
        strStartLat = (LatFS.Value * 90.0 / (10001750.0 * 65536.0 * 65536.0)).ToString(System.Globalization.CultureInfo.InvariantCulture)
        strStartLon = (LonFS.Value * 360.0 / (65536.0 * 65536.0 * 65536.0 * 65536.0)).ToString(System.Globalization.CultureInfo.InvariantCulture)
        MagVar = Variation * 360.0 / 65536.0

        ComboBox4.Text = ""
        Position = True
        Go(0)
    End Sub

    ''' <summary>
    ''' Save: asks for a title; a new title adds a scenario and an existing one is overwritten.
    ''' The list is then sorted and refilled with the saved scenario selected.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button17.Click
        Dim Title As String = InputBox("Title (an existing title is overwritten):", "Save scenario", ComboBox3.Text)
        If Title = "" Then Exit Sub
        ScenarioToBeEdited = -1
        For x As Short = 0 To NoOfScenarios
            If ScenarioArray(x, 0) = Title Then
                ScenarioToBeEdited = x
                SetDefault(x)
            End If
        Next
        SavedScenario(Title)
        SortScenarioArray()
        PopulateComboBox()
        SetComboBoxSelection()
        EnableButtons()
    End Sub

    ''' <summary>
    ''' Choosing a scenario fills the form from it. A selection made by the program after saving
    ''' (ComboboxFlag False) fills nothing.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        If ComboboxFlag = False Then
            ComboboxFlag = True
            Exit Sub
        End If
        If ComboBox3.SelectedIndex = -1 Then Exit Sub
        SetDefault(ComboBox3.SelectedIndex)
        FillInUserCriteria()
    End Sub

    ''' <summary>
    ''' Delete: removes the chosen scenario, rewrites SAVEDDATA.TXT (or deletes it when none are
    ''' left) and refills the list.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button19.Click
        If ComboBox3.SelectedIndex = -1 Then Exit Sub
        SetDefault(ComboBox3.SelectedIndex)
        ReduceScenarioArraySize()
        SaveData()
        PopulateComboBox()
        EnableButtons()
    End Sub

End Class
