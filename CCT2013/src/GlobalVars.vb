' Holds the constants, enumerations, theme colours, status flags, folder paths and ADO connections
' shared across the program. InitGlobalVars must run first. It resets status, resolves the
' folders, opens the working and final 2013 databases, and loads saved defaults and the main
' window placement from the Messages table. It creates the final database from the blank copy when
' it is missing, or upgrades it when the two versions differ. SaveGlobalVars writes the same
' Messages codes back. Placement is stored as Base64 binary serialization and read back only into
' the placement structures.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.ComponentModel

Public Module GlobalVars
    Public Const IS_BETA As Boolean = False

    'constants
    Public Const c_SPC_YEAR As Short = 2013
    Public Const DEFAULT_FORM_CAPTION As String = "CCT2013"
    Public Const DEFAULT_INCENTIVE As Double = 0.0
    Public Const DEFAULT_IMG_LOGO_FILE As String = "CCTLogo.gif"

    Public Const MAX_CUST As Short = 50
    Public Const MAX_SITE As Short = 50
    Public Const MAX_MEAS As Short = 50

    Public Const CALC_METHOD_ID As Short = 0
    Public Const CALC_SPONSOR_ID As Short = 0
    Public Const CALC_PROJECT_ID As Short = 0
    Public Const CALC_SITE_ID As Short = 0
    Public Const CALC_MEASURE_ID As Short = 0
    Public Const CALC_PROJECT_NAME As String = "Energy Savings Calculator"

    ''' <summary>
    ''' The three values are the Win32 codes for the close message, the system-command message and
    ''' its close command, in that order.
    ''' </summary>
    Public Const WM_CLOSE As Integer = &H10, WM_SYSCOMMAND As Integer = &H112, SC_CLOSE As Integer = &HF060

    'colors and logos
    Public FormBackColor() As Color = {Color.FromArgb(255, 192, 255, 255), Color.FromArgb(255, 7, 121, 141), Color.FromArgb(255, 192, 255, 255), Color.FromArgb(255, 238, 225, 193)}
    ''' <summary>
    ''' Each colour table here has four entries, the same count as the Utility members, and each
    ''' colour is built as alpha, red, green, blue.
    ''' </summary>
    Public LabelBackColor() As Color = {Color.FromArgb(255, 192, 255, 255), Color.FromArgb(255, 7, 121, 141), Color.FromArgb(255, 192, 255, 255), Color.FromArgb(255, 238, 225, 193)}
    Public LabelForeColor() As Color = {Color.FromArgb(255, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Color.FromArgb(255, 0, 0, 0), Color.FromArgb(255, 0, 0, 0)}
    Public LabelResultBackColor() As Color = {Color.FromArgb(255, 224, 224, 224), Color.FromArgb(255, 224, 224, 224), Color.FromArgb(255, 224, 224, 224), Color.FromArgb(255, 189, 187, 133)}
    Public HeaderFooterBackColor() As Color = {Color.FromArgb(225, 0, 192, 192), Color.FromArgb(255, 255, 182, 25), Color.FromArgb(255, 0, 192, 192), Color.FromArgb(255, 173, 149, 0)}
    ''' <summary>
    ''' This list has six entries, the same count as the ProgramType members, and its last two names
    ''' are identical.
    ''' </summary>
    Public LogoResourceName() As String = {"CCT2013.CCTLogo DEFAULT.png", "CCT2013.CCTLogo PGE.png", "CCT2013.CCTLogo SDGE.png", "CCT2013.CCTLogo SCE.png", "CCT2013.SCELogo EEP.png", "CCT2013.SCELogo EEP.png"}
    Public UtilityLogoResourceName() As String = {"CCT2013.PGE Logo.gif", "CCT2013.PGE Logo.gif", "CCT2013.SDGE Logo.gif", "CCT2013.SCE Logo.png"}
    Public ButtonBackColor() As Color = {Color.FromArgb(255, 192, 192, 192), Color.FromArgb(255, 255, 182, 25), Color.FromArgb(255, 192, 192, 192), Color.FromArgb(255, 173, 149, 0)}
    Public ButtonHoverColor() As Color = {Color.FromArgb(255, 224, 224, 224), Color.FromArgb(255, 253, 207, 107), Color.FromArgb(255, 224, 224, 224), Color.FromArgb(255, 216, 188, 0)}

    'the following are types and variables that need to be global
    Public Enum CustomerType
        UNKNOWN
        COMMERCIAL
        INDUSTRIAL
    End Enum

    Public Enum MeasureType
        ''' <summary>
        ''' Members take consecutive values from 0 in declaration order, so inserting one renumbers
        ''' every member after it. As written, TYPE_COMMERCIAL_LAUNDRY is 42, the first member after
        ''' the non-sample comment is 43 and the last member is 64.
        ''' </summary>
        TYPE_GENERAL
        TYPE_LIGHTING
        TYPE_HVAC
        TYPE_VSD
        TYPE_BOILER
        TYPE_PVSD
        TYPE_INJ_MOLD
        TYPE_MOTOR
        TYPE_AIR_COMP
        TYPE_ECONO_CYCLE
        TYPE_DAIRY_PUMP
        TYPE_LIGHTING_CONTROL
        TYPE_COOLROOF
        TYPE_FOOD_SVC
        TYPE_REFRIGERATION
        TYPE_AGRICULTURE
        TYPE_CHILLER_VSD
        TYPE_DEMAND_CONTROL_VENT
        TYPE_GARAGE_CO_SENSOR
        TYPE_WET_CLEANING
        TYPE_PULSE_COOLING
        TYPE_DRIP_IRRIGATION
        TYPE_PUMP_OFF_CONTROL
        TYPE_WASTEWATER_RETRO
        TYPE_THERMAL_OXIDIZER
        TYPE_OTHER_HVAC
        TYPE_PLUG_LOAD_SENSOR
        TYPE_PROCESS_CHILLER
        TYPE_REFRIGERATED_TANK
        TYPE_COOLING_TOWER_VSD
        TYPE_RAPID_CLOSE_DOORS
        TYPE_SCE_PEAK_LIGHTING
        TYPE_PGE_DEMAND_RESPONSE
        TYPE_OTHER_NATURAL_GAS
        TYPE_OTHER_OTHER
        TYPE_STEAM_TRAP
        TYPE_LOW_SHGC_WINDOWS
        TYPE_PUMPING_SYSTEM
        TYPE_INT_BALLAST_CMH_LAMP
        TYPE_RETRO_T5_LIGHTING
        TYPE_ECM_CONDENSOR_FAN
        TYPE_HIGH_EFF_POOL_HEATER
        TYPE_COMMERCIAL_LAUNDRY

        'non sample measures
        TYPE_COOLROOF_ENGAGE
        TYPE_HVAC_ENGAGE
        TYPE_HVAC_SPLIT_WSHP_ENGAGE
        TYPE_ECONO_CYCLE_ENGAGE
        TYPE_LOW_SHGC_WINDOWS_ENGAGE
        TYPE_COOLING_TOWER_VSD_ENGAGE
        TYPE_HVAC_VSD_ENGAGE
        TYPE_VAV_RETROFIT_ENGAGE
        TYPE_HVAC_SPLIT_AC_ENGAGE
        TYPE_HVAC_SPLIT_HP_ENGAGE
        TYPE_FAN_SYSTEM

        'measures whose stored results are only re-saved
        MEASURE_TYPE_SHADES
        MEASURE_TYPE_ES_CDA_SYSTEM
        MEASURE_TYPE_CHILLER_TOWER_ENH
        MEASURE_TYPE_ES_VFD
        MEASURE_TYPE_ES_CIP_SYSTEM
        MEASURE_TYPE_WATER_HEATER
        MEASURE_TYPE_CUSTOM2CUSTOM
        MEASURE_TYPE_CUSTOM_IE
        MEASURE_TYPE_WORKPLACE_SEQUENCING
        ELECSYS_HVAC_AIRCON
        ELECSYS_HVAC_LGCOMPAIRCONROOMAC
    End Enum

    Public Enum Utility
        UNKNOWN
        PGE
        SDGE
        SCE
    End Enum

    Public Enum ProgramType
        UNKNOWN
        PGE_SPC
        SDGE_SPC
        SCE_SPC
        SCE_INSTITUTIONAL
        SCE_COMMUNITY
    End Enum

    Public Enum ApplicationType
        NORMAL_SPC
        ENERGY_CALCULATOR
        SCE_PEAK_LIGHTING
        PGE_DR
    End Enum

    Public Enum InstallType
        RETROFIT
        RETROFIT_INCREASED_LOAD
        NEW_INSTALL
    End Enum

    Public Enum MeasureDRType
        NONE
        PGE_DR
    End Enum

    Public Enum CalcMethod
        ''' <summary>
        ''' Numbering starts at 1, so an uninitialised field of this type holds 0, which matches no
        ''' member.
        ''' </summary>
        METHOD_CALC_SAVINGS = 1
        METHOD_MEASURED_SAVINGS = 2
        METHOD_GENERAL = 3
        METHOD_PRESCRIBED = 4
        METHOD_NEW_CONSTR = 5
        METHOD_NEW_CONSTR_AService2 = 6
        METHOD_SBD = 7
        METHOD_ZNE = 8
        METHOD_DOE = 9
    End Enum

    Public Enum BoilerApplication
        UNKNOWN
        REPLACE_PROCESS_BOILER
        ADD_PROCESS_ECONOMIZER
        REPLACE_SPACE_HEAT_BOILER
    End Enum

    Public Enum EconomizerType
        NONE
        INTEGRATED
        NONINTEGRATED
    End Enum

    Public Enum AirCompType
        ACT_SS_LUBE = 1
        ACT_TS_LUBE = 2
        ACT_TS_NOLUBE = 3
        ACT_SS_REC = 4
        ACT_TS_REC = 5
    End Enum

    Public Enum CoolSystemERCategory
        CAT_UNKNOWN
        CAT_SMALL_PACKAGED
        CAT_MEDIUM_PACKAGED
        CAT_LARGE_PACKAGED
        CAT_RECIPROCATING_CHILLER
        CAT_CENTRIFUGAL_CHILLER
        CAT_ABSORPTION_CHILLER
        CAT_FRICTIONLESS_CHILLER
    End Enum

    Public Enum CoolingTowerFanType
        NONE
        AXIAL
        PROPELLER
        CENTRIFUGAL
        SQUIRREL_CAGE
    End Enum

    Public Enum ApplicationState
        ''' <summary>
        ''' Starts at 1, so iAppState reads 0, matching no member, until InitGlobalVars sets
        ''' APP_NEW.
        ''' </summary>
        APP_NEW = 1
        APP_EDIT = 2
        APP_CALC = 3
    End Enum

    Public Enum Approach
        APPROACH_UNKNOWN
        APPROACH_CALCULATED
        APPROACH_MEASURED
    End Enum

    Public Enum ProjectType
        PROJECT_NONE
        PROJECT_SMALL
        PROJECT_LARGE
    End Enum

    Public Enum SubmittalLevel
        SUBMIT_NONE
        SUBMIT_PRELIM
        SUBMIT_APP
        SUBMIT_INSTALL
        SUBMIT_1YEAR
    End Enum

    Public Enum FormFieldType
        ''' <summary>
        ''' Only the first member is numbered; the rest follow as 2 to 6.
        ''' </summary>
        FIELD_COMBO = 1
        FIELD_OPTION
        FIELD_TEXT
        FIELD_CHECK
        FIELD_MULTI_TEXT
        FIELD_MASK
    End Enum

    Public Enum FormType
        FORM_PROJECT = 1
        FORM_SPONSOR
        FORM_CUSTOMER
        FORM_SITE
        FORM_MEASURE
        FORM_PAYEE
    End Enum

    Public Enum DataEntryMode
        MODE_STEP = 1
        MODE_PAGE
        MODE_SCE_HYBRID
    End Enum

    Public Enum EfficiencyUnits
        NONE
        COP
        EER
        SEER
        KW_PER_TON
        IPLV
        HSPF
        AFUE
    End Enum

    Public Structure CustomFixture
        Dim LampType As String
        Dim TubeLength As String
        Dim BallastType As String
        Dim LampsPerFix As Short
        Dim WattsPerLamp As Double
    End Structure

    Public Structure LightingInfo
        Dim MeasureType_Renamed As Short
        Dim ControlType As Short
        Dim AreaDesc As String
        Dim UsageGroup As String
        ''' <summary>
        ''' VBFixedArray(2) gives an upper bound of 2, three slots indexed 0 to 2, but allocates
        ''' nothing; these array fields stay Nothing until Initialize runs.
        ''' </summary>
        <VBFixedArray(2)> Dim NumFixtures() As Short
        <VBFixedArray(2)> Dim LampType() As Short
        <VBFixedArray(2)> Dim LampLength() As Short
        <VBFixedArray(2)> Dim BallastType() As Short
        <VBFixedArray(2)> Dim LampsPerFix() As Short
        <VBFixedArray(2)> Dim WattsPerLamp() As Short
        <VBFixedArray(2)> Dim WattsPerFix() As Double
        <VBFixedArray(2)> Dim OpHours() As Double
        Dim NewOpHours As Double
        Dim SpaceType As Short
        Dim MaybeItemized As Boolean
        ''' <summary>
        ''' Allocates every fixed array with indices 0 to 2 and clears MaybeItemized. A new or
        ''' default LightingInfo must have this called before any array is indexed, or the access
        ''' fails with a null reference.
        ''' </summary>
        Public Sub Initialize()
            ReDim NumFixtures(2)
            ReDim LampType(2)
            ReDim LampLength(2)
            ReDim BallastType(2)
            ReDim LampsPerFix(2)
            ReDim WattsPerLamp(2)
            ReDim WattsPerFix(2)
            ReDim OpHours(2)
            MaybeItemized = False
        End Sub
    End Structure

    Public Enum EndUseType
        UNKNOWN
        LIGHTING
        HVAC_I
        GAS
        OTHER
        PEAK_LIGHTING
        HVAC_II
        MARKET_TRANSFORMATION_ELECTRIC
        MARKET_TRANSFORMATION_GAS
        GAS_NEW
        LIGHTING_NEW
        NONLIGHTING_NEW
    End Enum

    ''' <summary>
    ''' The attribute makes designers and TypeDescriptor use EnumConverter, which shows each
    ''' member's Description text; [NEW] is bracketed because New is a keyword.
    ''' </summary>
    <TypeConverterAttribute(GetType(EnumConverter(Of CPUCProgramTypes)))> Public Enum CPUCProgramTypes
        <Description("Retrofit - Program Induced Early Retirement")> RET
        <Description("Replace on Burnout or Standard Retrofit")> ROB
        <Description("Retrofit Add-On")> REA
        <Description("New Construction")> [NEW]
    End Enum

    <TypeConverterAttribute(GetType(EnumConverter(Of BonusCategoryTypes)))> Public Enum BonusCategoryTypes
        <Description("Lighting")> Lighting = 1
        <Description("Building Envelope")> BuildingEnvelope
        <Description("Process")> Process
        <Description("Refrigeration")> Refrigeration
        <Description("Smart Controls")> SmartControls
        ''' <summary>
        ''' Lighting is 1 and the members before this count up to SmartControls at 5. HVAC is pinned
        ''' to 7, so 6 has no member and the converter would render it as the text "6". The last
        ''' member comes to 20.
        ''' </summary>
        <Description("HVAC")> HVAC = 7
        <Description("New Participation in RCx")> RCx
        <Description("New Enrollment in Demand Respons")> DR
        <Description("Hot Water/Steam")> HotWaterSteam
        <Description("Heat Recovery")> HeatRecovery
        <Description("Process Heating")> ProcessHeating
        <Description("HVAC Ventilation")> HVACVentilation
        <Description("HVAC Cooling")> HVACCooling
        <Description("HVAC Heating")> HVACHeating
        <Description("Controls")> Controls
        <Description("Process Compressed Air")> ProcessCompressedAir
        <Description("Process Pumping")> ProcessPumping
        <Description("Process Other")> ProcessOther
        <Description("Process Heat Recovery")> ProcessHeatRecovery
    End Enum


	''' <summary>
	''' Members without a value continue one past the previous member, so the explicit numbers fix
	''' where each run starts. The values 12, 14, 16, 33, 41, 49, 84, 101 and 114 have no member.
	''' </summary>
	Public Enum IncentiveProgram
        UNKNOWN = 0
        PGE_SPC = 1
        SDGE_SPC
        SCE_SPC
        SCE_INSTITUTIONAL_CCC
        SCE_INSTITUTIONAL_CDCR
        SCE_INSTITUTIONAL_LOSANGELESCOUNTY_SCE_SCG
        SCE_INSTITUTIONAL_RIVERSIDECOUNTY_SCE_SCG
        SCE_INSTITUTIONAL_SANBERNARDINO_SCE_SCG
        SCE_INSTITUTIONAL_STATEOFCALIFORNIA
        SCE_INSTITUTIONAL_UC_CSU
        SCE_INSTITUTIONAL_PRIVATECOLLEGES = 115
        ''' <summary>
        ''' Numbering restarts at 11 right after a member set to 115, so declaration order no longer
        ''' matches numeric order; 115 sits between the run ending at 113 and the one starting at
        ''' 116.
        ''' </summary>
        SCE_COMMUNITY_BEAUMONT = 11
        SCE_COMMUNITY_BREA = 13
        SCE_COMMUNITY_CORONA = 15
        SCE_COMMUNITY_IRVINE = 17
        SCE_COMMUNITY_MORENOVALLEY
        SCE_COMMUNITY_SANBERNARDINO
        SCE_COMMUNITY_SANTACLARITA
        SCE_COMMUNITY_SANTAMONICA
        SCE_COMMUNITY_PALMSPRINGS
        SCE_COMMUNITY_CATHEDRALCITY
        SCE_COMMUNITY_RANCHOMIRAGE
        SCE_COMMUNITY_BLYTHE
        SCE_COMMUNITY_PALMDESERT
        SCE_COMMUNITY_DESERTHOTSPRINGS
        SCE_COMMUNITY_LAQUINTA
        SCE_COMMUNITY_BERMUDADUNES
        SCE_COMMUNITY_WHITEWATER
        SCE_COMMUNITY_THOUSANDPALMS
        SCE_COMMUNITY_INDIANWELLS
        SCE_COMMUNITY_MAMMOTHLAKES = 34
        SCE_COMMUNITY_CITYOFBISHOP
        SCE_COMMUNITY_INYOCOUNTY
        SCE_COMMUNITY_COUNTYOFKERN
        SCE_COMMUNITY_CALIFORNIACITY
        SCE_COMMUNITY_DELANO
        SCE_COMMUNITY_MCFARLAND
        SCE_COMMUNITY_TEHACHAPI = 42
        SCE_COMMUNITY_LONGBEACH
        SCE_COMMUNITY_HUNTINGTONBEACH
        SCE_COMMUNITY_COSTAMESA
        SCE_COMMUNITY_FOUNTAINVALLEY
        SCE_COMMUNITY_WESTMINSTER
        SCE_COMMUNITY_RIDGECREST
        SCE_COMMUNITY_ALHAMBRA = 50
        SCE_COMMUNITY_ARCADIA
        SCE_COMMUNITY_BALDWINPARK
        SCE_COMMUNITY_BRADBURY
        SCE_COMMUNITY_CLAREMONT
        SCE_COMMUNITY_COVINA
        SCE_COMMUNITY_DIAMONDBAR
        SCE_COMMUNITY_DUARTE
        SCE_COMMUNITY_ELMONTE
        SCE_COMMUNITY_GLENDORA
        SCE_COMMUNITY_CITYOFINDUSTRY
        SCE_COMMUNITY_IRWINDALE
        SCE_COMMUNITY_LACANADA_FLINTRIDGE
        SCE_COMMUNITY_LAPUENTE
        SCE_COMMUNITY_LAVERNE
        SCE_COMMUNITY_MONROVIA
        SCE_COMMUNITY_MONTEBELLO
        SCE_COMMUNITY_MONTEREYPARK
        SCE_COMMUNITY_POMONA
        SCE_COMMUNITY_ROSEMEAD
        SCE_COMMUNITY_SANDIMAS
        SCE_COMMUNITY_SANGABRIEL
        SCE_COMMUNITY_SANMARINO
        SCE_COMMUNITY_SIERRAMADRE
        SCE_COMMUNITY_SOUTHELMONTE
        SCE_COMMUNITY_SOUTHPASADENA
        SCE_COMMUNITY_TEMPLECITY
        SCE_COMMUNITY_WALNUT
        SCE_COMMUNITY_SANTAANA
        SCE_COMMUNITY_SANTABARBARACOUNTY
        SCE_COMMUNITY_CARPINTERIA
        SCE_COMMUNITY_GOLETA
        SCE_COMMUNITY_SANTABARBARA
        SCE_COMMUNITY_SIMIVALLEY
        SCE_COMMUNITY_CARSON = 85
        SCE_COMMUNITY_ELSEGUNDO
        SCE_COMMUNITY_GARDENA
        SCE_COMMUNITY_HAWTHORNE
        SCE_COMMUNITY_HERMOSABEACH
        SCE_COMMUNITY_INGLEWOOD
        SCE_COMMUNITY_LAWNDALE
        SCE_COMMUNITY_LOMITA
        SCE_COMMUNITY_MANHATTANBEACH
        SCE_COMMUNITY_PALOSVERDESESTATES
        SCE_COMMUNITY_RANCHOPALOSVERDES
        SCE_COMMUNITY_REDONDOBEACH
        SCE_COMMUNITY_ROLLINGHILLS
        SCE_COMMUNITY_ROLLINGHILLSESTATES
        SCE_COMMUNITY_TORRANCE
        SCE_COMMUNITY_SOUTHGATE
        SCE_COMMUNITY_CAMARILLO = 102
        SCE_COMMUNITY_FILLMORE
        SCE_COMMUNITY_MOORPARK
        SCE_COMMUNITY_OJAI
        SCE_COMMUNITY_OXNARD
        SCE_COMMUNITY_PORTHUENEME
        SCE_COMMUNITY_SANTAPAULA
        SCE_COMMUNITY_THOUSANDOAKS
        SCE_COMMUNITY_VENTURA
        SCE_COMMUNITY_VENTURACOUNTY
        SCE_COMMUNITY_TULARECOUNTY
        SCE_COMMUNITY_VISALIA
        SCE_COMMUNITY_MONOCOUNTY = 116
        SCE_COMMUNITY_AZUSA
        SCE_COMMUNITY_WESTCOVINA
        SCE_COMMUNITY_EXETER
        SCE_COMMUNITY_FARMERSVILLE
        SCE_COMMUNITY_HANFORD
        SCE_COMMUNITY_LINDSAY
        SCE_COMMUNITY_PORTERVILLE
        SCE_COMMUNITY_TULARE
        SCE_COMMUNITY_WOODLAKE
        SCE_COMMUNITY_REDLANDS
	End Enum

    'global variables
    Public bIsClosed As Boolean

    ''' <summary>
    ''' Two 32-bit integers laid out like the Win32 POINT, so the structure can be passed by
    ''' reference to user32; Serializable lets the binary formatter store it. ToString joins the
    ''' fields with a bar, e.g. x = 10, y = 20 gives "10|20".
    ''' </summary>
    <Serializable()> Public Structure APIPOINT
        Public x As Integer
        Public y As Integer
        Public Overrides Function ToString() As String
            Dim ret As String
            ret = x & "|" & y
            Return ret
        End Function
    End Structure

    ''' <summary>
    ''' Four 32-bit integers laid out like the Win32 RECT, 16 bytes in all; ToString gives, e.g.,
    ''' "0|0|800|600" for left 0, top 0, right 800, bottom 600.
    ''' </summary>
    <Serializable()> Public Structure APIRECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
        Public Overrides Function ToString() As String
            Dim ret As String
            ret = left & "|" & top & "|" & right & "|" & bottom
            Return ret
        End Function
    End Structure

    ''' <summary>
    ''' Mirrors the Win32 WINDOWPLACEMENT layout: three integers, two points and a rectangle, 44
    ''' bytes. ToString leaves out length, so flags 0, showCmd 1, both points at (-1, -1) and a
    ''' rectangle 0,0,800,600 give "0|1|-1|-1|-1|-1|0|0|800|600".
    ''' </summary>
    <Serializable()> Public Structure APIWINDOWPLACEMENT
        Public length As Integer
        Public flags As Integer
        Public showCmd As Integer
        Public ptMinPosition As APIPOINT
        Public ptMaxPosition As APIPOINT
        Public rcNormalPosition As APIRECT
        Public Overrides Function ToString() As String
            Dim ret As String
            ret = flags & "|" & showCmd & "|" & ptMinPosition.ToString & "|" & _
                    ptMaxPosition.ToString & "|" & rcNormalPosition.ToString
            Return ret
        End Function
    End Structure

    ''' <summary>
    ''' Both calls expect the structure's length field to equal its size, which InitGlobalVars sets
    ''' on iMainPlacement; each returns False on failure.
    ''' </summary>
    Public Declare Function GetWindowPlacement Lib "user32.dll" (ByVal hWnd As IntPtr, ByRef lpwndpl As APIWINDOWPLACEMENT) As Boolean
    Public Declare Function SetWindowPlacement Lib "user32.dll" (ByVal hWnd As IntPtr, ByRef lpwndpl As APIWINDOWPLACEMENT) As Boolean

    'application status variables
    Public iAppState As ApplicationState
    Public iProjType As ProjectType
    Public iSubmitLevel As SubmittalLevel
    Public iEntryMode As DataEntryMode

    Public bExpressEntry As Boolean
    Public iCurCalcMeasure As Short

    Public bCreateCalcMeasure As Boolean

    Public bHelpViewerVisible As Boolean = False

    'global default values
    Public iDefaultUtility As Utility
    Public iDefaultProgramType As ProgramType
    Public iDefaultIncentiveProgram As IncentiveProgram
    Public iApplicationType As ApplicationType

    Public bAllowEngage As Boolean
    Public bDoNotAskStartupQuestions As Boolean = False
    Public bRestarting As Boolean = False
    Public bModifiedRatchet As Boolean = False
    Public bModifiedInit As Boolean = False

    Private m_Modified As Boolean = False
    Public Property bModified() As Boolean
        Get
            bModified = m_Modified
        End Get
        Set(ByVal value As Boolean)
            ' Once bModifiedInit is True every assignment is dropped and the flag keeps its last
            ' value. Otherwise the value is stored and ORed into bModifiedRatchet, so the ratchet
            ' turns True on the first True assignment and stays True through later False ones.
            ' E.g. True then False leaves bModified False and bModifiedRatchet True.
            If Not bModifiedInit Then
                m_Modified = value
                bModifiedRatchet = bModifiedRatchet Or value
            End If
        End Set
    End Property

    'utility specific positions for subforms
    Public iMainPlacement As APIWINDOWPLACEMENT


    'screen position
    Public iPromptCenterX As Short
    Public iPromptCenterY As Short

    'directory information
    Public sDBDir As String
    ''' <summary>
    ''' InitGlobalVars fills every folder path. All but sEngageDir end in a backslash, so file names
    ''' can be appended directly.
    ''' </summary>
    Public sTemplateDir As String
    Public sManualDir As String
    Public sEngageDir As String
    Public sEngageProcDir As String
    Public sDocDir As String
    Public sUpdateDir As String
    Public sBaseDir As String
    Public sReportDir As String

    'working and final databases
    Public WorkingDatabase As ADODB.Connection
    ''' <summary>
    ''' WorkingDatabase and FinalDatabase are aliases that InitGlobalVars points at Working2013 and
    ''' Final2013, setting sCurrentDatabaseFile to "Default" at the same time.
    ''' </summary>
    Public FinalDatabase As ADODB.Connection
    Public sCurrentDatabaseFile As String

    ''' <summary>
    ''' Of the per-year connections, only the 2013 pair is opened in this module.
    ''' </summary>
    Public Working2001 As ADODB.Connection
    Public Final2001 As ADODB.Connection

    Public Working2002 As ADODB.Connection
    Public Final2002 As ADODB.Connection

    Public Working2003 As ADODB.Connection
    Public Final2003 As ADODB.Connection

    Public Working2004 As ADODB.Connection
    Public Final2004 As ADODB.Connection

    Public Working2005 As ADODB.Connection
    Public Final2005 As ADODB.Connection

    Public Working2006 As ADODB.Connection
    Public Final2006 As ADODB.Connection

    Public Working2007 As ADODB.Connection
    Public Final2007 As ADODB.Connection

    Public Working2008 As ADODB.Connection
    Public Final2008 As ADODB.Connection

    Public Working2009 As ADODB.Connection
    Public Final2009 As ADODB.Connection

    Public Working2010 As ADODB.Connection
    Public Final2010 As ADODB.Connection

    Public Working2011 As ADODB.Connection
    Public Final2011 As ADODB.Connection

    Public Working2012 As ADODB.Connection
    Public Final2012 As ADODB.Connection

    Public Working2013 As ADODB.Connection
    Public Final2013 As ADODB.Connection

    'open project variables
    Public iProjectYear As Short
    ''' <summary>
    ''' Despite its constant-style name this is a variable, assigned "Blank2013.MDB" in
    ''' InitGlobalVars.
    ''' </summary>
    Public DEFAULT_SUBMITTAL_FILE As String
    Public Splash As SplashScreen


    ''' <summary>
    ''' Set to the resolved document folder in InitGlobalVars.
    ''' </summary>
    Public uExDir As String

    Public bSCESuper As Boolean
    Public bShowAllResults As Boolean

    Public Declare Function UnRegisterDLLServer Lib "UpdateUtil.dll" Alias "_UnregisterDLLServer@4" (ByVal lpDllName As String) As Integer
    Public Declare Function RegisterDLLServer Lib "UpdateUtil.dll" Alias "_RegisterDLLServer@4" (ByVal lpDllName As String) As Integer

    ' PURPOSE: Launching a Read-Only default spread sheets application without the need to browse for a file
    ' DEFINITION:  ShellExecute lets to run an application that is associated with a certain extension
    '           In addition lacking any association information, no application is launched so there is no
    '           need to check.  If there is no application found to launch then nothing is executed.
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' On Error Resume Next covers the whole routine, so a failing step only sets Err and execution
    ''' carries on; the one hard stop is the connection-state check at the end. Order matters:
    ''' folders must be resolved before the databases open, and FinalDatabase must be assigned
    ''' before the Messages lookups read from it.
    ''' </summary>
    Public Sub InitGlobalVars()
        On Error Resume Next

        Dim appConfig As New AppConfig

        'initial values
        iAppState = ApplicationState.APP_NEW
        iProjType = ProjectType.PROJECT_NONE
        iSubmitLevel = SubmittalLevel.SUBMIT_NONE
        iEntryMode = DataEntryMode.MODE_PAGE
        iApplicationType = ApplicationType.NORMAL_SPC
        ' Each GetValue passes the target type and a fallback; engage measures default to allowed,
        ' the other two flags to off.
        bAllowEngage = appConfig.GetValue("AllowEngageMeasures", GetType(Boolean), True)
        bSCESuper = appConfig.GetValue("SCESuperUser", GetType(Boolean), False)
        bShowAllResults = appConfig.GetValue("ShowAllResults", GetType(Boolean), False)

        ' Goes through the property, so with bModifiedInit False it also ORs False into
        ' bModifiedRatchet, leaving the ratchet as it was.
        bModified = False

        ' Width / 2 is a Double that Option Strict Off narrows to Short with banker's rounding. A
        ' width of 1366 gives 683, while 1365 gives 682.5, which rounds to the even 682.
        iPromptCenterX = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width / 2
        iPromptCenterY = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / 2

        iProjectYear = 0
        DEFAULT_SUBMITTAL_FILE = "Blank2013.MDB"

        ' Moves the current drive and folder to the application's folder, so CurDir and every path
        ' built from it below resolve against the install location.
        ChDrive(Compatibility.VB6.Support.GetPath)
        ChDir(Compatibility.VB6.Support.GetPath)
        sBaseDir = CurDir()
        ' Adds a trailing backslash only when absent, so a root such as C:\ is not doubled while
        ' C:\App becomes C:\App\.
        If Right(sBaseDir, 1) <> "\" Then sBaseDir = sBaseDir & "\"
        ' With a base of C:\App\ the template folder becomes C:\App\Template2013\; the manual and
        ' report folders follow the same pattern.
        sTemplateDir = sBaseDir & "Template" & c_SPC_YEAR & "\"
        sManualDir = sBaseDir & "Manual" & c_SPC_YEAR & "\"
        sEngageDir = sBaseDir & "Engage_SPC"
        sReportDir = sBaseDir & "Reports" & c_SPC_YEAR & "\"

        'get the saved document or default directory.
		sDocDir = Trim(appConfig.GetValue("DocumentDirectory", GetType(String), "default"))
		' An empty setting or "default" maps to the shared public documents folder plus
		' CCT\CCT2013\, adding a separator only when the folder lacks one. "current" maps to
		' CCT2013 under the current folder, and any other value is kept as given.
		If sDocDir = "" OrElse sDocDir.ToLower = "default" Then
			sDocDir = SpecialFolders.GetFolderPath(SpecialFolders.SpecialFolderEx.CommonDocuments)
			If Right(sDocDir, 1) <> "\" Then
				sDocDir = sDocDir & "\CCT\CCT" & c_SPC_YEAR & "\"
			Else
				sDocDir = sDocDir & "CCT\CCT" & c_SPC_YEAR & "\"
			End If
		ElseIf sDocDir.ToLower = "current" Then
			'window since 7 might stop us from writing to the current directory.  Redirect the user appropriately.
			sDocDir = CurDir() & "\CCT" & c_SPC_YEAR & "\"
		End If

        'check for local relative path
        If Left(sDocDir, 2) = ".\" Then
            ' A path starting with .\ is anchored to the current folder by dropping the dot, e.g.
            ' .\Data becomes the current folder followed by \Data.
            sDocDir = CurDir() & Mid(sDocDir, 2)
        End If

        ' The database, process and update folders are all appended to sDocDir, so it must end in
        ' a backslash; sDBDir then becomes sDocDir & "DB\".
        If Right(sDocDir, 1) <> "\" Then
            sDocDir = sDocDir & "\"
        End If
        sDBDir = sDocDir & "DB\"
        sEngageProcDir = sDocDir & "EngageProc\"
        sUpdateDir = sDocDir & "Updates\"

        uExDir = sDocDir

        Dim bCreated As Boolean
        'Modify database initialization for upgrade
        Err.Clear()
        Working2013 = New ADODB.Connection
        Working2013.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDBDir & "working2013.mdb;Persist Security Info=False")
        ' Err was cleared just before, so a nonzero number here reflects only the Jet 4.0 open;
        ' the older 3.51 provider is then tried on the same connection.
        If Err.Number <> 0 Then
            Working2013.Open("Provider=Microsoft.Jet.OLEDB.3.51;Data Source=" & sDBDir & "working2013.mdb;Persist Security Info=False")
        End If

        bCreated = False
        ' The final database is made by copying the blank template only when it is missing, and
        ' the copy refuses to overwrite. bCreated tells the code below to seed the new file
        ' instead of comparing versions.
        If Not IO.File.Exists(sDBDir & "cct2013.mdb") Then
            IO.File.Copy((sDBDir & "blank2013.mdb"), (sDBDir & "cct2013.mdb"), False)
            bCreated = True
        End If

        Err.Clear()
        Final2013 = New ADODB.Connection
        ' Share Deny Read|Share Deny Write opens the file exclusively, so no other process can
        ' open cct2013.mdb while this connection holds it.
        Final2013.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDBDir & "cct2013.mdb;Mode=Share Deny Read|Share Deny Write;Persist Security Info=False")
        If Err.Number <> 0 Then
            Final2013.Open("Provider=Microsoft.Jet.OLEDB.3.51;Data Source=" & sDBDir & "cct2013.mdb;Mode=Share Deny Read|Share Deny Write;Persist Security Info=False")
        End If
        ' Clears errors from the opens above, so the blank-database fallback below tests only its
        ' own open.
        Err.Clear()

        sCurrentDatabaseFile = "Default"

        WorkingDatabase = Working2013
        FinalDatabase = Final2013

        If bCreated Then
            ' A freshly copied database gets a new GUID as its InstanceId in Messages, giving each
            ' created copy its own identifier, before CreateESCProject runs.
            DatabaseFuncs.SetStringField("Message", "Messages", "Code='InstanceId'", System.Guid.NewGuid.ToString, FinalDatabase)
            DatabaseFuncs.CreateESCProject()

        Else
            Dim dbConnBlank As ADODB.Connection
            'Modify database initialization for upgrade
            dbConnBlank = New ADODB.Connection
            dbConnBlank.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDBDir & "Blank2013.mdb;Mode=Share Deny Read|Share Deny Write;Persist Security Info=False")
            If Err.Number <> 0 Then
                dbConnBlank.Open("Provider=Microsoft.Jet.OLEDB.3.51;Data Source=" & sDBDir & "Blank2013.mdb;Mode=Share Deny Read|Share Deny Write;Persist Security Info=False")
            End If
            ' Any difference in major, minor or build, higher or lower, triggers UpdateDB; equal
            ' versions leave the final database untouched.
            If IsDBDiff(Final2013, dbConnBlank) Then
                UpdateDB(dbConnBlank)
            End If
            ' The blank connection is closed only after UpdateDB, since the update reads its
            ' tables and rows.
            dbConnBlank.Close()
            dbConnBlank = Nothing
        End If

        'get the default utility
        iDefaultUtility = DatabaseFuncs.LookupStringField("Message", "Messages", "Code='DefaultUtility'", 0, FinalDatabase)
        iDefaultProgramType = DatabaseFuncs.LookupStringField("Message", "Messages", "Code='DefaultProgramType'", 0, FinalDatabase)
        iDefaultIncentiveProgram = DatabaseFuncs.LookupStringField("Message", "Messages", "Code='DefaultIncentiveProgram'", 0, FinalDatabase)

        ' An empty or unreadable ScreenPlacement value makes Base64ToObject return Nothing, and so
        ' does a stored object of any other type, which the binder refuses.
        Dim o As Object = Base64ToObject(DatabaseFuncs.LookupStringField("Message", "Messages", "Code='ScreenPlacement'", "", FinalDatabase))

        If Not (o Is Nothing) Then
            iMainPlacement = CType(o, APIWINDOWPLACEMENT)
        Else
            ' -1 lies outside the Win32 show-command values, so it marks that no placement was
            ' restored.
            iMainPlacement.showCmd = -1
        End If

        ' The Win32 placement calls require length to equal the structure size, which
        ' Marshal.SizeOf gives as 44 bytes. It is set after loading, so a stored value cannot
        ' carry a different length.
        iMainPlacement.length = Runtime.InteropServices.Marshal.SizeOf(iMainPlacement)

        ' The stored text "True" or "False" is converted to Boolean under Option Strict Off; the
        ' fallback is the text of False.
        bDoNotAskStartupQuestions = DatabaseFuncs.LookupStringField("Message", "Messages", "Code='DoNotAskStartupQuestions'", CStr(False), FinalDatabase)
        bRestarting = DatabaseFuncs.LookupStringField("Message", "Messages", "Code='Restarting'", CStr(False), FinalDatabase)
        
        ' State 1 is the ADO open state. If either 2013 connection is not open, a critical message
        ' with the last error text is shown and End stops the program at once, with no further
        ' cleanup.
        If Final2013.State <> 1 Or Working2013.State <> 1 Then
            Dim msg As String
            msg = ("There was a problem accessing the database.  Please try again.")
            msg = msg & (vbNewLine & "If problems persist, contact Jane Doe at Example Consulting.")
            msg = msg & (vbNewLine & "(555) 010-0000 Ext 100" & vbNewLine & "jane.doe@consulting.example")

            msg = msg & (vbNewLine & vbNewLine & Err.Description)
            MsgBox(msg, MsgBoxStyle.Critical)
            End
        End If

    End Sub

    ''' <summary>
    ''' Reads the three-part version from both connections and returns True when any part differs,
    ''' e.g. 3.1.7 against 3.1.8. Parts missing from the version text count as 0, so 3.1 and 3.1.0
    ''' compare equal.
    ''' </summary>
    Private Function IsDBDiff(ByRef DbConnWorking As ADODB.Connection, ByVal dbConnBlank As ADODB.Connection) As Boolean
        IsDBDiff = False

        On Error Resume Next
        Dim Major As Short
        Dim minor As Short
        Dim build As Short

        Dim ma As Short
        Dim mi As Short
        Dim bu As Short

        Major = 0
        minor = 0
        build = 0
        GetDBVersion(DbConnWorking, Major, minor, build)

        ma = 0
        mi = 0
        bu = 0
        GetDBVersion(dbConnBlank, ma, mi, bu)

        If (Major <> ma) Or (minor <> mi) Or (build <> bu) Then
            IsDBDiff = True
        End If
    End Function

    ''' <summary>
    ''' Splits the DatabaseVersion text from Messages on dots and fills major, minor and build in
    ''' that order. The outputs are zeroed first, so missing parts stay 0 and parts beyond the third
    ''' are ignored, e.g. "2.5" gives 2, 5, 0.
    ''' </summary>
    Private Sub GetDBVersion(ByRef DbConn As ADODB.Connection, ByRef iMajor As Short, ByRef iMinor As Short, ByRef iBuild As Short)
        On Error Resume Next
        Dim sVersion As String
        Dim sArr() As String

        iMajor = 0
        iMinor = 0
        iBuild = 0

        sVersion = DatabaseFuncs.LookupStringField("Message", "Messages", "Code='DatabaseVersion'", "", DbConn)
        sArr = Split(sVersion, ".")

        If UBound(sArr, 1) >= 0 Then
            iMajor = Utils.SafeCInt(sArr(0))
            If UBound(sArr, 1) >= 1 Then
                iMinor = Utils.SafeCInt(sArr(1))
                If UBound(sArr, 1) >= 2 Then
                    iBuild = Utils.SafeCInt(sArr(2))
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only warns when either connection is not open (state 1). Otherwise it first aligns the final
    ''' database's tables with the blank's and then refreshes the Messages rows, so the rows are
    ''' copied into a table that already has the blank's structure.
    ''' </summary>
    Private Sub UpdateDB(ByVal a_BlankDB As ADODB.Connection)
        Dim iBuild As Short
        Dim iMajor As Short
        Dim iMinor As Short

        If (Final2013.State <> 1) Or (a_BlankDB.State <> 1) Then
            Dim msg As String
            msg = ("There was a problem updating the database version.  Please try again.")
            msg = msg & (vbNewLine & "If problems persist, contact Jane Doe at Example Consulting.")
            msg = msg & (vbNewLine & "(555) 010-0000 Ext 100" & vbNewLine & "jane.doe@consulting.example")
            msg = msg + vbNewLine + vbNewLine + Err.Description
            MsgBox(msg, MsgBoxStyle.Critical)
        Else
            GetDBVersion(Final2013, iMajor, iMinor, iBuild)

            'update any altered table structures
            ADOXWrapper.UpdateTables(Final2013, a_BlankDB)

            'ONE TIME UPDATES
            UpdateMessages(a_BlankDB, Final2013)

        End If
    End Sub

    ''' <summary>
    ''' Deletes destination rows with ID up to 4, then copies every source row with ID above 0
    ''' through Import.ImpCopyTable, one ID at a time. On Error Resume Next means a failed delete or
    ''' copy is skipped and the loop carries on. DoEvents lets pending window messages be handled
    ''' after the delete.
    ''' </summary>
    Sub UpdateMessages(ByRef SrcConn As ADODB.Connection, ByRef DestConn As ADODB.Connection)
        On Error Resume Next
        Dim x As String
        Dim msgSet As ADODB.Recordset
        x = "DELETE * FROM Messages WHERE ID <= 4"
        DestConn.Execute(x)
        System.Windows.Forms.Application.DoEvents()

        ' Rows are fetched and copied in ascending ID order.
        msgSet = SrcConn.Execute("SELECT ID FROM Messages WHERE ID > 0 ORDER BY ID")
        Dim fld As ADODB.Field

        Do While Not msgSet.EOF
            fld = msgSet.Fields("ID")
            Import.ImpCopyTable("Messages", fld.Value, SrcConn, DestConn, 0, False, "", "ID", False)
            msgSet.MoveNext()
        Loop
        msgSet.Close()
    End Sub

    ''' <summary>
    ''' Writes the same Messages codes that InitGlobalVars reads, always to Final2013 rather than
    ''' through FinalDatabase. CStr of an enum stores its number, so a Utility value of 2 is saved
    ''' as "2" and reads back as the same member.
    ''' </summary>
    Public Sub SaveGlobalVars()
        DatabaseFuncs.SetStringField("Message", "Messages", "Code='DefaultUtility'", CStr(iDefaultUtility), Final2013)
        DatabaseFuncs.SetStringField("Message", "Messages", "Code='DefaultProgramType'", CStr(iDefaultProgramType), Final2013)
        DatabaseFuncs.SetStringField("Message", "Messages", "Code='DefaultIncentiveProgram'", CStr(iDefaultIncentiveProgram), Final2013)
        ' The placement is saved with whatever length it holds; InitGlobalVars resets length after
        ' loading.
        DatabaseFuncs.SetStringField("Message", "Messages", "Code='ScreenPlacement'", ObjectToBase64(iMainPlacement), Final2013)
        ' Even without CStr, the Boolean becomes "True" or "False" under Option Strict Off,
        ' matching how it is read back.
        DatabaseFuncs.SetStringField("Message", "Messages", "Code='DoNotAskStartupQuestions'", bDoNotAskStartupQuestions, Final2013)
        DatabaseFuncs.SetStringField("Message", "Messages", "Code='Restarting'", CStr(bRestarting), Final2013)

    End Sub

    ''' <summary>
    ''' Serializes the object with the binary formatter into memory and returns the bytes as Base64.
    ''' Any failure, such as a type not marked Serializable, yields an empty string.
    ''' </summary>
    Private Function ObjectToBase64(ByVal o As Object) As String
        Dim ms As New IO.MemoryStream
        Dim f As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ret As String = ""
        Try
            f.Serialize(ms, o)
            ret = Convert.ToBase64String(ms.ToArray)
        Catch ex As Exception

        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Serializes with the SOAP formatter and decodes the bytes as ASCII, so any non-ASCII byte
    ''' would come back as a question mark. Any failure yields an empty string.
    ''' </summary>
    Private Function ObjectToXML(ByVal o As Object) As String
        Dim ms As New IO.MemoryStream
        Dim f As New Runtime.Serialization.Formatters.Soap.SoapFormatter
        Dim ec As New System.Text.ASCIIEncoding
        Dim ret As String = ""
        Try
            f.Serialize(ms, o)
            ret = ec.GetString(ms.ToArray)
        Catch ex As Exception

        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Decodes the Base64 text into a memory stream, rewinds it and deserializes under
    ''' PlacementBinder. Every exception is swallowed and Nothing returned: invalid Base64, an empty
    ''' stream, or a refused type. E.g. an empty string decodes to zero bytes, deserialization
    ''' fails, and the result is Nothing.
    ''' </summary>
    Private Function Base64ToObject(ByVal x As String) As Object
        Dim ms As New IO.MemoryStream
        Dim f As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ec As New System.Text.ASCIIEncoding
        Dim bw As New IO.BinaryWriter(ms)

        Dim ret As Object = Nothing

        'only the window placement types may be read back
        f.Binder = New PlacementBinder

        Try
            ms.SetLength(0)
            bw.Write(Convert.FromBase64String(x))
            bw.Flush()
            ' Writing leaves the position at the end, so the stream is rewound before the
            ' formatter reads it.
            ms.Seek(0, IO.SeekOrigin.Begin)
            ret = f.Deserialize(ms)
        Catch ex As Exception

        End Try
        Return ret

    End Function

    ''' <summary>
    ''' Writes the text through a StreamWriter, which encodes it as UTF-8 by default, then rewinds
    ''' and deserializes with the SOAP formatter. Any failure returns Nothing.
    ''' </summary>
    Private Function XMLToObject(ByVal x As String) As Object
        Dim ms As New IO.MemoryStream
        Dim f As New Runtime.Serialization.Formatters.Soap.SoapFormatter
        Dim ec As New System.Text.ASCIIEncoding

        Dim sw As New IO.StreamWriter(ms)
        Dim ret As Object = Nothing

        Try
            ms.SetLength(0)
            sw.Write(x)
            sw.Flush()
            ms.Seek(0, IO.SeekOrigin.Begin)
            ret = f.Deserialize(ms)
        Catch ex As Exception

        End Try
        Return ret

    End Function

    ''' <summary>
    ''' Restricts deserialization to the window placement structures.
    ''' </summary>
    Private Class PlacementBinder
        Inherits Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Compares only the full type name and ignores the assembly name. A match returns the
        ''' local placement type; any other type in the stream, at any nesting level, makes
        ''' deserialization throw.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            For Each t As Type In New Type() {GetType(APIWINDOWPLACEMENT), GetType(APIPOINT), GetType(APIRECT)}
                If t.FullName = typeName Then Return t
            Next
            Throw New Runtime.Serialization.SerializationException("Unexpected type: " & typeName)
        End Function
    End Class

    ''' <summary>
    ''' Converts enumerations to descriptions and back.
    ''' </summary>
    ''' <typeparam name="T">The enumeration type.</typeparam>
    ''' <remarks>The type converter will not work for enums that are binary combinations.</remarks>
    Public Class EnumConverter(Of T)

        Inherits TypeConverter

        ''' <summary>
        ''' mapping pairs each enum member with its display text in both directions; Values caches
        ''' the standard values after the first request.
        ''' </summary>
        Private mapping As New BidirHashtable(Of T, String)
        Private Values As StandardValuesCollection
        Private _type As Type = GetType(T)

        ''' <summary>
        ''' Rejects any T that is not an enum, then registers every member with its Description
        ''' text, or its name when it has none. Two members with the same display text or the same
        ''' value would make the two-way table throw, and the converter would fail to construct.
        ''' </summary>
        Public Sub New()

            If Not (_type.BaseType.Equals(GetType(System.Enum))) Then
                Throw New ArgumentException("T must be of type System.Enum")
            End If

            Dim x As T

            For Each x In [Enum].GetValues(_type)
                mapping.Add(x, GetDescription(x))
            Next

        End Sub

        ''' <summary>
        ''' Strings are accepted in addition to whatever the base converter accepts.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

            If (sourceType Is GetType(String)) Then
                Return True
            End If

            Return MyBase.CanConvertFrom(context, sourceType)

        End Function

        ''' <summary>
        ''' A string equal to a display text returns its member, e.g. "Retrofit Add-On" gives REA.
        ''' Matching is exact and case-sensitive; an unknown string returns the Integer 0 rather
        ''' than a member of T. Non-string values go to the base converter.
        ''' </summary>
        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

            If TypeOf (value) Is String Then
                If mapping.ContainsValue(CType(value, String)) Then
                    Return mapping.ReverseLookup(CType(value, String))
                Else
                    Return 0
                End If
            End If

            Return MyBase.ConvertFrom(context, culture, value)

        End Function

        ''' <summary>
        ''' For a string target, a mapped member returns its display text, e.g. ROB gives "Replace
        ''' on Burnout or Standard Retrofit". An unmapped number falls back to ToString, so
        ''' BonusCategoryTypes 6 gives "6". The value is cast to T first, so an incompatible value
        ''' throws.
        ''' </summary>
        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

            If (destinationType Is GetType(String)) Then
                If mapping.ContainsKey(CType(value, T)) Then
                    Return mapping.Item(CType(value, T))
                Else
                    Return value.ToString()
                End If
            End If

            Return MyBase.ConvertTo(context, culture, value, destinationType)

        End Function

        ''' <summary>
        ''' Finds the enum field by the member's name and returns the first Description attribute's
        ''' text, or the name itself. It expects a defined member, as supplied by GetValues in the
        ''' constructor; an undefined number has no matching field.
        ''' </summary>
        Private Function GetDescription(ByVal value As T) As String

            Dim fieldInfo As System.Reflection.FieldInfo = value.GetType().GetField(value.ToString())
            Dim attributes() As DescriptionAttribute = CType(fieldInfo.GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())

            If attributes.Length > 0 Then
                Return attributes(0).Description
            End If

            Return value.ToString()

        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' The list is exclusive, so free-typed values are refused, unless the enum carries the
        ''' Flags attribute.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
            Return Not _type.IsDefined(GetType(FlagsAttribute), False)
        End Function

        ''' <summary>
        ''' Built once and cached in Values. Every public static field of the enum, meaning its
        ''' members, is parsed back to a value and added unless it carries Browsable(False). If the
        ''' type has no such fields, the collection is built around Nothing.
        ''' </summary>
        Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
            Dim valueArray As Array

            If (Values Is Nothing) Then

                Dim runtimeType As Type = TypeDescriptor.GetReflectionType(_type)

                If (runtimeType Is Nothing) Then
                    runtimeType = _type
                End If

                Dim runtimeFields As System.Reflection.FieldInfo() = runtimeType.GetFields(System.Reflection.BindingFlags.[Public] Or System.Reflection.BindingFlags.[Static])
                Dim foundValues As ArrayList = Nothing

                If Not (runtimeFields Is Nothing) AndAlso (runtimeFields.Length > 0) Then
                    foundValues = New ArrayList(runtimeFields.Length)
                End If

                If Not (foundValues Is Nothing) Then

                    Dim field As System.Reflection.FieldInfo
                    For Each field In runtimeFields

                        Dim attributes As BrowsableAttribute = Nothing
                        Dim attrs As Attribute() = CType(field.GetCustomAttributes(GetType(BrowsableAttribute), False), Attribute())

                        Dim attr As Attribute
                        For Each attr In attrs
                            attributes = TryCast(attr, BrowsableAttribute)
                        Next

                        If (attributes Is Nothing) OrElse (attributes.Browsable) Then

                            Dim result As Object = Nothing

                            Try
                                If Not (field.Name Is Nothing) Then
                                    ' An ArgumentException from Parse is swallowed, so such a
                                    ' field is skipped instead of breaking the whole list.
                                    result = System.Enum.Parse(_type, field.Name)
                                End If

                            Catch ex As ArgumentException

                            End Try

                            If Not (result Is Nothing) Then
                                foundValues.Add(result)
                            End If

                        End If
                    Next

                End If

                valueArray = CType(IIf(Not (foundValues Is Nothing), foundValues.ToArray(), Nothing), Array)
                Values = New StandardValuesCollection(valueArray)

            End If

            Return Values

        End Function

    End Class

    ''' <summary>
    ''' A generic-aware bi-directional hash lookup table.
    ''' </summary>
    ''' <typeparam name="TKey">The type of key value.</typeparam>
    ''' <typeparam name="TValue">The type of lookup value.</typeparam>
    Public Class BidirHashtable(Of TKey, TValue)

        Inherits Dictionary(Of TKey, TValue)

        ''' <summary>
        ''' The backward hash of reverse lookup values.
        ''' </summary>
        Private m_htBkwd As Dictionary(Of TValue, TKey) = Nothing

        ''' <summary>
        ''' Create a new bi-directional hash table.
        ''' </summary>
        Public Sub New()

            ' Every constructor must create the backward table, since Add and the indexer write to
            ' it on each change.
            m_htBkwd = New Dictionary(Of TValue, TKey)()

        End Sub

        ''' <summary>
        ''' Constructor that takes an initialized Keys/Values table.
        ''' </summary>
        ''' <param name="KeysValues">A X-by-2 array containing Keys and Values.  
        ''' If the Values do not convert to TValue or the Keys do not convert to TKey, 
        ''' a InvalidCastException will be thrown.</param>
        Public Sub New(ByVal KeysValues(,) As Object)

            ' Each row is one pair, column 0 the key and column 1 the value, so a 3-by-2 array
            ' adds three entries. A 3-by-3 array is refused before anything is added.
            If (KeysValues.GetLength(1) <> 2) Then
                Throw New ArgumentException("KeysValues must be an X-by-2 array.")
            End If

            m_htBkwd = New Dictionary(Of TValue, TKey)()

            Dim i As Integer
            For i = 0 To KeysValues.GetLength(0) - 1
                Add(CType(KeysValues(i, 0), TKey), CType(KeysValues(i, 1), TValue))
            Next

        End Sub

        ''' <summary>
        ''' Constructor that creates bi-directional hash from key and value arrays of the 
        ''' same length.  
        ''' </summary>
        ''' <param name="Keys">An array of Keys.</param>
        ''' <param name="Values">An array of Values</param>
        Public Sub New(ByVal Keys() As TKey, ByVal Values() As TValue)

            ' Pairs are matched by index, so Keys(0) maps to Values(0), and the length check runs
            ' before anything is added.
            If (Keys.Length <> Values.Length) Then
                Throw New ArgumentException("Keys array and Values array must be same length.")
            End If

            m_htBkwd = New Dictionary(Of TValue, TKey)()

            Dim i As Integer
            For i = 0 To Keys.Length - 1
                Add(Keys(i), Values(i))
            Next

        End Sub

        ''' <summary>
        ''' Get/Set values in hash table using <c>hash(key) = value</c>.
        ''' </summary>
        ''' <param name="key">The hash key.</param>
        ''' <value>The hash value.</value>
        ''' <remarks>The hash key will be cast to the TKey type.  If this type does not
        ''' match the key's type, an InvalidCastException will be thrown.  The Value
        ''' will be cast to the TValue type.  If the value cannot be cast, successfully,
        ''' an InvalidCastException will be thrown.</remarks>
        Default Public Overloads Property Item(ByVal key As TKey) As TValue
            Get
                Return MyBase.Item(key)
            End Get
            Set(ByVal value As TValue)
                ' Replacing a key's value first drops the old value's reverse entry. After setting
                ' key 1 from "a" to "b", "a" no longer looks up to 1 but "b" does.
                If Me.ContainsKey(key) Then
                    m_htBkwd.Remove(MyBase.Item(key))
                End If
                m_htBkwd(value) = key
                MyBase.Item(key) = value
            End Set
        End Property

        ''' <summary>
        ''' Add one value to the hash.
        ''' </summary>
        ''' <param name="key">The hash key.</param>
        ''' <param name="value">The hash value.</param>
        ''' <remarks>The hash key will be cast to the TKey type.  If this type does not
        ''' match the key's type, an InvalidCastException will be thrown.  The Value
        ''' will be cast to the TValue type.  If the value cannot be cast, successfully,
        ''' an InvalidCastException will be thrown.</remarks>
        Public Overloads Sub Add(ByVal key As TKey, ByVal value As TValue)
            ' The forward table is written first, so a duplicate key throws before anything
            ' changes; a value already present makes the second Add throw. These members use
            ' Overloads and Shadows, not Overrides. So calls through a plain Dictionary reference
            ' reach only the forward table, and callers must use a BidirHashtable reference to
            ' keep both tables in step.
            MyBase.Add(key, value)
            m_htBkwd.Add(value, key)
        End Sub

        'overriding the remove method
        Public Overloads Sub Remove(ByVal key As TKey)

            ' Reads the value first so its reverse entry can be removed; a missing key throws
            ' KeyNotFoundException before either table changes.
            Dim tmpKey As TValue = Me(key)
            MyBase.Remove(key)
            m_htBkwd.Remove(tmpKey)
        End Sub

        ''' <summary>
        ''' Clear the table.
        ''' </summary>
        Public Shadows Sub Clear()
            MyBase.Clear()
            m_htBkwd.Clear()
        End Sub

        ''' <summary>
        ''' Return the associated hash key for a given value.
        ''' </summary>
        ''' <param name="value">The value to look up.</param>
        ''' <returns>The associated hash key.</returns>
        ''' <exception cref="KeyNotFoundException">will be thrown if no such value exists.</exception>
        Public Function ReverseLookup(ByVal value As TValue) As TKey
            Return m_htBkwd.Item(value)
        End Function

        ''' <summary>
        ''' Try to get a key for a given value
        ''' </summary>
        ''' <param name="value">The value to find.</param>
        ''' <param name="key">Holds the value's key, otherwise default(TKey).</param>
        ''' <returns>True if the value was found, otherwise False.</returns>
        Public Function TryGetKey(ByVal value As TValue, ByRef key As TKey) As Boolean
            ' On a miss the key is set to the default of TKey, e.g. 0 for an integer key, and
            ' False is returned.
            If m_htBkwd.ContainsKey(value) Then
                key = m_htBkwd.Item(value)
                Return True
            End If
            key = Nothing
            Return False
        End Function

    End Class

End Module
