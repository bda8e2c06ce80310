' Runs the airport searches of this form through one routine, Go, whose Mode argument selects
' which inputs are checked and what is produced. It validates the search boxes, finds the origin
' or alternate row and any destination row in DataArray, then turns the distance and heading
' inputs into a distance tolerance and up to four heading windows. A scan of DataArray applies the
' filters once per airport, appends each match as a comma-separated line, and keeps the best
' deviations in a bounded buffer. The matches are then parsed, picked lowest deviation first into
' ResultsSortedFull with magnetic heading, journey time and numbering added, and handed to
' formResultsGrid; mode 6 instead puts one randomly chosen ID into the start or destination box.
' Form-level state such as Reverse, Position, StartAirport, Alternate and MagVar is both read and
' written, so an alternates search relies on the values left by the search before it.
Imports System.IO

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Mode is reduced early: 4 and 5 continue as 0, with 4 also setting Mission, and 0 becomes 2
    ''' when Position is set, so later tests for the listed modes only meet 0, 1, 2, 3 and 6. Any
    ''' invalid input shows a message and leaves the function at once. Form state changed before
    ''' that point, such as Position or Reverse, is not put back.
    ''' </summary>
    Function Go(ByVal Mode As Int16)

        'Mode 0: normal search using Go button in Search tab
        'Mode 1: normal search using Alternates button, when the start airport data have not yet been populated
        'Mode 2: search for Nearest airports (from main screen Nearest button)
        'Mode 3: search for alternates after a normal search, using the Alternates button, when the start airport data have already been populated
        'Mode 4: search for alternates, to be used in the Mission Generator
        'Mode 5: normal search using Go button in Search tab when called by the Mission Generator
        'Mode 6: Random using the Search dialogue random start and random destination buttons

        Dim MaxDistanceTolerance As Double
        Dim HeadingGood As Boolean
        Dim VarHeading As Boolean
        Dim CivilMilitaryGood As Boolean
        Dim RunwayStatusGood As Boolean
        Dim TowerGood As Boolean
        Dim DestinationCountry As String
        Dim CountrySelected As String
        Dim CountryGood As Boolean
        Dim CountryListChosen As Boolean
        Dim CountryChosen As Boolean
        Dim TrueHeading As Double
        Dim BaseHeading As Double
        Dim DistanceGood As Boolean
        Dim StartDistance As Double
        Dim Rejected As Boolean
        Dim DestinationElevation As String
        Dim GatesGood As Boolean
        Dim ParkingTypeChosen As Boolean
        Dim DestinationID As String
        Dim NotStartAirport As Boolean
        Dim AirfieldTypeGood As Boolean
        ' The four Max and Min pairs form four heading windows in degrees true. With VarHeading
        ' False a heading passes if it lies in any of the four windows. With VarHeading True,
        ' windows 1 and 3 hold headings counter-clockwise of BaseHeading and windows 2 and 4 hold
        ' those clockwise of it, so one side can be split into a part ending at 360 and a part
        ' starting at 0 when it crosses north.
        Dim MaxHeading1, MaxHeading2, MaxHeading3, MaxHeading4 As Short
        Dim MinHeading1, MinHeading2, MinHeading3, MinHeading4 As Short
        Dim MaxDistance As Double
        Dim MaxElevationDecimal As Double
        Dim MaxElevationGood As Boolean
        Dim MaxElevationChosen As Boolean
        Dim MaxRunwayGood As Boolean
        Dim MaxRunwayLengthDecimal As Double
        Dim MaxRunwayChosen As Boolean
        Dim MinDistance As Double
        Dim MinElevationDecimal As Double
        Dim MinElevationGood As Boolean
        Dim MinElevationChosen As Boolean
        Dim MinRunwayGood As Boolean
        Dim MinRunwayLengthDecimal As Double
        Dim MinRunwayChosen As Boolean
        ' DistanceDeviation is the ranking key. Depending on the heading and StartHere settings it
        ' is the distance from the target point, the distance from the origin, or the gap between
        ' the origin distance and Distance. Smaller is better, and it is compared with
        ' MaxDistanceTolerance.
        Dim DistanceDeviation As Double
        Dim SizeGood As Boolean
        Dim Distance As Double
        Dim DestinationState As String
        Dim StateSelected As String
        Dim StateGood As Boolean
        Dim StateChosen As Boolean
        ' These are set only when VarHeading is True, and they are read only in the VarHeading,
        ' StartHere False branch of the scan.
        Dim TargetLatString, TargetLonString As String
        Dim IntegerMaximumHeading As Short
        Dim HeadingString As String
        Dim IntegerHeading As Short
        Dim StartID As String
        Dim IntegerMinimumHeading As Short
        Dim TempArray() As String
        ' StartFound and EndFound drive the early exit of the lookup loop.
        Dim StartFound, EndFound As Boolean
        Dim LatString, LonString As String
        Dim RunwayLengthString As String
        Dim LineString As String
        Dim LowestDeviation As Double
        Dim ResultsArraySize As Int32
        Dim LoopCounter, LoopCounter2, ResultCounter, FieldCounter As Int32
        Dim ResultsToShow As Int32
        Dim n As Int32
        Dim I, B As Int16
        Dim ResultsCount As Int32 = 0

        ' The deviation buffer holds ten times the number of results the user asks to see, so 20
        ' requested gives 200 slots. CInt converts the Decimal value of the NumericUpDown.
        ResultsArraySize = CInt(NumericUpDown1.Value * 10)

        ' Elements start at 0. Once every slot has been filled the array is kept sorted ascending,
        ' so its last element is the largest deviation kept, and that value becomes the new
        ' tolerance.
        Dim ResultsArray(ResultsArraySize - 1) As Double

        ' ReverseFlag True means a start and a destination are both known, or the current position
        ' plus a destination. The routine then reports only the single leg between them and skips
        ' the filter scan. The form-level Reverse instead means only a destination was given, and
        ' the search runs outward from it.
        Dim ReverseFlag As Boolean
        Dim LinesArray(,) As String
        Dim ResultsText As String
        Dim NumberOfLines As Int32
        ' SameAirport is True for a DataArray row that repeats the ID of the row before it; such
        ' rows reuse the per-airport values taken from the first row.
        Dim SameAirport As Boolean
        Dim Reader As StringReader
        Dim StartTempString As String
        Dim DestinationTempString As String
        Dim HeadingValue, MinHeadingValue, MaxHeadingValue As Short
        Dim TempString2 As String
        Dim MinRunwayLengthText As String
        Dim MaxRunwayLengthText As String
        Dim MinElevationText As String
        Dim MaxElevationText As String
        Dim MinDistanceText As String
        Dim MaxDistanceText As String
        Dim DistanceText As String
        Dim HeadingText As String
        Dim ExcludedIndex As Int16
        Dim FirstLine As String
        Dim CruiseTimeHours As Double
        Dim TotalMinutes As Double
        Dim CruiseTime As Double
        Dim CruiseTimeLeftOverHours As Double
        Dim CruiseTimeLeftOverMinutes As Double
        ' These bound the random pick among the FoundArray entries in mode 6.
        Dim LowestIndex, RandomIndex, HighestIndex As Integer
        Dim CheckResultsColumn As Boolean

        StartFound = False
        EndFound = False
        ReverseFlag = False
        ResultsText = ""
        ReverseFlag = False

        ' One of the three sim radio buttons must be selected before anything else is done.
        If RadioButton4.Checked = False And RadioButton8.Checked = False And RadioButton9.Checked = False Then
            MsgBox("You must choose which Sim you are using, in the Sim box.")
            Exit Function
        End If

        ' The mission generator needs a typed start airport. It then runs as a normal search with
        ' Mission set, and Mission later cuts the results down to one random row.
        If Mode = 4 Then
            If ComboBox4.Text = Nothing Then
                MsgBox("You must enter a start airport in the Start Airport ID box if you wish to use the Mission Generator.")
                Exit Function
            Else
                Mode = 0
                Mission = True
            End If
        Else
            Mission = False
        End If

        ' Mode 5 arrives here with Mission already cleared by the Else above, and it continues as
        ' an ordinary mode 0 search.
        If Mode = 5 Then
            Mode = 0
        End If

        ' After a reversed search, StartAirport holds the destination ID that was searched from.
        ' An alternates search therefore uses that airport and runs forwards from it.
        If Reverse = True And (Mode = 1 Or Mode = 3) Then
            Alternate = StartAirport
            Reverse = False
        End If

        ' For new and nearest searches the two ID boxes decide the direction. Both filled gives a
        ' single leg (ReverseFlag) and start only gives a forward search. Destination only gives a
        ' reversed search from the destination, or a single leg from the current position when
        ' Position is set. Neither filled is allowed only when Position is set.
        If Mode = 0 Or Mode = 2 Then

            'If the user has entered a start airport ID, do not treat the search as one from the current position

            If ComboBox4.Text <> Nothing Then
                ' A typed start ID overrides the current aircraft position as the origin.
                Position = False
            End If

            If ComboBox4.Text <> Nothing And ComboBox5.Text <> Nothing Then

                ' The comparison is on the box text exactly as typed.
                If ComboBox4.Text = ComboBox5.Text Then
                    MsgBox("The destination airport must be different from the start airport")
                    Exit Function
                Else
                    Reverse = False
                    ReverseFlag = True
                    StartID = ComboBox4.Text
                End If

            ElseIf ComboBox4.Text <> Nothing And ComboBox5.Text = Nothing Then
                ReverseFlag = False
                Reverse = False
                StartID = ComboBox4.Text
            ElseIf ComboBox4.Text = Nothing And ComboBox5.Text <> Nothing Then
                ' With Position False the destination row is used as the origin, and Reverse makes
                ' headings and column titles refer to travel towards it. With Position True,
                ' StartID is the empty start box, and the lookup below, running as mode 2, only
                ' needs the destination row.
                If Position = False Then
                    ReverseFlag = False
                    Reverse = True
                    StartID = ComboBox5.Text
                Else
                    ReverseFlag = True
                    Reverse = False
                    StartID = ComboBox4.Text
                End If
            ElseIf ComboBox4.Text = Nothing And ComboBox5.Text = Nothing Then
                If Position = False Then
                    MsgBox("You must enter either a Start Airport ID or a Destination Airport ID (or both) in the AIRPORT IDs boxes, " & _
                    "or (if FS is running) leave the ‘Start Airport ID’ box blank and click on ‘FS’ to use your aircraft’s current position.")
                    Exit Function
                End If
                ReverseFlag = False
                Reverse = False
            End If
            ' ReverseOriginal records the direction chosen by this new search. An alternates
            ' search later clears Reverse, so this copy keeps the original setting.
            ReverseOriginal = Reverse

        End If

        ' A normal search with Position still set is handled as a nearest search. The lookup loop
        ' then marks the start as found without reading a database row.
        If Mode = 0 Then

            If Position = True Then
                Mode = 2
            End If

        End If

        ' Alternates and random searches skip this lookup. For the other modes FindAirport is
        ' called only when a label is empty; a filled label is not checked against the box text
        ' again.
        If Mode <> 1 And Mode <> 3 And Mode <> 6 Then
            'If New search/normal search or nearest

            If ComboBox4.Text <> Nothing Then
                If Label8.Text = Nothing Then
                    ' FindAirport returns Nothing for an ID it cannot find, which stops the search
                    ' with the box selected for correction. Otherwise its text fills the label and
                    ' the tooltip.
                    StartTempString = FindAirport(ComboBox4.Text)
                    If StartTempString <> Nothing Then
                        Label8.Text = StartTempString
                        Label8.Update()
                        ToolTipStart = StartTempString
                        ToolTip2.SetToolTip(Label8, AirportToolTip(ComboBox4.Text))
                    Else
                        MsgBox(ComboBox4.Text + " airport is not in the " + Sim + " database.")
                        ComboBox4.Focus()
                        ComboBox4.SelectAll()
                        Exit Function
                    End If
                End If
            End If

            If ComboBox5.Text <> Nothing Then
                If Label23.Text = Nothing Then
                    DestinationTempString = FindAirport(ComboBox5.Text)
                    If DestinationTempString <> Nothing Then
                        Label23.Text = DestinationTempString
                        Label23.Update()
                        ToolTipDestination = DestinationTempString
                        ToolTip2.SetToolTip(Label23, AirportToolTip(ComboBox5.Text))
                    Else
                        MsgBox(ComboBox5.Text + " airport is not in the " + Sim + " database.")
                        ComboBox5.Focus()
                        ComboBox5.SelectAll()
                        Exit Function
                    End If
                End If
            End If

        End If

        ' All of the validation below runs only when ReverseFlag is False, so a single-leg search
        ' skips it. StartHere True ranks results by distance from the origin, nearest first.
        ' StartHere False ranks them against a target distance, taken from the Distance box or,
        ' when both are filled, from the Min and Max Distance boxes. Alternates searches always
        ' use StartHere. For example, Distance blank with Min 100 and Max 300 gives StartHere
        ' False.
        If ReverseFlag = False Then
            If Mode = 1 Or Mode = 3 Then
                StartHere = True
            Else
                If TextBox3.Text = Nothing Then 'if distance is nothing
                    If TextBox6.Text <> Nothing And TextBox8.Text <> Nothing Then 'if both min distance and max distance are given
                        StartHere = False
                    Else
                        StartHere = True
                    End If
                Else
                    StartHere = False
                End If
            End If

            If Mode <> 1 And Mode <> 3 And Mode <> 6 Then
                'code that is performed if it is a new search

                If TextBox3.Text <> Nothing Then

                    ' Int on the text only proves that the text converts to a number; the result
                    ' is discarded. Zero and negative values therefore pass here, and the sign of
                    ' Distance is checked once Distance is computed.
                    Try
                        Int(TextBox3.Text)
                    Catch ex As Exception
                        MsgBox("Enter a number greater than zero in the Distance box." & vbCrLf & vbCrLf & _
                            "The box can be left blank if no particular distance is required.")
                        TextBox3.Focus()
                        Exit Function
                    End Try

                End If

                If TextBox6.Text <> Nothing Then

                    Try
                        Int(TextBox6.Text)
                    Catch ex As Exception
                        MsgBox("Enter a number greater than zero in the Min Distance box." & vbCrLf & vbCrLf & _
                            "The box can be left blank to indicate no minimum distance.")
                        TextBox6.Focus()
                        Exit Function
                    End Try

                End If

                If TextBox8.Text <> Nothing Then

                    Try
                        Int(TextBox8.Text)
                    Catch ex As Exception
                        MsgBox("Enter a number greater than zero in the Max Distance box." & vbCrLf & vbCrLf & _
                            "The box can be left blank to indicate no maximum distance.")
                        TextBox8.Focus()
                        Exit Function
                    End Try

                End If

                If TextBox4.Text <> Nothing Then
                    ' The eight compass points skip the numeric test. Any other text must convert
                    ' and, after Int truncates it (45.7 becomes 45), lie from 0 to 360.
                    If TextBox4.Text <> "N" And TextBox4.Text <> "NE" And TextBox4.Text <> "E" And TextBox4.Text <> "SE" And TextBox4.Text <> "S" And TextBox4.Text <> "SW" And TextBox4.Text <> "W" And TextBox4.Text <> "NW" Then
                        Try
                            HeadingValue = CShort(Int(TextBox4.Text))
                            If HeadingValue < 0 Or HeadingValue > 360 Then
                                MsgBox("Enter a heading from 0 to 360 degrees in the Heading box, or one of the points of the compass (N, E, W, S, NE, SE, SW or NW). Due North can be entered as either 0 or 360. Or leave blank for a full 360 degree search.")
                                TextBox4.Focus()
                                Exit Function
                            End If
                        Catch ex As Exception
                            MsgBox("Enter a heading from 0 to 360 degrees in the Heading box, or one of the points of the compass (N, E, W, S, NE, SE, SW or NW). Due North can be entered as either 0 or 360. Or leave blank for a full 360 degree search.")
                            TextBox4.Focus()
                            Exit Function
                        End Try
                    End If
                End If

                ' Min and Max Heading follow the same 0 to 360 rule. A Min larger than Max is
                ' allowed and means the window runs clockwise through north.
                If TextBox9.Text <> Nothing Then

                    Try
                        MinHeadingValue = CShort(Int(TextBox9.Text))
                        If MinHeadingValue < 0 Or MinHeadingValue > 360 Then
                            MsgBox("Enter a heading from 0 to 360 degrees in the Min Heading box. Due North can be entered as either 0 or 360." & vbCrLf & vbCrLf & _
                                "The box can be left blank if no minimum heading is required." & vbCrLf & vbCrLf & _
                                "You must always go clockwise from Min Heading to Max Heading.")
                            TextBox9.Focus()
                            Exit Function
                        End If
                    Catch ex As Exception
                        MsgBox("Enter a heading from 0 to 360 degrees in the Min Heading box. Due North can be entered as either 0 or 360." & vbCrLf & vbCrLf & _
                            "The box can be left blank if no minimum heading is required." & vbCrLf & vbCrLf & _
                            "You must always go clockwise from Min Heading to Max Heading.")
                        TextBox9.Focus()
                        Exit Function
                    End Try

                End If

                If TextBox10.Text <> Nothing Then

                    Try
                        MaxHeadingValue = CShort(Int(TextBox10.Text))
                        If MaxHeadingValue < 0 Or MaxHeadingValue > 360 Then
                            MsgBox("Enter a heading from 0 to 360 degrees in the Max Heading box. Due North can be entered as either 0 or 360." & vbCrLf & vbCrLf & _
                                "The box can be left blank if no maximum heading is required." & vbCrLf & vbCrLf & _
                                "You must always go clockwise from Min Heading to Max Heading.")
                            TextBox10.Focus()
                            Exit Function
                        End If
                    Catch ex As Exception
                        MsgBox("Enter a heading from 0 to 360 degrees in the Max Heading box. Due North can be entered as either 0 or 360." & vbCrLf & vbCrLf & _
                            "The box can be left blank if no maximum heading is required." & vbCrLf & vbCrLf & _
                            "You must always go clockwise from Min Heading to Max Heading.")
                        TextBox10.Focus()
                        Exit Function
                    End Try

                End If

                ' In VB, And binds tighter than Or, so with these parentheses the test reads: main
                ' heading empty and exactly one of Min or Max filled. Min and Max on their own are
                ' accepted only as a pair.
                If TextBox4.Text = Nothing And (TextBox9.Text = Nothing And TextBox10.Text <> Nothing _
                Or TextBox9.Text <> Nothing And TextBox10.Text = Nothing) Then
                    'check that only one field is filled on its own
                    TempString2 = "You cannot specify just a minimum heading or just a maximum heading." & vbCrLf & vbCrLf & _
                        "1. You can fill in just the first heading box." & vbCrLf & _
                        "2. Or you can fill in the first heading box together with one or both of the other two boxes." & vbCrLf & _
                        "3. Or you can leave the first heading box blank and fill in BOTH of the other two boxes." & vbCrLf & _
                        "4. Or you can leave all three boxes blank."
                    MsgBox(TempString2)
                    TextBox4.Focus()
                    TextBox4.SelectAll()
                    Exit Function
                End If

            End If

            'Do not need to check for cruise speed if it is a random start selected (Mode = 6) from the Search dialogue
            If Mode <> 6 Then
                If TextBox11.Text <> Nothing Then

                    Try
                        Int(TextBox11.Text)
                    Catch ex As Exception
                        MsgBox("Enter a number greater than zero in the Cruise Speed box." & vbCrLf & vbCrLf & _
                        "The box can be left blank if you do not wish an approximate journey time to be calculated.")
                        TextBox11.Focus()
                        Exit Function
                    End Try

                End If

                If TextBox12.Text <> Nothing Then

                    Try
                        Int(TextBox12.Text)
                    Catch ex As Exception
                        MsgBox("Enter a number greater than zero in the Extra time box." & vbCrLf & vbCrLf & _
                            "The box can be left blank.")
                        TextBox12.Focus()
                        Exit Function
                    End Try

                End If
            End If

            ' Min runway length is not validated in alternates searches. Max runway length is
            ' skipped only in mode 3, where the max runway filter is also switched off.
            If Mode <> 1 And Mode <> 3 Then

                If TextBox1.Text <> Nothing Then

                    Try
                        Int(TextBox1.Text)
                    Catch ex As Exception
                        MsgBox("Enter a number greater than zero in the Min runway length box." & vbCrLf & vbCrLf & _
                            "The box can be left blank if no minimum runway length is required.")
                        TextBox1.Focus()
                        Exit Function
                    End Try

                End If

            End If

            If Mode <> 3 Then

                If TextBox2.Text <> Nothing Then

                    Try
                        Int(TextBox2.Text)
                    Catch ex As Exception
                        MsgBox("Enter a number greater than zero in the Max runway length box." & vbCrLf & vbCrLf & _
                            "The box can be left blank if no maximum runway length is required.")
                        TextBox2.Focus()
                        Exit Function
                    End Try
                End If

            End If

            ' Both elevation boxes are validated in every mode that reaches this block.
            If TextBox5.Text <> Nothing Then

                Try
                    Int(TextBox5.Text)
                Catch ex As Exception
                    MsgBox("Enter a number greater than zero in the Max elevation box." & vbCrLf & vbCrLf & _
                        "The box can be left blank if no maximum elevation is required.")
                    TextBox5.Focus()
                    Exit Function
                End Try
            End If

            If TextBox7.Text <> Nothing Then

                Try
                    Int(TextBox7.Text)
                Catch ex As Exception
                    MsgBox("Enter a number in the Min elevation box." & vbCrLf & vbCrLf & _
                        "The box can be left blank if no minimum elevation is required.")
                    TextBox7.Focus()
                    Exit Function
                End Try

            End If

            ' CDbl parses the minimum runway length. Zero is accepted and only negatives are
            ' refused. MinRunwayChosen records that the filter is active.
            If TextBox1.Text <> Nothing Then
                MinRunwayChosen = True
                Try
                    MinRunwayLengthDecimal = CDbl(TextBox1.Text)
                Catch
                    MinRunwayLengthText = "Enter a value greater than zero in the Min Runway Length box." & vbCrLf & vbCrLf & "If you do not wish to specify a minimum runway length, then the box should be left blank."
                    MsgBox(MinRunwayLengthText)
                    TextBox1.Focus()
                    TextBox1.SelectAll()
                    Exit Function
                End Try
                If MinRunwayLengthDecimal < 0 Then
                    MinRunwayLengthText = "The minimum runway length must not be less than zero." & vbCrLf & vbCrLf & "If you do not wish to specify a minimum runway length, then the Min Runway Length box should be left blank."
                    MsgBox(MinRunwayLengthText)
                    TextBox1.Focus()
                    TextBox1.SelectAll()
                    Exit Function
                End If
            Else
                MinRunwayChosen = False
            End If
            ' Max runway length is ignored entirely in mode 3, which leaves MaxRunwayChosen False.
            If TextBox2.Text <> Nothing And Mode <> 3 Then
                MaxRunwayChosen = True

                Try
                    MaxRunwayLengthDecimal = CDbl(TextBox2.Text)
                Catch
                    MaxRunwayLengthText = "Enter a value greater than zero in the Max Runway Length box." & vbCrLf & vbCrLf & "If you do not wish to specify a maximum runway length, then the box should be left blank."
                    MsgBox(MaxRunwayLengthText)
                    TextBox2.Focus()
                    TextBox2.SelectAll()
                    Exit Function
                End Try
                If MaxRunwayLengthDecimal < 0 Then
                    MaxRunwayLengthText = "The maximum runway length must be greater than zero." & vbCrLf & vbCrLf & "If you do not wish to specify a maximum runway length, then the Max Runway Length box should be left blank."
                    MsgBox(MaxRunwayLengthText)
                    TextBox2.Focus()
                    TextBox2.SelectAll()
                    Exit Function

                End If
            Else
                MaxRunwayChosen = False
            End If

            ' The minimum must be strictly smaller, so 1000 and 1000 are refused as well as 2000
            ' and 1000.
            If MinRunwayChosen And MaxRunwayChosen And MinRunwayLengthDecimal >= MaxRunwayLengthDecimal Then
                MsgBox("Maximum runway length must be greater than Minimum runway length")
                TextBox1.Focus()
                TextBox1.SelectAll()
                Exit Function
            End If

            ' Elevations may be negative, so only whether the text parses is checked, not its
            ' sign.
            If TextBox5.Text <> Nothing Then
                MaxElevationChosen = True

                Try
                    MaxElevationDecimal = CDbl(TextBox5.Text)
                Catch
                    MaxElevationText = "Enter a whole number value either less than zero, zero or greater than zero in the Max Elevation box." & vbCrLf & vbCrLf & "If you do not wish to specify a maximum elevation, then the box should be left blank."
                    MsgBox(MaxElevationText)
                    TextBox5.Focus()
                    TextBox5.SelectAll()
                    Exit Function
                End Try

            Else
                MaxElevationChosen = False
            End If

            If TextBox7.Text <> Nothing Then

                MinElevationChosen = True
                Try
                    MinElevationDecimal = CDbl(TextBox7.Text)
                Catch
                    MinElevationText = "Enter a whole number value either less than zero, zero or greater than zero in the Min Elevation box." & vbCrLf & vbCrLf & "If you do not wish to specify a minimum elevation, then the box should be left blank."
                    MsgBox(MinElevationText)
                    TextBox7.Focus()
                    TextBox7.SelectAll()
                    Exit Function

                End Try
            Else
                MinElevationChosen = False

            End If

            ' As with runways, equal minimum and maximum elevations are refused.
            If MinElevationChosen And MaxElevationChosen And MinElevationDecimal >= MaxElevationDecimal Then
                MsgBox("Maximum elevation must be greater than Minimum elevation")
                TextBox5.Focus()
                TextBox5.SelectAll()
                Exit Function
            End If

            ' Ticking any parking-type box switches on the Gates filter.
            If CheckBox13.Checked OrElse CheckBox2.Checked OrElse CheckBox3.Checked OrElse CheckBox4.Checked OrElse CheckBox5.Checked OrElse CheckBox6.Checked OrElse CheckBox7.Checked OrElse CheckBox8.Checked OrElse CheckBox9.Checked OrElse CheckBox10.Checked OrElse CheckBox11.Checked OrElse CheckBox12.Checked OrElse CheckBox14.Checked OrElse CheckBox15.Checked OrElse CheckBox16.Checked OrElse CheckBox17.Checked OrElse CheckBox18.Checked OrElse CheckBox19.Checked OrElse CheckBox20.Checked OrElse CheckBox21.Checked OrElse CheckBox22.Checked Then
                ParkingTypeChosen = True
            Else
                ParkingTypeChosen = False
            End If

            ' The country and state boxes are read in every mode except 3, whose filters ignore
            ' them. Empty text clears the selection and the placeholder text selects item 0. Any
            ' other text must match an item exactly through FindStringExact.
            If Mode <> 3 Then
                If ComboBox1.Text = Nothing Then
                    ComboBox1.SelectedIndex = -1
                ElseIf ComboBox1.Text = "Select a country (optional)" Then
                    ComboBox1.SelectedIndex = 0
                Else
                    Dim ValueReturned As Int16
                    ValueReturned = CShort(ComboBox1.FindStringExact(ComboBox1.Text))
                    If ValueReturned = -1 Then
                        MsgBox("‘" + ComboBox1.Text + "’ is not in the database of countries. Use the drop-down list to find the country you are looking for.")
                        ComboBox1.Focus()
                        Exit Function
                    Else
                        ComboBox1.SelectedIndex = ValueReturned
                    End If
                End If

                ' Item 0 is the placeholder, so only an index above 0 turns the country filter on.
                ' SelectedIndex -1 from an empty box also leaves it off.
                If ComboBox1.SelectedIndex > 0 Then

                    CountryChosen = True
                    CountrySelected = ComboBox1.SelectedItem.ToString

                Else

                    CountryChosen = False

                End If

                ' An ExcludedArray whose only element is empty counts as no list.
                If ExcludedArray.GetUpperBound(0) > 0 OrElse ExcludedArray(0) <> "" Then
                    CountryListChosen = True
                Else
                    CountryListChosen = False
                End If

                If ComboBox2.Text = Nothing Then
                    ComboBox2.SelectedIndex = -1
                ElseIf ComboBox2.Text = "Select a state or province (optional)" Then
                    ComboBox2.SelectedIndex = 0
                Else
                    Dim ValueReturned As Int16
                    ValueReturned = CShort(ComboBox2.FindStringExact(ComboBox2.Text))
                    If ValueReturned = -1 Then
                        MsgBox("‘" + ComboBox2.Text + "’ is not in the database of states and provinces. Use the drop-down list to find the state or province you are looking for.")
                        ComboBox2.Focus()
                        Exit Function
                    Else
                        ComboBox2.SelectedIndex = ValueReturned
                    End If
                End If

                ' The same rule applies to the state: index 0 or -1 leaves the state filter off.
                If ComboBox2.SelectedIndex > 0 Then

                    StateChosen = True
                    StateSelected = ComboBox2.SelectedItem.ToString

                Else

                    StateChosen = False

                End If

            End If

            ' Min and Max Distance are parsed here for new searches. They are parsed again below
            ' when the tolerance is set.
            If Mode <> 1 And Mode <> 3 And Mode <> 6 Then

                If TextBox6.Text <> Nothing Then
                    Try
                        MinDistance = CDbl(TextBox6.Text)
                    Catch
                        MinDistanceText = "The text you entered in the Min Distance box has not been recognised as a number. Enter a whole number of nautical miles either zero or greater than zero." & vbCrLf & vbCrLf & _
                            "If you do not wish to specify a minimum distance, then the box should be left blank."
                        MsgBox(MinDistanceText)
                        TextBox6.Focus()
                        TextBox6.SelectAll()
                        Exit Function
                    End Try
                End If

                If TextBox8.Text <> Nothing Then
                    Try
                        MaxDistance = CDbl(TextBox8.Text)
                    Catch
                        MaxDistanceText = "The text you entered in the Max Distance box has not been recognised as a number. Enter a whole number of nautical miles greater than zero." & vbCrLf & vbCrLf & _
                            "If you do not wish to specify a maximum distance, then the box should be left blank."
                        MsgBox(MaxDistanceText)
                        TextBox8.Focus()
                        TextBox8.SelectAll()
                        Exit Function
                    End Try
                End If

            End If

            If Mode <> 1 And Mode <> 3 And Mode <> 6 Then

                ' A compass point already covers a fixed sector, so it cannot be combined with Min
                ' or Max Heading, which shape the windows around a numeric heading.
                Select Case TextBox4.Text
                    Case "N", "NE", "E", "SE", "S", "SW", "W", "NW"
                        If TextBox9.Text <> Nothing OrElse TextBox10.Text <> Nothing Then
                            MsgBox("You cannot use both a point of the compass in the Heading box and at the same time a maximum or minimum heading. Do one or the other, but not both.")
                            TextBox4.Focus()
                            TextBox4.SelectAll()
                            Exit Function

                        End If

                End Select

            End If
        End If

        ' The lookup pass finds the origin row and, for a single leg or a reversed search, the
        ' destination row, and it stops as soon as every needed row is found. Random searches skip
        ' it because they need no origin.
        If Mode <> 6 Then

            For n = 0 To DataArray.GetUpperBound(0)

                If StartFound = False Then

                    ' Mode 0 matches StartID, which in a reversed search is the destination ID.
                    ' Its row supplies MagVar from column 6 (0 when empty) and the origin
                    ' coordinates from columns 9 and 10, and AlternateAirportIndex is reset to -1.
                    If Mode = 0 Then
                        If DataArray(n, 0) = StartID Then
                            StartAirportIndex = n 'Store the index value for the start airport data
                            AlternateAirportIndex = -1 'There is no Alternate so set the index value to -1
                            StartFound = True
                            If DataArray(n, 6) <> Nothing Then
                                MagVar = DataArray(n, 6) 'For magvar handling
                            Else
                                MagVar = 0
                            End If
                            strStartLat = DataArray(n, 9)
                            strStartLon = DataArray(n, 10)
                        End If
                    ElseIf Mode = 1 Or Mode = 3 Then
                        ' Alternates searches use the Alternate ID as the origin and record
                        ' AlternateAirportIndex. StartAirportIndex is left as the earlier search
                        ' set it.
                        If DataArray(n, 0) = Alternate Then
                            AlternateAirportIndex = n 'Store the index value for the Alternate airport data
                            StartFound = True
                            If DataArray(n, 6) <> Nothing Then
                                MagVar = DataArray(n, 6) 'For magvar handling
                            Else
                                MagVar = 0
                            End If
                            strStartLat = DataArray(n, 9)
                            strStartLon = DataArray(n, 10)
                        End If
                    ElseIf Mode = 2 Then
                        'Nearest search: there is no start airport in the database
                        StartFound = True
                        ' Mode 2 has no origin row, so no coordinates or MagVar are read here;
                        ' strStartLat, strStartLon and MagVar keep the values they already had.
                        StartAirportIndex = -1 'There is no Start Airport so set the index value to -1
                        AlternateAirportIndex = -1 'There is no Alternate so set the index value to -1
                    End If
                End If

                ' The destination row is sought only when a single leg or a reversed search needs
                ' it. EndAirportIndex is stored for modes 0 and 2 only. In a reversed mode 0
                ' search the origin and destination rows are the same row, because StartID is the
                ' destination ID.
                If EndFound = False And (ReverseFlag = True Or Reverse = True) Then

                    If DataArray(n, 0) = ComboBox5.Text Then
                        EndFound = True
                        If Mode = 0 Or Mode = 2 Then
                            EndAirportIndex = n 'Store the index value for the destination airport data
                        End If
                    End If
                End If

                ' Without ReverseFlag the loop can stop as soon as the origin is found; with it,
                ' both rows must be found. If the destination is never found the loop simply runs
                ' to the end.
                If StartFound = True AndAlso (EndFound = True Or ReverseFlag = False) Then
                    Exit For
                End If

            Next

            ' Only mode 0 reports a missing origin. A missing Alternate in modes 1 and 3 is not
            ' reported here.
            If StartFound = False And Mode = 0 Then
                MsgBox(StartID + " airport is not in the airport database")
                ComboBox4.Focus()
                ComboBox4.SelectAll()
                Exit Function
            End If

        End If

        ' The distance, tolerance and heading set-up applies only to filter scans, not to single
        ' legs or random picks.
        If Mode <> 6 Then
            If ReverseFlag = False Then

                If StartHere = False Then

                    ' An explicit Distance sets SpecifiedDistanceBoolean. Otherwise the target is
                    ' the midpoint of Min and Max Distance, so 100 and 300 give 200. StartHere
                    ' False means that one of these two sources is filled.
                    If TextBox3.Text <> Nothing Then
                        Distance = CDbl(TextBox3.Text)
                        SpecifiedDistanceBoolean = True
                    Else
                        Distance = (CDbl(TextBox6.Text) + CDbl(TextBox8.Text)) / 2
                        SpecifiedDistanceBoolean = False
                    End If

                    If Distance < 0 Then
                        Cursor = Cursors.Default
                        DistanceText = "The value in the Distance box must be greater than zero."
                        MsgBox(DistanceText)
                        TextBox3.Focus()
                        TextBox3.SelectAll()
                        Exit Function
                    End If
                End If

                ' MaxDistanceTolerance is the largest deviation a result may have. With a target
                ' distance it starts at half that distance. In a nearest-style search it is the
                ' Max Distance, or 12000 when that box is empty, and it acts as a search radius
                ' because the deviation then equals the distance from the origin.
                If StartHere = False Then
                    MaxDistanceTolerance = Distance / 2
                ElseIf TextBox8.Text <> Nothing Then
                    MaxDistanceTolerance = CDbl(TextBox8.Text)
                Else
                    MaxDistanceTolerance = 12000
                End If

                ' The tolerance widens so that the Min and Max Distance bounds fit inside it.
                ' Example: Distance 200 gives 100, and Min 50 raises it to 150. Max 300 gives a
                ' gap of 100, which is not larger, so 150 stays.
                If TextBox6.Text <> Nothing Then
                    MinDistance = CDbl(TextBox6.Text)
                    If StartHere = False And Distance - MinDistance > MaxDistanceTolerance Then
                        MaxDistanceTolerance = Distance - MinDistance
                    End If
                Else
                    MinDistance = 0
                End If

                If TextBox8.Text <> Nothing Then
                    MaxDistance = CDbl(TextBox8.Text)
                    If StartHere = False And MaxDistance - Distance > MaxDistanceTolerance Then
                        MaxDistanceTolerance = MaxDistance - Distance
                    End If
                Else
                    MaxDistance = 5000
                End If

                If TextBox4.Text <> Nothing Then

                    HeadingString = TextBox4.Text

                    ' In a reversed search headings are measured from the destination outwards, so
                    ' a heading requested towards the destination is turned to the opposite point;
                    ' NE becomes SW.
                    If Reverse = True Then
                        If HeadingString = "N" Then
                            HeadingString = "S"
                        ElseIf HeadingString = "NE" Then
                            HeadingString = "SW"
                        ElseIf HeadingString = "E" Then
                            HeadingString = "W"
                        ElseIf HeadingString = "SE" Then
                            HeadingString = "NW"
                        ElseIf HeadingString = "S" Then
                            HeadingString = "N"
                        ElseIf HeadingString = "SW" Then
                            HeadingString = "NE"
                        ElseIf HeadingString = "W" Then
                            HeadingString = "E"
                        ElseIf HeadingString = "NW" Then
                            HeadingString = "SE"
                        End If
                    End If

                    ' A numeric heading is turned round by 180 and brought back under 360, so 30
                    ' becomes 210 and 270 becomes 90. A compass letter makes CShort throw, and the
                    ' empty Catch leaves IntegerHeading at 0; the letter is handled by the Select
                    ' Case below instead.
                    Try
                        IntegerHeading = CShort(TextBox4.Text)
                        If Reverse = True Then
                            IntegerHeading = IntegerHeading + 180
                            If IntegerHeading >= 360 Then
                                IntegerHeading = IntegerHeading - 360
                            End If
                        End If
                    Catch
                    End Try

                End If

                ' Min and Max Heading are turned round the same way for reversed searches, so a
                ' window of 30 to 90 becomes 210 to 270.
                If TextBox9.Text <> Nothing Then
                    IntegerMinimumHeading = CShort(TextBox9.Text)
                    If Reverse = True Then
                        IntegerMinimumHeading = IntegerMinimumHeading + 180
                        If IntegerMinimumHeading >= 360 Then
                            IntegerMinimumHeading = IntegerMinimumHeading - 360
                        End If
                    End If
                End If
                If TextBox10.Text <> Nothing Then
                    IntegerMaximumHeading = CShort(TextBox10.Text)
                    If Reverse = True Then
                        IntegerMaximumHeading = IntegerMaximumHeading + 180
                        If IntegerMaximumHeading >= 360 Then
                            IntegerMaximumHeading = IntegerMaximumHeading - 360
                        End If
                    End If
                End If

                ' Alternates searches use no heading filter. With the main Heading box empty, Min
                ' and Max together give a fixed window, and no heading input at all gives 0 to 360
                ' in every window.
                If Mode = 1 Or Mode = 3 Then
                    VarHeading = False
                ElseIf TextBox4.Text = Nothing Then
                    If TextBox9.Text <> Nothing And TextBox10.Text <> Nothing Then
                        VarHeading = False
                        MaxHeading1 = IntegerMaximumHeading
                        MinHeading1 = IntegerMinimumHeading
                        MaxHeading2 = IntegerMaximumHeading
                        MinHeading2 = IntegerMinimumHeading
                        MaxHeading3 = IntegerMaximumHeading
                        MinHeading3 = IntegerMinimumHeading
                        MaxHeading4 = IntegerMaximumHeading
                        MinHeading4 = IntegerMinimumHeading
                        BaseHeading = (CShort(MaxHeading1 + MaxHeading2)) / 2
                        ' A maximum below the minimum means the window crosses north, so it is
                        ' split in two: Min 300 with Max 60 gives windows 0 to 60 and 300 to 360.
                        If MaxHeading1 < MinHeading1 Then
                            MaxHeading1 = IntegerMaximumHeading
                            MinHeading1 = 0
                            MaxHeading2 = 360
                            MinHeading2 = IntegerMinimumHeading
                            MaxHeading3 = IntegerMaximumHeading
                            MinHeading3 = 0
                            MaxHeading4 = 360
                            MinHeading4 = IntegerMinimumHeading
                            BaseHeading = (CShort(MaxHeading1 + MinHeading2)) / 2
                            If BaseHeading >= 180 Then
                                BaseHeading = BaseHeading - 180
                            Else
                                BaseHeading = BaseHeading + 180
                            End If
                        End If
                    Else
                        VarHeading = False
                        MaxHeading1 = 360
                        MinHeading1 = 0
                        MaxHeading2 = 360
                        MinHeading2 = 0
                        MaxHeading3 = 360
                        MinHeading3 = 0
                        MaxHeading4 = 360
                        MinHeading4 = 0
                    End If

                Else

                    ' Cardinal points take a 90 degree sector centred on the point: N becomes 0 to
                    ' 45 plus 315 to 360, and E becomes 45 to 135. Intercardinal points take the
                    ' quadrant between their two cardinals, so NE is 0 to 90.
                    Select Case HeadingString

                        Case "N"
                            VarHeading = False
                            MaxHeading1 = 45
                            MinHeading1 = 0
                            MaxHeading2 = 360
                            MinHeading2 = 315
                            MaxHeading3 = 45
                            MinHeading3 = 0
                            MaxHeading4 = 360
                            MinHeading4 = 315
                        Case "E"
                            VarHeading = False
                            MaxHeading1 = 135
                            MinHeading1 = 45
                            MaxHeading2 = 135
                            MinHeading2 = 45
                            MaxHeading3 = 135
                            MinHeading3 = 45
                            MaxHeading4 = 135
                            MinHeading4 = 45
                        Case "S"
                            VarHeading = False
                            MaxHeading1 = 225
                            MinHeading1 = 135
                            MaxHeading2 = 225
                            MinHeading2 = 135
                            MaxHeading3 = 225
                            MinHeading3 = 135
                            MaxHeading4 = 225
                            MinHeading4 = 135
                        Case "W"
                            VarHeading = False
                            MaxHeading1 = 315
                            MinHeading1 = 225
                            MaxHeading2 = 315
                            MinHeading2 = 225
                            MaxHeading3 = 315
                            MinHeading3 = 225
                            MaxHeading4 = 315
                            MinHeading4 = 225
                        Case "NE"
                            VarHeading = False
                            MaxHeading1 = 90
                            MinHeading1 = 0
                            MaxHeading2 = 90
                            MinHeading2 = 0
                            MaxHeading3 = 90
                            MinHeading3 = 0
                            MaxHeading4 = 90
                            MinHeading4 = 0
                        Case "SE"
                            VarHeading = False
                            MaxHeading1 = 180
                            MinHeading1 = 90
                            MaxHeading2 = 180
                            MinHeading2 = 90
                            MaxHeading3 = 180
                            MinHeading3 = 90
                            MaxHeading4 = 180
                            MinHeading4 = 90
                        Case "SW"
                            VarHeading = False
                            MaxHeading1 = 270
                            MinHeading1 = 180
                            MaxHeading2 = 270
                            MinHeading2 = 180
                            MaxHeading3 = 270
                            MinHeading3 = 180
                            MaxHeading4 = 270
                            MinHeading4 = 180
                        Case "NW"
                            VarHeading = False
                            MaxHeading1 = 360
                            MinHeading1 = 270
                            MaxHeading2 = 360
                            MinHeading2 = 270
                            MaxHeading3 = 360
                            MinHeading3 = 270
                            MaxHeading4 = 360
                            MinHeading4 = 270
                        ' A numeric heading switches on VarHeading. When StartHere is False,
                        ' results are then ranked by their distance from a target point along
                        ' BaseHeading, and the windows below only limit the spread on either side.
                        ' All windows start at 0 to 360, so a side left unset imposes no limit.
                        Case Else
                            Try
                                BaseHeading = IntegerHeading
                                VarHeading = True
                                If BaseHeading < 0 Or BaseHeading > 360 Then
                                    Cursor = Cursors.Default
                                    HeadingText = "In the Heading box, do one of the following three things:" & vbCrLf & vbCrLf & _
                                    "1. Either enter a number between 0 and 360 (due North can be entered as either 0 or 360)." & vbCrLf & vbCrLf & _
                                    "2. Or enter N, E, W, S, NE, SE, SW or NW." & vbCrLf & vbCrLf & _
                                    "3. Or you can leave the Heading box blank." & vbCrLf & vbCrLf & _
                                    "Do not use negative numbers. Do not use a degree sign or any other symbols or text." & vbCrLf & vbCrLf & _
                                    "See the Readme for details of how these options are treated by the program."
                                    MsgBox(HeadingText)
                                    TextBox4.Focus()
                                    TextBox4.SelectAll()
                                    Exit Function
                                End If
                            Catch
                                Cursor = Cursors.Default
                                HeadingText = "In the Heading box, do one of the following three things:" & vbCrLf & vbCrLf & _
                                "1. Either enter a number between 0 and 360 (due North can be entered as either 0 or 360)." & vbCrLf & vbCrLf & _
                                "2. Or enter N, E, W, S, NE, SE, SW or NW." & vbCrLf & vbCrLf & _
                                "3. Or you can leave the Heading box blank." & vbCrLf & vbCrLf & _
                                "Do not use negative numbers. Do not use a degree sign or any other symbols or text." & vbCrLf & vbCrLf & _
                                "See the Readme for details of how these options are treated by the program."
                                MsgBox(HeadingText)
                                TextBox4.Focus()
                                TextBox4.SelectAll()
                                Exit Function
                            End Try
                            MaxHeading1 = 360
                            MinHeading1 = 0
                            MaxHeading2 = 360
                            MinHeading2 = 0
                            MaxHeading3 = 360
                            MinHeading3 = 0
                            MaxHeading4 = 360
                            MinHeading4 = 0
                            ' Min Heading bounds the counter-clockwise side, with windows 1 and 3
                            ' running from Min up to BaseHeading. If BaseHeading is below Min,
                            ' that side crosses north: heading 20 with Min 330 gives 330 to 360
                            ' and 0 to 20.
                            If TextBox9.Text <> Nothing Then
                                MaxHeading1 = CShort(BaseHeading)
                                MinHeading1 = IntegerMinimumHeading
                                MaxHeading3 = CShort(BaseHeading)
                                MinHeading3 = IntegerMinimumHeading
                                If BaseHeading < MinHeading1 Then
                                    MaxHeading1 = 360
                                    MinHeading1 = IntegerMinimumHeading
                                    MaxHeading3 = CShort(BaseHeading)
                                    MinHeading3 = 0
                                End If
                            End If

                            ' Max Heading bounds the clockwise side, with windows 2 and 4 running
                            ' from BaseHeading up to Max. Heading 350 with Max 30 crosses north
                            ' and gives 350 to 360 and 0 to 30.
                            If TextBox10.Text <> Nothing Then
                                MaxHeading2 = IntegerMaximumHeading
                                MinHeading2 = CShort(BaseHeading)
                                MaxHeading4 = IntegerMaximumHeading
                                MinHeading4 = CShort(BaseHeading)
                                If BaseHeading > MaxHeading2 Then
                                    MaxHeading2 = 360
                                    MinHeading2 = CShort(BaseHeading)
                                    MaxHeading4 = IntegerMaximumHeading
                                    MinHeading4 = 0
                                End If
                            End If

                            ' Only a lone numeric heading in a nearest-style search uses the saved
                            ' HeadingTolerance, giving BaseHeading minus the tolerance up to
                            ' BaseHeading plus it. With a target distance the windows stay at 0 to
                            ' 360, and the ranking by distance from the target point does the
                            ' narrowing.
                            If TextBox9.Text = Nothing And TextBox10.Text = Nothing And VarHeading And StartHere Then
                                'general search criteria heading
                                MaxHeading1 = CShort(BaseHeading)
                                MinHeading1 = CShort(BaseHeading - My.Settings.HeadingTolerance)
                                MaxHeading3 = CShort(BaseHeading)
                                MinHeading3 = CShort(BaseHeading - My.Settings.HeadingTolerance)
                                ' A minimum below 0 crosses north: heading 10 and tolerance 20 give
                                ' 350–360 and 0–10.
                                If MinHeading1 < 0 Then
                                    MaxHeading1 = 360
                                    MinHeading1 = CShort(BaseHeading - My.Settings.HeadingTolerance + 360)
                                    MaxHeading3 = CShort(BaseHeading)
                                    MinHeading3 = 0
                                End If
                                MaxHeading2 = CShort(BaseHeading + My.Settings.HeadingTolerance)
                                MinHeading2 = CShort(BaseHeading)
                                MaxHeading4 = CShort(BaseHeading + My.Settings.HeadingTolerance)
                                MinHeading4 = CShort(BaseHeading)
                                ' A maximum above 360 crosses north: heading 350 and tolerance 20
                                ' give 350–360 and 0–10.
                                If MaxHeading2 > 360 Then
                                    MaxHeading2 = 360
                                    MinHeading2 = CShort(BaseHeading)
                                    MaxHeading4 = CShort(BaseHeading + My.Settings.HeadingTolerance - 360)
                                    MinHeading4 = 0
                                End If
                            End If

                    End Select

                End If

                ' The target point lies Distance nautical miles from the origin along BaseHeading.
                ' The call returns its latitude and longitude in a two-element array, and both are
                ' kept as strings for DistanceCalculator in the scan.
                If VarHeading = True Then
                    Dim TargetCoordinates(1) As Object
                    TargetCoordinates = CType(DestinationCoordinates.funcDetermineCoordinatesGivenRadialandDistance(strStartLat, strStartLon, BaseHeading, Distance), Object())
                    TargetLatString = TargetCoordinates(0)
                    TargetLonString = TargetCoordinates(1)
                End If

            End If
        End If

        ' From here the results window is prepared, except for random picks, which never show it.
        If Mode <> 6 Then

            'user has now hit the search go button

            ResultsAreOutResultsGrid = False 'set results are out to false until the grid has results written to it

            ' Settings are saved before the grid is cleared or shown.
            Call SaveSettings()

            If ResultsGridIsCreated = True Then

                Call ClearResultsGridAndForm()

                formResultsGrid.Focus()
                formResultsGrid.Refresh()

            Else

                formResultsGrid.Show()
                formResultsGrid.Refresh()

            End If

            ' The bar counts DataArray rows, and the scan below adds one per row, so the bar
            ' reaches its maximum when the scan ends.
            formResultsGrid.ProgressBar1.Maximum = DataArray.GetUpperBound(0) + 1
            formResultsGrid.ProgressBar1.Minimum = 0
            formResultsGrid.ProgressBar1.Value = 0

            If My.Settings.ProgressBarHide = False Then
                formResultsGrid.ProgressBar1.Visible = True
                formResultsGrid.Label9.Text = ""
                formResultsGrid.Label9.Visible = False
            Else
                formResultsGrid.ProgressBar1.Visible = False
                formResultsGrid.Label9.Text = "Searching ..."
                formResultsGrid.Label9.Update()
                formResultsGrid.Label9.Visible = True
            End If

            ' The grid buttons stay disabled until results have been written.
            formResultsGrid.Button1.Enabled = False
            formResultsGrid.Button2.Enabled = False

            ' StartAirport names the origin in the column titles and is the ID excluded from
            ' results. In a reversed search it is the destination typed by the user.
            If Mode = 0 Then
                StartAirport = StartID
            ElseIf Mode = 1 Or Mode = 3 Then
                StartAirport = Alternate
            Else
                StartAirport = "Current Position"
            End If

            ' Reversed searches label distances and headings as towards StartAirport, which
            ' matches the 180 degree turn given to headings in the scan.
            If Reverse = False Then
                formResultsGrid.DataGridView1.Columns(3).HeaderText = "Distance from " + StartAirport
                formResultsGrid.DataGridView1.Columns(4).HeaderText = "True Heading from " + StartAirport
                formResultsGrid.DataGridView1.Columns(11).HeaderText = "Mag Heading from " + StartAirport
                formResultsGrid.ToolStripMenuItem5.Text = "Find alternates for the selected airport using current criteria"
                formResultsGrid.ToolStripMenuItem12.Text = "Find alternates for the selected airport using widest criteria"
            Else
                formResultsGrid.DataGridView1.Columns(4).HeaderText = "True Heading to " + StartAirport
                formResultsGrid.DataGridView1.Columns(11).HeaderText = "Mag Heading to " + StartAirport
                formResultsGrid.DataGridView1.Columns(3).HeaderText = "Distance to " + StartAirport
                formResultsGrid.ToolStripMenuItem5.Text = "Find alternates for " & StartAirport & " using current criteria"
                formResultsGrid.ToolStripMenuItem12.Text = "Find alternates for " & StartAirport & " using widest criteria"
            End If

        End If

        Me.Cursor = Cursors.WaitCursor

        ' A single leg produces one line straight from the destination row, with no filtering.
        ' DistanceCalculator leaves the distance in dnm and the true heading in tcd, and the scan
        ' reads them the same way.
        If ReverseFlag = True Then

            n = EndAirportIndex

            Call DistanceAndBearing.DistanceCalculator(strStartLat, strStartLon, DataArray(n, 9), DataArray(n, 10))

            ' Each result line has 14 comma-separated fields. Later code reads field 8 as the
            ' deviation (still 0 on this path), field 9 as the distance, field 10 as the true
            ' heading and field 12 as the destination's column 6 value.
            ResultsText = DataArray(n, 0) & "," & DataArray(n, 1) & "," & DataArray(n, 2) & "," & DataArray(n, 3) & "," & DataArray(n, 4) & "," & DataArray(n, 5) & "," & DataArray(n, 33) & "," & DataArray(n, 34) & "," & DistanceDeviation & "," & DistanceAndBearing.dnm & "," & DistanceAndBearing.tcd & "," & DataArray(n, 36) & "," & DataArray(n, 6) & "," & DataArray(n, 37)

            ResultsCount = 1

        ElseIf ReverseFlag = False Then

            'goes through the whole of the database to find airports matching the criteria

            If Mode = 6 Then
                ' A random pick collects IDs in FoundArray, which is sized from half the DataArray
                ' row count.
                ReDim FoundArray(DataArray.GetUpperBound(0) / 2)
            End If

            For n = 0 To DataArray.GetUpperBound(0)

                ' Rows missing the ID, column 8, either coordinate or the column 12 runway length
                ' are skipped entirely, although the progress bar still advances for them.
                If DataArray(n, 0) <> Nothing And DataArray(n, 8) <> Nothing And DataArray(n, 9) <> Nothing And DataArray(n, 10) <> Nothing And DataArray(n, 12) <> Nothing Then

                    RunwayLengthString = DataArray(n, 12)

                    ' Rows for one airport are consecutive. The first row of each airport loads
                    ' its ID, country, state, coordinates and elevation, computes distance,
                    ' heading and deviation, and resets Rejected. Later rows of that airport only
                    ' get the per-row runway, size and type checks, and they keep the other
                    ' verdicts from the first row.
                    If n = 0 Or (n > 0 AndAlso DataArray(n, 0) <> DataArray(n - 1, 0)) Then

                        DestinationID = DataArray(n, 0)
                        DestinationCountry = DataArray(n, 1)
                        DestinationState = DataArray(n, 2)
                        LatString = DataArray(n, 9)
                        LonString = DataArray(n, 10)
                        DestinationElevation = DataArray(n, 5)

                        If Mode <> 6 Then

                            ' With a numeric heading and a target distance, the deviation is the
                            ' distance from the target point, so an airport at the right range but
                            ' off the heading ranks poorly. In a nearest-style search the
                            ' deviation is just the distance from the origin.
                            If VarHeading = True Then

                                If StartHere = False Then

                                    Call DistanceAndBearing.DistanceCalculator(strStartLat, strStartLon, LatString, LonString)

                                    StartDistance = DistanceAndBearing.dnm
                                    TrueHeading = DistanceAndBearing.tcd

                                    Call DistanceAndBearing.DistanceCalculator(TargetLatString, TargetLonString, LatString, LonString)

                                    DistanceDeviation = DistanceAndBearing.dnm

                                Else

                                    Call DistanceAndBearing.DistanceCalculator(strStartLat, strStartLon, LatString, LonString)

                                    StartDistance = DistanceAndBearing.dnm
                                    TrueHeading = DistanceAndBearing.tcd
                                    DistanceDeviation = DistanceAndBearing.dnm

                                End If

                            Else

                                ' Otherwise the deviation is how far the origin distance misses
                                ' Distance: an airport 230 miles away with Distance 200 deviates
                                ' by 30. When Distance was never set it is 0, so the deviation
                                ' equals the distance.
                                Call DistanceAndBearing.DistanceCalculator(strStartLat, strStartLon, LatString, LonString)

                                StartDistance = DistanceAndBearing.dnm
                                TrueHeading = DistanceAndBearing.tcd
                                DistanceDeviation = Math.Abs(Distance - DistanceAndBearing.dnm)

                            End If

                        End If

                        ' A new airport starts unrejected, and the filters below set Rejected when
                        ' it fails.
                        SameAirport = False
                        Rejected = False

                    Else

                        SameAirport = True

                    End If

                    ' A repeated row is skipped once its airport has been rejected or already
                    ' accepted, since acceptance also sets Rejected. The runway checks do not set
                    ' Rejected, so an airport that fails on one runway is tried again on its next
                    ' row. One suitable runway is therefore enough.
                    If Not (SameAirport And Rejected) Then

                        ' Runway limits are rechecked only when this row's length differs from the
                        ' previous row's; a repeated length keeps the last verdict. A missing or
                        ' unconvertible length passes.
                        If n = 0 Or (n > 0 AndAlso CShort(DataArray(n, 12)) <> CShort(DataArray(n - 1, 12))) Then

                            If MinRunwayChosen = True Then
                                If RunwayLengthString Is Nothing Then
                                    MinRunwayGood = True
                                Else
                                    Try
                                        If CInt(RunwayLengthString) >= MinRunwayLengthDecimal Then
                                            MinRunwayGood = True
                                        Else
                                            MinRunwayGood = False
                                        End If
                                    Catch ex As Exception
                                        MinRunwayGood = True
                                    End Try
                                End If
                            Else
                                MinRunwayGood = True
                            End If

                            If MaxRunwayChosen = True AndAlso Mode <> 3 Then
                                If RunwayLengthString Is Nothing Then
                                    MaxRunwayGood = True
                                Else
                                    Try
                                        If CInt(RunwayLengthString) <= MaxRunwayLengthDecimal Then
                                            MaxRunwayGood = True
                                        Else
                                            MaxRunwayGood = False
                                        End If
                                    Catch ex As Exception
                                        MaxRunwayGood = True
                                    End Try
                                End If
                            Else
                                MaxRunwayGood = True
                            End If

                        End If

                        ' Elevation limits are checked once per airport, and an elevation that
                        ' cannot be converted passes. Min elevation is ignored in mode 3.
                        If SameAirport = False And Rejected = False Then
                            If MaxElevationChosen = True Then
                                If DestinationElevation Is Nothing Then
                                    MaxElevationGood = True
                                Else
                                    Try
                                        If CInt(DestinationElevation) <= MaxElevationDecimal Then
                                            MaxElevationGood = True
                                        Else
                                            MaxElevationGood = False
                                            Rejected = True
                                        End If
                                    Catch ex As Exception
                                        MaxElevationGood = True
                                    End Try
                                End If
                            Else
                                MaxElevationGood = True
                            End If
                        End If

                        If SameAirport = False And Rejected = False Then
                            If MinElevationChosen = True AndAlso Mode <> 3 Then
                                If DestinationElevation Is Nothing Then
                                    MinElevationGood = True
                                Else
                                    Try
                                        If CInt(DestinationElevation) >= MinElevationDecimal Then
                                            MinElevationGood = True
                                        Else
                                            MinElevationGood = False
                                            Rejected = True
                                        End If
                                    Catch ex As Exception
                                        MinElevationGood = True
                                    End Try
                                End If
                            Else
                                MinElevationGood = True
                            End If
                        End If

                        ' The size filter runs for every row not yet rejected. It never sets
                        ' Rejected itself and fails only through SizeGood. An empty column 13, or
                        ' a value that cannot be compared, passes.
                        If Rejected = False Then
                            If DataArray(n, 13) <> Nothing Then
                                Try
                                    If RadioButton3.Checked = True AndAlso DataArray(n, 16) = True Then
                                        'RadioButton3 BIG
                                        SizeGood = True
                                    ElseIf RadioButton2.Checked = True AndAlso DataArray(n, 15) = True Then
                                        'RadioButton2 MEDIUM
                                        SizeGood = True
                                    ElseIf RadioButton1.Checked = True AndAlso DataArray(n, 14) = True Then
                                        'RadioButton1 SMALL
                                        SizeGood = True
                                    Else
                                        SizeGood = False
                                    End If
                                Catch ex As Exception
                                    SizeGood = True
                                End Try
                            Else
                                SizeGood = True
                            End If
                        End If

                        If SameAirport = False And Rejected = False Then

                            ' Alternates and random searches accept any heading.
                            If Mode = 1 Or Mode = 3 Or Mode = 6 Then

                                HeadingGood = True

                            ElseIf VarHeading = False Then

                                ' With fixed windows a heading passes if it lies in any one of the
                                ' four. With N selected, 350 passes through window 2 (315 to 360).
                                If TrueHeading <= MaxHeading1 And TrueHeading >= MinHeading1 Or TrueHeading <= MaxHeading2 And TrueHeading >= MinHeading2 Or TrueHeading <= MaxHeading3 And TrueHeading >= MinHeading3 Or TrueHeading <= MaxHeading4 And TrueHeading >= MinHeading4 Then
                                    HeadingGood = True
                                Else
                                    HeadingGood = False
                                    Rejected = True
                                End If

                            ElseIf TrueHeading > BaseHeading And Math.Abs(TrueHeading - BaseHeading) > 180 OrElse TrueHeading < BaseHeading And Math.Abs(TrueHeading - BaseHeading) > 180 Then

                                ' With VarHeading the side of BaseHeading is decided first, and a
                                ' difference over 180 means the heading lies on the other side
                                ' across north. BaseHeading 350 with heading 10 counts as
                                ' clockwise, so it is tested against windows 2 and 4, which with
                                ' Max 30 hold 350 to 360 and 0 to 30.
                                If TrueHeading > BaseHeading And Math.Abs(TrueHeading - BaseHeading) > 180 Then
                                    If TrueHeading <= MaxHeading1 And TrueHeading >= MinHeading1 Or TrueHeading <= MaxHeading3 And TrueHeading >= MinHeading3 Then
                                        HeadingGood = True
                                    Else
                                        HeadingGood = False
                                        Rejected = True
                                    End If
                                ElseIf TrueHeading < BaseHeading And Math.Abs(TrueHeading - BaseHeading) > 180 Then
                                    If TrueHeading <= MaxHeading2 And TrueHeading >= MinHeading2 Or TrueHeading <= MaxHeading4 And TrueHeading >= MinHeading4 Then
                                        HeadingGood = True
                                    Else
                                        HeadingGood = False
                                        Rejected = True
                                    End If
                                End If
                            ElseIf TrueHeading > BaseHeading Then
                                ' Without wrap-around, a heading above BaseHeading is on the
                                ' clockwise side and is tested against windows 2 and 4. A heading
                                ' below it is tested against windows 1 and 3, and an exact match
                                ' passes.
                                If TrueHeading <= MaxHeading2 And TrueHeading >= MinHeading2 Or TrueHeading <= MaxHeading4 And TrueHeading >= MinHeading4 Then
                                    HeadingGood = True
                                Else
                                    HeadingGood = False
                                    Rejected = True
                                End If
                            ElseIf TrueHeading < BaseHeading Then
                                If TrueHeading <= MaxHeading1 And TrueHeading >= MinHeading1 Or TrueHeading <= MaxHeading3 And TrueHeading >= MinHeading3 Then
                                    HeadingGood = True
                                Else
                                    HeadingGood = False
                                    Rejected = True
                                End If
                            ElseIf TrueHeading = BaseHeading Then
                                HeadingGood = True
                            End If

                        End If

                        If SameAirport = False And Rejected = False Then

                            ' Field 7 is the civil flag. An empty field passes, and alternates
                            ' searches skip this check.
                            If DataArray(n, 7) <> Nothing AndAlso Mode <> 3 Then
                                Try
                                    ' RadioButton7 accepts both kinds. RadioButton6 needs column 7
                                    ' False and RadioButton5 needs it True, and a value that
                                    ' cannot be compared passes.
                                    If RadioButton7.Checked = True Then 'CIVIL OR MILITARY
                                        CivilMilitaryGood = True
                                    ElseIf RadioButton6.Checked = True AndAlso DataArray(n, 7) = False Then 'MILITARY
                                        CivilMilitaryGood = True
                                    ElseIf RadioButton5.Checked = True AndAlso DataArray(n, 7) = True Then 'CIVIL
                                        CivilMilitaryGood = True
                                    Else
                                        CivilMilitaryGood = False
                                        Rejected = True
                                    End If
                                Catch ex As Exception
                                    CivilMilitaryGood = True
                                End Try
                            Else
                                CivilMilitaryGood = True
                            End If

                        End If

                        If SameAirport = False And Rejected = False Then

                            ' A chosen country must match by case-insensitive StrComp. The
                            ' exclusion list applies only when no single country is chosen, and
                            ' both rules are ignored in mode 3.
                            If CountryChosen = True AndAlso Mode <> 3 Then

                                If StrComp(CountrySelected, DestinationCountry, CompareMethod.Text) = 0 Then
                                    CountryGood = True
                                Else
                                    CountryGood = False
                                    Rejected = True
                                End If

                            ElseIf CountryListChosen = True AndAlso Mode <> 3 Then

                                ' With ExcludedArray in use, a destination is marked bad when its
                                ' country is listed, unless a chosen state matches it. Otherwise
                                ' CountryGood ends True.
                                For ExcludedIndex = 0 To ExcludedArray.GetUpperBound(0)
                                    If StrComp(ExcludedArray(ExcludedIndex), DestinationCountry, CompareMethod.Text) = 0 Then
                                        If StateChosen = True Then
                                            If StrComp(StateSelected, DestinationState, CompareMethod.Text) = 0 Then
                                                CountryGood = True
                                                Exit For
                                            Else
                                                CountryGood = False
                                                Rejected = True
                                                Exit For
                                            End If
                                        Else
                                            CountryGood = False
                                            Rejected = True
                                            Exit For
                                        End If
                                    End If
                                    CountryGood = True
                                Next

                            Else

                                CountryGood = True

                            End If

                            ' A chosen state is required in addition to any country rule, and it
                            ' too is compared case-insensitively.
                            If StateChosen = True AndAlso Mode <> 3 Then
                                If StrComp(StateSelected, DestinationState, CompareMethod.Text) = 0 Then
                                    StateGood = True
                                Else
                                    StateGood = False
                                    Rejected = True
                                End If
                            Else
                                StateGood = True
                            End If

                        End If

                        If SameAirport = False And Rejected = False Then
                            Try
                                ' Either runway-status box can apply on its own. With both ticked,
                                ' columns 19 and 20 must both be True. A value that cannot be
                                ' compared passes.
                                RunwayStatusGood = True
                                If CheckBox25.Checked And DataArray(n, 19) = False Then
                                    RunwayStatusGood = False
                                    Rejected = True
                                End If
                                If CheckBox26.Checked And DataArray(n, 20) = False Then
                                    RunwayStatusGood = False
                                    Rejected = True
                                End If
                            Catch
                                RunwayStatusGood = True
                            End Try
                        End If

                        If SameAirport = False And Rejected = False Then

                            ' The tower filter on field 35 is skipped for FS2002 and for
                            ' alternates searches.
                            If Sim = "FS2002" OrElse Mode = 3 Then
                                TowerGood = True
                            ElseIf RadioButton12.Checked = True Then ' can land on all airports
                                ' RadioButton12 accepts every airport. RadioButton10 needs column
                                ' 35 True and RadioButton11 needs it False.
                                TowerGood = True
                            ElseIf RadioButton10.Checked And DataArray(n, 35) = True Then
                                TowerGood = True
                            ElseIf RadioButton11.Checked And DataArray(n, 35) = False Then
                                TowerGood = True
                            Else
                                TowerGood = False
                                Rejected = True
                            End If

                        End If

                        If SameAirport = False And Rejected = False Then

                            ' The parking filter reads Gates, indexed by the DataArray row, and is
                            ' off for FS2002. Mode 3 lets through airports that fail it.
                            If Sim <> "FS2002" Then
                                If ParkingTypeChosen = False Then
                                    GatesGood = True
                                ElseIf ParkingTypeChosen And Gates(n) Then
                                    GatesGood = True
                                ElseIf Mode <> 3 Then
                                    GatesGood = False
                                    Rejected = True
                                Else
                                    GatesGood = True
                                End If
                            Else
                                GatesGood = True
                            End If

                        End If

                        If SameAirport = False And Rejected = False Then

                            ' The origin airport itself is never listed, except in random picks,
                            ' where StartAirport may still hold an earlier search's origin.
                            If DestinationID <> StartAirport Or Mode = 6 Then
                                NotStartAirport = True
                            Else
                                NotStartAirport = False
                                Rejected = True
                            End If

                        End If

                        If Rejected = False Then

                            ' CheckBox1 restricts results to rows whose column 18 is True, except
                            ' in mode 3. Like size, this is checked for each row and acts only
                            ' through its flag.
                            If CheckBox1.Checked = False OrElse CheckBox1.Checked And DataArray(n, 18) = True OrElse Mode = 3 Then
                                AirfieldTypeGood = True
                            Else
                                AirfieldTypeGood = False
                            End If

                        End If

                        If SameAirport = False And Rejected = False Then

                            ' Min and Max Distance bound the distance from the origin directly.
                            ' This applies only to new searches and only when the boxes are
                            ' filled.
                            DistanceGood = True
                            If Mode <> 1 And Mode <> 3 And Mode <> 6 Then
                                If TextBox6.Text <> Nothing AndAlso StartDistance < MinDistance Then
                                    DistanceGood = False
                                    Rejected = True
                                End If
                                If TextBox8.Text <> Nothing AndAlso StartDistance > MaxDistance Then
                                    DistanceGood = False
                                    Rejected = True
                                End If
                            End If

                        End If

                        ' An airport is accepted when it is not rejected, every flag holds and its
                        ' deviation is within the tolerance. In mode 6 neither the deviation nor
                        ' the tolerance is set, so both are 0 and the tolerance test passes.
                        If Rejected = False AndAlso DistanceDeviation <= MaxDistanceTolerance Then
                            If StateGood = True Then
                                If CountryGood = True Then
                                    If MinRunwayGood = True Then
                                        If MaxRunwayGood = True Then
                                            If MaxElevationGood = True Then
                                                If MinElevationGood = True Then
                                                    If SizeGood = True Then
                                                        If HeadingGood = True Then
                                                            If CivilMilitaryGood = True Then
                                                                If AirfieldTypeGood = True Then
                                                                    If NotStartAirport = True Then
                                                                        If DistanceGood = True Then
                                                                            If RunwayStatusGood = True Then
                                                                                If GatesGood = True Then
                                                                                    If TowerGood = True Then

                                                                                        If Mode <> 6 Then
                                                                                            ' When StartHere is False the last
                                                                                            ' DistanceCalculator call may have measured from the
                                                                                            ' target point. It is repeated from the origin so
                                                                                            ' that dnm and tcd describe the leg from the origin.
                                                                                            If StartHere = False Then
                                                                                                Call DistanceAndBearing.DistanceCalculator(strStartLat, strStartLon, DataArray(n, 9), DataArray(n, 10))
                                                                                            End If
                                                                                            ' For reversed searches the heading is turned round
                                                                                            ' so that it reads from the result towards the
                                                                                            ' destination: 30 becomes 210 and 200 becomes 20.
                                                                                            If Reverse = True Then
                                                                                                DistanceAndBearing.tcd = DistanceAndBearing.tcd + 180
                                                                                                If DistanceAndBearing.tcd >= 360 Then
                                                                                                    DistanceAndBearing.tcd = DistanceAndBearing.tcd - 360
                                                                                                End If
                                                                                            End If
                                                                                            FirstLine = DataArray(n, 0) & "," & DataArray(n, 1) & "," & DataArray(n, 2) & "," & DataArray(n, 3) & "," & DataArray(n, 4) & "," & DataArray(n, 5) & "," & DataArray(n, 33) & "," & DataArray(n, 34) & "," & DistanceDeviation & "," & DistanceAndBearing.dnm & "," & DistanceAndBearing.tcd & "," & DataArray(n, 36) & "," & DataArray(n, 6) & "," & DataArray(n, 37)
                                                                                            ' Lines are joined with CRLF into one string, which
                                                                                            ' a StringReader later splits again.
                                                                                            If ResultsCount = 0 Then
                                                                                                ResultsText = FirstLine
                                                                                            Else
                                                                                                ResultsText = ResultsText & vbCrLf & FirstLine
                                                                                            End If
                                                                                        Else
                                                                                            ' In mode 6 only the ID is kept, at the next free
                                                                                            ' FoundArray slot.
                                                                                            FoundArray(ResultsCount) = DataArray(n, 0)
                                                                                        End If

                                                                                        ' ResultsCount counts every accepted airport,
                                                                                        ' including ones later pushed out of the deviation
                                                                                        ' buffer, and it also sizes LinesArray.
                                                                                        ResultsCount = ResultsCount + 1

                                                                                        If Mode <> 6 Then

                                                                                            ' Until the buffer is full, each deviation is stored
                                                                                            ' in arrival order. After that the buffer is sorted,
                                                                                            ' a smaller deviation replaces the largest, and the
                                                                                            ' tolerance shrinks to the new largest, so later
                                                                                            ' airports must beat it. With 200 slots, a 201st
                                                                                            ' airport at 5 replaces a largest of 40, and the
                                                                                            ' tolerance drops to whatever is now largest, such
                                                                                            ' as 38.
                                                                                            If ResultsCount <= ResultsArraySize Then
                                                                                                ResultsArray(ResultsCount - 1) = DistanceDeviation
                                                                                            Else
                                                                                                'If the array is already full and this value is smaller than the highest recorded one,
                                                                                                'it replaces the highest and the recorded values are re-sorted
                                                                                                Array.Sort(ResultsArray)
                                                                                                If ResultsArray(ResultsArraySize - 1) > DistanceDeviation Then
                                                                                                    ResultsArray(ResultsArraySize - 1) = DistanceDeviation
                                                                                                    Array.Sort(ResultsArray)
                                                                                                    MaxDistanceTolerance = ResultsArray(ResultsArraySize - 1)
                                                                                                End If
                                                                                            End If

                                                                                        End If

                                                                                        ' This marks the airport as done, so its remaining
                                                                                        ' rows are skipped and it is listed only once.
                                                                                        Rejected = True

                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If

                End If

                'Increase the progress bar value.

                If Mode <> 6 Then
                    formResultsGrid.ProgressBar1.Value = formResultsGrid.ProgressBar1.Value + 1
                End If

            Next

        End If

        If Mode = 6 Then

            ' With no matches a message is shown. Otherwise one index from 0 to ResultsCount - 1
            ' is drawn: Rnd is at least 0 and below 1, so with 4 hits a Rnd of 0.99 gives
            ' Int(3.96) = 3.
            LowestIndex = 0
            HighestIndex = ResultsCount - 1

            If HighestIndex < 0 Then
                MsgBox("No airports matched your criteria.")
                Me.Cursor = Cursors.Default
            Else

                ' Randomize seeds Rnd from the system timer, so repeated picks differ.
                Randomize()

                RandomIndex = Int((HighestIndex - LowestIndex + 1) * Rnd() + LowestIndex)

                ' Caller 1 fills the start box and its button tooltip; any other value fills the
                ' destination box.
                If Caller = 1 Then

                    ComboBox4.Text = FoundArray(RandomIndex)

                    ToolStripButton5.ToolTipText = "Your most recent randon search for" & vbCrLf &
                        "a start airport was chosen from" & vbCrLf &
                        ResultsCount.ToString("N0") & " hits."

                Else

                    ComboBox5.Text = FoundArray(RandomIndex)

                    ToolStripButton6.ToolTipText = "Your most recent randon search for" & vbCrLf &
                    "a destination airport was chosen from" & vbCrLf &
                    ResultsCount.ToString("N0") & " hits."

                End If

                Me.Cursor = Cursors.Default

            End If

        Else

            ' With no results, ReDim to -1 rows gives an empty array. NumberOfLines then becomes 0
            ' and the no-results branch runs.
            ReDim LinesArray(ResultsCount - 1, Fields + 1)

            LoopCounter = 0

            Reader = New StringReader(ResultsText)

            Do

                LineString = Reader.ReadLine()

                If LineString Is Nothing Then Exit Do

                ' Each line is split back into its fields, in the same positions it was built
                ' with.
                TempArray = LineString.Split(","c)

                For LoopCounter2 = 0 To TempArray.GetUpperBound(0)
                    LinesArray(LoopCounter, LoopCounter2) = TempArray(LoopCounter2)
                Next

                LoopCounter += 1

            Loop

            ' The reader only wraps the results string, and closing it ends the parse.
            Reader.Close()

            NumberOfLines = LinesArray.GetUpperBound(0) + 1

            ' The grid is left empty, with its buttons re-enabled and a count of 0.
            If NumberOfLines = 0 Then
                formResultsGrid.ProgressBar1.Value = 0
                formResultsGrid.ProgressBar1.Visible = False
                formResultsGrid.Label9.Text = "No of results: 0"
                formResultsGrid.Label9.Visible = True
                formResultsGrid.Button1.Enabled = True
                formResultsGrid.Button2.Enabled = True
                MsgBox("No airports match your criteria")
                ComboBox4.Focus()
                Me.Cursor = Cursors.Default
            Else
                'all search results will now be written into ResultsSortedFull, lowest deviation first

                ResultsToShow = CInt(NumericUpDown1.Value)

                ' Fewer matches than requested shrink the display count to the number of matches.
                If NumberOfLines < NumericUpDown1.Value Then
                    ResultsToShow = NumberOfLines
                End If

                ' Columns 0 to Fields hold the parsed fields. Fields + 1 gets the magnetic
                ' heading, Fields + 2 the journey time, Fields + 3 the row number and Fields + 4 a
                ' False flag.
                ReDim ResultsSortedFull(ResultsToShow - 1, Fields + 4)

                ' A selection pass for each shown row picks the smallest deviation below the
                ' running minimum, copies that row and blanks it so it cannot be picked again.
                ' Blanked rows are passed over by the Nothing test. Deviations 12, 3 and 7 come
                ' out as 3, 7 and 12.
                For ResultCounter = 0 To ResultsToShow - 1

                    ' Starting from MaxDistanceTolerance leaves LoopCounter2 at 0 when no row
                    ' beats it. A single leg, whose deviation and tolerance are both 0, is taken
                    ' from row 0 in this way.
                    LowestDeviation = MaxDistanceTolerance
                    LoopCounter2 = 0

                    For LoopCounter = 0 To NumberOfLines - 1

                        If LinesArray(LoopCounter, 8) <> Nothing Then

                            If CDbl(LinesArray(LoopCounter, 8)) < LowestDeviation Then
                                LowestDeviation = CDbl(LinesArray(LoopCounter, 8))
                                LoopCounter2 = LoopCounter
                            End If

                        End If

                    Next

                    For FieldCounter = 0 To Fields
                        'Get first lowest value needed
                        ResultsSortedFull(ResultCounter, FieldCounter) = LinesArray(LoopCounter2, FieldCounter)
                        LinesArray(LoopCounter2, FieldCounter) = Nothing
                    Next

                    If Reverse = False Then
                        ' Magnetic heading is the true heading minus the start's MagVar, within 0
                        ' to 360: 100 and 5 give 95, 2 and 5 give 357.
                        ResultsSortedFull(ResultCounter, Fields + 1) = (CDbl(ResultsSortedFull(ResultCounter, 10)) - MagVar + 360) Mod 360
                    Else
                        ' For reversed searches the heading starts at the result airport. That
                        ' airport's own column 6 value (field 12) is therefore subtracted instead
                        ' of the origin's MagVar.
                        ResultsSortedFull(ResultCounter, Fields + 1) = (CDbl(ResultsSortedFull(ResultCounter, 10)) - CDbl(ResultsSortedFull(ResultCounter, 12)) + 360) Mod 360
                    End If

                    If TextBox11.Text <> Nothing Then

                        Try

                            ' CruiseTime is in hours: distance / speed, plus
                            ' extra minutes / 60. Example: 260 at 120 with 15 extra gives 2.1667 +
                            ' 0.25 = 2.4167, shown as "2 : 25". Text that cannot be parsed gives a
                            ' dash.
                            CruiseSpeed = CShort(TextBox11.Text)

                            If TextBox12.Text <> Nothing Then
                                CruiseTime = CDbl(ResultsSortedFull(ResultCounter, 9) / CruiseSpeed + CShort(TextBox12.Text) / 60)
                            Else
                                CruiseTime = CDbl(ResultsSortedFull(ResultCounter, 9) / CruiseSpeed)
                            End If

                            ' Hours are truncated and the remainder is turned into whole minutes,
                            ' padded to two digits, so 1.05 hours gives 3 minutes and shows as "1
                            ' : 03".
                            CruiseTimeHours = Int(CruiseTime)

                            CruiseTimeLeftOverHours = CruiseTime - CruiseTimeHours
                            CruiseTimeLeftOverMinutes = CruiseTimeLeftOverHours * 60
                            TotalMinutes = Int(CruiseTimeLeftOverMinutes)

                            If TotalMinutes < 10 Then
                                ResultsSortedFull(ResultCounter, Fields + 2) = CStr(CruiseTimeHours) & " : 0" & CStr(TotalMinutes)
                            Else
                                ResultsSortedFull(ResultCounter, Fields + 2) = CStr(CruiseTimeHours) & " : " & CStr(TotalMinutes)
                            End If

                        Catch

                            ResultsSortedFull(ResultCounter, Fields + 2) = "–"

                        End Try

                    Else

                        ResultsSortedFull(ResultCounter, Fields + 2) = "–"

                    End If

                    ' Row numbers start at 1, and they are rewritten after the grid ordering call
                    ' below.
                    ResultsSortedFull(ResultCounter, Fields + 3) = ResultCounter + 1
                    ResultsSortedFull(ResultCounter, Fields + 4) = False

                Next

                ' Nearest-style searches and searches with only Min and Max Distance call
                ' ColumnOrder with column 9, the distance from the origin. An explicit Distance
                ' uses column 8, the deviation. The row numbers are then rewritten from 1 upward
                ' in the array's resulting row order.
                If StartHere = True OrElse SpecifiedDistanceBoolean = False Then

                    Call formResultsGrid.ColumnOrder(9)

                    For LoopCounter = 0 To ResultsSortedFull.GetUpperBound(0)
                        ResultsSortedFull(LoopCounter, Fields + 3) = LoopCounter + 1
                    Next

                Else

                    Call formResultsGrid.ColumnOrder(8)

                    For LoopCounter = 0 To ResultsSortedFull.GetUpperBound(0)
                        ResultsSortedFull(LoopCounter, Fields + 3) = LoopCounter + 1
                    Next

                End If

                ' A mission keeps a single row, picked at random from the results and copied into
                ' a one-row array that replaces ResultsSortedFull.
                If Mission = True Then
                    Randomize()

                    Dim upperBound As Integer = ResultsSortedFull.GetUpperBound(0)
                    Dim lowerBound As Integer = 0

                    Dim randomNumber As Integer = Int((upperBound - lowerBound + 1) * Rnd() + lowerBound)

                    Dim ArrayToChoose(0 To 0, 0 To ResultsSortedFull.GetUpperBound(1)) As Object

                    For CounterMissionRand As Int16 = 0 To ResultsSortedFull.GetUpperBound(1)

                        ArrayToChoose(0, CounterMissionRand) = ResultsSortedFull(randomNumber, CounterMissionRand)

                    Next

                    ReDim ResultsSortedFull(0 To 0, 0 To ResultsSortedFull.GetUpperBound(1))
                    ResultsSortedFull = ArrayToChoose

                End If

                ' Empty cells show a dash. The last column, which holds the False flag, is left
                ' out of the loop.
                For I = 0 To ResultsSortedFull.GetUpperBound(0) 'read through the rows
                    For B = 0 To ResultsSortedFull.GetUpperBound(1) - 1 'for each row read through each column
                        If ResultsSortedFull(I, B) = Nothing Then 'if there is no data in the column
                            ResultsSortedFull(I, B) = "–"
                        End If
                    Next
                Next

                ' The deviation field only has meaning when a Distance was typed, so otherwise it
                ' is shown as a dash.
                If StartHere = True OrElse SpecifiedDistanceBoolean = False Then
                    For I = 0 To ResultsSortedFull.GetUpperBound(0)
                        ResultsSortedFull(I, 8) = "–"
                    Next
                End If

                ' The title of grid column 1 follows the kind of ranking used.
                If VarHeading = False Then
                    If StartHere = True Or SpecifiedDistanceBoolean = False Then
                        formResultsGrid.DataGridView1.Columns(1).HeaderText = "–"
                    Else
                        formResultsGrid.DataGridView1.Columns(1).HeaderText = "Deviation from Specified Distance"
                    End If
                Else
                    formResultsGrid.DataGridView1.Columns(1).HeaderText = "Distance from Target"
                End If

                ' Only new searches store their titles in the ColumnHead variables, so alternates
                ' searches leave them as the last new search set them.
                If Mode <> 1 And Mode <> 3 Then
                    ColumnHead1 = formResultsGrid.DataGridView1.Columns(1).HeaderText
                    ColumnHead3 = formResultsGrid.DataGridView1.Columns(3).HeaderText
                    ColumnHead4 = formResultsGrid.DataGridView1.Columns(4).HeaderText
                    ColumnHead11 = formResultsGrid.DataGridView1.Columns(11).HeaderText
                End If

                ' A grid column is hidden when every row holds a dash in the field checked for it:
                ' field 8 decides grid column 1, field 15 column 12, field 2 column 9, field 6
                ' column 13 and field 11 column 14. A column with data is shown only if its
                ' matching ColumnNHidden setting is False.
                If My.Settings.ResultsGridHideEmptyColumns = True Then
                    CheckResultsColumn = True

                    'First check the distance deviation column
                    For I = 0 To ResultsSortedFull.GetUpperBound(0) 'read through the rows
                        If ResultsSortedFull(I, 8) <> "–" Then
                            CheckResultsColumn = False
                            Exit For 'bail out as values are present so there is no need to hide the column
                        End If
                    Next I

                    If CheckResultsColumn = True Then 'if we get to the end of checking the column and no value was encountered
                        formResultsGrid.DataGridView1.Columns(1).Visible = False 'hide the column
                    Else
                        If My.Settings.Column1Hidden = False Then
                            formResultsGrid.DataGridView1.Columns(1).Visible = True
                        End If
                    End If

                    CheckResultsColumn = True

                    For I = 0 To ResultsSortedFull.GetUpperBound(0) 'read through the rows
                        If ResultsSortedFull(I, 15) <> "–" Then
                            CheckResultsColumn = False
                            Exit For
                        End If
                    Next I

                    If CheckResultsColumn = True Then
                        formResultsGrid.DataGridView1.Columns(12).Visible = False 'hide the column
                    Else
                        If My.Settings.Column12Hidden = False Then
                            formResultsGrid.DataGridView1.Columns(12).Visible = True
                        End If
                    End If

                    CheckResultsColumn = True

                    For I = 0 To ResultsSortedFull.GetUpperBound(0) 'read through the rows
                        If ResultsSortedFull(I, 2) <> "–" Then
                            CheckResultsColumn = False
                            Exit For
                        End If
                    Next I

                    If CheckResultsColumn = True Then
                        formResultsGrid.DataGridView1.Columns(9).Visible = False 'hide the column
                    Else
                        If My.Settings.Column9Hidden = False Then
                            formResultsGrid.DataGridView1.Columns(9).Visible = True
                        End If
                    End If

                    CheckResultsColumn = True

                    For I = 0 To ResultsSortedFull.GetUpperBound(0) 'read through the rows
                        If ResultsSortedFull(I, 6) <> "–" Then
                            CheckResultsColumn = False
                            Exit For
                        End If
                    Next I

                    If CheckResultsColumn = True Then
                        formResultsGrid.DataGridView1.Columns(13).Visible = False 'hide the column
                    Else
                        If My.Settings.Column13Hidden = False Then
                            formResultsGrid.DataGridView1.Columns(13).Visible = True
                        End If
                    End If

                    CheckResultsColumn = True

                    For I = 0 To ResultsSortedFull.GetUpperBound(0) 'read through the rows
                        If ResultsSortedFull(I, 11) <> "–" Then
                            CheckResultsColumn = False
                            Exit For
                        End If
                    Next I

                    If CheckResultsColumn = True Then
                        formResultsGrid.DataGridView1.Columns(14).Visible = False 'hide the column
                    Else
                        If My.Settings.Column14Hidden = False Then
                            formResultsGrid.DataGridView1.Columns(14).Visible = True
                        End If

                    End If

                Else
                    ' With hiding switched off, each column is shown unless its setting hides it.
                    ' A column whose setting is True keeps whatever visibility it already had.
                    If My.Settings.Column1Hidden = False Then
                        formResultsGrid.DataGridView1.Columns(1).Visible = True
                    End If

                    If My.Settings.Column12Hidden = False Then
                        formResultsGrid.DataGridView1.Columns(12).Visible = True
                    End If

                    If My.Settings.Column9Hidden = False Then
                        formResultsGrid.DataGridView1.Columns(9).Visible = True
                    End If

                    If My.Settings.Column13Hidden = False Then
                        formResultsGrid.DataGridView1.Columns(13).Visible = True
                    End If

                    If My.Settings.Column14Hidden = False Then
                        formResultsGrid.DataGridView1.Columns(14).Visible = True
                    End If

                End If

                ' Data goes to the grid only after every column of ResultsSortedFull is complete.
                Call FillColumnsWithData()

                ' Single legs and missions have one row, so rows auto-size to their content.
                ' Otherwise the single-line setting picks the menu text and RowHeight sets the row
                ' heights.
                If ReverseFlag = True OrElse Mission = True Then
                    formResultsGrid.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                Else

                    If My.Settings.ResultsGridSingleRowChosen = True Then
                        formResultsGrid.ToolStripMenuItem9.Text = "Show each result on multiple lines"
                    Else
                        formResultsGrid.ToolStripMenuItem9.Text = "Show each result on a single line"
                    End If

                    Call RowHeight()

                End If

                ' New searches keep a backup of their results, and alternates searches leave that
                ' backup untouched.
                If Mode <> 1 And Mode <> 3 Then
                    ResultsSortedFullBackup = ResultsSortedFull
                End If

                formResultsGrid.ProgressBar1.Value = 0
                formResultsGrid.ProgressBar1.Visible = False
                formResultsGrid.Button1.Enabled = True
                formResultsGrid.Button2.Enabled = True

                If Mission = False And ReverseFlag = False Then
                    formResultsGrid.Label9.Text = "Number of results: " + CStr(ResultsToShow)
                    formResultsGrid.Label9.Visible = True
                End If

                ' And binds tighter than Or, so a mission always hides the label, while a single
                ' leg hides it only when the progress-bar setting is on.
                If Mission = True Or ReverseFlag = True And My.Settings.ProgressBarHide = True Then
                    formResultsGrid.Label9.Text = ""
                    formResultsGrid.Label9.Visible = False
                End If

                formResultsGrid.DataGridView1.Focus()
                Call formResultsGrid.ContextMenus()
                ' ResultsAreOutResultsGrid is set True only now, after the grid is filled; it was
                ' cleared when the search began.
                ResultsAreOutResultsGrid = True
                formResultsGrid.ReinstateSelections()
                ' The grid's sort state is reset to ascending on column 0, which matches the row
                ' numbers just assigned.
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
                LastSortIndex(0) = 16
                LastSortIndex(1) = 0
                formResultsGrid.DataGridView1.Columns(0).HeaderCell.SortGlyphDirection = SortOrder.Ascending
                formResultsGrid.DataGridView1.AutoResizeColumnHeadersHeight()
                ' New and nearest searches clear the airport and flight info strings left by any
                ' earlier result.
                If Mode = 0 Or Mode = 2 Then
                    'This is a Search button search or a Nearest search
                    StartAirportInfoString = "" 'Erase the existing contents of the airport info strings
                    EndAirportInfoString = ""
                    AlternateAirportInfoString = ""
                    PrimaryFlightString = ""
                    SecondaryFlightString = ""
                    ReturnFlightString = ""
                End If

                Me.Cursor = Cursors.Default

            End If

        End If

    End Function

End Class
