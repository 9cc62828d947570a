' Computes the baseline and proposed yearly energy and on-peak demand of a pumping system, and
' loads and saves the measure's inputs. CalcSavings first clears the totals and logs and checks
' flows. For each pump it then picks a driver by system type and control type for both cases, and
' it ends with the recirculating parallel check and the hour totals. Each driver clones the modes,
' reads the zone's start month, calls a per-mode kW routine and writes kWh and hours-weighted
' on-peak kW into the shared Results. Flows and heads come from GoalSeek. Problems pile up in
' ReportMessages, DebugMessages and two abort flags, which stay set after CalcSavings returns.
Option Strict Off
Option Explicit On

''' <summary>
''' Marked serializable so the measure with its site, pumps, modes and VSD data can be serialized as
''' one object graph; Results carries its own NonSerialized attribute and is left out.
''' </summary>
<Serializable()> _
Public Class PumpSystemMeasure

  Dim m_Site As PumpSystemSite
  ''' <summary>
  ''' Shared by every calculation: configuration, pump count, control type and parameter, flows,
  ''' static head, setpoints, suction coefficient and fluid specific gravity are all read from it.
  ''' </summary>
  Property Site() As PumpSystemSite
    Get
      Site = m_Site
    End Get
    Set(ByVal Value As PumpSystemSite)
      m_Site = Value
    End Set
  End Property

  ''' <summary>
  ''' Each driver overwrites this with the site's weather lookup plus one before it reads the start
  ''' date, so a value set from outside lasts only until the next calculation.
  ''' </summary>
  Dim m_WeatherZone As Short
  Property WeatherZone() As Short
    Get
      WeatherZone = m_WeatherZone
    End Get
    Set(ByVal Value As Short)
      m_WeatherZone = Value
    End Set
  End Property

  ''' <summary>
  ''' Three baseline pump slots (0 to 2), matching the three IsActive flags of an operating mode;
  ''' the calculations loop over the first Site.NumPumps of them.
  ''' </summary>
  Dim m_BaselinePumps(2) As PumpSystem
  ''' <summary>
  ''' Default property, so inside this class Me(i) reads baseline pump i. Setting a slot raises no
  ''' event, and an index outside 0 to 2 fails on the array bounds.
  ''' </summary>
  Default Property BaselinePumps(ByVal Idx As Integer) As PumpSystem
    Get
      BaselinePumps = m_BaselinePumps(Idx)
    End Get
    Set(ByVal Value As PumpSystem)
      m_BaselinePumps(Idx) = Value
    End Set
  End Property

  Dim m_HasReplacement As Boolean
  Event HasReplacementChanged As EventHandler
  ''' <summary>
  ''' When True, CalcSavings checks the proposed pumps' data points, and a VSD pump is computed with
  ''' its proposed data; LoadFromDB and SaveToDB touch ReplacementInfo only when it is set.
  ''' </summary>
  Property HasReplacement() As Boolean
    Get
      HasReplacement = m_HasReplacement
    End Get
    Set(ByVal Value As Boolean)
      m_HasReplacement = Value
      ' The event fires on every assignment, even when the value does not change. LoadFromDB
      ' writes the backing fields directly, so loading raises none of these events.
      RaiseEvent HasReplacementChanged(Me, New System.EventArgs)
    End Set
  End Property

  Dim m_ReplacementInfo(2) As PumpSystemReplacement
  Event ReplacementInfoChanged As EventHandler
  ''' <summary>
  ''' One replacement record per pump slot; CalcSavings reads its Replacement type to decide whether
  ''' the proposed pump's curve points are checked.
  ''' </summary>
  Property ReplacementInfo(ByVal idx As Integer) As PumpSystemReplacement
    Get
      ReplacementInfo = m_ReplacementInfo(idx)
    End Get
    Set(ByVal Value As PumpSystemReplacement)
      m_ReplacementInfo(idx) = Value
      RaiseEvent ReplacementInfoChanged(Me, New System.EventArgs)
    End Set
  End Property

  Dim m_HasVSD As Boolean
  Event HasVSDChanged As EventHandler
  ''' <summary>
  ''' CalcSavings combines this with VSDInfo.VSDPumpID to run the VSD calculation for one pump only,
  ''' while PositiveDisplacementKWBin uses it alone to switch every positive displacement pump to
  ''' mode flows and drive efficiency.
  ''' </summary>
  Property HasVSD() As Boolean
    Get
      HasVSD = m_HasVSD
    End Get
    Set(ByVal Value As Boolean)
      m_HasVSD = Value
      RaiseEvent HasVSDChanged(Me, New System.EventArgs)
    End Set
  End Property

  Dim m_VSDInfo As PumpSystemVSD
  Event VSDInfoChanged As EventHandler
  ''' <summary>
  ''' Created in InitializeFields and read everywhere without a Nothing check, including when HasVSD
  ''' is False, so it must stay assigned.
  ''' </summary>
  Property VSDInfo() As PumpSystemVSD
    Get
      VSDInfo = m_VSDInfo
    End Get
    Set(ByVal Value As PumpSystemVSD)
      m_VSDInfo = Value
      RaiseEvent VSDInfoChanged(Me, New System.EventArgs)
    End Set
  End Property

  Dim m_Units As OperatingUnits
  Event UnitsChanged As EventHandler
  ''' <summary>
  ''' DAILY makes the drivers weight on-peak demand by the monthly hours-a-day Profile, while YEARLY
  ''' uses HoursPerYear. It also decides whether the modes read and write their profiles.
  ''' </summary>
  Property Units() As OperatingUnits
    Get
      Units = m_Units
    End Get
    Set(ByVal Value As OperatingUnits)
      m_Units = Value
      RaiseEvent UnitsChanged(Me, New System.EventArgs)
    End Set
  End Property

  ''' <summary>
  ''' InitializeFields does not create these; slots are filled by this setter or by LoadFromDB from
  ''' the detail rows with LineItem above 10. The proposed calculations dereference them, so the
  ''' slots in use must be set before CalcSavings.
  ''' </summary>
  Dim m_ProposedPumps(2) As PumpSystem
  Property ProposedPumps(ByVal Idx As Integer) As PumpSystem
    Get
      ProposedPumps = m_ProposedPumps(Idx)
    End Get
    Set(ByVal Value As PumpSystem)
      m_ProposedPumps(Idx) = Value
    End Set
  End Property

  Dim m_ReportMessages As String
  Event ReportMessagesChanged As EventHandler
  Property ReportMessages() As String
    Get
      ReportMessages = m_ReportMessages
    End Get
    Set(ByVal Value As String)
      ' Assigning appends instead of replacing: each message gets a "- " prefix and is joined by
      ' CR LF, so setting "a" then "b" reads back "- a", CR LF, "- b". To clear it, code writes
      ' m_ReportMessages directly, as CalcSavings does.
      If m_ReportMessages = "" Then
        m_ReportMessages = "- " & Value
      Else
        m_ReportMessages = m_ReportMessages & vbCrLf & "- " & Value
      End If
      RaiseEvent ReportMessagesChanged(Me, New System.EventArgs)
    End Set
  End Property

  ''' <summary>
  ''' How many of the nine mode slots are in use; every mode loop runs from 0 to NumOperModes - 1,
  ''' so the value must stay within the nine slots of the mode arrays.
  ''' </summary>
  Dim m_NumOperModes As Integer
  Event NumOperModesChanged As EventHandler
  Property NumOperModes() As Integer
    Get
      NumOperModes = m_NumOperModes
    End Get
    Set(ByVal Value As Integer)
      m_NumOperModes = Value
      RaiseEvent NumOperModesChanged(Me, New System.EventArgs)
    End Set
  End Property

  ''' <summary>
  ''' Nine slots (0 to 8), all created by InitializeFields, so a baseline mode is never Nothing.
  ''' </summary>
  Dim m_BaselineOperModes(8) As PumpSystemOperMode
  Property BaselineOperModes(ByVal idx As Integer) As PumpSystemOperMode
    Get
      BaselineOperModes = m_BaselineOperModes(idx)
    End Get
    Set(ByVal Value As PumpSystemOperMode)
      m_BaselineOperModes(idx) = Value
    End Set
  End Property

  ''' <summary>
  ''' Not created by InitializeFields; the setter or LoadFromDB fills them. The drivers clone slots
  ''' 0 to NumOperModes - 1 for the proposed case, so those must be set first.
  ''' </summary>
  Dim m_ProposedOperModes(8) As PumpSystemOperMode
  Property ProposedOperModes(ByVal idx As Integer) As PumpSystemOperMode
    Get
      ProposedOperModes = m_ProposedOperModes(idx)
    End Get
    Set(ByVal Value As PumpSystemOperMode)
      m_ProposedOperModes(idx) = Value
    End Set
  End Property

  ''' <summary>
  ''' Months 0 to 11 are loaded and saved through the OperDays_ columns; none of the calculations in
  ''' this class read it.
  ''' </summary>
  Dim m_OperDaysPerMonth(12) As Integer

  Event OperDaysPerMonthChanged As EventHandler
  Property OperDaysPerMonth(ByVal idx As Integer) As Integer
    Get
      OperDaysPerMonth = m_OperDaysPerMonth(idx)
    End Get
    Set(ByVal Value As Integer)
      m_OperDaysPerMonth(idx) = Value
      RaiseEvent OperDaysPerMonthChanged(Me, New System.EventArgs)
    End Set
  End Property

  ' Contains the debugging output of the calcs
  Dim m_DebugMessages As String
  Event DebugMessagesChanged As EventHandler
  ''' <summary>
  ''' Setting also appends, here joined by a bare LF with no prefix. The calculations write a
  ''' step-by-step trace into it, and SaveDebugMessages dumps it to a file.
  ''' </summary>
  Property DebugMessages() As String
    Get
      DebugMessages = m_DebugMessages
    End Get
    Set(ByVal Value As String)
      ' An empty log takes the text as is, so the first message has no leading line break.
      If m_DebugMessages = "" Then
        m_DebugMessages = Value
      Else
        m_DebugMessages = m_DebugMessages & vbLf & Value
      End If
      RaiseEvent DebugMessagesChanged(Me, New System.EventArgs)
    End Set
  End Property

  ''' <summary>
  ''' Set to True when a flow or head cannot be solved or a pump cannot meet a mode's flow or head.
  ''' It is cleared only at the start of CalcSavings, so it reflects the whole last run.
  ''' </summary>
  Public ABORT_GOALSEEK As Boolean = False
  ''' <summary>
  ''' Set when a motor exceeds its service factor, a head comes out negative, or a VSD mode needs a
  ''' speed outside the drive's range; reset together with ABORT_GOALSEEK.
  ''' </summary>
  Public ABORT_VSD As Boolean = False

  Public Sub New()
    MyBase.New()
    InitializeFields()
  End Sub

  ''' <summary>
  ''' Gives the measure a fresh site, three baseline pumps and replacement records, a VSD, new
  ''' results, nine baseline modes and YEARLY units. The proposed pump and mode slots are not reset,
  ''' so earlier values there survive unless new rows replace them.
  ''' </summary>
  Private Sub InitializeFields()
    Dim idx As Integer
    m_Site = New PumpSystemSite
    m_Units = OperatingUnits.YEARLY

    For idx = 0 To 2
      m_BaselinePumps(idx) = New PumpSystem
      m_ReplacementInfo(idx) = New PumpSystemReplacement
    Next idx

    m_VSDInfo = New PumpSystemVSD

    ' Results collects every total the drivers write; CalcSavings zeroes its baseline and proposed
    ' fields before a run.
    Results = New CalcResults.CALC_RESULTS

    m_ReportMessages = ""

    For idx = 0 To 8
      m_BaselineOperModes(idx) = New PumpSystemOperMode
    Next idx
  End Sub

  Public Enum OperatingUnits
    DAILY = 0
    YEARLY = 1
  End Enum

  ''' <summary>
  ''' The pumps of an operating mode by their place in a series system, as the mode's default
  ''' indexer (PumpSystemOperMode.IsActive) takes them: the first pump, and the second stage.
  ''' </summary>
  Public Class PumpOperModes
    Public Enum OperStatus
      [ON] = 0
      STAGE2_STATUS = 1
    End Enum
  End Class

  ' Calculated results
  <NonSerialized()> Public Results As CalcResults.CALC_RESULTS

  ''' <summary>
  ''' Reads the drive efficiency for a speed from the working database. The rows are limited to
  ''' SpeedFraction not above the argument and sorted descending, so the first row is the nearest
  ''' table point at or below it.
  ''' </summary>
  ReadOnly Property VSDEfficiency(ByVal speedFraction As Double) As Double
    Get
      Dim vsdEff As Double
      vsdEff = 0.0
      Dim sql As String
      sql = "SELECT * FROM PumpSystemVSDPerformance WHERE "
      sql = sql & "SpeedFraction <= " & CStr(speedFraction) & " Order by SpeedFraction DESC"
      Dim rs As ADODB.Recordset
      rs = GlobalVars.WorkingDatabase.Execute(sql)
      ' Only the first row is read: with rows at 50, 70 and 80 and an argument of 75, the 70 row
      ' is used. Below the lowest row no record comes back and the result stays 0.
      If Not rs.EOF Then
        vsdEff = SafeCDbl(rs.Fields("VSDEfficiency"))
        rs.MoveNext()
      End If
      rs.Close()
      VSDEfficiency = vsdEff
    End Get
  End Property

  ''' <summary>
  ''' Same nearest-lower-row lookup as VSDEfficiency, but returns NormalizedEfficiency.
  ''' PositiveDisplacementKWBin passes the speed as a percentage and divides the answer by 100.
  ''' </summary>
  ReadOnly Property VSDNormalizedEfficiency(ByVal speedFraction As Double) As Double
    Get
      Dim vsdEff As Double
      vsdEff = 0.0
      Dim sql As String
      sql = "SELECT * FROM PumpSystemVSDPerformance WHERE "
      sql = sql & "SpeedFraction <= " & CStr(speedFraction) & " Order by SpeedFraction DESC"
      Dim rs As ADODB.Recordset
      rs = GlobalVars.WorkingDatabase.Execute(sql)
      If Not rs.EOF Then
        vsdEff = SafeCDbl(rs.Fields("NormalizedEfficiency"))
        rs.MoveNext()
      End If
      rs.Close()
      VSDNormalizedEfficiency = vsdEff
    End Get
  End Property

  ''' <summary>
  ''' Runs the whole calculation; the site, pumps, modes and VSD must be set up first. Totals are
  ''' left in Results and problems in the two logs and the abort flags. Baseline and proposed are
  ''' computed pump by pump in one pass.
  ''' </summary>
  Public Sub CalcSavings()

    ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
    ' Initialize the savings accumulators here -
    '
    ' We need to be sure to clear these fields anytime they
    '  might be doubly updated, otherwise a repeated calculation
    '  would add to the values saved by the previous one.
    ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
    Results.dBaselineHourFL = 0
    Results.dBaselineHourMod = 0
    Results.dBaselineKW = 0
    Results.dBaselineKWH = 0
    Results.dBaselineTherms = 0

    Results.dProposedHourFL = 0
    Results.dProposedHourMod = 0
    Results.dProposedKW = 0
    Results.dProposedKWH = 0
    Results.dProposedTherms = 0

    ' Both logs are cleared through their fields, because their setters append rather than replace
    ' and would raise events.
    m_ReportMessages = ""
    m_DebugMessages = ""

    Dim idx As Integer
    Dim pmp As Integer

    ' The flags are reset before any check because the validations and the drivers below only ever
    ' set them to True.
    ABORT_GOALSEEK = False
    ABORT_VSD = False

    'Validate the flow rate input against the pump design flow
    '-------------------------------------
    If Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.PARALLEL Then
      Dim designFlow As Double

      ' In parallel the pumps share a mode's flow, so each mode is checked against the summed
      ' design flows: pumps of 300 and 200 gpm give 500, and a 550 gpm mode is reported. These
      ' checks only add messages.
      designFlow = 0
      For pmp = 0 To Site.NumPumps - 1
        designFlow = designFlow + Me(pmp).Flow
      Next pmp

      For idx = 0 To NumOperModes - 1
        If Me.BaselineOperModes(idx).AvgFlowRate > designFlow Then
          ReportMessages = "Operating Mode '" & Me.BaselineOperModes(idx).ModeName & "' exceeds pump design flow"
        End If
      Next idx

    Else

      ' In a series or single-pump system each pump carries the full flow, so each mode is checked
      ' against each pump: a 250 gpm mode is reported for a 200 gpm pump but not for a 300 gpm
      ' one.
      For pmp = 0 To Site.NumPumps - 1
        For idx = 0 To NumOperModes - 1
          If Me.BaselineOperModes(idx).AvgFlowRate > Me(pmp).Flow Then
            ReportMessages = "Pump ID: '" & Me(pmp).PumpID & "', Operating Mode '" & Me.BaselineOperModes(idx).ModeName & "' exceeds pump design flow"
          End If
        Next idx
      Next pmp

    End If

    'Verify pump input data and calculate the power for each pump
    '----------------------------------------------------
    Dim pump As Integer
    Dim nDataPoints As Short
    Dim i As Short
    Dim pumpSystemType As PumpSystemSite.PumpingSystemTypes
    Dim controlType As PumpSystem.ControlTypes

    For pump = 0 To Me.Site.NumPumps - 1

      ' Counts the user-defined curve points in use: each True flag in UDUse(0 to 5) converts to
      ' 1. Only a count of exactly 4 is reported; other counts pass silently.
      nDataPoints = 0
      If Me(pump).PumpCurveType = PumpSystem.PumpCurveTypes.USERDEFINED Then
        For i = 0 To 5
          nDataPoints = nDataPoints + System.Convert.ToInt16(Me(pump).UDUse(i))
        Next i

        If nDataPoints = 4 Then
          ReportMessages = "Baseline Pump ID: " & Me(pump).PumpID & ", has 4 data points."
        End If

      End If

      ' The proposed pump's points are checked only with a replacement whose type lies below
      ' LEAVE_ALONE in the enum's order. AndAlso keeps ReplacementInfo from being read without a
      ' replacement.
      If Me.HasReplacement = True AndAlso Me.ReplacementInfo(pump).Replacement < PumpSystemReplacement.ReplacementTypes.LEAVE_ALONE Then
        If Me.ProposedPumps(pump).PumpCurveType = PumpSystem.PumpCurveTypes.USERDEFINED Then

          nDataPoints = 0
          For i = 0 To 5
            nDataPoints = nDataPoints + System.Convert.ToInt16(Me.ProposedPumps(pump).UDUse(i))
          Next i

          If nDataPoints = 4 Then
            ReportMessages = "Proposed Pump ID: " & Me.ProposedPumps(pump).PumpID & ", has 4 data points."
          End If

        End If
      End If

      ' The system and control type come from the site, not the pump, so every pump in the system
      ' goes through the same kind of calculation.
      pumpSystemType = m_Site.PumpSystemType
      ' The site's control type is cast by number into the pump's ControlTypes enum, so the two
      ' enums must keep matching values.
      controlType = CType(m_Site.ControlType, PumpSystem.ControlTypes)

      ' Positive displacement ignores the control type and the VSD dispatch; any VSD effect is
      ' handled inside PositiveDisplacementKWBin through HasVSD. This driver assigns its totals
      ' instead of adding them.
      If pumpSystemType = PumpSystemSite.PumpingSystemTypes.POSITIVE_DISPLACEMENT Then

        'Existing Pump System calculations
        PositiveDisplacement(Me(pump), True)

        'Replacement calculations
        PositiveDisplacement(Me.ProposedPumps(pump), False)

      Else

        'Existing Pump System calculations
        If controlType = PumpSystem.ControlTypes.THROTTLING Then
          ' Baseline centrifugal cases: one driver per control type, and a control type outside
          ' these three computes nothing for the baseline.
          ThrottlingControlKW(Me(pump), True, pump)
        ElseIf controlType = PumpSystem.ControlTypes.ON_OFF Then
          OnOffControlKW(Me(pump), True, pump)
        ElseIf controlType = PumpSystem.ControlTypes.RECIRC Then
          Recirculating(Me(pump), True, pump)
        End If

        'Replacement calculations
        If Me.HasVSD = True And Me.VSDInfo.VSDPumpID = Me(pump).PumpID Then
          'The VSD is installed on the pump currently under consideration,
          'so the proposed case is calculated as a variable speed drive
          If Me.HasReplacement = True Then
            ' With a replacement the VSD calculation uses the proposed pump's curves; without one
            ' it runs on the baseline pump's data but is still booked as the proposed case because
            ' isBaseline is False.
            VariableSpeedDriveKW(Me.ProposedPumps(pump), False, pump)
          Else
            VariableSpeedDriveKW(Me(pump), False, pump)
          End If
        ElseIf controlType = PumpSystem.ControlTypes.THROTTLING Then
          ' Pumps without the VSD keep the site's control type in the proposed case and use their
          ' proposed pump data.
          ThrottlingControlKW(Me.ProposedPumps(pump), False, pump)
        ElseIf controlType = PumpSystem.ControlTypes.ON_OFF Then
          OnOffControlKW(Me.ProposedPumps(pump), False, pump)
        ElseIf controlType = PumpSystem.ControlTypes.RECIRC Then
          Recirculating(Me.ProposedPumps(pump), False, pump)
        End If

      End If

    Next pump

    'Validate the flow rate input
    'on recirculating/parallel systems
    '-------------------------------------
    If Me.Site.ControlType = PumpSystemSite.ControlTypes.RECIRC And Me.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.PARALLEL Then
      ' Runs after the per-pump pass and only adds messages and raises ABORT_GOALSEEK; it does not
      ' change Results.
      Call RecirculatingFlowValidation()
    End If

    ' Hours are totaled last; that routine resets and refills the two mode-hour fields.
    CalculateTotalOperatingHours()

  End Sub


  ''' <summary>
  ''' Reads the zone's demand-hours text and takes its first space-separated token as a month and
  ''' day, completing it with a fixed year. CDate parses it in the current culture, so the token's
  ''' order must match that culture.
  ''' </summary>
  Function getStartDate(ByRef iZone As Integer) As Date

    ' Return the starting month and day for the weather zone
    ' specified.

    Dim str As Object
    Dim strParts() As String

    str = DatabaseFuncs.GetDemandHours(CShort(iZone))

    ' str is Object, so Split is bound late; a text without a space comes back whole as
    ' strParts(0).
    strParts = str.Split(" "c)

    getStartDate = CDate(strParts(0) & "/2013")

  End Function


  ''' <summary>
  ''' Driver for a positive displacement pump. Baseline kW per mode comes from
  ''' PositiveDisplacementKWBaseline at a fixed flow, and proposed kW from
  ''' PositiveDisplacementKWBin. Yearly kWh adds kW times HoursPerYear over all modes, and demand is
  ''' on-peak kWh over on-peak hours. Unlike the centrifugal drivers it does not skip modes where
  ''' the pump is inactive.
  ''' </summary>
  Function PositiveDisplacement(ByVal pump As PumpSystem, ByVal isBaseline As Boolean) As Double
    ' ---------------------------------------------------------------
    ' Calculate the kilowatt demand and energy consumption for a
    '  positive displacement pump.
    '
    ' Inputs include:  pump discharge pressure (psi), efficiency (%),
    '   average flow rate, motor power, motor service factor, variable speed drive specs.
    '

    Dim i As Integer

    Dim KWBin As Double
    Dim KWHBin As Double
    Dim HoursBin As Double
    Dim kwhTotal As Double

    Dim Month1Hrs, Month1Hrs1 As Double
    Dim Month1KWh, Month1KWh1 As Double

    Dim sMonth As Integer
    Dim sMonth1 As Integer
    Dim dtFrom As Date
    Dim sRange As String

    Dim KWOnPeak As Double

    sRange = "PrimDates" & CStr(GlobalVars.iProjectYear)

    ' Get the weather zone for site
    WeatherZone = DatabaseFuncs.LookupWeatherIDZone(Site.City) + 1

    ' The zone lookup and its start date are read from the database again on every driver call,
    ' once per pump and case.
    dtFrom = Me.getStartDate(WeatherZone)

    ' this is based on shift by 2 days
    sMonth = DatePart("m", dtFrom) - 1
    ' sMonth is the zero-based month of the start date and sMonth1 that of the date two days
    ' later, both used as Profile indexes. A start on a month's last day gives m and m + 1; a
    ' start earlier in the month gives the same month twice.
    sMonth1 = DatePart("m", DateAdd("d", 2, dtFrom)) - 1

    'KWhr and HRs
    HoursBin = 0 : KWHBin = 0

    ' Works on nine clones; PumpSystemOperMode.Clone gives each copy its own profile, active flags
    ' and curve. Slots past NumOperModes - 1 stay Nothing and are never read.
    Dim operModes(8) As PumpSystemOperMode

    For i = 0 To NumOperModes - 1
      If isBaseline = True Then
        operModes(i) = CType(BaselineOperModes(i).Clone, PumpSystemOperMode)
      Else
        operModes(i) = CType(ProposedOperModes(i).Clone, PumpSystemOperMode)
      End If
    Next

    DebugMessages = "***************** Positive Displacement " & IIf(isBaseline = True, "Baseline", "Proposed") & " Pump ID ( " & pump.PumpID & ") *****************"

    'Compute KWh, KW, HOURS
    If isBaseline = True Then
      For i = 0 To NumOperModes - 1
        KWBin = PositiveDisplacementKWBaseline(pump, operModes(i))
        Dim totHours As Integer
        totHours = TotalOperatingHours()
        ' Only on-peak modes feed the demand average. In DAILY units a mode counts only when its
        ' start-month profile is at least 1 hour a day, and then with the mean of the two months.
        If operModes(i).IsOnPeak = True Then
          If Me.m_Units = OperatingUnits.DAILY Then
            If operModes(i).Profile(sMonth) >= 1 Then
              Month1Hrs = operModes(i).Profile(sMonth)
              Month1Hrs1 = operModes(i).Profile(sMonth1)
              Month1KWh = KWBin * operModes(i).Profile(sMonth)
              Month1KWh1 = KWBin * operModes(i).Profile(sMonth1)
              ' Worked example: profiles of 8 and 10 hours with 50 kW add 9 hours and 450 kWh for
              ' this mode.
              HoursBin = HoursBin + ((Month1Hrs + Month1Hrs1) / 2)
              KWHBin = KWHBin + ((Month1KWh + Month1KWh1) / 2)
            End If
          Else
            ' YEARLY units weight the mode by its hours per year instead.
            HoursBin = HoursBin + operModes(i).HoursPerYear
            KWHBin = KWHBin + KWBin * operModes(i).HoursPerYear
          End If
        End If

        Me.DebugMessages = "PositiveDisplacementKW - Total Operating Hours=" & totHours

        ' Energy counts every mode, on-peak or not, always at HoursPerYear, whatever the unit
        ' setting.
        kwhTotal = kwhTotal + (KWBin * operModes(i).HoursPerYear)
        Me.DebugMessages = "PositiveDisplacementKW - KWh=" & kwhTotal

      Next i

      ' Demand is the hours-weighted mean kW of the on-peak modes: 50 kW for 8 hours and 30 kW for
      ' 4 hours give (400 + 120) / 12 ≈ 43.3 kW. With no on-peak hours it is 0 rather than a
      ' division by zero.
      If HoursBin > 0 Then
        Results.dBaselineKW = KWHBin / HoursBin
        ' The standard case takes the same values as the baseline.
        Results.dStandardKW = KWHBin / HoursBin
      Else
        Results.dBaselineKW = 0
        Results.dStandardKW = 0
      End If

      Results.dBaselineKWH = kwhTotal
      Results.dStandardKWH = kwhTotal

    Else
      ' Proposed system

      KWOnPeak = 0

      For i = 0 To NumOperModes - 1
        ' The proposed kW comes from PositiveDisplacementKWBin, which with a VSD uses each mode's
        ' flow instead of the rated flow.
        KWBin = PositiveDisplacementKWBin(pump, operModes(i))

        kwhTotal = kwhTotal + KWBin * operModes(i).HoursPerYear

        If operModes(i).IsOnPeak = True Then
          KWOnPeak = System.Math.Max(KWOnPeak, KWBin)

          If m_Units = OperatingUnits.DAILY Then
            If (operModes(i).Profile(sMonth) >= 1) Then
              Month1Hrs = operModes(i).Profile(sMonth)
              Month1Hrs1 = operModes(i).Profile(sMonth1)
              Month1KWh = KWBin * operModes(i).Profile(sMonth)
              Month1KWh1 = KWBin * operModes(i).Profile(sMonth1)
              HoursBin = HoursBin + ((Month1Hrs + Month1Hrs1) / 2)
              KWHBin = KWHBin + ((Month1KWh + Month1KWh1) / 2)
            End If
          Else
            HoursBin = HoursBin + operModes(i).HoursPerYear
            KWHBin = KWHBin + KWBin * operModes(i).HoursPerYear
          End If

        End If

      Next i

      If HoursBin > 0 Then
        Results.dProposedKW = KWHBin / HoursBin
      Else
        Results.dProposedKW = 0
      End If
      ' As in the baseline branch, the proposed totals are assigned rather than added.
      Results.dProposedKWH = kwhTotal

    End If

    DebugMessages = "*****************"

  End Function

  ''' <summary>
  ''' Driver for a recirculating centrifugal pump. For each mode in which pump pumpIdx runs, it
  ''' takes kW from RecirculatingKW, adds kW times HoursPerYear to the energy and weights on-peak kW
  ''' by hours as the other drivers do. Its totals are added to Results, so several pumps sum.
  ''' </summary>
  Function Recirculating(ByVal pump As PumpSystem, ByVal isBaseline As Boolean, ByVal pumpIdx As Integer) As Double
    ' ---------------------------------------------------------------
    ' Calculate the kilowatt demand and energy consumption for a
    '  recirculating pump.
    '
    ' Inputs include:  pump coefficients, fluid specific gravity,
    '   average flow rate, motor power, motor service factor,
    '   variable speed drive specs.
    ' ---------------------------------------------------------------

    Dim KWBin As Double
    Dim kwhMode As Double
    Dim HoursBin As Double
    Dim KWHBin As Double
    Dim hrSum As Integer
    Dim kwhTotal As Double

    Dim i As Integer

    Dim operModes(8) As PumpSystemOperMode

    For i = 0 To NumOperModes - 1
      If isBaseline = True Then
        operModes(i) = CType(BaselineOperModes(i).Clone(), PumpSystemOperMode)
      Else
        operModes(i) = CType(ProposedOperModes(i).Clone(), PumpSystemOperMode)
      End If
    Next

    Dim sRange As String

    sRange = "PrimDates" & CStr(GlobalVars.iProjectYear)

    ' The zone is looked up again here, as in every driver.
    WeatherZone = DatabaseFuncs.LookupWeatherIDZone(Site.City) + 1

    Dim dtFrom As Date

    dtFrom = Me.getStartDate(WeatherZone)

    Dim sMonth As Integer
    Dim sMonth1 As Integer

    sMonth = DatePart("m", dtFrom) - 1
    sMonth1 = DatePart("m", DateAdd("d", 2, dtFrom)) - 1

    'KWhr and HRs
    Dim Month1Hrs, Month1Hrs1 As Double
    Dim Month1KWh, Month1KWh1 As Double

    Dim KWOnPeak As Double
    KWOnPeak = 0

    'Loop through the operating modes to calculate kw and kwh
    '------------------------------------------------
    For i = 0 To NumOperModes - 1

      ' IsActive is the mode's default indexer; a mode in which this pump is off adds neither
      ' energy nor demand, and its trace header is skipped too.
      If operModes(i).IsActive(pumpIdx) = False Then
        Continue For
      End If

      DebugMessages = "***************** Recirculating " & IIf(isBaseline = True, "Baseline", "Proposed") & " Pump ID ( " & pump.PumpID & ") - OperMode(" & i & ")*****************"

      KWBin = RecirculatingKW(pump, operModes(i))
      ' Energy for the mode: kW times its yearly hours, in either unit setting.
      kwhMode = KWBin * operModes(i).HoursPerYear

      hrSum = hrSum + operModes(i).HoursPerYear
      kwhTotal = kwhTotal + kwhMode

      If operModes(i).IsOnPeak = True Then
        If m_Units = OperatingUnits.DAILY Then
          If (operModes(i).Profile(sMonth) >= 1) Then
            Month1Hrs = operModes(i).Profile(sMonth)
            Month1Hrs1 = operModes(i).Profile(sMonth1)
            Month1KWh = KWBin * operModes(i).Profile(sMonth)
            Month1KWh1 = KWBin * operModes(i).Profile(sMonth1)
            HoursBin = HoursBin + ((Month1Hrs + Month1Hrs1) / 2)
            KWHBin = KWHBin + ((Month1KWh + Month1KWh1) / 2)
          End If
        Else
          HoursBin = HoursBin + operModes(i).HoursPerYear
          KWHBin = KWHBin + KWBin * operModes(i).HoursPerYear
        End If
      End If

    Next

    ' Each pump adds its own on-peak average, so system demand is the sum over pumps: pumps at 40
    ' and 25 kW give 65 kW.
    If isBaseline = True Then
      If HoursBin > 0 Then
        Results.dBaselineKW = Results.dBaselineKW + (KWHBin / HoursBin)
        Results.dStandardKW = Results.dStandardKW + (KWHBin / HoursBin)
      Else
        Results.dBaselineKW = Results.dBaselineKW + 0
        Results.dStandardKW = Results.dStandardKW + 0
      End If
      ' Energy is added in the same way, so Results holds the system total once all pumps have
      ' run.
      Results.dBaselineKWH = Results.dBaselineKWH + kwhTotal
      Results.dStandardKWH = Results.dStandardKWH + kwhTotal
    Else
      If HoursBin > 0 Then
        Results.dProposedKW = Results.dProposedKW + (KWHBin / HoursBin)
      Else
        Results.dProposedKW = Results.dProposedKW + 0
      End If
      Results.dProposedKWH = Results.dProposedKWH + kwhTotal
    End If

    DebugMessages = "*****************"

    DebugMessages = "Recirculating KW - Total kWh=" & kwhTotal 'This is the sum of KWH for each operating mode

  End Function

  ''' <summary>
  ''' Per-mode kW for the proposed positive displacement pump: water horsepower from flow and
  ''' discharge pressure, motor horsepower through the pump efficiency in percent, motor efficiency
  ''' at that load, and, with a VSD, the drive efficiency at the mode's speed fraction.
  ''' </summary>
  Function PositiveDisplacementKWBin(ByVal pump As PumpSystem, ByVal curOperMode As PumpSystemOperMode) As Double

    Dim fluidFlowRate As Double
    Dim waterHPBin As Double
    Dim motorHPBin As Double
    Dim motorEfficiency As Double
    Dim motorLoad As Double
    Dim vsdNormalizedEfficiency As Double
    Dim vsdEfficiency As Double
    Dim kwBin As Double
    Dim vsdpeed As Double

    ' Without a VSD the pump moves its rated flow whatever the mode asks; with one, the mode's
    ' average flow. IIf evaluates both arms, so both flows are read either way.
    fluidFlowRate = CType(IIf(Me.HasVSD = True, curOperMode.AvgFlowRate, pump.Flow), Double)

    waterHPBin = fluidFlowRate * pump.PumpDischargePressure / 1714
    DebugMessages = "PositiveDisplacementKWBin - Water HPBin=" & waterHPBin

    ' Pump efficiency is held in percent, hence the division by 100: 29.2 water hp at 85 gives
    ' about 34.3 motor hp.
    motorHPBin = waterHPBin / (pump.Efficiency / 100)
    DebugMessages = "PositiveDisplacementKWBin - Motor HPBin=" & motorHPBin

    ' Load as a fraction of nameplate horsepower: 34.3 hp on a 40 hp motor is about 0.86.
    motorLoad = motorHPBin / pump.DriveMotor.HP
    DebugMessages = "PositiveDisplacementKWBin - Motor Load=" & motorLoad

    ' Above the service factor the run is flagged and reported, but the kW is still computed.
    If motorLoad > pump.DriveMotor.ServiceFactor Then
      ABORT_VSD = True
      ReportMessages = "The motor service rating has been exceeded for operating mode '" & curOperMode.ModeName & "' - please specify a larger drive motor."
    End If

    ' DriveMotor's default indexer gives the efficiency at this load, which the kW formula below
    ' divides by as a fraction.
    motorEfficiency = pump.DriveMotor(motorLoad)
    DebugMessages = "PositiveDisplacementKWBin - Motor Efficiency=" & motorEfficiency

    If Me.HasVSD = True Then
      Dim fraction As Double
      ' Speed fraction is mode flow over rated flow: 150 over 200 gives 0.75, which is looked up
      ' as 75.
      fraction = curOperMode.AvgFlowRate / pump.Flow
      DebugMessages = "PositiveDisplacementKWBin - VSD Load=" & fraction

      vsdNormalizedEfficiency = Me.VSDNormalizedEfficiency(fraction * 100) / 100
      DebugMessages = "PositiveDisplacementKWBin - VSD Normalized Efficiency=" & vsdNormalizedEfficiency
      ' The overall drive efficiency scales the full-load rating by the normalized curve: 95
      ' full-load and 90 normalized give 0.95 × 0.90 = 0.855.
      vsdEfficiency = (Me.VSDInfo.FullLoadEfficiency / 100) * vsdNormalizedEfficiency

      ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
      ' Check to see if we can make the flow
      ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
      vsdpeed = pump.DriveMotor.Speed * (curOperMode.AvgFlowRate / pump.Flow)
      DebugMessages = "PositiveDisplacementKWBin - SpeedVSD=" & vsdpeed

      ' A 1800 rpm motor at fraction 0.75 runs at 1350 rpm; with a 30 minimum percent the limit is
      ' 540 rpm, so only fractions below 0.3 are flagged.
      If vsdpeed < pump.DriveMotor.Speed * (Me.VSDInfo.MinOperatingSpeed / 100) Then
        ABORT_VSD = True
        ReportMessages = "Operating Mode '" & curOperMode.ModeName & "' requires VSD operation below its minimum allowable range."
      End If
    Else
      ' With no drive, an efficiency of 1 leaves the kW formula unchanged.
      vsdEfficiency = 1.0
    End If

    DebugMessages = "PositiveDisplacementKWBin - VSD Efficiency=" & vsdEfficiency

    ' Motor horsepower in kilowatts, divided by the motor and drive efficiencies together: 34.3 hp
    ' at motor efficiency 0.93 and no VSD gives about 27.5 kW.
    kwBin = motorHPBin * 0.7457 / (motorEfficiency * vsdEfficiency)
    DebugMessages = "PositiveDisplacementKWBin - KW Bin=" & kwBin

    PositiveDisplacementKWBin = kwBin

  End Function

  ''' <summary>
  ''' Baseline kW for a positive displacement pump in one mode. The flow is fixed, so the mode feeds
  ''' only the flow check and the messages, and every mode gets the same kW.
  ''' </summary>
  Function PositiveDisplacementKWBaseline(ByVal pump As PumpSystem, ByVal curOperMode As PumpSystemOperMode) As Double

    Dim fluidFlowRate As Double
    ' A recirculating pump uses its own rated flow, any other the site flow. IIf evaluates both
    ' arms, so both properties are read.
    fluidFlowRate = CType(IIf(pump.ControlType = PumpSystem.ControlTypes.RECIRC, pump.Flow, m_Site.Flow), Double)

    ' Only reported; the calculation goes on at the fixed flow.
    If curOperMode.AvgFlowRate > fluidFlowRate Then
      Me.ReportMessages = "The operating mode flow for operating mode " & curOperMode.ModeName & " exceeds pump design flow."
    End If

    Dim waterHP As Double
    ' Worked example: 100 gpm at 500 psi discharge gives 50000 / 1714 ≈ 29.2 water hp.
    waterHP = fluidFlowRate * pump.PumpDischargePressure / 1714
    DebugMessages = "PositiveDisplacementKWBaseline - WaterHP=" & waterHP

    Dim kW As Double
    Dim motorHP As Double
    Dim motorLoad As Double
    Dim motorEfficiency As Double

    motorHP = waterHP / (pump.Efficiency / 100)
    DebugMessages = "PositiveDisplacementKWBaseline - MotorHP=" & motorHP

    motorLoad = motorHP / pump.DriveMotor.HP
    DebugMessages = "PositiveDisplacementKWBaseline - MotorLoad=" & motorLoad

    If motorLoad > pump.DriveMotor.ServiceFactor Then
      ABORT_VSD = True
      ReportMessages = "The motor service rating has been exceeded for operating mode '" & curOperMode.ModeName & "' - please specify a larger drive motor."
    End If

    ' Logs the motor's efficiency-curve coefficients before they are used.
    DebugMessages = pump.DriveMotor.GetCoefficients

    motorEfficiency = pump.DriveMotor(motorLoad)

    DebugMessages = "PositiveDisplacementKWBaseline - Motor Eff.=" & motorEfficiency

    ' No drive efficiency enters here, even when HasVSD is set; 34.3 hp at 0.93 gives about 27.5
    ' kW.
    kW = motorHP * 0.7457 / motorEfficiency

    DebugMessages = "PositiveDisplacementKWBaseline - KW=" & kW
    PositiveDisplacementKWBaseline = kW

  End Function

  ''' <summary>
  ''' Per-mode kW for a recirculating pump: system head from the control setting, then the flow
  ''' where the pump (or combined) curve meets that head, then the pump head, efficiency, water,
  ''' motor and electric power. Pump efficiency here is a fraction, not the percent used for
  ''' positive displacement.
  ''' </summary>
  Function RecirculatingKW(ByVal pump As PumpSystem, ByVal curOperMode As PumpSystemOperMode) As Double
    ' -----------------------------------------------------------
    ' Calculate pump kW
    '
    ' ACCEPTS:  Pump coefficients,fluid specific gravity,flow rate,
    '           motor size, service factor, and motor efficiency curve,
    '           VSD specs
    ' RETURNS: returns kw

    Dim CalcFlowOut As New GoalSeek
    Dim tempflow As Double
    Dim tempPump As PumpSystem
    Dim modCoefficients() As Double
    Dim pumpCoefficients() As Double

    tempPump = CType(pump.Clone, PumpSystem)

    ' In this file coefficients 0 to 4 serve as the head curve, 5 to 8 as the efficiency curve and
    ' 9 as the system curve's square term.
    pumpCoefficients = pump.Coefficients
    DebugMessages = "RecirculatingKW - Pump Coefficients=" & pumpCoefficients(0) & ", " & pumpCoefficients(1) & ", " & pumpCoefficients(2) & ", " & pumpCoefficients(3) _
                                                                  & ", " & pumpCoefficients(4) & ", " & pumpCoefficients(5) & ", " & pumpCoefficients(6) & ", " & pumpCoefficients(7) _
                                                                  & ", " & pumpCoefficients(8) & ", " & pumpCoefficients(9)

    ' The mode's combined head curve, five terms; it replaces the pump's head curve only in
    ' series.
    modCoefficients = curOperMode.CombinedCoefficients
    DebugMessages = "RecirculatingKW - Combined Coefficients=" & modCoefficients(0) & ", " & modCoefficients(1) & ", " & modCoefficients(2) & ", " & modCoefficients(3) & ", " & modCoefficients(4)

    Dim HeadSys As Double
    HeadSys = 0

    ' Flow control: head follows the system curve at the mode's flow. With c9 = 0.0001, suction
    ' coefficient 0.01, 200 gpm and 50 ft static head: 4 + 2 + 50 = 56 ft.
    If Me.Site.ControlParameter = PumpSystemSite.ControlParameters.FLOW Then
      HeadSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    ElseIf Me.Site.ControlParameter = PumpSystemSite.ControlParameters.PRESSURE Then
      ' Pressure control: setpoint plus correction becomes fluid head, (40 + 5) × 2.31 / 1.0 =
      ' 103.95 ft.
      HeadSys = 2.31 * (Me.Site.Setpoint + Me.Site.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.PRESSURE Then
      HeadSys = 2.31 * (Me.VSDInfo.Setpoint + Me.VSDInfo.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.FLOW Then
      HeadSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    Else
      ' If no head can be set, HeadSys stays 0 and the calculation carries on with it.
      DebugMessages = "Unable to calculate System Head."
      ReportMessages = "Unable to calculate System Head."
    End If

    DebugMessages = "RecirculatingKW - Head Sys=" & HeadSys

    ' In series the mode's combined head curve replaces terms 0 to 4 while the pump's efficiency
    ' and system terms are kept; otherwise tempPump holds all ten of the pump's coefficients.
    If pump.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.SERIES Then
      Dim idx As Integer
      For idx = 0 To 4
        tempPump.Coefficient(idx) = modCoefficients(idx)
      Next
      For idx = 5 To 9
        tempPump.Coefficient(idx) = pumpCoefficients(idx)
      Next
    Else
      Dim idx As Integer
      For idx = 0 To 9
        tempPump.Coefficient(idx) = pumpCoefficients(idx)
      Next
    End If

    tempflow = 0
    ' Flow at which the chosen curve delivers HeadSys; a failed seek returns 0 and sets
    ' ABORT_GOALSEEK.
    tempflow = FlowForCombined(tempPump, HeadSys)

    ' In parallel one pump is expected to carry only part of the mode's flow, so the check applies
    ' to single and series systems only, and only logs the problem.
    If pump.Site.PumpConfiguration <> PumpSystemSite.PumpConfigurations.PARALLEL Then
      If curOperMode.AvgFlowRate > tempflow Then
        ABORT_GOALSEEK = True
        DebugMessages = "Operating Mode '" & curOperMode.ModeName & "' average flow rate exceeds pump design flow"
      End If
    End If

    Dim pumpHeadRecirc As Double
    pumpHeadRecirc = 0

    ' One pump or parallel pumps work against the system head itself; series pumps use the
    ' combined curve's head at the solved flow. Another multi-pump configuration leaves the head
    ' at 0.
    If pump.Site.NumPumps = 1 Then
      pumpHeadRecirc = HeadSys
    Else
      If pump.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.PARALLEL Then
        pumpHeadRecirc = HeadSys
      ElseIf pump.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.SERIES Then
        pumpHeadRecirc = HeadForCombined(tempPump, tempflow)
      End If
    End If


    ' A negative head is flagged and reported, but the power is still computed from it.
    If pumpHeadRecirc < 0 Then
      ABORT_VSD = True
      ReportMessages = "Pump '" & pump.PumpID & "' - Operating Mode '" & curOperMode.ModeName & "' calculated a negative head value."
    End If

    Dim pumpEfficiency As Double
    pumpEfficiency = 0

    ' Efficiency polynomial c8·Q⁴ + c7·Q³ + c6·Q² + c5·Q with no constant term, at the solved
    ' flow.
    pumpEfficiency = tempPump.Coefficients(8) * Math.Pow(tempflow, 4) + tempPump.Coefficients(7) * Math.Pow(tempflow, 3) + tempPump.Coefficients(6) * Math.Pow(tempflow, 2) + tempPump.Coefficients(5) * Math.Pow(tempflow, 1)

    DebugMessages = "RecirculatingKW - Pump Efficiency=" & pumpEfficiency

    Dim waterHP As Double : waterHP = 0

    ' Worked example: 200 gpm at 56 ft and specific gravity 1.0 gives 11200 / 3960 ≈ 2.83 water
    ' hp.
    waterHP = tempflow * pumpHeadRecirc * Me.Site.FluidSpecificGravity / 3960

    DebugMessages = "RecirculatingKW - WaterHP=" & waterHP

    Dim motorHP As Double : motorHP = 0

    ' At a pump efficiency of 0.7 that is about 4.04 motor hp.
    motorHP = waterHP / pumpEfficiency

    DebugMessages = "RecirculatingKW - MotorHP=" & motorHP

    Dim motorLoad As Double : motorLoad = 0

    motorLoad = motorHP / pump.DriveMotor.HP

    DebugMessages = "RecirculatingKW - MotorLoad=" & motorLoad

    ' Overload is flagged, but the kW is still returned.
    If motorLoad > pump.DriveMotor.ServiceFactor Then
      ABORT_VSD = True
      ReportMessages = "The motor service rating has been exceeded for operating mode '" & curOperMode.ModeName & "' - please specify a larger drive motor."
    End If

    DebugMessages = pump.DriveMotor.GetCoefficients

    Dim motorEfficiency As Double
    motorEfficiency = pump.DriveMotor(motorLoad)

    DebugMessages = "RecirculatingKW - Motor Eff.=" & motorEfficiency

    Dim kw As Double
    kw = 0
    kw = motorHP * 0.7457 / motorEfficiency

    DebugMessages = "RecirculatingKW - KW=" & kw

    RecirculatingKW = kw

  End Function

  ''' <summary>
  ''' Checks every mode's average flow against the baseline and then the proposed pumps' flow at
  ''' that mode's head. A failure sets ABORT_GOALSEEK and adds a report message. totalFlow is
  ''' reset and reused for the proposed total.
  ''' </summary>
  Sub RecirculatingFlowValidation()

    '  This subroutine is used for recirculating pumps that are operating in parallel.
    ' It checks the operating mode flows against the combined flow of the pumps.

    Dim CalcFlowOut As New GoalSeek
    Dim tempPump As PumpSystem
    Dim tempOperMode As PumpSystemOperMode
    Dim modCoefficients() As Double
    Dim pumpCoefficients() As Double
    Dim HeadSys As Double
    Dim pmp As Integer
    Dim mode As Integer
    Dim par As Integer
    ' Per-mode sum of the flows all pumps give at that mode's head.
    Dim modeFlow(8) As Double
    Dim pumpFlow As Double


    'Calculate the total flow for the baseline system
    '------------------------------------------------
    DebugMessages = "Recirculating Flow Validation - Begin"
    Dim totalFlow As Double
    totalFlow = 0

    ' Every pump counts in every mode, whatever the mode's IsActive flags say.
    For pmp = 0 To Me.Site.NumPumps - 1
      tempPump = CType(Me.BaselinePumps(pmp).Clone, PumpSystem)
      pumpCoefficients = tempPump.Coefficients

      For mode = 0 To Me.NumOperModes - 1
        tempOperMode = CType(Me.BaselineOperModes(mode).Clone, PumpSystemOperMode)
        modCoefficients = tempOperMode.CombinedCoefficients

        ' Same choice of head as RecirculatingKW but with no fallback: if no branch applies,
        ' HeadSys keeps the previous mode's value, or 0 on the first pass.
        If Me.Site.ControlParameter = PumpSystemSite.ControlParameters.FLOW Then
          HeadSys = pumpCoefficients(9) * Math.Pow(tempOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * tempOperMode.AvgFlowRate + Me.Site.StaticHead
        ElseIf Me.Site.ControlParameter = PumpSystemSite.ControlParameters.PRESSURE Then
          HeadSys = 2.31 * (Me.Site.Setpoint + Me.Site.SetpointCorrection) / Me.Site.FluidSpecificGravity
        ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.PRESSURE Then
          HeadSys = 2.31 * (Me.VSDInfo.Setpoint + Me.VSDInfo.SetpointCorrection) / Me.Site.FluidSpecificGravity
        ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.FLOW Then
          HeadSys = pumpCoefficients(9) * Math.Pow(tempOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * tempOperMode.AvgFlowRate + Me.Site.StaticHead
        End If

        ' Writes the pump's own coefficients back onto tempPump, so the seek below sees the pump's
        ' full curve.
        For par = 0 To 9
          tempPump.Coefficient(par) = pumpCoefficients(par)
        Next

        ' Flow this pump alone gives at the mode's head; a failed seek adds 0 and sets the abort
        ' flag inside FlowForCombined.
        pumpFlow = FlowForCombined(tempPump, HeadSys)
        modeFlow(mode) = modeFlow(mode) + pumpFlow
        totalFlow = totalFlow + pumpFlow

      Next

    Next

    DebugMessages = "Recirculating Flow Validation - Total Baseline Flow=" & SafeCStr(totalFlow)

    For mode = 0 To Me.NumOperModes - 1
      ' Pumps giving 180 and 150 gpm at the head sum to 330, so a 350 gpm mode fails.
      If Me.BaselineOperModes(mode).AvgFlowRate > modeFlow(mode) Then
        ABORT_GOALSEEK = True
        DebugMessages = "Recirculating Flow Validation Failed - Baseline Operating Mode='" & Me.BaselineOperModes(mode).ModeName & "' average flow rate exceeds total pump flow, Average Flow='" & SafeCStr(Me.BaselineOperModes(mode).AvgFlowRate) & "', Total Pump Flow='" & SafeCStr(modeFlow(mode)) & "'"
        ReportMessages = "Baseline Operating Mode '" & Me.BaselineOperModes(mode).ModeName & "' exceeds combined pump flow"
      End If
    Next

    'Determine whether the proposed design flow limits are valid
    '---------------------------------------------------------------
    totalFlow = 0
    ' ReDim without Preserve zeroes the per-mode sums before the proposed pass.
    ReDim modeFlow(8)

    For pmp = 0 To Me.Site.NumPumps - 1
      ' The proposed pass uses the proposed pumps and modes, so both sets of slots must be filled.
      tempPump = CType(Me.ProposedPumps(pmp).Clone, PumpSystem)
      pumpCoefficients = tempPump.Coefficients

      For mode = 0 To Me.NumOperModes - 1
        tempOperMode = CType(Me.ProposedOperModes(mode).Clone, PumpSystemOperMode)
        modCoefficients = tempOperMode.CombinedCoefficients

        If Me.Site.ControlParameter = PumpSystemSite.ControlParameters.FLOW Then
          HeadSys = pumpCoefficients(9) * Math.Pow(tempOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * tempOperMode.AvgFlowRate + Me.Site.StaticHead
        ElseIf Me.Site.ControlParameter = PumpSystemSite.ControlParameters.PRESSURE Then
          HeadSys = 2.31 * (Me.Site.Setpoint + Me.Site.SetpointCorrection) / Me.Site.FluidSpecificGravity
        ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.PRESSURE Then
          HeadSys = 2.31 * (Me.VSDInfo.Setpoint + Me.VSDInfo.SetpointCorrection) / Me.Site.FluidSpecificGravity
        ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.FLOW Then
          HeadSys = pumpCoefficients(9) * Math.Pow(tempOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * tempOperMode.AvgFlowRate + Me.Site.StaticHead
        End If

        For par = 0 To 9
          tempPump.Coefficient(par) = pumpCoefficients(par)
        Next

        pumpFlow = FlowForCombined(tempPump, HeadSys)
        modeFlow(mode) = modeFlow(mode) + pumpFlow
        totalFlow = totalFlow + pumpFlow

      Next

    Next

    DebugMessages = "Recirculating Flow Validation - Total Proposed Flow=" & SafeCStr(totalFlow)

    ' A failed proposed mode is reported separately from the baseline ones, so both can appear.
    For mode = 0 To Me.NumOperModes - 1
      If Me.ProposedOperModes(mode).AvgFlowRate > modeFlow(mode) Then
        ABORT_GOALSEEK = True
        DebugMessages = "Recirculating Flow Validation Failed - Proposed Operating Mode='" & Me.ProposedOperModes(mode).ModeName & "' average flow rate exceeds total pump flow, Average Flow='" & SafeCStr(Me.ProposedOperModes(mode).AvgFlowRate) & "', Total Pump Flow='" & SafeCStr(modeFlow(mode)) & "'"
        ReportMessages = "Proposed Operating Mode '" & Me.ProposedOperModes(mode).ModeName & "' exceeds combined pump flow"
      End If
    Next

    DebugMessages = "Recirculating Flow Validation - End"

  End Sub

  ''' <summary>
  ''' Sum of the baseline modes' HoursPerYear: modes of 2000, 3000 and 1000 hours give 6000.
  ''' </summary>
  Function TotalOperatingHours() As Integer

    Dim idx As Integer
    Dim totHours As Integer

    totHours = 0
    For idx = 0 To NumOperModes - 1
      totHours = totHours + BaselineOperModes(idx).HoursPerYear
    Next idx

    TotalOperatingHours = totHours

  End Function

  ''' <summary>
  ''' Resets and refills the two mode-hour totals in Results. Positive displacement is tested first,
  ''' so such a site uses HoursPerYear whatever its control type.
  ''' </summary>
  Sub CalculateTotalOperatingHours()

    Dim idx As Integer
    Results.dBaselineHourMod = 0
    Results.dProposedHourMod = 0

    For idx = 0 To NumOperModes - 1

      If Site.PumpSystemType = PumpSystemSite.PumpingSystemTypes.POSITIVE_DISPLACEMENT Then
        'We already have the hours for POSITIVE_DISPLACEMENTS
        'We are just adding up the accumulated for all of the different operating modes
        Results.dBaselineHourMod = Results.dBaselineHourMod + Me.BaselineOperModes(idx).HoursPerYear
        Results.dProposedHourMod = Results.dProposedHourMod + Me.ProposedOperModes(idx).HoursPerYear

      ElseIf Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF Then
        'We have to retrieve the hours for this type of pumping system
        Results.dBaselineHourMod = Results.dBaselineHourMod + OnOffControlHoursMode(Me.BaselinePumps(0), Me.BaselineOperModes(idx))
        ' On/off hours are derived from the mode's gallons and the first pump's on-cycle flow;
        ' each call runs a GoalSeek and adds its trace and any failure message.
        Results.dProposedHourMod = Results.dProposedHourMod + OnOffControlHoursMode(Me.ProposedPumps(0), Me.ProposedOperModes(idx))
      Else
        'We already have the hours for THROTTLING or RECIRCULATING
        'We are just adding up the accumulated for all of the different operating modes
        Results.dBaselineHourMod = Results.dBaselineHourMod + Me.BaselineOperModes(idx).HoursPerYear
        Results.dProposedHourMod = Results.dProposedHourMod + Me.ProposedOperModes(idx).HoursPerYear
      End If

    Next idx

  End Sub


  ''' <summary>
  ''' Driver for a throttled centrifugal pump, run like Recirculating: inactive modes are skipped,
  ''' energy uses HoursPerYear, and on-peak demand is an hours-weighted mean added into Results. The
  ''' overload taking a mode does the per-mode kW.
  ''' </summary>
  Function ThrottlingControlKW(ByVal pump As PumpSystem, ByVal isBaseline As Boolean, ByVal pumpIdx As Integer) As Double
    '
    ' Calculate the kilowatt demand and energy consumption for a
    '  constant speed centrifugal pump that is throttled.  Inputs
    '  include:  pump coefficients, fluid specific gravity, flow rate,
    '  motor size, motor efficiency curve, service factor and
    '  variable speed drive specs.

    Dim hrSum As Integer
    Dim kwBin As Double
    Dim kwhTotal As Double

    Dim i As Integer

    'KWhr and HRs
    Dim Month1Hrs, Month1Hrs1 As Double
    Dim Month1KWh, Month1KWh1 As Double

    Dim sMonth As Integer
    Dim sMonth1 As Integer

    Dim HoursBin As Double
    Dim KWHBin As Double

    Dim dtFrom As Date
    Dim sRange As String

    Dim KWOnPeak As Double

    Dim operModes(8) As PumpSystemOperMode

    For i = 0 To NumOperModes - 1
      If isBaseline = True Then
        operModes(i) = CType(BaselineOperModes(i).Clone, PumpSystemOperMode)
      Else
        operModes(i) = CType(ProposedOperModes(i).Clone, PumpSystemOperMode)
      End If
    Next

    '********************************************************

    sRange = "PrimDates" & CStr(iProjectYear)

    WeatherZone = DatabaseFuncs.LookupWeatherIDZone(Site.City) + 1

    dtFrom = Me.getStartDate(WeatherZone)

    ' this is based on shift by 2 days
    sMonth = DatePart("m", dtFrom) - 1
    sMonth1 = DatePart("m", DateAdd("d", 2, dtFrom)) - 1

    ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
    ' Initialize return value
    ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
    KWOnPeak = 0
    ' The function's result stays 0; the totals go to Results instead.
    ThrottlingControlKW = 0

    'Loop through the operating modes to calculate kw and kwh
    '------------------------------------------------

    Dim kWh As Double

    For idx As Integer = 0 To NumOperModes - 1

      If operModes(idx).IsActive(pumpIdx) = False Then
        Continue For
      End If

      DebugMessages = "***************** Throttling Control " & IIf(isBaseline = True, "Baseline", "Proposed") & " Pump ID ( " & pump.PumpID & ") - OperMode(" & idx & ")*****************"

      ' The mode argument selects the per-mode overload of this name.
      kwBin = ThrottlingControlKW(pump, operModes(idx), isBaseline)
      kWh = kwBin * operModes(idx).HoursPerYear

      hrSum = hrSum + operModes(idx).HoursPerYear
      kwhTotal = kwhTotal + kWh

      If operModes(idx).IsOnPeak = True Then
        If m_Units = OperatingUnits.DAILY Then
          If operModes(idx).Profile(sMonth) >= 1 Then
            Month1Hrs = operModes(idx).Profile(sMonth)
            Month1Hrs1 = operModes(idx).Profile(sMonth1)
            Month1KWh = kwBin * operModes(idx).Profile(sMonth)
            Month1KWh1 = kwBin * operModes(idx).Profile(sMonth1)
            HoursBin = HoursBin + (Month1Hrs + Month1Hrs1) / 2
            KWHBin = KWHBin + (Month1KWh + Month1KWh1) / 2

          End If
        Else
          HoursBin = HoursBin + operModes(idx).HoursPerYear
          KWHBin = KWHBin + kwBin * operModes(idx).HoursPerYear
        End If
      End If
      DebugMessages = "ThrottlingKW - kWh=" & kWh

    Next idx

    ' Totals are added, not assigned, so several pumps sum into Results.
    If isBaseline = True Then
      If HoursBin > 0 Then
        Results.dBaselineKW = Results.dBaselineKW + (KWHBin / HoursBin)
        Results.dStandardKW = Results.dStandardKW + (KWHBin / HoursBin)
      Else
        Results.dBaselineKW = Results.dBaselineKW + 0
        Results.dStandardKW = Results.dStandardKW + 0
      End If

      Results.dBaselineKWH = Results.dBaselineKWH + kwhTotal
      Results.dStandardKWH = Results.dStandardKWH + kwhTotal

    Else

      If HoursBin > 0 Then
        Results.dProposedKW = Results.dProposedKW + (KWHBin / HoursBin)
      Else
        Results.dProposedKW = Results.dProposedKW + 0
      End If
      Results.dProposedKWH = Results.dProposedKWH + kwhTotal

    End If

    DebugMessages = "*****************"

    DebugMessages = "ThrottlingControlKW - Total kWh=" & kwhTotal

  End Function

  ''' <summary>
  ''' Per-mode kW for a throttled pump: the operating head is read off a head curve at the mode's
  ''' flow (the combined curve in parallel, the pump's own otherwise), then flow, efficiency, water,
  ''' motor and electric power follow.
  ''' </summary>
  Function ThrottlingControlKW(ByVal curPumpSystem As PumpSystem, ByVal curOperMode As PumpSystemOperMode, ByVal isBaseline As Boolean) As Double

    'Calculate the operating head for this site, and the efficiency
    Dim headBin As Double = 0
    Dim pumpEfficiency As Double = 0
    Dim waterHp As Double = 0
    Dim motorHp As Double = 0
    Dim motorLoad As Double = 0
    Dim kw As Double = 0
    Dim motorEfficiency As Double = 0
    Dim requiredSystemHead As Double = 0

    Dim headCoefficients(4) As Double
    Dim pumpCoefficients() As Double

    Dim psSpecific As Double

    'Determine the fluid flow rate
    '------------------------------
    Dim fluidFlowRate As Double = 0

    'Get the pump coefficients before we do anything
    psSpecific = PumpSpecificSpeed(curPumpSystem)
    DebugMessages = "ThrottlingKW - Pump Specific Speed=" & psSpecific

    pumpCoefficients = curPumpSystem.Coefficients
    DebugMessages = "Throttling KW - Pump Coefficients=" & pumpCoefficients(0) & ", " & pumpCoefficients(1) & ", " & pumpCoefficients(2) & ", " & pumpCoefficients(3) _
                                                                  & ", " & pumpCoefficients(4) & ", " & pumpCoefficients(5) & ", " & pumpCoefficients(6) & ", " & pumpCoefficients(7) _
                                                                  & ", " & pumpCoefficients(8) & ", " & pumpCoefficients(9)

    Dim modCoefficients() As Double
    modCoefficients = curOperMode.CombinedCoefficients
    DebugMessages = "Throttling KW - Combined Coefficients=" & modCoefficients(0) & ", " & modCoefficients(1) & ", " & modCoefficients(2) & ", " & modCoefficients(3) & ", " & modCoefficients(4)

    ' In parallel the head is set by the pumps running together, so the mode's combined curve is
    ' used.
    If curPumpSystem.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.PARALLEL Then
      Dim idx As Integer
      For idx = 0 To 4
        headCoefficients(idx) = modCoefficients(idx)
      Next idx
    Else
      Dim idx As Integer
      For idx = 0 To 4
        headCoefficients(idx) = pumpCoefficients(idx)
      Next idx
    End If

    ' Head polynomial at the mode's flow: c0 = 120, c2 = -0.0005 and other terms 0 at 200 gpm give
    ' 120 - 20 = 100 ft.
    headBin = headCoefficients(4) * Math.Pow(curOperMode.AvgFlowRate, 4) _
            + headCoefficients(3) * Math.Pow(curOperMode.AvgFlowRate, 3) _
            + headCoefficients(2) * Math.Pow(curOperMode.AvgFlowRate, 2) _
            + headCoefficients(1) * Math.Pow(curOperMode.AvgFlowRate, 1) + headCoefficients(0)

    DebugMessages = "ThrottlingKW - HeadBin=" & headBin

    Dim pmp As Short
    Dim shutOffHead As Double

    If curPumpSystem.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.PARALLEL Then

      ' Each baseline pump must still produce this head: a head above any pump's shutoff head, or
      ' below 0, sets ABORT_GOALSEEK, with one message per offending pump.
      For pmp = 0 To Me.Site.NumPumps - 1

        shutOffHead = Me(pmp).HeadShutoff

        If headBin > shutOffHead Then
          DebugMessages = " ThrottlingControlKW - Operating Head exceeds smallest Shutoff Head, OpHead=" & headBin & ", Min Shutoff Head=" & shutOffHead
          ABORT_GOALSEEK = True
          ReportMessages = "ThrottlingControlKW - Pump specifications are incompatible with system requirements."
        ElseIf headBin < 0 Then
          DebugMessages = " ThrottlingControlKW - Operating Head is negative, OpHead=" & headBin
          ABORT_GOALSEEK = True
          ReportMessages = "ThrottlingControlKW - Pump specifications are incompatible with system requirements."
        End If

      Next pmp

    End If

    ' We must look at the flow, not the head for a parallel system.
    '------------------------------------------------------------------------------------------
    If curPumpSystem.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.PARALLEL Then
      ' In parallel this pump's share is the flow its own curve gives at the combined head;
      ' otherwise it carries the whole mode flow.
      fluidFlowRate = FlowForCombined(curPumpSystem, headBin)
    Else
      fluidFlowRate = curOperMode.AvgFlowRate
    End If

    ' Pump efficiency as a fraction from coefficients 5 to 8 at that flow.
    pumpEfficiency = pumpCoefficients(8) * Math.Pow(fluidFlowRate, 4) + pumpCoefficients(7) * Math.Pow(fluidFlowRate, 3) + pumpCoefficients(6) * Math.Pow(fluidFlowRate, 2) + pumpCoefficients(5) * Math.Pow(fluidFlowRate, 1)
    DebugMessages = "ThrottlingKW - Flow=" & fluidFlowRate
    DebugMessages = "ThrottlingKW - Efficiency Bin=" & pumpEfficiency

    ' Water horsepower from flow, head and specific gravity: 200 gpm at 100 ft and 1.0 gives about
    ' 5.05 hp.
    waterHp = fluidFlowRate * headBin * Me.Site.FluidSpecificGravity / 3960
    DebugMessages = "ThrottlingKW - Water HP=" & waterHp

    motorHp = waterHp / pumpEfficiency
    DebugMessages = "ThrottlingKW - Motor HP=" & motorHp

    motorLoad = motorHp / curPumpSystem.DriveMotor.HP
    DebugMessages = "ThrottlingKW - Motor Load=" & motorLoad
    ' Only a message here; unlike the other routines no abort flag is set on overload.
    If motorLoad > curPumpSystem.DriveMotor.ServiceFactor Then
      ReportMessages = "The motor service rating has been exceeded for operating mode '" & curOperMode.ModeName & "' - please specify a larger drive motor."
    End If

    '-----------------------------------------------------------------------------
    ' Check the operating head against the pressure setpoint
    '
    If Me.Site.ControlParameter = PumpSystemSite.ControlParameters.PRESSURE Then
      requiredSystemHead = 2.31 * (Me.Site.Setpoint + Me.Site.SetpointCorrection) / Me.Site.FluidSpecificGravity
      DebugMessages = "System Control Head=" & requiredSystemHead
      ' Under pressure control a throttled head below the setpoint head is reported, without
      ' aborting.
      If headBin < requiredSystemHead Then
        ReportMessages = "The required system head is less than the system control head."
      End If
    End If

    ' Motor efficiency at this load, used as a fraction in the kW formula.
    motorEfficiency = curPumpSystem.DriveMotor(motorLoad)

    DebugMessages = "ThrottlingKW - Eff. Motor=" & motorEfficiency

    kw = 0
    kw = motorHp * 0.7457 / motorEfficiency
    DebugMessages = "ThrottlingKW - KW=" & kw

    ThrottlingControlKW = kw

  End Function


  ''' <summary>
  ''' Solves for the flow of an on/off pump while running, giving GoalSeek the static head, the
  ''' pump's total developed head and rated flow, and the suction coefficient. Returns 0 and sets
  ''' ABORT_GOALSEEK when the seek does not report OK.
  ''' </summary>
  Function OnOffFlow(ByVal curPumpSystem As PumpSystem, ByVal curOperMode As PumpSystemOperMode) As Double
    '--------------------------------------------

    'Variable declaration
    Dim CalcFlowOut As New GoalSeek
    Dim coeffFlow(9) As Double
    Dim pumpCoefficients() As Double
    Dim modCoefficients() As Double

    Dim isMultiParallel As Boolean
    ' True for more than one pump in any configuration whose enum value is not 0; And evaluates
    ' both sides.
    isMultiParallel = curPumpSystem.Site.NumPumps > 1 And CInt(curPumpSystem.Site.PumpConfiguration) > 0
    pumpCoefficients = curPumpSystem.Coefficients
    DebugMessages = "OnOffFlow - Pump Coefficients=" & pumpCoefficients(0) & ", " & pumpCoefficients(1) & ", " & pumpCoefficients(2) & ", " & pumpCoefficients(3) _
          & ", " & pumpCoefficients(4) & ", " & pumpCoefficients(5) & ", " & pumpCoefficients(6) & ", " & pumpCoefficients(7) _
          & ", " & pumpCoefficients(8) & ", " & pumpCoefficients(9)

    modCoefficients = curOperMode.CombinedCoefficients
    DebugMessages = "OnOffFlow - Combined Coefficients=" & modCoefficients(0) & ", " & modCoefficients(1) & ", " & modCoefficients(2) & ", " & modCoefficients(3) & ", " & modCoefficients(4)

    Dim idx As Integer

    ' Several pumps take their head curve from the mode's combined coefficients while keeping the
    ' pump's efficiency and system terms.
    If isMultiParallel = True Then
      For idx = 0 To 4
        coeffFlow(idx) = modCoefficients(idx)
      Next idx
      For idx = 5 To 9
        coeffFlow(idx) = pumpCoefficients(idx)
      Next idx
    Else
      For idx = 0 To 9
        coeffFlow(idx) = pumpCoefficients(idx)
      Next idx
    End If

    DebugMessages = "Starting GoalSeek function..."
    CalcFlowOut.SetConstants(coeffFlow, Me.Site.StaticHead, curPumpSystem.TotalDevelopedHead, curPumpSystem.Flow, 0, 0, Me.Site.SuctionLiftCoefficient)
    Dim retArr() As String
    ' The seek starts at 75 % of rated flow with a 1e-6 tolerance; retArr(0) holds the status,
    ' retArr(1) a message and retArr(2) the value.
    retArr = CalcFlowOut.funGoalSeek(0, 0, 0, False, curPumpSystem.Flow * 0.75, 0.000001, False, False, 0)

    DebugMessages = retArr(1) & " - " & retArr(0)

    If retArr(0) <> "OK" Then
      ABORT_GOALSEEK = True
      ReportMessages = "OnOffFlow - Pump specifications are incompatible with system requirements."
      OnOffFlow = 0
    Else
      ' retArr(2) is text, converted to Double implicitly under Option Strict Off in the current
      ' culture.
      OnOffFlow = retArr(2)
    End If

  End Function


  ''' <summary>
  ''' Flow at which the pump's curve gives HeadVal: the root is bracketed first and then sought
  ''' within the bracket. A failed seek returns 0 and sets ABORT_GOALSEEK.
  ''' </summary>
  Function FlowForCombined(ByVal curPumpSystem As PumpSystem, ByVal HeadVal As Double) As Double

    Dim pumpCoefficients() As Double = curPumpSystem.Coefficients
    DebugMessages = "FlowForCombined - Pump Coefficients=" & pumpCoefficients(0) & ", " & pumpCoefficients(1) & ", " & pumpCoefficients(2) & ", " & pumpCoefficients(3) _
          & ", " & pumpCoefficients(4) & ", " & pumpCoefficients(5) & ", " & pumpCoefficients(6) & ", " & pumpCoefficients(7) _
          & ", " & pumpCoefficients(8) & ", " & pumpCoefficients(9)

    Dim CombinedFlowValue As Double
    Dim StartingValue As Double
    Dim FinalValue As Double
    Dim max_flow As Double

    Dim retArr() As String

    Dim CalcFlowOut As New GoalSeek

    DebugMessages = "Starting GoalSeek function..."
    ' Here HeadVal takes the static-head slot that OnOffFlow fills from the site.
    CalcFlowOut.SetConstants(pumpCoefficients, HeadVal, curPumpSystem.TotalDevelopedHead, curPumpSystem.Flow, 0, 0, Me.Site.SuctionLiftCoefficient)

    ' Find the search range for the goal seek
    '------------------------------------------------------------
    StartingValue = 0
    FinalValue = curPumpSystem.Flow
    CombinedFlowValue = 0
    ' Bracketing starts at 5 % of rated flow and grows by 5 % while CombinedFlowGoalCalc stays
    ' positive; for 400 gpm the probes are 20, 21, 22.05 and so on.
    max_flow = curPumpSystem.Flow * 0.05
    CombinedFlowValue = CalcFlowOut.CombinedFlowGoalCalc(0, max_flow, 0)

    ' StartingValue ends as the last positive probe and FinalValue as the first non-positive one;
    ' if the first probe is already not positive, the range is 0 to rated flow.
    Do While CombinedFlowValue > 0
      StartingValue = max_flow
      max_flow = max_flow * 1.05
      CombinedFlowValue = CalcFlowOut.CombinedFlowGoalCalc(0, max_flow, 0)
      FinalValue = max_flow
    Loop
    '-------------------------------------------------------------

    retArr = CalcFlowOut.funGoalSeek(curPumpSystem.Flow, 0, 0, False, FinalValue, 0.000001, True, True, StartingValue)

    DebugMessages = retArr(1) & " - " & retArr(0)

    ' A failure reports with the same message text as OnOffFlow and returns 0.
    If retArr(0) <> "OK" Then
      ABORT_GOALSEEK = True
      ReportMessages = "OnOffFlow - Pump specifications are incompatible with system requirements."
      FlowForCombined = 0
    Else
      FlowForCombined = retArr(2)
    End If

  End Function

  ''' <summary>
  ''' Head of the pump's curve at FlowVal, computed directly by CombinedHeadGoalCalc rather than
  ''' solved by a seek.
  ''' </summary>
  Function HeadForCombined(ByVal curPumpSystem As PumpSystem, ByVal FlowVal As Double) As Double

    Dim CalcHeadOut As New GoalSeek

    Dim pumpCoefficients() As Double

    pumpCoefficients = curPumpSystem.Coefficients
    DebugMessages = "HeadForCombined - Pump Coefficients=" & pumpCoefficients(0) & ", " & pumpCoefficients(1) & ", " & pumpCoefficients(2) & ", " & pumpCoefficients(3) _
          & ", " & pumpCoefficients(4) & ", " & pumpCoefficients(5) & ", " & pumpCoefficients(6) & ", " & pumpCoefficients(7) _
          & ", " & pumpCoefficients(8) & ", " & pumpCoefficients(9)

    DebugMessages = "Starting GoalSeek function..."
    ' The head constant is 0 here, since the head is the output rather than a target.
    CalcHeadOut.SetConstants(pumpCoefficients, 0, curPumpSystem.TotalDevelopedHead, curPumpSystem.Flow, 0, 0, Me.Site.SuctionLiftCoefficient)

    Dim CombinedSeriesHead As Double
    CombinedSeriesHead = CalcHeadOut.CombinedHeadGoalCalc(0, FlowVal, 0)
    DebugMessages = "CombinedSeriesHead = " & CStr(CombinedSeriesHead)
    HeadForCombined = CombinedSeriesHead

  End Function


  ''' <summary>
  ''' Per-pump driver that returns 0. Energy uses hours derived from gallons and on-cycle flow, not
  ''' HoursPerYear, while on-peak demand still weights by HoursPerYear or the profile: on-peak kWh
  ''' over on-peak hours gives kW.
  ''' </summary>
  Function OnOffControlKW(ByVal pump As PumpSystem, ByVal isBaseline As Boolean, ByVal pumpIdx As Integer) As Double
    ' Calculate the kilowatt demand and energy consumption for a
    '   centrifugal pump that cycles on and off.
    ' Inputs include -- pump coefficients, fluid specific gravity, flow rate,
    '  motor size, motor efficiency curve, service factor,
    '  variable speed drive specifications.

    Dim OnPeakHours As Double
    Dim OnPeakKWh As Double
    Dim kwhTotal As Double
    Dim HourTotal As Double
    Dim HoursBin As Double
    Dim KWBin As Double
    Dim KWHBin As Double

    Dim i As Integer

    'KWhr and HRs
    Dim Month1Hrs, Month1Hrs1 As Double
    Dim Month1KWh, Month1KWh1 As Double
    Dim sMonth As Integer
    Dim sMonth1 As Integer

    Dim dtFrom As Date
    Dim sRange As String

    Dim operModes(8) As PumpSystemOperMode

    For i = 0 To NumOperModes - 1
      If isBaseline = True Then
        operModes(i) = CType(BaselineOperModes(i).Clone, PumpSystemOperMode)
      Else
        operModes(i) = CType(ProposedOperModes(i).Clone, PumpSystemOperMode)
      End If
    Next

    sRange = "PrimDates" & CStr(iProjectYear)

    ' Get the weather zone for site
    WeatherZone = DatabaseFuncs.LookupWeatherIDZone(Site.City) + 1

    dtFrom = Me.getStartDate(WeatherZone)

    ' this is based on shift by 2 days
    sMonth = DatePart("m", dtFrom) - 1
    sMonth1 = DatePart("m", DateAdd("d", 2, dtFrom)) - 1

    ' - - - - - - - - - - - - - --- - - - - - - - - - - - - - - - - - - - - - - - - - -
    ' Initialize totalizers and return value used to add up annual totals
    ' - - - - - - - - - - - - --- - - - - - - - - - - - - - - - - - - - - - - - - - - -
    OnPeakKWh = 0
    OnPeakHours = 0
    ' The function's result stays 0; the totals go to Results.
    OnOffControlKW = 0

    For i = 0 To NumOperModes - 1

      ' Modes in which this pump is off add nothing.
      If operModes(i).IsActive(pumpIdx) = False Then
        Continue For
      End If

      DebugMessages = "***************** On/Off Control " & IIf(isBaseline = True, "Baseline", "Proposed") & " Pump ID ( " & pump.PumpID & ") *****************"

      DebugMessages = "OnOffControlKW - OpMode Name=" & operModes(i).ModeName
      DebugMessages = "OnOffControlKW - Is On Peak?=" & operModes(i).IsOnPeak

      ' The mode argument selects the per-mode overload, which returns kW at the running point.
      KWBin = OnOffControlKW(pump, operModes(i))

      ' Hours needed to move the mode's yearly gallons: 6,000,000 gallons at 500 gpm take
      ' 6,000,000 / 30,000 = 200 hours, so 20 kW adds 4000 kWh.
      HourTotal = OnOffControlHoursMode(pump, operModes(i))

      KWHBin = KWBin * HourTotal

      HoursBin = HoursBin + HourTotal

      kwhTotal = kwhTotal + KWHBin

      ' On-peak demand weighting uses HoursPerYear or the profile, not the derived running hours
      ' above.
      If operModes(i).IsOnPeak = True Then
        If m_Units = OperatingUnits.DAILY Then
          If operModes(i).Profile(sMonth) >= 1 Then
            Month1Hrs = operModes(i).Profile(sMonth)
            Month1Hrs1 = operModes(i).Profile(sMonth1)
            Month1KWh = KWBin * operModes(i).Profile(sMonth)
            Month1KWh1 = KWBin * operModes(i).Profile(sMonth1)
            OnPeakHours = OnPeakHours + (Month1Hrs + Month1Hrs1) / 2
            OnPeakKWh = OnPeakKWh + (Month1KWh + Month1KWh1) / 2
          End If
        Else
          OnPeakHours = OnPeakHours + operModes(i).HoursPerYear
          OnPeakKWh = OnPeakKWh + KWBin * operModes(i).HoursPerYear
        End If
      End If

      DebugMessages = "OnOffControlKW - kW=" & KWBin
      DebugMessages = "OnOffControlKWh - kWh=" & KWHBin

    Next

    ' Totals are added, so several pumps sum into Results.
    If isBaseline = True Then
      If OnPeakHours > 0 Then
        Results.dBaselineKW = Results.dBaselineKW + (OnPeakKWh / OnPeakHours)
        Results.dStandardKW = Results.dStandardKW + (OnPeakKWh / OnPeakHours)
      Else
        Results.dBaselineKW = Results.dBaselineKW + 0
        Results.dStandardKW = Results.dStandardKW + 0
      End If
      Results.dBaselineKWH = Results.dBaselineKWH + kwhTotal
      Results.dStandardKWH = Results.dStandardKWH + kwhTotal

    Else

      If OnPeakHours > 0 Then
        Results.dProposedKW = Results.dProposedKW + OnPeakKWh / OnPeakHours
      Else
        Results.dProposedKW = Results.dProposedKW + 0
      End If
      Results.dProposedKWH = Results.dProposedKWH + kwhTotal

    End If

    DebugMessages = "OnOffControlKW - Total kWh=" & kwhTotal
    'The above gives the total kWh for the year because the calculations
    'are weighted according to the hours that each OperMode is active.

  End Function

  ''' <summary>
  ''' Hours to move the gallons of every baseline mode at the on-cycle flow found for the given
  ''' mode; Flow is Object, so the division is late-bound.
  ''' </summary>
  Function OnOffControlHours(ByVal curPumpSystem As PumpSystem, ByVal curOperMode As PumpSystemOperMode) As Double

    Dim Flow As Object
    Dim Hours As Double

    '  Returns hours that pump is with on/off control
    '-----------------------------------------------
    Flow = OnOffFlow(curPumpSystem, curOperMode)

    DebugMessages = "OnOffControlHours - FlowOnOff=" & Flow

    Dim gals As Double : gals = 0.0

    Dim i As Integer
    For i = 0 To NumOperModes - 1
      gals = gals + Me.BaselineOperModes(i).GallonsPerYear
    Next

    DebugMessages = "OnOffControlHours - Total Gallons=" & gals

    ' Flow in gallons per minute times 60 gives gallons per hour: 3,000,000 gallons at 500 gpm
    ' take 100 hours.
    Hours = gals / (Flow * 60)
    DebugMessages = "OnOffControlHours - Total Hours=" & Hours

    OnOffControlHours = Hours

  End Function

  ''' <summary>
  ''' Same as OnOffControlHours but for the given mode's gallons only, so the caller decides whether
  ''' baseline or proposed data is used.
  ''' </summary>
  Function OnOffControlHoursMode(ByVal curPumpSystem As PumpSystem, ByVal operMode As PumpSystemOperMode) As Double

    Dim Flow As Object = OnOffFlow(curPumpSystem, operMode)

    DebugMessages = "OnOffControlHoursMode - FlowOnOff=" & Flow

    DebugMessages = "OnOffControlHoursMode - Gallons=" & operMode.GallonsPerYear
    ' A failed seek leaves Flow at 0, and the division then follows Double rules.
    Dim Hours As Double = operMode.GallonsPerYear / (Flow * 60.0)
    DebugMessages = "OnOffControlHoursMode - Hours=" & Hours

    OnOffControlHoursMode = Hours

  End Function

  ''' <summary>
  ''' Yearly hours of the on-peak baseline modes: on-peak modes of 2000 and 500 hours give 2500.
  ''' </summary>
  Function OnOffControlPeakHours() As Double
    Dim idx As Integer
    Dim peakHours As Double = 0

    For idx = 0 To NumOperModes - 1
      If BaselineOperModes(idx).IsOnPeak = True Then
        peakHours = peakHours + BaselineOperModes(idx).HoursPerYear
      End If
    Next idx

    OnOffControlPeakHours = peakHours

  End Function

  ''' <summary>
  ''' Per-mode kW for an on/off pump at its running point: flow from OnOffFlow, head from the system
  ''' curve or the combined curve depending on the configuration, then efficiency, water, motor and
  ''' electric power.
  ''' </summary>
  Function OnOffControlKW(ByVal curPumpSystem As PumpSystem, ByVal curOperMode As PumpSystemOperMode) As Double
    ' Calculate the kilowatt demand and energy consumption for a
    '   centrifugal pump that cycles on and off.

    Dim KW As Double : KW = 0.0

    Dim coefficients() As Double

    Dim psSpecific As Double
    Dim flowOnOff As Double
    Dim headOnOff As Double
    Dim flowBin As Double

    Dim waterHp As Double : waterHp = 0.0
    Dim pumpEfficiency As Double : pumpEfficiency = 0.0
    Dim motorHp As Double : motorHp = 0.0

    Dim motorLoad As Double
    Dim motorEfficiency As Double : motorEfficiency = 0.0

    psSpecific = PumpSpecificSpeed(curPumpSystem)

    DebugMessages = "OnOffControlKW - Pump Specific Speed=" & psSpecific

    coefficients = curPumpSystem.Coefficients
    DebugMessages = "Throttling KW - Pump Coefficients=" & coefficients(0) & ", " & coefficients(1) & ", " & coefficients(2) & ", " & coefficients(3) _
                                                                  & ", " & coefficients(4) & ", " & coefficients(5) & ", " & coefficients(6) & ", " & coefficients(7) _
                                                                  & ", " & coefficients(8) & ", " & coefficients(9)

    Dim modCoefficients() As Double
    modCoefficients = curOperMode.CombinedCoefficients
    DebugMessages = "Throttling KW - Combined Coefficients=" & modCoefficients(0) & ", " & modCoefficients(1) & ", " & modCoefficients(2) & ", " & modCoefficients(3) & ", " & modCoefficients(4)

    ' A single pump's head is the system curve at its on-cycle flow.
    If curPumpSystem.Site.NumPumps = 1 Then
      'Single pump systems

      'Calculates the flow rate of the pump in gpm
      flowOnOff = OnOffFlow(curPumpSystem, curOperMode)

      'Given the flow rate, calculate the pump head (units = ft of fluid)
      headOnOff = coefficients(9) * Math.Pow(flowOnOff, 2) + Me.Site.SuctionLiftCoefficient * flowOnOff + Me.Site.StaticHead
      flowBin = flowOnOff

    ElseIf curPumpSystem.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.PARALLEL Then

      'Calculates the flow rate of the pump in gpm
      flowOnOff = OnOffFlow(curPumpSystem, curOperMode)

      'Given the fluid flow rate of the pump, calculate the pump head
      headOnOff = coefficients(9) * Math.Pow(flowOnOff, 2) + Me.Site.SuctionLiftCoefficient * flowOnOff + Me.Site.StaticHead
      ' In parallel the head is the system curve at the combined flow, and this pump carries the
      ' flow its own curve gives at that head.
      flowBin = FlowForCombined(curPumpSystem, headOnOff)

      ' All pump heads have to be higher than OnOffFlow in order for Parallel configuration to be allowable.
      '---------------------------------------------------------------------------------------------------------------
      Dim shutOffHead As Double
      shutOffHead = Double.MaxValue
      Dim pmp As Short
      For pmp = 0 To Me.Site.NumPumps - 1
        ' Math.Min over the pumps keeps the smallest shutoff head; starting from Double.MaxValue
        ' lets the first pump set it.
        shutOffHead = Math.Min(shutOffHead, Me(pmp).HeadShutoff)
      Next
      ' If the running head is above the weakest pump's shutoff head, that pump cannot deliver, so
      ' the run is aborted.
      If headOnOff > shutOffHead Then
        DebugMessages = " OnOffControlKW - PumpHead exceeds minimum shutoff, PumpHead=" & headOnOff & ", MinShutOff=" & shutOffHead
        ABORT_GOALSEEK = True
        ReportMessages = "OnOffFlow - Pump specifications are incompatible with system requirements."
      End If


    ElseIf curPumpSystem.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.SERIES Then
      'Calculates the flow rate of the pump in gpm
      flowOnOff = OnOffFlow(curPumpSystem, curOperMode)
      ' In series the head is the combined curve at the on-cycle flow, and every pump carries that
      ' flow.
      headOnOff = HeadForCombined(curPumpSystem, flowOnOff)
      flowBin = flowOnOff

      ' Each pump has to allow flowOnOff or higher in order for Series configuration to be allowable.
      '---------------------------------------------------------------------------------------------------------------
      Dim maxFlow As Double
      Dim pmp As Short
      For pmp = 0 To Me.Site.NumPumps - 1
        ' Flow each pump gives at zero head; the on-cycle flow must not exceed any of them.
        maxFlow = FlowForCombined(Me(pmp), 0)
        If flowOnOff > maxFlow Then
          DebugMessages = " OnOffControlKW - Flow exceeds smallest maximum flow, Flow=" & flowOnOff & ", Min Max Flow=" & maxFlow
          ABORT_GOALSEEK = True
          ReportMessages = "OnOffFlow - Pump specifications are incompatible with system requirements."
        End If
      Next
    End If

    ' Exceeding the site's maximum flow is only reported; a negative flow also aborts.
    If flowOnOff > Me.Site.Flow Then
      DebugMessages = " OnOffControlKW - Flow exceeds the system max flow, Flow=" & flowOnOff & ", System max flow=" & Me.Site.Flow
      ReportMessages = "Pump ID: '" & curPumpSystem.PumpID & "', Calculated flow exceeds the system max flow"
    ElseIf flowOnOff < 0 Then
      DebugMessages = " OnOffControlKW - Flow is negative , Flow=" & flowOnOff
      ABORT_GOALSEEK = True
      ReportMessages = "OnOffFlow - Pump specifications are incompatible with system requirements."
    End If

    DebugMessages = "OnOffControlKW - FlowOnOff=" & flowOnOff
    DebugMessages = "OnOffControlKW - PumpHead=" & headOnOff
    DebugMessages = "OnOffControlKW - Flow Bin=" & flowBin

    ' A multi-pump configuration other than parallel or series leaves the flows and head at 0, so
    ' the power comes out 0.
    waterHp = flowBin * headOnOff * Me.Site.FluidSpecificGravity / 3960
    DebugMessages = "OnOffControlKW - Water HP=" & waterHp

    ' Efficiency as a fraction at the flow this pump carries.
    pumpEfficiency = coefficients(8) * Math.Pow(flowBin, 4) + coefficients(7) * Math.Pow(flowBin, 3) + coefficients(6) * Math.Pow(flowBin, 2) + coefficients(5) * Math.Pow(flowBin, 1)
    DebugMessages = "OnOffControlKW - Pump Efficiency=" & pumpEfficiency

    motorHp = waterHp / pumpEfficiency
    DebugMessages = "OnOffControlKW - Motor HP=" & motorHp

    motorLoad = motorHp / curPumpSystem.DriveMotor.HP
    DebugMessages = "OnOffControlKW - Corrected Motor Eff.=" & motorLoad

    ' Overload sets ABORT_VSD, but the kW is still computed.
    If motorLoad > curPumpSystem.DriveMotor.ServiceFactor Then
      ABORT_VSD = True
      ReportMessages = "The motor service rating has been exceeded - please specify a larger drive motor."
    End If

    DebugMessages = "DriveMotor - Coefficients=" & curPumpSystem.DriveMotor.GetCoefficients

    motorEfficiency = curPumpSystem.DriveMotor(motorLoad) 'This line returns a part load motor efficiency

    DebugMessages = "OnOffControlKW - Eff. Motor @ Part. Load=" & motorEfficiency

    KW = 0
    KW = motorHp * 0.7457 / motorEfficiency
    DebugMessages = "OnOffControlKW - Motor KW=" & KW

    OnOffControlKW = KW

  End Function

  ''' <summary>
  ''' Flow from GoalSeek with the VSD option, given the system head and the mode's flow and starting
  ''' at 75 % of rated flow; 0 with ABORT_GOALSEEK on failure. Its steps match
  ''' VariableSpeedDriveFlowSingle.
  ''' </summary>
  Function VariableSpeedDriveFlow(ByVal curPumpSystem As PumpSystem, ByVal curOperMode As PumpSystemOperMode) As Double
    ' Find the flow in GPM using "GoalSeek" to get the closest matching operating head.

    Dim psSpecific As Double
    Dim headSys As Double
    Dim pumpCoefficients() As Double
    Dim CalcFlowOut As New GoalSeek
    psSpecific = PumpSpecificSpeed(curPumpSystem)

    'Determine the head at current conditions or the setpoint condition if controlled by pressure
    '--------------------------------------------------------------------------------------------
    pumpCoefficients = curPumpSystem.Coefficients
    headSys = 0

    ' Same head choice as RecirculatingKW, with a fallback that leaves the head at 0 and reports
    ' it.
    If Me.Site.ControlParameter = PumpSystemSite.ControlParameters.FLOW Then
      headSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    ElseIf Me.Site.ControlParameter = PumpSystemSite.ControlParameters.PRESSURE Then
      headSys = 2.31 * (Me.Site.Setpoint + Me.Site.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.PRESSURE Then
      headSys = 2.31 * (Me.VSDInfo.Setpoint + Me.VSDInfo.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.FLOW Then
      headSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    Else
      DebugMessages = "Unable to calculate System Head."
      ReportMessages = "Unable to calculate System Head."
    End If

    DebugMessages = "VariableSpeedDriveFlow - Head Sys.=" & CStr(headSys)

    DebugMessages = "VariableSpeedDriveFlow - Starting goalSeek..."

    ' Unlike OnOffFlow, the system head and mode flow go in as the fifth and sixth constants, the
    ' suction coefficient as 0, and the seek's VSD flag is True.
    CalcFlowOut.SetConstants(pumpCoefficients, Me.Site.StaticHead, curPumpSystem.TotalDevelopedHead, curPumpSystem.Flow, headSys, curOperMode.AvgFlowRate, 0)
    Dim retArr() As String
    retArr = CalcFlowOut.funGoalSeek(0, 0, 0, True, curPumpSystem.Flow * 0.75, 0.000001, False, False, 0)

    DebugMessages = retArr(1) & " - " & retArr(0)

    If retArr(0) <> "OK" Then
      ABORT_GOALSEEK = True
      ReportMessages = "VariableSpeedDriveFlow - Pump specifications are incompatible with system requirements."
      VariableSpeedDriveFlow = 0
    Else
      VariableSpeedDriveFlow = retArr(2)
    End If

  End Function

  ''' <summary>
  ''' VariableSpeedDriveKW takes this result as the divisor of the speed ratio for a lone VSD pump.
  ''' </summary>
  Function VariableSpeedDriveFlowSingle(ByVal curPumpSystem As PumpSystem, ByVal curOperMode As PumpSystemOperMode) As Double
    ' Find the flow in GPM using "GoalSeek" to get the closest matching operating head.

    Dim psSpecific As Double
    Dim headSys As Double
    Dim pumpCoefficients() As Double
    Dim CalcFlowOut As New GoalSeek
    psSpecific = PumpSpecificSpeed(curPumpSystem)

    'Determine the head at current conditions or the setpoint condition if controlled by pressure
    '--------------------------------------------------------------------------------------------
    pumpCoefficients = curPumpSystem.Coefficients
    headSys = 0

    If Me.Site.ControlParameter = PumpSystemSite.ControlParameters.FLOW Then
      headSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    ElseIf Me.Site.ControlParameter = PumpSystemSite.ControlParameters.PRESSURE Then
      headSys = 2.31 * (Me.Site.Setpoint + Me.Site.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.PRESSURE Then
      headSys = 2.31 * (Me.VSDInfo.Setpoint + Me.VSDInfo.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.FLOW Then
      headSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    Else
      DebugMessages = "Unable to calculate System Head."
      ReportMessages = "Unable to calculate System Head."
    End If

    DebugMessages = "VariableSpeedDriveFlow - Head Sys.=" & CStr(headSys)

    DebugMessages = "VariableSpeedDriveFlow - Starting goalSeek..."

    CalcFlowOut.SetConstants(pumpCoefficients, Me.Site.StaticHead, curPumpSystem.TotalDevelopedHead, curPumpSystem.Flow, headSys, curOperMode.AvgFlowRate, 0)
    Dim retArr() As String
    retArr = CalcFlowOut.funGoalSeek(0, 0, 0, True, curPumpSystem.Flow * 0.75, 0.000001, False, False, 0)

    DebugMessages = retArr(1) & " - " & retArr(0)

    If retArr(0) <> "OK" Then
      ABORT_GOALSEEK = True
      ReportMessages = "VariableSpeedDriveFlow - Pump specifications are incompatible with system requirements."
      VariableSpeedDriveFlowSingle = 0
    Else
      VariableSpeedDriveFlowSingle = retArr(2)
    End If

  End Function

  ''' <summary>
  ''' Flow of one pump in a parallel system with a VSD: the VSD pump makes up what the other running
  ''' pumps do not deliver at the system head.
  ''' </summary>
  Function VariableSpeedDriveFlowParallel(ByVal curPumpSystem As PumpSystem, ByVal curOperMode As PumpSystemOperMode) As Double
    ' Find the flow of the VSD pump in a parallel system.

    Dim psSpecific As Double
    Dim headSys As Double
    Dim pumpCoefficients() As Double
    Dim CalcFlowOut As New GoalSeek
    psSpecific = PumpSpecificSpeed(curPumpSystem)

    'Determine the head at current conditions or the setpoint condition if controlled by pressure
    '--------------------------------------------------------------------------------------------
    pumpCoefficients = curPumpSystem.Coefficients
    headSys = 0

    If Me.Site.ControlParameter = PumpSystemSite.ControlParameters.FLOW Then
      headSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    ElseIf Me.Site.ControlParameter = PumpSystemSite.ControlParameters.PRESSURE Then
      headSys = 2.31 * (Me.Site.Setpoint + Me.Site.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.PRESSURE Then
      headSys = 2.31 * (Me.VSDInfo.Setpoint + Me.VSDInfo.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.FLOW Then
      headSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    Else
      DebugMessages = "Unable to calculate System Head."
      ReportMessages = "Unable to calculate System Head."
    End If

    DebugMessages = " VariableSpeedDriveFlowParallel - Head Sys.=" & CStr(headSys)

    DebugMessages = "VariableSpeedDriveFlowParallel - Starting goalSeek..."

    Dim flowVSD As Double : flowVSD = 0.0

    ' Only the VSD pump takes the remainder; any other pump gets its own curve's flow at the
    ' system head.
    If curPumpSystem.PumpID = Me.VSDInfo.VSDPumpID Then

      ' Get the total flow for non-VSD pumps that are active
      Dim nonVSDFlow As Double : nonVSDFlow = 0.0
      Dim pumpNonVSD As PumpSystem
      Dim isysPump As Integer
      ' The other pumps are the baseline ones (Me(i)), matched by PumpID, and counted only when
      ' active in this mode.
      For isysPump = 0 To curPumpSystem.Site.NumPumps - 1
        pumpNonVSD = Me(isysPump)
        If pumpNonVSD.PumpID = curPumpSystem.PumpID Then
          Continue For
        End If
        If curOperMode.IsActive(isysPump) = True Then
          nonVSDFlow = nonVSDFlow + FlowForCombined(pumpNonVSD, headSys)
        End If
      Next

      ' A 500 gpm mode with another active pump giving 320 gpm leaves 180 gpm for the VSD pump;
      ' the result can be negative when the others already exceed the mode's flow.
      DebugMessages = "VariableSpeedDriveFlowParallel - Total Non-VSD flow=" & nonVSDFlow

      ' The VSD pump supplies the remaining flow
      flowVSD = curOperMode.AvgFlowRate - nonVSDFlow
    Else
      ' This pump is not the VSD pump, so it runs on its own curve
      flowVSD = FlowForCombined(curPumpSystem, headSys)
    End If

    DebugMessages = "VariableSpeedDriveFlowParallel - VSD flow=" & flowVSD

    VariableSpeedDriveFlowParallel = flowVSD

  End Function

  ''' <summary>
  ''' Head left for the VSD pump in series: the system head minus the heads the other active
  ''' proposed pumps give at the mode's flow. 150 ft of system head with another pump at 90 ft
  ''' leaves 60 ft.
  ''' </summary>
  Function VariableSpeedDriveHeadSeries(ByVal curPumpSystem As PumpSystem, ByVal curOperMode As PumpSystemOperMode) As Double

    Dim psSpecific As Double
    Dim headSys As Double
    Dim pumpCoefficients() As Double

    psSpecific = PumpSpecificSpeed(curPumpSystem)

    'Determine the head at current conditions or the setpoint condition if controlled by pressure
    '--------------------------------------------------------------------------------------------
    pumpCoefficients = curPumpSystem.Coefficients
    headSys = 0

    If Me.Site.ControlParameter = PumpSystemSite.ControlParameters.FLOW Then
      headSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    ElseIf Me.Site.ControlParameter = PumpSystemSite.ControlParameters.PRESSURE Then
      headSys = 2.31 * (Me.Site.Setpoint + Me.Site.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.PRESSURE Then
      headSys = 2.31 * (Me.VSDInfo.Setpoint + Me.VSDInfo.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.FLOW Then
      headSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    Else
      DebugMessages = "Unable to calculate System Head."
      ReportMessages = "Unable to calculate System Head."
    End If

    DebugMessages = "VariableSpeedDriveFlowSeries - Head Sys.=" & CStr(headSys)

    DebugMessages = "VariableSpeedDriveFlowSeries - Starting goalSeek..."

    Dim nonVSDHead As Double : nonVSDHead = 0.0
    Dim psProp As PumpSystem
    Dim isysPump As Integer

    For isysPump = 0 To curPumpSystem.Site.NumPumps - 1
      ' Here the other pumps are the proposed ones, unlike in VariableSpeedDriveFlowParallel.
      psProp = Me.ProposedPumps(isysPump)
      If psProp.PumpID = curPumpSystem.PumpID Then
        Continue For
      End If
      If curOperMode.IsActive(isysPump) = True Then
        nonVSDHead = nonVSDHead + HeadForCombined(psProp, curOperMode.AvgFlowRate)
      End If
    Next

    DebugMessages = "VariableSpeedDriveFlowSeries - Total Non-VSD Head=" & nonVSDHead
    ' The result can be 0 or negative when the other pumps already cover the system head.
    Dim headVSD As Double = headSys - nonVSDHead
    DebugMessages = "VariableSpeedDriveFlowParallel - VSD Head=" & headVSD

    VariableSpeedDriveHeadSeries = headVSD

  End Function

  ''' <summary>
  ''' Driver for the pump carrying the VSD, run like the other centrifugal drivers: inactive modes
  ''' are skipped, energy uses HoursPerYear, and on-peak demand is hours-weighted and added into
  ''' Results.
  ''' </summary>
  Function VariableSpeedDriveKW(ByVal curPumpSystem As PumpSystem, ByVal isBaseline As Boolean, ByVal pumpIdx As Integer) As Double

    Dim OnPeakHours As Double
    Dim OnPeakKWh As Double
    Dim kwhTotal As Double
    Dim KWBin As Double
    Dim KWHBin As Double
    Dim hrSum As Integer

    Dim i As Integer

    'KWhr and HRs
    Dim Month1Hrs, Month1Hrs1 As Double
    Dim Month1KWh, Month1KWh1 As Double
    Dim sMonth As Integer
    Dim sMonth1 As Integer

    Dim dtFrom As Date
    Dim sRange As String

    Dim operModes(8) As PumpSystemOperMode

    For i = 0 To NumOperModes - 1
      If isBaseline = True Then
        operModes(i) = CType(BaselineOperModes(i).Clone, PumpSystemOperMode)
      Else
        operModes(i) = CType(ProposedOperModes(i).Clone, PumpSystemOperMode)
      End If
    Next

    sRange = "PrimDates" & CStr(iProjectYear)

    ' Get the weather zone for site
    WeatherZone = DatabaseFuncs.LookupWeatherIDZone(Site.City) + 1

    dtFrom = Me.getStartDate(WeatherZone)

    ' this is based on shift by 2 days
    sMonth = DatePart("m", dtFrom) - 1
    sMonth1 = DatePart("m", DateAdd("d", 2, dtFrom)) - 1

    ' - - - - - - - - - - - - - --- - - - - - - - - - - - - - - - - - - - - - - - - - -
    ' Initialize totalizers and return value used to add up annual totals
    ' - - - - - - - - - - - - --- - - - - - - - - - - - - - - - - - - - - - - - - - - -
    OnPeakKWh = 0
    OnPeakHours = 0
    VariableSpeedDriveKW = 0

    For i = 0 To NumOperModes - 1

      If operModes(i).IsActive(pumpIdx) = False Then
        Continue For
      End If

      DebugMessages = "***************** VSD " & IIf(isBaseline = True, "Existing", "Proposed") & " Pump ID ( " & curPumpSystem.PumpID & " - OperMode(" & CStr(i) & ")*****************"

      ' The mode argument selects the per-mode overload of this name.
      KWBin = VariableSpeedDriveKW(curPumpSystem, operModes(i), isBaseline)

      KWHBin = KWBin * operModes(i).HoursPerYear

      hrSum = hrSum + operModes(i).HoursPerYear

      kwhTotal = kwhTotal + KWHBin

      If operModes(i).IsOnPeak = True Then
        If m_Units = OperatingUnits.DAILY Then
          If operModes(i).Profile(sMonth) >= 1 Then
            Month1Hrs = operModes(i).Profile(sMonth)
            Month1Hrs1 = operModes(i).Profile(sMonth1)
            Month1KWh = KWBin * operModes(i).Profile(sMonth)
            Month1KWh1 = KWBin * operModes(i).Profile(sMonth1)
            OnPeakHours = OnPeakHours + (Month1Hrs + Month1Hrs1) / 2
            OnPeakKWh = OnPeakKWh + (Month1KWh + Month1KWh1) / 2
          End If
        Else
          OnPeakHours = OnPeakHours + operModes(i).HoursPerYear
          OnPeakKWh = OnPeakKWh + KWBin * operModes(i).HoursPerYear
        End If
      End If

      DebugMessages = "VariableSpeedDriveKW - kWh=" & KWHBin

    Next

    ' Totals are added, so this pump's share joins those of the pumps computed before it.
    If isBaseline = True Then
      If OnPeakHours > 0 Then
        Results.dBaselineKW = Results.dBaselineKW + OnPeakKWh / OnPeakHours
        Results.dStandardKW = Results.dStandardKW + OnPeakKWh / OnPeakHours
      Else
        Results.dBaselineKW = Results.dBaselineKW + 0
        Results.dStandardKW = Results.dStandardKW + 0
      End If
      Results.dBaselineKWH = Results.dBaselineKWH + kwhTotal
      Results.dStandardKWH = Results.dStandardKWH + kwhTotal

    Else

      If OnPeakHours > 0 Then
        Results.dProposedKW = Results.dProposedKW + OnPeakKWh / OnPeakHours
      Else
        Results.dProposedKW = Results.dProposedKW + 0
      End If
      Results.dProposedKWH = Results.dProposedKWH + kwhTotal

    End If

    DebugMessages = "*****************"

    DebugMessages = "VariableSpeedDriveKW - Total kWh=" & kwhTotal
  End Function

  ''' <summary>
  ''' Per-mode kW for the pump with the VSD: find the speed the mode needs, check it against the
  ''' drive's limits, then compute power from the delivered flow and the system head, dividing by
  ''' both motor and drive efficiency.
  ''' </summary>
  Function VariableSpeedDriveKW(ByVal curPumpSystem As PumpSystem, ByVal curOperMode As PumpSystemOperMode, ByVal isBaseline As Boolean) As Double
    ' Calculate the kilowatt demand and energy consumption for a
    '  centrifugal pump with a variable speed drive and operating
    '  at variable load.  Inputs include pump coefficients, fluid
    '  specific gravity, flow rate, motor size, service factor,
    '  motor efficiency curve and variable speed drive specs.

    Dim fluidFlowRate As Double : fluidFlowRate = 0.0
    Dim waterHP As Double : waterHP = 0.0
    Dim pumpEfficiency As Double : pumpEfficiency = 0.0
    Dim motorHP As Double : motorHP = 0.0
    Dim motorLoad As Double
    Dim motorEfficiency As Double : motorEfficiency = 0.0
    Dim kw As Double : kw = 0.0

    Dim CalcFlowOut As New GoalSeek
    Dim psSpecific As Double
    Dim pumpCoefficients() As Double
    Dim combinedCoeff() As Double

    ' Set the input numbers
    '----------------------------------------------------
    psSpecific = PumpSpecificSpeed(curPumpSystem)
    DebugMessages = "VariableSpeedDriveKW - Pump Specific Speed=" & psSpecific

    ' Determine the fluid flow rate as well as the control head for the pump system
    '-------------------------------------------------------------------------------------
    pumpCoefficients = curPumpSystem.Coefficients
    DebugMessages = "OnOffFlow - Pump Coefficients=" & pumpCoefficients(0) & ", " & pumpCoefficients(1) & ", " & pumpCoefficients(2) & ", " & pumpCoefficients(3) _
          & ", " & pumpCoefficients(4) & ", " & pumpCoefficients(5) & ", " & pumpCoefficients(6) & ", " & pumpCoefficients(7) _
          & ", " & pumpCoefficients(8) & ", " & pumpCoefficients(9)

    combinedCoeff = curOperMode.CombinedCoefficients
    DebugMessages = "OnOffFlow - Combined Coefficients=" & combinedCoeff(0) & ", " & combinedCoeff(1) & ", " & combinedCoeff(2) & ", " & combinedCoeff(3) & ", " & combinedCoeff(4)

    Dim headSys As Double : headSys = 0.0
    ' Same head choice as the other VSD routines, reporting when no head can be set.
    If Me.Site.ControlParameter = PumpSystemSite.ControlParameters.FLOW Then
      headSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    ElseIf Me.Site.ControlParameter = PumpSystemSite.ControlParameters.PRESSURE Then
      headSys = 2.31 * (Me.Site.Setpoint + Me.Site.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.PRESSURE Then
      headSys = 2.31 * (Me.VSDInfo.Setpoint + Me.VSDInfo.SetpointCorrection) / Me.Site.FluidSpecificGravity
    ElseIf Me.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF AndAlso Me.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.FLOW Then
      headSys = pumpCoefficients(9) * Math.Pow(curOperMode.AvgFlowRate, 2) + Me.Site.SuctionLiftCoefficient * curOperMode.AvgFlowRate + Me.Site.StaticHead
    Else
      DebugMessages = "Unable to calculate System Head."
      ReportMessages = "Unable to calculate System Head."
    End If

    DebugMessages = "VariableSpeedDriveKW - Head Sys=" & headSys

    Dim vsd_speed As Double : vsd_speed = 0.0
    Dim vsd_flow As Double : vsd_flow = 0.0
    Dim vsd_head As Double : vsd_head = 0.0

    ' Configuration value 0 is handled as a lone VSD pump: the seek gives the flow that divides
    ' the speed ratio, and speed scales by mode flow over it.
    If Me.Site.PumpConfiguration = CType(0, PumpSystemSite.PumpConfigurations) Then
      'This configuration has ONE vsd running and there are no other pumps involved.
      '============================================================----
      fluidFlowRate = VariableSpeedDriveFlowSingle(curPumpSystem, curOperMode)

      vsd_flow = curOperMode.AvgFlowRate
      ' Worked example: 1800 rpm with 300 gpm needed and 400 gpm found gives 1800 × 300 / 400 =
      ' 1350 rpm.
      vsd_speed = curPumpSystem.DriveMotor.Speed * (vsd_flow / fluidFlowRate)
      DebugMessages = "VariableSpeedDriveKW - SpeedVSD=" & vsd_speed

    ElseIf Me.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.PARALLEL Then
      'The VSD pump runs in parallel with the other pumps.
      '============================================================----

      vsd_flow = VariableSpeedDriveFlowParallel(curPumpSystem, curOperMode)

      ' Now calculate the correct speed
      '--------------------------------------------------
      CalcFlowOut.SetConstants(pumpCoefficients, Me.Site.StaticHead, curPumpSystem.TotalDevelopedHead, vsd_flow, headSys, vsd_flow, 0)

      ' Same bracketing as FlowForCombined, on vsdGoalCalc: from 5 % of vsd_flow upward by 5 %
      ' while the value stays positive.
      Dim startValParallel As Double = 0.0
      Dim finalValParallel As Double = vsd_flow
      Dim tmpFunVal As Double = 0.0
      Dim startSrch As Double = vsd_flow * 0.05

      tmpFunVal = CalcFlowOut.vsdGoalCalc(0, startSrch, 0)

      While tmpFunVal > 0
        startValParallel = startSrch
        startSrch = startSrch * 1.05
        tmpFunVal = CalcFlowOut.vsdGoalCalc(0, startSrch, 0)
        finalValParallel = startSrch
      End While

      Dim retArr() As String
      retArr = CalcFlowOut.funGoalSeek(0, 0, 0, True, finalValParallel, 0.000001, False, False, startValParallel)

      ' On failure fluidFlowRate keeps its starting 0, and only the flag and message record it.
      If retArr(0) <> "OK" Then
        ABORT_GOALSEEK = True
        ReportMessages = "VariableSpeedDrive Parallel - Pump specifications are incompatible with system requirements."
      Else
        fluidFlowRate = retArr(2)
      End If

      ' Speed scales by the VSD pump's share of flow over the flow the seek found.
      vsd_speed = curPumpSystem.DriveMotor.Speed * (vsd_flow / fluidFlowRate)

      DebugMessages = "VariableSpeedDriveKW - SpeedVSD=" & vsd_speed


    ElseIf Me.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.SERIES Then
      'The VSD pump runs in series with the other pumps, so the head
      'available to the VSD pump is found first.
      '------------------------------------------------------

      vsd_head = VariableSpeedDriveHeadSeries(curPumpSystem, curOperMode)

      ' Use GoalSeek to calculate the flow from the allowable head
      CalcFlowOut.SetConstants(pumpCoefficients, Me.Site.StaticHead, curPumpSystem.TotalDevelopedHead, vsd_head, headSys, curOperMode.AvgFlowRate, 0)
      ' The head left to the VSD pump and the system head go to GoalSeek; vsd_head also fills the
      ' fourth constant and sets the starting guess at 75 % of it.
      Dim retArr() As String
      retArr = CalcFlowOut.funGoalSeek(0, 0, 0, True, vsd_head * 0.75, 0.000001, False, False, 0)

      If retArr(0) <> "OK" Then
        ABORT_GOALSEEK = True
        ReportMessages = "VariableSpeedDrive Series - Pump specifications are incompatible with system requirements."
      Else
        fluidFlowRate = retArr(2)
      End If

      ' In series the VSD pump carries the whole mode flow.
      vsd_flow = curOperMode.AvgFlowRate

      vsd_speed = curPumpSystem.DriveMotor.Speed * (vsd_flow / fluidFlowRate)

      DebugMessages = "VariableSpeedDriveKW - SpeedVSD=" & vsd_speed

    End If

    DebugMessages = "VariableSpeedDriveKW - Flow=" & fluidFlowRate

    ' Below the drive's minimum percent of motor speed, or at or above full speed, ABORT_VSD is
    ' set; a ratio of exactly 1 counts as too fast.
    If vsd_speed < curPumpSystem.DriveMotor.Speed * (Me.VSDInfo.MinOperatingSpeed / 100) Then
      ABORT_VSD = True
      ReportMessages = "Operating Mode '" & curOperMode.ModeName & "' requires VSD speed operation below its minimum allowable range."
    ElseIf vsd_speed / curPumpSystem.DriveMotor.Speed >= 1 Then   ' VSD speed reaches the full motor speed
      ABORT_VSD = True
      ReportMessages = "Operating Mode '" & curOperMode.ModeName & "' VSD speed operation exceeds its maximum allowable range."
    End If

    pumpEfficiency = 0
    ' Efficiency is taken at fluidFlowRate from the seek, not at the delivered flow.
    pumpEfficiency = pumpCoefficients(8) * Math.Pow(fluidFlowRate, 4) + pumpCoefficients(7) * Math.Pow(fluidFlowRate, 3) + pumpCoefficients(6) * Math.Pow(fluidFlowRate, 2) + pumpCoefficients(5) * fluidFlowRate

    DebugMessages = "VariableSpeedDriveKW - Pump Eff=" & pumpEfficiency

    'Calculate the water and motor hp
    '-------------------------------------------------------
    waterHP = 0
    ' Water power uses the flow the VSD pump delivers and the system head.
    waterHP = vsd_flow * headSys * Me.Site.FluidSpecificGravity / 3960
    DebugMessages = "VariableSpeedDriveKW - Water HP=" & waterHP
    motorHP = 0
    motorHP = waterHP / pumpEfficiency
    DebugMessages = "VariableSpeedDriveKW - Motor HP=" & motorHP

    'Uncorrected Motor Load (without consideration of VSD speed ratio)
    '-----------------------------------------------
    motorLoad = motorHP / curPumpSystem.DriveMotor.HP
    DebugMessages = "VariableSpeedDriveKW - Motor Load=" & motorLoad
    If motorLoad > curPumpSystem.DriveMotor.ServiceFactor Then
      ABORT_VSD = True
      ReportMessages = "The motor service rating has been exceeded for operating mode '" & curOperMode.ModeName & "' - please specify a larger drive motor."
    End If

    motorEfficiency = curPumpSystem.DriveMotor(motorLoad)

    DebugMessages = "VariableSpeedDriveKW - Eff. Motor=" & motorEfficiency
    kw = 0
    ' kW also divides by the drive's full-load efficiency in percent: 20 hp with motor 0.92 and
    ' drive 97 gives 14.914 / 0.8924 ≈ 16.7 kW.
    kw = motorHP * 0.7457 / (motorEfficiency * (VSDInfo.FullLoadEfficiency / 100))
    DebugMessages = "VariableSpeedDriveKW - KW=" & kw

    VariableSpeedDriveKW = kw

  End Function

  ''' <summary>
  ''' Rebuilds the measure from the PumpSystemMeasure row with this ID and its detail rows; with no
  ''' row it returns after the reset, leaving defaults.
  ''' </summary>
  Sub LoadFromDB(ByVal ID As Integer, ByRef Conn As ADODB.Connection)
    Dim idx As Integer
    Dim rs As ADODB.Recordset

    ' Reset first, so baseline data from an earlier load does not survive.
    InitializeFields()

    rs = Conn.Execute("SELECT * FROM PumpSystemMeasure WHERE ID=" & ID)
    If rs.EOF Then
      rs.Close()
      Exit Sub
    End If

    ' Fields are written directly, so no change events fire; only OperDaysPerMonth below goes
    ' through its setter and raises its event twelve times.
    m_Units = CType(SafeCInt(rs.Fields("OperatingUnits")), PumpSystemMeasure.OperatingUnits)
    m_HasReplacement = CBool(SafeCInt(rs.Fields("HasReplacement")))
    m_HasVSD = CBool(SafeCInt(rs.Fields("HasVSD")))
    m_NumOperModes = SafeCInt(rs.Fields("NumOperModes"))
    m_ReportMessages = SafeCStr(rs.Fields("ReportMessages"))

    ' The site loads from the same row, and its NumPumps bounds the pump loops below, so it must
    ' be loaded before them.
    m_Site.LoadFromDB(rs)

    ' Replacement records are read only when the measure has a replacement, one per pump index.
    If m_HasReplacement Then
      For idx = 0 To m_Site.NumPumps - 1
        If Not m_ReplacementInfo(idx) Is Nothing Then
          m_ReplacementInfo(idx).LoadFromDB(idx, rs)
        End If
      Next idx
    End If

    m_VSDInfo.LoadFromDB(rs)


    ' Month columns OperDays_0 to OperDays_11.
    For idx = 0 To 11
      OperDaysPerMonth(idx) = SafeCInt(rs.Fields("OperDays_" & idx))
    Next idx

    rs.Close()
    rs = Nothing

    For idx = 0 To m_Site.NumPumps - 1
      If Not m_BaselinePumps(idx) Is Nothing Then
        ' Baseline pumps load by measure ID and index, with the baseline flag True.
        m_BaselinePumps(idx).LoadFromDB(ID, idx, True, Conn)
      End If
    Next idx

    ' Proposed pump rows are the detail rows with LineItem above 10.
    rs = Conn.Execute("SELECT * FROM PumpSystemDetails WHERE ID=" & ID & " AND LineItem>10")
    Do While Not rs.EOF
      ' A proposed pump row has LineItem = index + 11, so LineItem 12 fills proposed pump 1.
      idx = SafeCInt(rs.Fields("LineItem")) - 11
      If idx >= 0 Then
        m_ProposedPumps(idx) = New PumpSystem
        m_ProposedPumps(idx).LoadFromDB(rs)
      End If
      rs.MoveNext()
    Loop
    rs.Close()
    rs = Nothing


    ' Baseline modes load by index; a mode with no saved row keeps the defaults from
    ' InitializeFields.
    For idx = 0 To m_NumOperModes - 1
      m_BaselineOperModes(idx).LoadFromDB(ID, idx, True, m_Units, Conn)
    Next idx

    ' Proposed modes use the same LineItem = index + 11 rule, each read into a new mode object.
    rs = Conn.Execute("SELECT * FROM PumpSystemOperMode WHERE ID=" & ID & " AND LineItem>10")
    Do While Not rs.EOF
      idx = SafeCInt(rs.Fields("LineItem")) - 11
      If idx >= 0 Then
        m_ProposedOperModes(idx) = New PumpSystemOperMode
        m_ProposedOperModes(idx).LoadFromDB(m_Units, rs)
      End If
      rs.MoveNext()
    Loop
    rs.Close()
    rs = Nothing


  End Sub

  ''' <summary>
  ''' Writes the measure row, adding it if missing, then the pumps, then every mode row.
  ''' </summary>
  Sub SaveToDB(ByVal ID As Integer, ByRef Conn As ADODB.Connection)
    Dim idx As Integer
    Dim rs As ADODB.Recordset
    Dim tmpModes() As PumpSystemOperMode
    Dim pmp As Short

    rs = New ADODB.Recordset
    ' A dynamic cursor with pessimistic locking so the existing row can be edited in place, or a
    ' new one added.
    rs.Open("SELECT * FROM PumpSystemMeasure WHERE ID=" & ID, Conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
    If rs.EOF = True Then
      rs.AddNew()
      rs.Fields("ID").Value = ID
    End If

    rs.Fields("OperatingUnits").Value = m_Units
    rs.Fields("HasReplacement").Value = m_HasReplacement
    rs.Fields("HasVSD").Value = m_HasVSD
    rs.Fields("NumOperModes").Value = m_NumOperModes
    rs.Fields("ReportMessages").Value = m_ReportMessages

    ' The site and the VSD write their columns into this same row before Update.
    m_Site.SaveToDB(rs)

    If m_HasReplacement Then
      For idx = 0 To m_Site.NumPumps - 1
        If Not m_ReplacementInfo(idx) Is Nothing Then
          m_ReplacementInfo(idx).SaveToDB(idx, rs)
        End If
      Next idx
    End If

    m_VSDInfo.SaveToDB(rs)

    For idx = 0 To 11
      rs.Fields("OperDays_" & idx).Value = OperDaysPerMonth(idx)
    Next idx

    rs.Update()
    rs.Close()
    rs = Nothing

    ' Baseline pumps save with the flag True and proposed pumps with False, matching how
    ' LoadFromDB tells them apart.
    For idx = 0 To m_Site.NumPumps - 1
      If Not m_BaselinePumps(idx) Is Nothing Then
        m_BaselinePumps(idx).SaveToDB(ID, idx, True, Conn)
      End If
    Next idx
    For idx = 0 To m_Site.NumPumps - 1
      If Not m_ProposedPumps(idx) Is Nothing Then
        m_ProposedPumps(idx).SaveToDB(ID, idx, False, Conn)
      End If
    Next idx


    ' All mode rows for the ID are deleted first, because the mode's SaveToDB only adds rows.
    Conn.Execute("DELETE FROM PumpSystemOperMode WHERE ID=" & ID)
    For idx = 0 To m_NumOperModes - 1
      m_BaselineOperModes(idx).SaveToDB(ID, idx, True, m_Units, Conn)
      If Not m_ProposedOperModes(idx) Is Nothing Then
        ' The proposed row is built from a clone of the baseline mode: only the combined curve and
        ' the active-pump flags come from the proposed mode, while name, flow, hours, gallons and
        ' profile are the baseline's.
        ReDim tmpModes(idx)
        tmpModes(idx) = CType(m_BaselineOperModes(idx).Clone, PumpSystemOperMode)
        For pmp = 0 To 4
          tmpModes(idx).CombinedCoefficient(pmp) = m_ProposedOperModes(idx).CombinedCoefficient(pmp)
        Next
        For pmp = 0 To m_Site.NumPumps - 1
          tmpModes(idx).IsActive(pmp) = m_ProposedOperModes(idx).IsActive(pmp)
        Next
        tmpModes(idx).SaveToDB(ID, idx, False, m_Units, Conn)
      End If

    Next idx

  End Sub

  ''' <summary>
  ''' Passes through to the pump's own PumpSpecificSpeed; the drivers write the value to the trace.
  ''' </summary>
  Function PumpSpecificSpeed(ByVal pump As PumpSystem) As Double
    Return (pump.PumpSpecificSpeed())
  End Function

  Function PumpOpsOK(ByVal bExisting As Boolean, ByVal bShowWarnings As Boolean) As Boolean

    PumpOpsOK = True

  End Function

  '=========================================================================
  Sub SaveDebugMessages(ByVal sFile As String)

    ' CreateText replaces any existing file; the whole debug log is written at once, then flushed
    ' and closed.
    Dim fWrite As IO.StreamWriter
    fWrite = System.IO.File.CreateText(sFile)

    fWrite.WriteLine(Me.DebugMessages)

    fWrite.Flush()
    fWrite.Close()

  End Sub
End Class
