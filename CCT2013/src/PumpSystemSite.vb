Option Strict Off
Option Explicit On

''' <summary>
''' The pumping system as a whole (sheets 1 and 1A): its fluid, its pumps' arrangement and
''' control, the design flow and head, and the system curve H = k·Q² + SLC·Q + StaticHead through
''' the design point. It is kept in the measure's PumpSystemMeasure row. Enum members start at 1
''' where 0 stands for "not chosen yet", which the formatter shows as an empty choice.
''' </summary>
<Serializable()> _
Public Class PumpSystemSite

  Public Enum PumpingSystemTypes
    POSITIVE_DISPLACEMENT = 1
    CENTRIFUGAL = 2
  End Enum

  ''' <summary>0 is a single pump, which has no configuration.</summary>
  Public Enum PumpConfigurations
    PARALLEL = 1
    SERIES = 2
  End Enum

  ''' <summary>The same numbers as PumpSystem.ControlTypes; CalcSavings converts by number.</summary>
  Public Enum ControlTypes
    ON_OFF = 1
    RECIRC = 2
    NO_CONTROL = 3
    THROTTLING = 4
    VSD = 5
  End Enum

  Public Enum ControlParameters
    FLOW = 1
    PRESSURE = 2
  End Enum

  Public Enum PumpingApplications
    AGRICULTURAL = 1
    INDUSTRIAL_PROCESS = 2
    SPACE_COOLING = 3
    SPACE_HEATING = 4
    OTHER = 5
  End Enum

  Public Property Name() As String = ""
  Public Property FluidType() As String = ""
  Public Property PumpSystemType() As PumpingSystemTypes
  ''' <summary>1 to 3; a new system has one pump, which sheet 1 shows chosen.</summary>
  Public Property NumPumps() As Integer = 1
  ''' <summary>The city's place in sheet 1's list (WeatherZone by ID), counted from 1.</summary>
  Public Property City() As Integer
  Public Property PumpConfiguration() As PumpConfigurations
  Public Property ControlType() As ControlTypes
  Public Property PumpingApplication() As PumpingApplications
  Public Property ControlParameter() As ControlParameters
  ''' <summary>Pressure setpoint and its correction, psi.</summary>
  Public Property Setpoint() As Double
  Public Property SetpointCorrection() As Double
  ''' <summary>°F.</summary>
  Public Property FluidTemp() As Double
  Public Property FluidSpecificGravity() As Double
  ''' <summary>Design flow (gpm) and the total developed head (ft) the system needs at it.</summary>
  Public Property Flow() As Double
  Public Property TotalDevelopedHead() As Double
  Public Property StaticHead() As Double
  ''' <summary>Supply pressure of a positive displacement system, psig.</summary>
  Public Property SupplyPressure() As Double
  ''' <summary>Head (ft) the suction lift adds per gpm: the slope of the lifts entered on sheet 1A.</summary>
  Public Property SuctionLiftCoefficient() As Double
  ''' <summary>k of the friction term k·Q² of the system curve.</summary>
  Public Property SystemFrictionalLossCoefficient() As Double
  Public Property IsVariableSuctionLift() As Boolean

  Private m_SuctionLiftFlow(5) As Double
  Private m_VariableSuctionLift(5) As Double

  ''' <summary>Flow (gpm) of row i (0 to 5) of the suction-lift table.</summary>
  Default Public Property SuctionLiftFlow(ByVal i As Integer) As Double
    Get
      Return m_SuctionLiftFlow(i)
    End Get
    Set(ByVal Value As Double)
      m_SuctionLiftFlow(i) = Value
    End Set
  End Property

  ''' <summary>Suction lift (ft) at the flow of row i.</summary>
  Public Property VariableSuctionLift(ByVal i As Integer) As Double
    Get
      Return m_VariableSuctionLift(i)
    End Get
    Set(ByVal Value As Double)
      m_VariableSuctionLift(i) = Value
    End Set
  End Property

  <NonSerialized()> Private m_PSChrt As PSChart

  ''' <summary>The system-curve chart that sheet 1A draws and the chart window shows.</summary>
  Public ReadOnly Property PSChrt() As PSChart
    Get
      If m_PSChrt Is Nothing Then m_PSChrt = New PSChart
      Return m_PSChrt
    End Get
  End Property

  ''' <summary>
  ''' Sets k so that the system curve passes through the design point: k = (TotalDevelopedHead -
  ''' StaticHead - SuctionLiftCoefficient·Flow) / Flow². 500 gpm at 70 ft with 20 ft static head
  ''' and no lift term gives 50 / 250000 = 0.0002. Without a design flow k is 0.
  ''' </summary>
  Public Sub SetSystemFrictionalLossCoefficient()
    If Flow > 0 Then
      SystemFrictionalLossCoefficient = (TotalDevelopedHead - StaticHead - SuctionLiftCoefficient * Flow) / Flow ^ 2
    Else
      SystemFrictionalLossCoefficient = 0
    End If
  End Sub

  ''' <summary>
  ''' Sets SuctionLiftCoefficient to the least-squares slope of lift over flow. Rows with neither
  ''' a flow nor a lift are empty and left out; with fewer than two rows the slope is 0. Lifts of
  ''' 5, 10 and 15 ft at 100, 200 and 300 gpm give 0.05 ft per gpm. k is then set anew, so the
  ''' curve keeps passing through the design point.
  ''' </summary>
  Public Sub SetSuctionLiftCoefficient(ByVal flows() As Double, ByVal lifts() As Double)
    Dim X As New List(Of Double)
    Dim Y As New List(Of Double)
    Dim i As Integer
    For i = 0 To flows.Length - 1
      If flows(i) <> 0 Or lifts(i) <> 0 Then
        X.Add(flows(i))
        Y.Add(lifts(i))
      End If
    Next
    SuctionLiftCoefficient = New GoalSeek().LeastSquaresLine(X.ToArray(), Y.ToArray()).slope
    SetSystemFrictionalLossCoefficient()
  End Sub

  ''' <summary>Reads the site from the measure's PumpSystemMeasure row.</summary>
  Public Sub LoadFromDB(ByVal rs As ADODB.Recordset)
    Dim i As Integer
    Name = SafeCStr(rs.Fields("Name"))
    FluidType = SafeCStr(rs.Fields("FluidType"))
    PumpSystemType = SafeCInt(rs.Fields("PumpSystemType"))
    NumPumps = SafeCInt(rs.Fields("NumPumps"))
    City = SafeCInt(rs.Fields("City"))
    PumpConfiguration = SafeCInt(rs.Fields("PumpConfiguration"))
    ControlType = SafeCInt(rs.Fields("ControlType"))
    PumpingApplication = SafeCInt(rs.Fields("PumpingApplication"))
    ControlParameter = SafeCInt(rs.Fields("ControlParameter"))
    Setpoint = SafeCDbl(rs.Fields("Setpoint"))
    SetpointCorrection = SafeCDbl(rs.Fields("SetpointCorrection"))
    FluidTemp = SafeCDbl(rs.Fields("FluidTemp"))
    FluidSpecificGravity = SafeCDbl(rs.Fields("FluidSpecificGravity"))
    Flow = SafeCDbl(rs.Fields("Flow"))
    TotalDevelopedHead = SafeCDbl(rs.Fields("TotalDevelopedHead"))
    StaticHead = SafeCDbl(rs.Fields("StaticHead"))
    SupplyPressure = SafeCDbl(rs.Fields("SupplyPressure"))
    SuctionLiftCoefficient = SafeCDbl(rs.Fields("SuctionLiftCoefficient"))
    SystemFrictionalLossCoefficient = SafeCDbl(rs.Fields("SystemFrictionalLossCoefficient"))
    IsVariableSuctionLift = CBool(SafeCInt(rs.Fields("IsVariableSuctionLift")))
    For i = 0 To 5
      m_SuctionLiftFlow(i) = SafeCDbl(rs.Fields("SuctionLiftFlow_" & i))
      m_VariableSuctionLift(i) = SafeCDbl(rs.Fields("VariableSuctionLift_" & i))
    Next
  End Sub

  ''' <summary>Writes the site into the open PumpSystemMeasure row; the caller updates it.</summary>
  Public Sub SaveToDB(ByVal rs As ADODB.Recordset)
    Dim i As Integer
    rs.Fields("Name").Value = Name
    rs.Fields("FluidType").Value = FluidType
    rs.Fields("PumpSystemType").Value = PumpSystemType
    rs.Fields("NumPumps").Value = NumPumps
    rs.Fields("City").Value = City
    rs.Fields("PumpConfiguration").Value = PumpConfiguration
    rs.Fields("ControlType").Value = ControlType
    rs.Fields("PumpingApplication").Value = PumpingApplication
    rs.Fields("ControlParameter").Value = ControlParameter
    rs.Fields("Setpoint").Value = Setpoint
    rs.Fields("SetpointCorrection").Value = SetpointCorrection
    rs.Fields("FluidTemp").Value = FluidTemp
    rs.Fields("FluidSpecificGravity").Value = FluidSpecificGravity
    rs.Fields("Flow").Value = Flow
    rs.Fields("TotalDevelopedHead").Value = TotalDevelopedHead
    rs.Fields("StaticHead").Value = StaticHead
    rs.Fields("SupplyPressure").Value = SupplyPressure
    rs.Fields("SuctionLiftCoefficient").Value = SuctionLiftCoefficient
    rs.Fields("SystemFrictionalLossCoefficient").Value = SystemFrictionalLossCoefficient
    rs.Fields("IsVariableSuctionLift").Value = IsVariableSuctionLift
    For i = 0 To 5
      rs.Fields("SuctionLiftFlow_" & i).Value = m_SuctionLiftFlow(i)
      rs.Fields("VariableSuctionLift_" & i).Value = m_VariableSuctionLift(i)
    Next
  End Sub

End Class
