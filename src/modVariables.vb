Option Strict On
Module modVariables
    Public FormIsLoaded As Boolean = False
    Public NoOfScenarios As Short
    Public ScenarioToBeEdited As Short


    Public Field As Short = 37 'Maximum field no. in the Data Array - starts at 0. "AppraochHeading is no. 37
    Public Fields As Short = 13 'Number of gridview columns
    Public SituationFields As Short = 56 'number of situational fields in the scenario array

    ''' <summary>
    ''' Declared after Field, so Field's value of 37 sets the upper bound here: columns 0 to 37, 38
    ''' in all. Changing Field later does not resize this array.
    ''' </summary>
    Public DataArray(0, Field) As Object
    ''' <summary>
    ''' SituationFields works the same way: 57 columns, 0 to 56. Row 0 is the only row until the
    ''' array is redimensioned, and ReDim Preserve can only change the last dimension.
    ''' </summary>
    Public ScenarioArray(0, SituationFields) As String

    Public AirportsArray(0, 5) As String
    Public NoOfAirports As Integer = 0

    Public SurfacesArray(0, 2) As String

    Public GatesArray(0, 7) As String
    Public NoOfGates As Integer = 0

    Public RunwaysArray(0, 12) As String 'ID, MagBrg, TrueBrg, Length,Surface, Opposite ID, Reciprocal heading, Number of Ends
    Public NoOfRunways As Integer = 0

    Public MilitaryArray() As String

    Public MagVar As Double

    ''' <summary>
    ''' Upper bound 30 gives 31 slots, 0 to 30, in both arrays.
    ''' </summary>
    Public StartArray(30) As String
    Public DestArray(30) As String
    Public airport As String

    Public ExcludedArray(0) As String
    Public FoundArray(0) As String

    Public Sim As String = ""

    Public ComboboxFlag As Boolean = False

    ''' <summary>
    ''' The Offset type sets how many bytes are read at the address: Integer reads 4 bytes, Long
    ''' reads 8.
    ''' </summary>
    Public MagVarFS As New FSUIPC.Offset(Of Integer)(&H2A0)
    Public LatFS As New FSUIPC.Offset(Of Long)(&H560)
    ''' <summary>
    ''' 0x568 is 0x560 plus 8, so the two Long offsets sit back to back. A wider type for LatFS
    ''' would overlap LonFS.
    ''' </summary>
    Public LonFS As New FSUIPC.Offset(Of Long)(&H568)
    Public FSUIPCError As String

    Public Caller As Short
    ''' <summary>
    ''' Upper bound 13 gives 14 columns, 0 to 13. The backup below is declared with the same shape.
    ''' </summary>
    Public ResultsSortedFull(0, 13) As Object
    Public ResultsSortedFullBackup(0, 13) As Object

    ''' <summary>
    ''' Two rows of 30 asterisks, then three line breaks, which leave two blank lines after the
    ''' second row.
    ''' </summary>
    Public Asterisks As String = "******************************" & vbCrLf & "******************************" & vbCrLf & vbCrLf & vbCrLf
    ''' <summary>
    ''' Upper bound 1 gives two slots, index 0 and index 1.
    ''' </summary>
    Public LastSortIndex(1) As Short 'stores no ID of the last sort operation per results grid

    Public PrimaryFlightString As String
    Public SecondaryFlightString As String
    Public ReturnFlightString As String
    Public StartAirportInfoString As String
    Public EndAirportInfoString As String
    Public AlternateAirportInfoString As String

    Public PrimaryFlightStringHTML As String
    Public SecondaryFlightStringHTML As String
    Public ReturnFlightStringHTML As String
    Public StartAirportInfoStringHTML As String
    Public EndAirportInfoStringHTML As String
    Public AlternateAirportInfoStringHTML As String

    Public AppPath As String

    Public GateString As String = "" 'Will be used by cboGates in the Lookup Form


    Public CB5Done As Boolean
    Public strStartLat As String
    Public strStartLon As String
    Public SpecifiedDistanceBoolean As Boolean
    Public CB4Done As Boolean
    Public FSIsActive As Boolean

    Public CruiseSpeed As Short

    Public surface As String

    Public ColumnOrderAscending_AirportID As Boolean
    Public Reverse As Boolean = False 'Tracks whether to sort acending or descending, used by SortOfGridNoLookup and SortGrid
    Public ReverseOriginal As Boolean = False
    Public ColumnOrderAscending_Bearing As Boolean
    Public ColumnOrderAscending_DistanceStart As Boolean
    Public ColumnOrderAscending_DistanceTarget As Boolean
    Public ColumnOrderAscending_Elevation As Boolean
    Public ColumnOrderAscending_FlyingTime As Boolean
    Public ColumnOrderAscending_MagHeading As Boolean
    Public ColumnOrderAscending_No As Boolean
    Public ColumnOrderAscending_Country As Boolean
    Public ColumnOrderAscending_StateProvince As Boolean
    Public ColumnOrderAscending_City As Boolean
    Public ColumnOrderAscending_AirportName As Boolean
    Public ColumnOrderAscending_Description As Boolean

    Public ColumnHead11 As String
    Public ColumnHead1 As String
    Public ColumnHead3 As String
    Public ColumnHead4 As String

    Public LastClicked As Short 'No of last clicked column
    Public ColumnClicked As Short 'No of just clicked column

    Public PaddingResultsGrid As Short = 3

    Public Position As Boolean 'Needed for CheckAirports procedure call - I need to kow whether we have been here before

    Public StartAirport As String
    Public StartAirportIndex As Integer 'Needed to find the Start Airport info in DataArray
    Public Alternate As String
    Public AlternateAirportIndex As Integer 'Needed to find the Alternate airport info in DataArray
    Public EndAirportIndex As Integer 'Needed to save the Primary Target or End Airport index number

    Public Mission As Boolean

    Public StartHere As Boolean

    Public DontCloseDown As Boolean = True

    Public ReadmeIsOpen As Boolean = False

    Public ResultsAreOutResultsGrid As Boolean = False

    Public ResultsAreOutLookup As Boolean = False

    Public ToolTipStart As String
    Public ToolTipDestination As String
    Public ResultsGridIsCreated As Boolean = False
    Public ResultsBrowserIsCreated As Boolean = False

    Public SelectedRowArray(0) As Boolean

    Public ResultsBrowserText As String
    Public ResultsBrowserHTML As String

End Module
