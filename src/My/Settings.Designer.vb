Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property FirstTimeOpen() As Boolean
            Get
                Return CType(Me("FirstTimeOpen"), Boolean)
            End Get
            Set
                Me("FirstTimeOpen") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property StartMax() As Boolean
            Get
                Return CType(Me("StartMax"), Boolean)
            End Get
            Set
                Me("StartMax") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property StartSizeWidth() As Integer
            Get
                Return CType(Me("StartSizeWidth"), Integer)
            End Get
            Set
                Me("StartSizeWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property StartSizeHeight() As Integer
            Get
                Return CType(Me("StartSizeHeight"), Integer)
            End Get
            Set
                Me("StartSizeHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property StartLocationX() As Integer
            Get
                Return CType(Me("StartLocationX"), Integer)
            End Get
            Set
                Me("StartLocationX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property StartLocationY() As Integer
            Get
                Return CType(Me("StartLocationY"), Integer)
            End Get
            Set
                Me("StartLocationY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property Sim() As Integer
            Get
                Return CType(Me("Sim"), Integer)
            End Get
            Set
                Me("Sim") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property StartCriteria() As Integer
            Get
                Return CType(Me("StartCriteria"), Integer)
            End Get
            Set
                Me("StartCriteria") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property StartSituation() As String
            Get
                Return CType(Me("StartSituation"), String)
            End Get
            Set
                Me("StartSituation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property DegreeDisplay() As Integer
            Get
                Return CType(Me("DegreeDisplay"), Integer)
            End Get
            Set
                Me("DegreeDisplay") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property FontAutoSize() As Boolean
            Get
                Return CType(Me("FontAutoSize"), Boolean)
            End Get
            Set
                Me("FontAutoSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property Surface() As Integer
            Get
                Return CType(Me("Surface"), Integer)
            End Get
            Set
                Me("Surface") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property CivilMilitary() As Integer
            Get
                Return CType(Me("CivilMilitary"), Integer)
            End Get
            Set
                Me("CivilMilitary") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property ControlTower() As Integer
            Get
                Return CType(Me("ControlTower"), Integer)
            End Get
            Set
                Me("ControlTower") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property RunwayStatusCL() As Boolean
            Get
                Return CType(Me("RunwayStatusCL"), Boolean)
            End Get
            Set
                Me("RunwayStatusCL") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property RunwayStatusCT() As Boolean
            Get
                Return CType(Me("RunwayStatusCT"), Boolean)
            End Get
            Set
                Me("RunwayStatusCT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property HasILS() As Boolean
            Get
                Return CType(Me("HasILS"), Boolean)
            End Get
            Set
                Me("HasILS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox13() As Boolean
            Get
                Return CType(Me("CheckBox13"), Boolean)
            End Get
            Set
                Me("CheckBox13") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox2() As Boolean
            Get
                Return CType(Me("CheckBox2"), Boolean)
            End Get
            Set
                Me("CheckBox2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox3() As Boolean
            Get
                Return CType(Me("CheckBox3"), Boolean)
            End Get
            Set
                Me("CheckBox3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox4() As Boolean
            Get
                Return CType(Me("CheckBox4"), Boolean)
            End Get
            Set
                Me("CheckBox4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox5() As Boolean
            Get
                Return CType(Me("CheckBox5"), Boolean)
            End Get
            Set
                Me("CheckBox5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox6() As Boolean
            Get
                Return CType(Me("CheckBox6"), Boolean)
            End Get
            Set
                Me("CheckBox6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox7() As Boolean
            Get
                Return CType(Me("CheckBox7"), Boolean)
            End Get
            Set
                Me("CheckBox7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox8() As Boolean
            Get
                Return CType(Me("CheckBox8"), Boolean)
            End Get
            Set
                Me("CheckBox8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox9() As Boolean
            Get
                Return CType(Me("CheckBox9"), Boolean)
            End Get
            Set
                Me("CheckBox9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox10() As Boolean
            Get
                Return CType(Me("CheckBox10"), Boolean)
            End Get
            Set
                Me("CheckBox10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox11() As Boolean
            Get
                Return CType(Me("CheckBox11"), Boolean)
            End Get
            Set
                Me("CheckBox11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox12() As Boolean
            Get
                Return CType(Me("CheckBox12"), Boolean)
            End Get
            Set
                Me("CheckBox12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox14() As Boolean
            Get
                Return CType(Me("CheckBox14"), Boolean)
            End Get
            Set
                Me("CheckBox14") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox15() As Boolean
            Get
                Return CType(Me("CheckBox15"), Boolean)
            End Get
            Set
                Me("CheckBox15") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox16() As Boolean
            Get
                Return CType(Me("CheckBox16"), Boolean)
            End Get
            Set
                Me("CheckBox16") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox17() As Boolean
            Get
                Return CType(Me("CheckBox17"), Boolean)
            End Get
            Set
                Me("CheckBox17") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox18() As Boolean
            Get
                Return CType(Me("CheckBox18"), Boolean)
            End Get
            Set
                Me("CheckBox18") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox19() As Boolean
            Get
                Return CType(Me("CheckBox19"), Boolean)
            End Get
            Set
                Me("CheckBox19") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox20() As Boolean
            Get
                Return CType(Me("CheckBox20"), Boolean)
            End Get
            Set
                Me("CheckBox20") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox21() As Boolean
            Get
                Return CType(Me("CheckBox21"), Boolean)
            End Get
            Set
                Me("CheckBox21") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CheckBox22() As Boolean
            Get
                Return CType(Me("CheckBox22"), Boolean)
            End Get
            Set
                Me("CheckBox22") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("25")> _
        Public Property NumberOfResults() As Integer
            Get
                Return CType(Me("NumberOfResults"), Integer)
            End Get
            Set
                Me("NumberOfResults") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AirportNameStart() As String
            Get
                Return CType(Me("AirportNameStart"), String)
            End Get
            Set
                Me("AirportNameStart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AirportNameEnd() As String
            Get
                Return CType(Me("AirportNameEnd"), String)
            End Get
            Set
                Me("AirportNameEnd") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property MinRunway() As String
            Get
                Return CType(Me("MinRunway"), String)
            End Get
            Set
                Me("MinRunway") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property MaxRunway() As String
            Get
                Return CType(Me("MaxRunway"), String)
            End Get
            Set
                Me("MaxRunway") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Distance() As String
            Get
                Return CType(Me("Distance"), String)
            End Get
            Set
                Me("Distance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Bearing() As String
            Get
                Return CType(Me("Bearing"), String)
            End Get
            Set
                Me("Bearing") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ElevationMax() As String
            Get
                Return CType(Me("ElevationMax"), String)
            End Get
            Set
                Me("ElevationMax") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ElevationMin() As String
            Get
                Return CType(Me("ElevationMin"), String)
            End Get
            Set
                Me("ElevationMin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property MinDistance() As String
            Get
                Return CType(Me("MinDistance"), String)
            End Get
            Set
                Me("MinDistance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Airport() As String
            Get
                Return CType(Me("Airport"), String)
            End Get
            Set
                Me("Airport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property MaxDistance() As String
            Get
                Return CType(Me("MaxDistance"), String)
            End Get
            Set
                Me("MaxDistance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property MinHeading() As String
            Get
                Return CType(Me("MinHeading"), String)
            End Get
            Set
                Me("MinHeading") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property MaxHeading() As String
            Get
                Return CType(Me("MaxHeading"), String)
            End Get
            Set
                Me("MaxHeading") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CruiseSpeed() As String
            Get
                Return CType(Me("CruiseSpeed"), String)
            End Get
            Set
                Me("CruiseSpeed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AddedTime() As String
            Get
                Return CType(Me("AddedTime"), String)
            End Get
            Set
                Me("AddedTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property DestinationAirport() As String
            Get
                Return CType(Me("DestinationAirport"), String)
            End Get
            Set
                Me("DestinationAirport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ComboChoiceCountry() As String
            Get
                Return CType(Me("ComboChoiceCountry"), String)
            End Get
            Set
                Me("ComboChoiceCountry") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ComboChoiceState() As String
            Get
                Return CType(Me("ComboChoiceState"), String)
            End Get
            Set
                Me("ComboChoiceState") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property UserComboBox1() As String
            Get
                Return CType(Me("UserComboBox1"), String)
            End Get
            Set
                Me("UserComboBox1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property UserComboBox2() As String
            Get
                Return CType(Me("UserComboBox2"), String)
            End Get
            Set
                Me("UserComboBox2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AirportArrayStart() As String
            Get
                Return CType(Me("AirportArrayStart"), String)
            End Get
            Set
                Me("AirportArrayStart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AirportArrayDestination() As String
            Get
                Return CType(Me("AirportArrayDestination"), String)
            End Get
            Set
                Me("AirportArrayDestination") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property FS9Path() As String
            Get
                Return CType(Me("FS9Path"), String)
            End Get
            Set
                Me("FS9Path") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property FSXPath() As String
            Get
                Return CType(Me("FSXPath"), String)
            End Get
            Set
                Me("FSXPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property FS2002Path() As String
            Get
                Return CType(Me("FS2002Path"), String)
            End Get
            Set
                Me("FS2002Path") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 8.25pt")> _
        Public Property FontInterface() As Global.System.Drawing.Font
            Get
                Return CType(Me("FontInterface"), Global.System.Drawing.Font)
            End Get
            Set
                Me("FontInterface") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 8.25pt")> _
        Public Property FontInterfaceDefault() As Global.System.Drawing.Font
            Get
                Return CType(Me("FontInterfaceDefault"), Global.System.Drawing.Font)
            End Get
            Set
                Me("FontInterfaceDefault") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9pt")> _
        Public Property FontResultsGrid() As Global.System.Drawing.Font
            Get
                Return CType(Me("FontResultsGrid"), Global.System.Drawing.Font)
            End Get
            Set
                Me("FontResultsGrid") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9pt")> _
        Public Property FontResultsGridDefault() As Global.System.Drawing.Font
            Get
                Return CType(Me("FontResultsGridDefault"), Global.System.Drawing.Font)
            End Get
            Set
                Me("FontResultsGridDefault") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property FontSame() As Boolean
            Get
                Return CType(Me("FontSame"), Boolean)
            End Get
            Set
                Me("FontSame") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("9")> _
        Public Property FontSize() As Integer
            Get
                Return CType(Me("FontSize"), Integer)
            End Get
            Set
                Me("FontSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property FirstTimeUse() As Boolean
            Get
                Return CType(Me("FirstTimeUse"), Boolean)
            End Get
            Set
                Me("FirstTimeUse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("30")> _
        Public Property Column0Width() As Integer
            Get
                Return CType(Me("Column0Width"), Integer)
            End Get
            Set
                Me("Column0Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Column0Index() As Integer
            Get
                Return CType(Me("Column0Index"), Integer)
            End Get
            Set
                Me("Column0Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column0Hidden() As Boolean
            Get
                Return CType(Me("Column0Hidden"), Boolean)
            End Get
            Set
                Me("Column0Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property Column1Width() As Integer
            Get
                Return CType(Me("Column1Width"), Integer)
            End Get
            Set
                Me("Column1Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property Column1Index() As Integer
            Get
                Return CType(Me("Column1Index"), Integer)
            End Get
            Set
                Me("Column1Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column1Hidden() As Boolean
            Get
                Return CType(Me("Column1Hidden"), Boolean)
            End Get
            Set
                Me("Column1Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property Column2Width() As Integer
            Get
                Return CType(Me("Column2Width"), Integer)
            End Get
            Set
                Me("Column2Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property Column2Index() As Integer
            Get
                Return CType(Me("Column2Index"), Integer)
            End Get
            Set
                Me("Column2Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column2Hidden() As Boolean
            Get
                Return CType(Me("Column2Hidden"), Boolean)
            End Get
            Set
                Me("Column2Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property Column3Width() As Integer
            Get
                Return CType(Me("Column3Width"), Integer)
            End Get
            Set
                Me("Column3Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property Column3Index() As Integer
            Get
                Return CType(Me("Column3Index"), Integer)
            End Get
            Set
                Me("Column3Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column3Hidden() As Boolean
            Get
                Return CType(Me("Column3Hidden"), Boolean)
            End Get
            Set
                Me("Column3Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property Column4Width() As Integer
            Get
                Return CType(Me("Column4Width"), Integer)
            End Get
            Set
                Me("Column4Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("6")> _
        Public Property Column4Index() As Integer
            Get
                Return CType(Me("Column4Index"), Integer)
            End Get
            Set
                Me("Column4Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column4Hidden() As Boolean
            Get
                Return CType(Me("Column4Hidden"), Boolean)
            End Get
            Set
                Me("Column4Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property Column5Width() As Integer
            Get
                Return CType(Me("Column5Width"), Integer)
            End Get
            Set
                Me("Column5Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("8")> _
        Public Property Column5Index() As Integer
            Get
                Return CType(Me("Column5Index"), Integer)
            End Get
            Set
                Me("Column5Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column5Hidden() As Boolean
            Get
                Return CType(Me("Column5Hidden"), Boolean)
            End Get
            Set
                Me("Column5Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("200")> _
        Public Property Column6Width() As Integer
            Get
                Return CType(Me("Column6Width"), Integer)
            End Get
            Set
                Me("Column6Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("10")> _
        Public Property Column6Index() As Integer
            Get
                Return CType(Me("Column6Index"), Integer)
            End Get
            Set
                Me("Column6Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column6Hidden() As Boolean
            Get
                Return CType(Me("Column6Hidden"), Boolean)
            End Get
            Set
                Me("Column6Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property Column7Width() As Integer
            Get
                Return CType(Me("Column7Width"), Integer)
            End Get
            Set
                Me("Column7Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property Column7Index() As Integer
            Get
                Return CType(Me("Column7Index"), Integer)
            End Get
            Set
                Me("Column7Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column7Hidden() As Boolean
            Get
                Return CType(Me("Column7Hidden"), Boolean)
            End Get
            Set
                Me("Column7Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property Column8Width() As Integer
            Get
                Return CType(Me("Column8Width"), Integer)
            End Get
            Set
                Me("Column8Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("13")> _
        Public Property Column8Index() As Integer
            Get
                Return CType(Me("Column8Index"), Integer)
            End Get
            Set
                Me("Column8Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column8Hidden() As Boolean
            Get
                Return CType(Me("Column8Hidden"), Boolean)
            End Get
            Set
                Me("Column8Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property Column9Width() As Integer
            Get
                Return CType(Me("Column9Width"), Integer)
            End Get
            Set
                Me("Column9Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("14")> _
        Public Property Column9Index() As Integer
            Get
                Return CType(Me("Column9Index"), Integer)
            End Get
            Set
                Me("Column9Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column9Hidden() As Boolean
            Get
                Return CType(Me("Column9Hidden"), Boolean)
            End Get
            Set
                Me("Column9Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property Column10Width() As Integer
            Get
                Return CType(Me("Column10Width"), Integer)
            End Get
            Set
                Me("Column10Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("15")> _
        Public Property Column10Index() As Integer
            Get
                Return CType(Me("Column10Index"), Integer)
            End Get
            Set
                Me("Column10Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column10Hidden() As Boolean
            Get
                Return CType(Me("Column10Hidden"), Boolean)
            End Get
            Set
                Me("Column10Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property Column11Width() As Integer
            Get
                Return CType(Me("Column11Width"), Integer)
            End Get
            Set
                Me("Column11Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("7")> _
        Public Property Column11Index() As Integer
            Get
                Return CType(Me("Column11Index"), Integer)
            End Get
            Set
                Me("Column11Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column11Hidden() As Boolean
            Get
                Return CType(Me("Column11Hidden"), Boolean)
            End Get
            Set
                Me("Column11Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property Column12Width() As Integer
            Get
                Return CType(Me("Column12Width"), Integer)
            End Get
            Set
                Me("Column12Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("9")> _
        Public Property Column12Index() As Integer
            Get
                Return CType(Me("Column12Index"), Integer)
            End Get
            Set
                Me("Column12Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column12Hidden() As Boolean
            Get
                Return CType(Me("Column12Hidden"), Boolean)
            End Get
            Set
                Me("Column12Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("150")> _
        Public Property Column13Width() As Integer
            Get
                Return CType(Me("Column13Width"), Integer)
            End Get
            Set
                Me("Column13Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("11")> _
        Public Property Column13Index() As Integer
            Get
                Return CType(Me("Column13Index"), Integer)
            End Get
            Set
                Me("Column13Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column13Hidden() As Boolean
            Get
                Return CType(Me("Column13Hidden"), Boolean)
            End Get
            Set
                Me("Column13Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("150")> _
        Public Property Column14Width() As Integer
            Get
                Return CType(Me("Column14Width"), Integer)
            End Get
            Set
                Me("Column14Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("12")> _
        Public Property Column14Index() As Integer
            Get
                Return CType(Me("Column14Index"), Integer)
            End Get
            Set
                Me("Column14Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column14Hidden() As Boolean
            Get
                Return CType(Me("Column14Hidden"), Boolean)
            End Get
            Set
                Me("Column14Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("150")> _
        Public Property Column15Width() As Integer
            Get
                Return CType(Me("Column15Width"), Integer)
            End Get
            Set
                Me("Column15Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("4")> _
        Public Property Column15Index() As Integer
            Get
                Return CType(Me("Column15Index"), Integer)
            End Get
            Set
                Me("Column15Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Column15Hidden() As Boolean
            Get
                Return CType(Me("Column15Hidden"), Boolean)
            End Get
            Set
                Me("Column15Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property StartMax2() As Boolean
            Get
                Return CType(Me("StartMax2"), Boolean)
            End Get
            Set
                Me("StartMax2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property StartLocationX2() As Integer
            Get
                Return CType(Me("StartLocationX2"), Integer)
            End Get
            Set
                Me("StartLocationX2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property StartLocationY2() As Integer
            Get
                Return CType(Me("StartLocationY2"), Integer)
            End Get
            Set
                Me("StartLocationY2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property StartSizeWidth2() As Integer
            Get
                Return CType(Me("StartSizeWidth2"), Integer)
            End Get
            Set
                Me("StartSizeWidth2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property StartSizeHeight2() As Integer
            Get
                Return CType(Me("StartSizeHeight2"), Integer)
            End Get
            Set
                Me("StartSizeHeight2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property StartMax3() As Boolean
            Get
                Return CType(Me("StartMax3"), Boolean)
            End Get
            Set
                Me("StartMax3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ResultsGridSingleRow() As Boolean
            Get
                Return CType(Me("ResultsGridSingleRow"), Boolean)
            End Get
            Set
                Me("ResultsGridSingleRow") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ResultsGridSingleRowChosen() As Boolean
            Get
                Return CType(Me("ResultsGridSingleRowChosen"), Boolean)
            End Get
            Set
                Me("ResultsGridSingleRowChosen") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ResultsGridHideEmptyColumns() As Boolean
            Get
                Return CType(Me("ResultsGridHideEmptyColumns"), Boolean)
            End Get
            Set
                Me("ResultsGridHideEmptyColumns") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ProgressBarHide() As Boolean
            Get
                Return CType(Me("ProgressBarHide"), Boolean)
            End Get
            Set
                Me("ProgressBarHide") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property FirstTimeUseLookup() As Boolean
            Get
                Return CType(Me("FirstTimeUseLookup"), Boolean)
            End Get
            Set
                Me("FirstTimeUseLookup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("30")> _
        Public Property LookupColumn0Width() As Integer
            Get
                Return CType(Me("LookupColumn0Width"), Integer)
            End Get
            Set
                Me("LookupColumn0Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LookupColumn0Index() As Integer
            Get
                Return CType(Me("LookupColumn0Index"), Integer)
            End Get
            Set
                Me("LookupColumn0Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LookupColumn0Hidden() As Boolean
            Get
                Return CType(Me("LookupColumn0Hidden"), Boolean)
            End Get
            Set
                Me("LookupColumn0Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("90")> _
        Public Property LookupColumn1Width() As Integer
            Get
                Return CType(Me("LookupColumn1Width"), Integer)
            End Get
            Set
                Me("LookupColumn1Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property LookupColumn1Index() As Integer
            Get
                Return CType(Me("LookupColumn1Index"), Integer)
            End Get
            Set
                Me("LookupColumn1Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LookupColumn1Hidden() As Boolean
            Get
                Return CType(Me("LookupColumn1Hidden"), Boolean)
            End Get
            Set
                Me("LookupColumn1Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("90")> _
        Public Property LookupColumn2Width() As Integer
            Get
                Return CType(Me("LookupColumn2Width"), Integer)
            End Get
            Set
                Me("LookupColumn2Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property LookupColumn2Index() As Integer
            Get
                Return CType(Me("LookupColumn2Index"), Integer)
            End Get
            Set
                Me("LookupColumn2Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LookupColumn2Hidden() As Boolean
            Get
                Return CType(Me("LookupColumn2Hidden"), Boolean)
            End Get
            Set
                Me("LookupColumn2Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("90")> _
        Public Property LookupColumn3Width() As Integer
            Get
                Return CType(Me("LookupColumn3Width"), Integer)
            End Get
            Set
                Me("LookupColumn3Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property LookupColumn3Index() As Integer
            Get
                Return CType(Me("LookupColumn3Index"), Integer)
            End Get
            Set
                Me("LookupColumn3Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LookupColumn3Hidden() As Boolean
            Get
                Return CType(Me("LookupColumn3Hidden"), Boolean)
            End Get
            Set
                Me("LookupColumn3Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("90")> _
        Public Property LookupColumn4Width() As Integer
            Get
                Return CType(Me("LookupColumn4Width"), Integer)
            End Get
            Set
                Me("LookupColumn4Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("4")> _
        Public Property LookupColumn4Index() As Integer
            Get
                Return CType(Me("LookupColumn4Index"), Integer)
            End Get
            Set
                Me("LookupColumn4Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LookupColumn4Hidden() As Boolean
            Get
                Return CType(Me("LookupColumn4Hidden"), Boolean)
            End Get
            Set
                Me("LookupColumn4Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("180")> _
        Public Property LookupColumn5Width() As Integer
            Get
                Return CType(Me("LookupColumn5Width"), Integer)
            End Get
            Set
                Me("LookupColumn5Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property LookupColumn5Index() As Integer
            Get
                Return CType(Me("LookupColumn5Index"), Integer)
            End Get
            Set
                Me("LookupColumn5Index") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LookupColumn5Hidden() As Boolean
            Get
                Return CType(Me("LookupColumn5Hidden"), Boolean)
            End Get
            Set
                Me("LookupColumn5Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ToolTipsEnabled() As Boolean
            Get
                Return CType(Me("ToolTipsEnabled"), Boolean)
            End Get
            Set
                Me("ToolTipsEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ToolTipsDelay() As Integer
            Get
                Return CType(Me("ToolTipsDelay"), Integer)
            End Get
            Set
                Me("ToolTipsDelay") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("10")> _
        Public Property ToolTipsDuration() As Integer
            Get
                Return CType(Me("ToolTipsDuration"), Integer)
            End Get
            Set
                Me("ToolTipsDuration") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ToolTipsEnabledAirportInfo() As Boolean
            Get
                Return CType(Me("ToolTipsEnabledAirportInfo"), Boolean)
            End Get
            Set
                Me("ToolTipsEnabledAirportInfo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ToolTipsDelayAirportInfo() As Integer
            Get
                Return CType(Me("ToolTipsDelayAirportInfo"), Integer)
            End Get
            Set
                Me("ToolTipsDelayAirportInfo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("30")> _
        Public Property ToolTipsDurationAirportInfo() As Integer
            Get
                Return CType(Me("ToolTipsDurationAirportInfo"), Integer)
            End Get
            Set
                Me("ToolTipsDurationAirportInfo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("20")> _
        Public Property HeadingTolerance() As Integer
            Get
                Return CType(Me("HeadingTolerance"), Integer)
            End Get
            Set
                Me("HeadingTolerance") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("100")> _
        Public Property MaxResults() As Integer
            Get
                Return CType(Me("MaxResults"), Integer)
            End Get
            Set
                Me("MaxResults") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ExcludedCountries() As String
            Get
                Return CType(Me("ExcludedCountries"), String)
            End Get
            Set
                Me("ExcludedCountries") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property UserCriteriaDefined() As Boolean
            Get
                Return CType(Me("UserCriteriaDefined"), Boolean)
            End Get
            Set
                Me("UserCriteriaDefined") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SaveAirportDetailsPath() As String
            Get
                Return CType(Me("SaveAirportDetailsPath"), String)
            End Get
            Set
                Me("SaveAirportDetailsPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SaveAirportDetailsFileName() As String
            Get
                Return CType(Me("SaveAirportDetailsFileName"), String)
            End Get
            Set
                Me("SaveAirportDetailsFileName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SaveAirportDetailsBrowsePath() As String
            Get
                Return CType(Me("SaveAirportDetailsBrowsePath"), String)
            End Get
            Set
                Me("SaveAirportDetailsBrowsePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("AFB,AAF,ANGB,ARB,NAS,NAF,NAWS,MCAS,MCAF,NOLF,RAF,RNAS,CFB,Army,Navy,Naval,Military")> _
        Public Property MilitaryUser() As String
            Get
                Return CType(Me("MilitaryUser"), String)
            End Get
            Set
                Me("MilitaryUser") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Asphalt,Hard,Bituminous,Hard,Concrete,Hard,Macadam,Hard,Tarmac,Hard,Brick,Hard,Planks,Hard,Steel Mats,Hard,Coral,Soft,Dirt,Soft,Grass,Soft,Gravel,Soft,Clay,Soft,Sand,Soft,Shale,Soft,Snow,Soft,Ice,Soft,Oil Treated,Soft,Water,Water,Unknown,Unknown")> _
        Public Property SurfacesUser() As String
            Get
                Return CType(Me("SurfacesUser"), String)
            End Get
            Set
                Me("SurfacesUser") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Civil")> _
        Public Property DescCivil() As String
            Get
                Return CType(Me("DescCivil"), String)
            End Get
            Set
                Me("DescCivil") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Military")> _
        Public Property DescMilitary() As String
            Get
                Return CType(Me("DescMilitary"), String)
            End Get
            Set
                Me("DescMilitary") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("8000")> _
        Public Property DescSizeBoundaryLarge() As Integer
            Get
                Return CType(Me("DescSizeBoundaryLarge"), Integer)
            End Get
            Set
                Me("DescSizeBoundaryLarge") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5000")> _
        Public Property DescSizeBoundaryMedium() As Integer
            Get
                Return CType(Me("DescSizeBoundaryMedium"), Integer)
            End Get
            Set
                Me("DescSizeBoundaryMedium") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("2500")> _
        Public Property DescSizeBoundarySmall() As Integer
            Get
                Return CType(Me("DescSizeBoundarySmall"), Integer)
            End Get
            Set
                Me("DescSizeBoundarySmall") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Very large")> _
        Public Property DescSizeDescVeryLarge() As String
            Get
                Return CType(Me("DescSizeDescVeryLarge"), String)
            End Get
            Set
                Me("DescSizeDescVeryLarge") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Large")> _
        Public Property DescSizeDescLarge() As String
            Get
                Return CType(Me("DescSizeDescLarge"), String)
            End Get
            Set
                Me("DescSizeDescLarge") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Medium")> _
        Public Property DescSizeDescMedium() As String
            Get
                Return CType(Me("DescSizeDescMedium"), String)
            End Get
            Set
                Me("DescSizeDescMedium") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Small")> _
        Public Property DescSizeDescSmall() As String
            Get
                Return CType(Me("DescSizeDescSmall"), String)
            End Get
            Set
                Me("DescSizeDescSmall") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("50")> _
        Public Property DescActivityBoundaryBusy() As Short
            Get
                Return CType(Me("DescActivityBoundaryBusy"), Short)
            End Get
            Set
                Me("DescActivityBoundaryBusy") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("20")> _
        Public Property DescActivityBoundaryModerate() As Short
            Get
                Return CType(Me("DescActivityBoundaryModerate"), Short)
            End Get
            Set
                Me("DescActivityBoundaryModerate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property DescActivityBoundaryLight() As Short
            Get
                Return CType(Me("DescActivityBoundaryLight"), Short)
            End Get
            Set
                Me("DescActivityBoundaryLight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Very busy")> _
        Public Property DescActivityDescVeryBusy() As String
            Get
                Return CType(Me("DescActivityDescVeryBusy"), String)
            End Get
            Set
                Me("DescActivityDescVeryBusy") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Busy")> _
        Public Property DescActivityDescBusy() As String
            Get
                Return CType(Me("DescActivityDescBusy"), String)
            End Get
            Set
                Me("DescActivityDescBusy") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Moderately busy")> _
        Public Property DescActivityDescModerate() As String
            Get
                Return CType(Me("DescActivityDescModerate"), String)
            End Get
            Set
                Me("DescActivityDescModerate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Quiet")> _
        Public Property DescActivityDescLight() As String
            Get
                Return CType(Me("DescActivityDescLight"), String)
            End Get
            Set
                Me("DescActivityDescLight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Unused")> _
        Public Property DescActivityDescUnused() As String
            Get
                Return CType(Me("DescActivityDescUnused"), String)
            End Get
            Set
                Me("DescActivityDescUnused") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0.7")> _
        Public Property DescTypeBoundaryUpper() As Double
            Get
                Return CType(Me("DescTypeBoundaryUpper"), Double)
            End Get
            Set
                Me("DescTypeBoundaryUpper") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0.3")> _
        Public Property DescTypeBoundaryLower() As Double
            Get
                Return CType(Me("DescTypeBoundaryLower"), Double)
            End Get
            Set
                Me("DescTypeBoundaryLower") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("GA")> _
        Public Property DescTypeDescGA() As String
            Get
                Return CType(Me("DescTypeDescGA"), String)
            End Get
            Set
                Me("DescTypeDescGA") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Commercial")> _
        Public Property DescTypeDescCommercial() As String
            Get
                Return CType(Me("DescTypeDescCommercial"), String)
            End Get
            Set
                Me("DescTypeDescCommercial") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Cargo")> _
        Public Property DescTypeDescCargo() As String
            Get
                Return CType(Me("DescTypeDescCargo"), String)
            End Get
            Set
                Me("DescTypeDescCargo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Military")> _
        Public Property DescTypeDescMilitary() As String
            Get
                Return CType(Me("DescTypeDescMilitary"), String)
            End Get
            Set
                Me("DescTypeDescMilitary") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Mixed")> _
        Public Property DescTypeDescMixed() As String
            Get
                Return CType(Me("DescTypeDescMixed"), String)
            End Get
            Set
                Me("DescTypeDescMixed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Closed")> _
        Public Property DescTypeDescClosed() As String
            Get
                Return CType(Me("DescTypeDescClosed"), String)
            End Get
            Set
                Me("DescTypeDescClosed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("10")> _
        Public Property TimeStage1() As Double
            Get
                Return CType(Me("TimeStage1"), Double)
            End Get
            Set
                Me("TimeStage1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("10")> _
        Public Property TimeStage2() As Double
            Get
                Return CType(Me("TimeStage2"), Double)
            End Get
            Set
                Me("TimeStage2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property TimeStage3() As Double
            Get
                Return CType(Me("TimeStage3"), Double)
            End Get
            Set
                Me("TimeStage3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property TimeStage4() As Double
            Get
                Return CType(Me("TimeStage4"), Double)
            End Get
            Set
                Me("TimeStage4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property TimeStage5() As Double
            Get
                Return CType(Me("TimeStage5"), Double)
            End Get
            Set
                Me("TimeStage5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("5")> _
        Public Property TimeStage6() As Double
            Get
                Return CType(Me("TimeStage6"), Double)
            End Get
            Set
                Me("TimeStage6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property TimeStage7() As Double
            Get
                Return CType(Me("TimeStage7"), Double)
            End Get
            Set
                Me("TimeStage7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property TimeStage8() As Double
            Get
                Return CType(Me("TimeStage8"), Double)
            End Get
            Set
                Me("TimeStage8") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.DestinationFinder.My.MySettings
            Get
                Return Global.DestinationFinder.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
