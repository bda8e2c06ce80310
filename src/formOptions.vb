Partial Public Class formOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to CheckPanels when the options are applied.
    ''' </summary>
    Public CurrentSelection As Short

    Dim SurfacesArray() As String

    Dim Soft() As String
    Dim Hard() As String

    Dim MilitaryArray() As String

    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Validates the input first, so a blank required field saves nothing and leaves the form open.
    ''' It then applies each option to the open forms, saves all settings in one call, and closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' If, for any of the criteria selected, the corresponding input field is blank, exit the sub, leaving the form open

        If CheckPanels(CurrentSelection) = False Then Exit Sub

        ' TOOLTIPS - General

        If CheckBox1.Checked = True Then

            ' Enable tooltips in Menu Strip and Control Panel buttons

            Form1.ToolStrip1.ShowItemToolTips = True
            Form1.ToolStrip2.ShowItemToolTips = True

            ' Enable tooltips in Main form (Menu strip and Control Panel buttons)

            Form1.ToolTip1.Active = True

            ' Change the duration for which the general tooltip is displayed on the main form

            Form1.ToolTip1.AutoPopDelay = NumericUpDown1.Value * 1000

            ' Change the delay before which the general tooltip is displayed on the main form

            Form1.ToolTip1.InitialDelay = NumericUpDown2.Value * 1000

            ' Enable tooltips on the Results Grid Form

            formResultsGrid.ToolTip1.Active = True

            ' Change the duration for which the general tooltip is displayed on the Results Grid form

            formResultsGrid.ToolTip1.AutoPopDelay = NumericUpDown1.Value * 1000

            ' Change the delay before which the general tooltip is displayed on the Results Grid form

            formResultsGrid.ToolTip1.InitialDelay = NumericUpDown2.Value * 1000

            ' Enable tooltips on the Results Browser form

            formResultsBrowser.ToolTip1.Active = True

            ' Change the duration for which the general tooltip is displayed on the Results Browser form

            formResultsBrowser.ToolTip1.AutoPopDelay = NumericUpDown1.Value * 1000

            ' Change the delay before which the general tooltip is displayed on the Results Browser form

            formResultsBrowser.ToolTip1.InitialDelay = NumericUpDown2.Value * 1000

            ' Enable tooltips on the Lookup Airport form

            formLookup.ToolTip1.Active = True

            ' Change the duration for which the general tooltip is displayed on the Lookup airport form

            formLookup.ToolTip1.AutoPopDelay = NumericUpDown1.Value * 1000

            ' Change the delay before which the general tooltip is displayed on the Lookup form

            formLookup.ToolTip1.InitialDelay = NumericUpDown2.Value * 1000

            ' Save changes to the General Tooltips

            My.Settings.ToolTipsDelay = NumericUpDown2.Value
            ' Settings keep the seconds shown in the boxes. Only the live tooltips get
            ' milliseconds, e.g. 5 is stored as 5 and applied as 5000.
            My.Settings.ToolTipsDuration = NumericUpDown1.Value
            My.Settings.ToolTipsEnabled = True

        Else

            ' Toolips are not enabled

            Form1.ToolStrip1.ShowItemToolTips = False
            ' When tooltips are switched off, the saved delay and duration keep their previous
            ' values.
            Form1.ToolStrip2.ShowItemToolTips = False

            ' Disable tooltips on the main form

            Form1.ToolTip1.Active = False

            ' Disable tooltips on the results grid form

            formResultsGrid.ToolTip1.Active = False

            ' Disable tooltips on the lookup form

            formLookup.ToolTip1.Active = False

            ' Disable tooltips on the Results Browser form

            formResultsBrowser.ToolTip1.Active = False

            ' Save changes to the General Tooltips

            My.Settings.ToolTipsEnabled = False

        End If

        ' TOOLTIPS - Airport details

        If CheckBox6.Checked = True Then

            ' ToolTip2 is separate from ToolTip1, so the airport details tooltip is switched and
            ' timed on its own.
            Form1.ToolTip2.Active = True

            ' Change the delay before which the specific airport details tooltip is displayed on the main form

            Form1.ToolTip2.InitialDelay = NumericUpDown4.Value * 1000

            ' Change the duration for which the specific airport details tooltip is displayed on the main form

            Form1.ToolTip2.AutoPopDelay = NumericUpDown5.Value * 1000

            ' Save changes to the Airport Details Tooltips

            My.Settings.ToolTipsDelayAirportInfo = NumericUpDown4.Value
            ' Stored in seconds, like the general tooltip values.
            My.Settings.ToolTipsDurationAirportInfo = NumericUpDown5.Value
            My.Settings.ToolTipsEnabledAirportInfo = True

        Else

            ' Toolips are not enabled

            Form1.ToolTip2.Active = False

            ' Save changes to the Airport Details Tooltips

            My.Settings.ToolTipsEnabledAirportInfo = False

        End If

        ' Set preference for which criteria to use when starting the program

        If RadioButton1.Checked = True Then My.Settings.StartCriteria = 1
        If RadioButton2.Checked = True Then My.Settings.StartCriteria = 2
        ' StartSituation is written only for criteria 3. With 1 or 2 the previously saved
        ' situation stays.
        If RadioButton3.Checked = True Then

            My.Settings.StartCriteria = 3
            My.Settings.StartSituation = ComboBox1.SelectedItem.ToString()

        End If

        ' Save the preference for "save lookup results" or "save search results"

        Dim i, TextLength As Short
        Dim FileName As String

        ' LOOKUP RESULTS

        If TextBox2.Text <> Nothing Then

            ' Extract the file name from the pathname

            My.Settings.SaveAirportDetailsPath = TextBox2.Text

            ' Get the number or slashes in the filename, and store the position of the last one

            TextLength = Len(TextBox2.Text)

            ' Scans from the end for the last backslash or slash and keeps the i characters after
            ' it. For "C:\data\out.txt" (15 characters), i = 7 finds the backslash at position 8,
            ' and Mid(text, 9, 7) gives "out.txt". A name with neither is the file name itself.
            FileName = TextBox2.Text
            For i = 0 To TextLength - 1

                If Mid(TextBox2.Text, TextLength - i, 1) = "\" OrElse Mid(TextBox2.Text, TextLength - i, 1) = "/" Then
                    FileName = Mid(TextBox2.Text, TextLength - i + 1, i)
                    Exit For
                End If

            Next i

            ' The bare file name is used in the menu captions below, and the full path is kept
            ' separately.
            My.Settings.SaveAirportDetailsFileName = FileName

            'save text for tool strip menu

            formResultsGrid.MyFileToolStripMenuItem.Text = (My.Settings.SaveAirportDetailsFileName + " (append)")
            formResultsGrid.ToolStripMenuItem14.Text = (My.Settings.SaveAirportDetailsFileName + " (overwrite)")
            formResultsBrowser.ToolStripMenuItem4.Text = (My.Settings.SaveAirportDetailsFileName + " (append)")
            formResultsBrowser.ToolStripMenuItem5.Text = (My.Settings.SaveAirportDetailsFileName + " (overwrite)")

        Else

            ' User did not choose to save lookup results

            My.Settings.SaveAirportDetailsPath = ""
            My.Settings.SaveAirportDetailsFileName = ""

            ' With no path set, the menus fall back to the generic captions.
            formResultsGrid.MyFileToolStripMenuItem.Text = "My file (append)"
            formResultsGrid.ToolStripMenuItem14.Text = "My file (overwrite)"
            formResultsBrowser.ToolStripMenuItem4.Text = "My file (append)"
            formResultsBrowser.ToolStripMenuItem5.Text = "My file (overwrite)"

        End If


        ' AIRPORT INFO

        ' Airport size options

        My.Settings.DescSizeDescVeryLarge = TextBox3.Text
        ' The boundary boxes must hold whole numbers. CInt raises an exception on other text, and
        ' then nothing after this point is applied or saved.
        My.Settings.DescSizeBoundaryLarge = CInt(TextBox4.Text)

        My.Settings.DescSizeDescLarge = TextBox5.Text
        My.Settings.DescSizeBoundaryMedium = CInt(TextBox6.Text)

        My.Settings.DescSizeDescMedium = TextBox7.Text
        My.Settings.DescSizeBoundarySmall = CInt(TextBox8.Text)

        My.Settings.DescSizeDescSmall = TextBox9.Text

        ' Airport activity options

        My.Settings.DescActivityDescVeryBusy = TextBox10.Text
        ' The activity boundaries are Short, so text outside -32768 to 32767 raises an overflow
        ' exception.
        My.Settings.DescActivityBoundaryBusy = CShort(TextBox11.Text)

        My.Settings.DescActivityDescBusy = TextBox12.Text
        My.Settings.DescActivityBoundaryModerate = CShort(TextBox13.Text)

        My.Settings.DescActivityDescModerate = TextBox14.Text
        My.Settings.DescActivityBoundaryLight = CShort(TextBox15.Text)

        My.Settings.DescActivityDescLight = TextBox16.Text

        My.Settings.DescActivityDescUnused = TextBox18.Text

        ' Airport type options

        My.Settings.DescTypeDescGA = TextBox19.Text
        My.Settings.DescTypeDescCommercial = TextBox20.Text
        My.Settings.DescTypeDescCargo = TextBox21.Text
        My.Settings.DescTypeDescMilitary = TextBox22.Text
        My.Settings.DescTypeDescMixed = TextBox23.Text

        ' The boxes hold percentages and the settings hold fractions, e.g. 75 becomes 0.75. The /
        ' operator gives a Double, not an integer.
        My.Settings.DescTypeBoundaryUpper = CInt(TextBox24.Text) / 100
        My.Settings.DescTypeBoundaryLower = CInt(TextBox25.Text) / 100
        My.Settings.DescTypeDescClosed = TextBox17.Text

        ' Civilian airport details
        My.Settings.DescCivil = TextBox28.Text

        ' Military airport details
        My.Settings.DescMilitary = TextBox27.Text

        ' ----------
        ' Surfaces

        Dim ListBox1Count, ListBox2Count As Short
        Dim CombinedSurfaces, CurrentSurface As String

        CombinedSurfaces = ""

        Array.Clear(SurfacesArray, 0, SurfacesArray.GetUpperBound(0))

        ' Hard surface list
        ListBox1Count = ListBox1.Items.Count


        ' Builds name/category pairs, e.g. Hard {Asphalt} and Soft {Grass} give
        ' "Asphalt,Hard,Grass,Soft". A surface name that contains a comma would shift the pairing.
        If ListBox1Count > 0 Then

            For i = 1 To ListBox1Count

                CurrentSurface = (ListBox1.Items.Item(i - 1)).ToString()
                CombinedSurfaces = CombinedSurfaces & CurrentSurface + "," + "Hard" + ","
            Next i

        End If

        ' Soft surface list
        ListBox2Count = ListBox2.Items.Count

        If ListBox2Count > 0 Then

            For i = 1 To ListBox2Count

                CurrentSurface = (ListBox2.Items.Item(i - 1)).ToString()
                CombinedSurfaces = CombinedSurfaces & CurrentSurface + "," + "Soft" + ","

            Next i

        End If

        ' Remove the last , from the string
        TextLength = Len(CombinedSurfaces)
        ' Only trims when something was added, so two empty lists save "".
        If TextLength > 0 Then CombinedSurfaces = Strings.Left(CombinedSurfaces, TextLength - 1)

        My.Settings.SurfacesUser = CombinedSurfaces

        ' Military airfields

        Dim Military As String
        Military = ""

        Array.Clear(MilitaryArray, 0, MilitaryArray.GetUpperBound(0))


        ' List of military airfields

        ListBox1Count = ListBox3.Items.Count

        If ListBox1Count > 0 Then

            For i = 1 To ListBox1Count

                CurrentSurface = (ListBox3.Items.Item(i - 1)).ToString()
                ' Produces a plain comma list, e.g. "A,B", with no category field.
                Military = Military & CurrentSurface & ","

            Next i

        End If


        ' Remove the last , from the string

        TextLength = Len(Military)
        If TextLength > 0 Then Military = Strings.Left(Military, TextLength - 1)
        My.Settings.MilitaryUser = Military

        ' RESULTS OPTIONS

        If RadioButton5.Checked = True Then

            ' Single row - Change padding between text and border of grid to text

            Dim PaddingSingleRow As Padding = New Padding(2, 0, 2, 0)
            ' Padding is left, top, right, bottom: 2 pixels each side and none above or below.
            formResultsGrid.DataGridView1.RowTemplate.DefaultCellStyle.Padding = PaddingSingleRow

            ' Single row - Make all columns visible

            'flag that the user has changed the results grid to single row
            '(this flag is then used in FillColumnsWithData to log the columns that contain at least one result)
            My.Settings.ResultsGridSingleRowChosen = True

            ' The flag is set before this call because FillColumnsWithData reads it.
            Form1.FillColumnsWithData()

            ' The menu offers the opposite of the layout just chosen.
            formResultsGrid.ToolStripMenuItem9.Text = "Show each result on multiple lines"
            formResultsGrid.ToolStripMenuItem10.Text = "Show each result on multiple lines"

            My.Settings.ResultsGridSingleRowChosen = True

            'set flag to indicate that country column is hidden (and the Lat/Long column therefore not dynamic)
            My.Settings.ResultsGridSingleRow = True

        Else

            formResultsGrid.ToolStripMenuItem9.Text = "Show each result on a single line"
            formResultsGrid.ToolStripMenuItem10.Text = "Show each result on a single line"

            'flag that the user has changed the results grid to multiple row setting
            My.Settings.ResultsGridSingleRowChosen = False

            'set flag to indicate that country column is not hidden
            My.Settings.ResultsGridSingleRow = False

        End If

        'method to change height of rows when single row radiobutton change
        RowHeight()

        If RadioButton6.Checked = True Then My.Settings.ResultsGridHideEmptyColumns = True Else My.Settings.ResultsGridHideEmptyColumns = False
        ' The button meaning is inverted: RadioButton8 checked means the progress bar is shown.
        If RadioButton8.Checked = True Then My.Settings.ProgressBarHide = False Else My.Settings.ProgressBarHide = True

        'SEARCH

        'max results
        My.Settings.MaxResults = NumericUpDown3.Value
        ' The main window's number of results follows it, and so does the number restored at start.
        Form1.NumericUpDown1.Maximum = My.Settings.MaxResults
        My.Settings.NumberOfResults = Math.Min(My.Settings.NumberOfResults, My.Settings.MaxResults)

        'excluded countries

            'store excluded countries in a comma-delimited string

        Dim i2, ExcludedCountriesCount As Short
        Dim CountriesCombined As String

        ExcludedCountriesCount = CheckedListBox1.CheckedItems.Count

        CountriesCombined = ""

        If ExcludedCountriesCount > 0 Then

            ' ExcludedArray holds the checked countries. With nothing checked it is emptied below.
            ReDim ExcludedArray(ExcludedCountriesCount - 1)

            Array.Clear(ExcludedArray, 0, ExcludedArray.GetUpperBound(0))

            For i2 = 0 To ExcludedCountriesCount - 1

                ' The array and the string both follow the CheckedItems order.
                ExcludedArray(i2) = CheckedListBox1.CheckedItems(i2).ToString()
                CountriesCombined = CountriesCombined & CheckedListBox1.CheckedItems(i2).ToString() + ","

            Next

            ' remove last comma

            TextLength = Len(CountriesCombined)
            ' Count > 0 guarantees at least one trailing comma, so TextLength - 1 is never
            ' negative.
            CountriesCombined = Strings.Left(CountriesCombined, TextLength - 1)

        Else

            ' A single empty entry is what the start-up split of an empty list gives: no list.
            ExcludedArray = New String() {""}

        End If

        ' An empty string means no excluded countries.
        My.Settings.ExcludedCountries = CountriesCombined

        ' Save any changes or entries to the settings file

        My.Settings.Save()

        ' Close the Options form, go back to the main screen

        Me.Close()

        'Make panel visible again when options form closes, and remove options form from panel
        Form1.Panel1.Visible = False
        ' The form is hosted inside Form1.Panel1. It is hidden and detached there, and the main
        ' layout is shown again.
        Form1.Panel1.Controls.Remove(Me)
        Form1.TableLayoutPanel25.Visible = True

    End Sub

    Private Sub formOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'retrun focus to the departure airport textfeild on the main form
        Form1.ComboBox4.Focus()
        ' Selecting the existing text lets new typing replace it.
        Form1.ComboBox4.SelectAll()

    End Sub

End Class
