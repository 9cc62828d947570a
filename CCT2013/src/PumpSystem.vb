Option Strict Off
Option Explicit On

''' <summary>
''' One pump (sheets 2 and 2A, existing and proposed): nameplate, design point, drive motor and
''' its curves. Coefficients holds the curves CalcSavings uses: 0 to 4 the head polynomial
''' (head = c0 + c1·Q + ... + c4·Q^4, ft at Q gpm), 5 to 8 the efficiency polynomial without a
''' constant term (a fraction: eff = c5·Q + ... + c8·Q^4), and 9 the site's friction coefficient
''' k of the system curve. The pump keeps the site it belongs to, read with it from the database.
''' </summary>
<Serializable()> _
Public Class PumpSystem
  Implements ICloneable

  ''' <summary>The numbers of the centrifugal types name the PumpSystemEfficiency columns Type&lt;n&gt;_Avg and Type&lt;n&gt;_Max.</summary>
  Public Enum PumpTypes
    POSITIVE_DISPLACEMENT = 0
    CENTRIF_END_SUCTION_SLURRY = 1
    CENTRIF_END_SUCTION_SEWAGE = 2
    CENTRIF_END_SUCTION_STOCK = 3
    CENTRIF_API_DOUBLE_SUCTION = 4
    CENTRIF_MULTISTAGE_BOILER_FEED = 5
    CENTRIF_END_SUCTION_ANSI_API = 6
    CENTRIF_AXIAL_FLOW = 7
    CENTRIF_DOUBLE_SUCTION = 8
    CENTRIF_VERTICAL_TURBINE = 9
    CENTRIF_LARGE_END_SUCTION = 10
    ''' <summary>
    ''' Multistage types of an older type list, not offered on sheet 2; sheet 2A checks their flow
    ''' against the standard centrifugal (end suction ANSI/API) columns.
    ''' </summary>
    MultiStage_STANDARD_EFFICIENCY = 11
    MultiStage_HIGH_EFFICIENCY = 12
    CENTRIFUGAL_STANDARD = CENTRIF_END_SUCTION_ANSI_API
  End Enum

  ''' <summary>The same numbers as PumpSystemSite.ControlTypes.</summary>
  Public Enum ControlTypes
    ON_OFF = 1
    RECIRC = 2
    NO_CONTROL = 3
    THROTTLING = 4
    VSD = 5
  End Enum

  Public Enum PumpCurveTypes
    COMPUTERGENERATED = 0
    USERDEFINED = 1
  End Enum

  Public Enum PumpEfficiencyTypes
    AVERAGE = 0
    MAXIMUM = 1
  End Enum

  ''' <summary>
  ''' A computer-generated curve runs from a shutoff head of 1.25 times the design head down
  ''' through the design point (head = H·(1.25 - 0.25·r²), r = Q / design flow), and its efficiency
  ''' peaks at the design point (eff = E·(2·r - r²)).
  ''' </summary>
  Private Const SHUTOFF_HEAD_RATIO As Double = 1.25

  Public Property PumpID() As String = ""
  Public Property Manufacturer() As String = ""
  Public Property Model() As String = ""
  Public Property SerialNum() As String = ""
  Public Property PumpType() As PumpTypes
  Public Property NumOfStages() As Integer
  Public Property DriveMotor() As PumpSystemMotor = New PumpSystemMotor
  ''' <summary>Design (rated) flow, gpm, and head there, ft.</summary>
  Public Property Flow() As Double
  Public Property TotalDevelopedHead() As Double
  ''' <summary>Efficiency at the design point, in percent.</summary>
  Public Property Efficiency() As Double
  ''' <summary>psig, for positive displacement pumps.</summary>
  Public Property PumpDischargePressure() As Double
  Public Property PumpCurveType() As PumpCurveTypes

  Private m_Site As New PumpSystemSite
  ''' <summary>The site the pump works in, read with the pump; a clone keeps the same site.</summary>
  Public ReadOnly Property Site() As PumpSystemSite
    Get
      Return m_Site
    End Get
  End Property

  ''' <summary>A pump is controlled as its system is.</summary>
  Public ReadOnly Property ControlType() As ControlTypes
    Get
      Return CType(m_Site.ControlType, ControlTypes)
    End Get
  End Property

  Private m_UDFlow(5) As Double
  Private m_UDTotalDevelopedHead(5) As Double
  Private m_UDEfficiency(5) As Double
  Private m_UDUse(5) As Boolean
  Private m_Coefficients(9) As Double

  ''' <summary>Flow (gpm) of point i (0 to 5) of a user-defined curve.</summary>
  Default Public Property UDFlow(ByVal i As Integer) As Double
    Get
      Return m_UDFlow(i)
    End Get
    Set(ByVal Value As Double)
      m_UDFlow(i) = Value
    End Set
  End Property

  Public Property UDTotalDevelopedHead(ByVal i As Integer) As Double
    Get
      Return m_UDTotalDevelopedHead(i)
    End Get
    Set(ByVal Value As Double)
      m_UDTotalDevelopedHead(i) = Value
    End Set
  End Property

  ''' <summary>Efficiency at point i, in percent.</summary>
  Public Property UDEfficiency(ByVal i As Integer) As Double
    Get
      Return m_UDEfficiency(i)
    End Get
    Set(ByVal Value As Double)
      m_UDEfficiency(i) = Value
    End Set
  End Property

  ''' <summary>Whether point i takes part in the curve fit.</summary>
  Public Property UDUse(ByVal i As Integer) As Boolean
    Get
      Return m_UDUse(i)
    End Get
    Set(ByVal Value As Boolean)
      m_UDUse(i) = Value
    End Set
  End Property

  Public ReadOnly Property Coefficients() As Double()
    Get
      Return m_Coefficients
    End Get
  End Property

  Public Property Coefficient(ByVal i As Integer) As Double
    Get
      Return m_Coefficients(i)
    End Get
    Set(ByVal Value As Double)
      m_Coefficients(i) = Value
    End Set
  End Property

  ''' <summary>Head (ft) at zero flow on the pump's curve.</summary>
  Public ReadOnly Property HeadShutoff() As Double
    Get
      Return m_Coefficients(0)
    End Get
  End Property

  <NonSerialized()> Private m_PSChrt As PSChart

  ''' <summary>The pump and efficiency curve chart that sheet 2A draws and the chart window shows.</summary>
  Public ReadOnly Property PSChrt() As PSChart
    Get
      If m_PSChrt Is Nothing Then m_PSChrt = New PSChart
      Return m_PSChrt
    End Get
  End Property

  ''' <summary>
  ''' Specific speed Ns = rpm·sqrt(gpm) / (head per stage)^0.75 at the design point; 0 without a
  ''' design head. 1800 rpm, 500 gpm and 70 ft give 1800·22.36 / 24.2 = 1663.
  ''' </summary>
  Public Function PumpSpecificSpeed() As Double
    Dim dStageHead As Double
    dStageHead = TotalDevelopedHead / Math.Max(NumOfStages, 1)
    If dStageHead <= 0 Then Return 0
    Return DriveMotor.Speed * Math.Sqrt(Flow) / dStageHead ^ 0.75
  End Function

  ''' <summary>
  ''' The efficiency (percent) a pump of this type reaches at its design flow, from
  ''' PumpSystemEfficiency, interpolated between the flows listed there: the average pump of its
  ''' kind, or the best available. 0 for positive displacement pumps, which the table does not
  ''' cover, and outside the type's listed flows.
  ''' </summary>
  Public ReadOnly Property PumpEfficiency(ByVal EffType As PumpEfficiencyTypes) As Double
    Get
      Dim sColumn As String
      Dim dLowFlow, dLowEff, dHighFlow, dHighEff As Double
      Dim rs As ADODB.Recordset
      If PumpType = PumpTypes.POSITIVE_DISPLACEMENT Then Return 0
      sColumn = "Type" & CInt(PumpType) & IIf(EffType = PumpEfficiencyTypes.MAXIMUM, "_Max", "_Avg")
      rs = DatabaseFuncs.RunSQL("SELECT FlowRate, " & sColumn & " FROM PumpSystemEfficiency WHERE " & sColumn & " > 0 AND FlowRate <= ? ORDER BY FlowRate DESC", Flow)
      If rs.EOF Then Return 0
      dLowFlow = SafeCDbl(rs.Fields(0))
      dLowEff = SafeCDbl(rs.Fields(1))
      rs = DatabaseFuncs.RunSQL("SELECT FlowRate, " & sColumn & " FROM PumpSystemEfficiency WHERE " & sColumn & " > 0 AND FlowRate >= ? ORDER BY FlowRate", Flow)
      If rs.EOF Then Return 0
      dHighFlow = SafeCDbl(rs.Fields(0))
      dHighEff = SafeCDbl(rs.Fields(1))
      If dHighFlow = dLowFlow Then Return dLowEff
      Return dLowEff + (dHighEff - dLowEff) * (Flow - dLowFlow) / (dHighFlow - dLowFlow)
    End Get
  End Property

  ''' <summary>
  ''' Fits the head polynomial of the given degree (4, or 3 for four points) through the points
  ''' (x flow, y head) by least squares; a degree-3 fit leaves c4 at 0.
  ''' </summary>
  Public Sub SetPumpCoefficients(ByVal Points() As GoalSeek.POINT, ByVal Degree As Short)
    FitHeadCurve(m_Coefficients, Points, Degree)
  End Sub

  ''' <summary>
  ''' Puts the least-squares head polynomial of the given degree through the points (x flow, y
  ''' head) into the first five places of Target; the places above the degree are 0.
  ''' </summary>
  Friend Shared Sub FitHeadCurve(ByVal Target() As Double, ByVal Points() As GoalSeek.POINT, ByVal Degree As Integer)
    Dim c() As Double = New GoalSeek().PolynomialCoefficients(Points, Degree)
    Array.Clear(Target, 0, 5)
    Array.Copy(c, Target, Degree + 1)
  End Sub

  ''' <summary>
  ''' Fits the efficiency polynomial (x flow, y efficiency as a fraction) of the given degree with
  ''' no constant term, as the least-squares polynomial of degree - 1 through y / x; points at zero
  ''' flow carry no information on it and are left out.
  ''' </summary>
  Public Sub SetEfficiencyCoefficients(ByVal Points() As GoalSeek.POINT, ByVal Degree As Short)
    Dim Ratios As New List(Of GoalSeek.POINT)
    Dim pt As GoalSeek.POINT
    Dim c() As Double
    Dim i As Integer
    For Each pt In Points
      If pt.x <> 0 Then
        pt.y = pt.y / pt.x
        Ratios.Add(pt)
      End If
    Next
    c = New GoalSeek().PolynomialCoefficients(Ratios.ToArray(), Degree - 1)
    Array.Clear(m_Coefficients, 5, 4)
    For i = 0 To Degree - 1
      m_Coefficients(5 + i) = c(i)
    Next
  End Sub

  ''' <summary>
  ''' Completes the coefficients: a computer-generated curve is made from the design point (see
  ''' SHUTOFF_HEAD_RATIO; 500 gpm at 80 ft and 75% give c0 = 100, c2 = -0.00008, c5 = 0.003 and
  ''' c6 = -0.000003), a user-defined one keeps its fits; c9 is the site's friction coefficient.
  ''' </summary>
  Public Sub SetCoefficients()
    If PumpCurveType = PumpCurveTypes.COMPUTERGENERATED Then
      Array.Clear(m_Coefficients, 0, 9)
      If Flow > 0 Then
        m_Coefficients(0) = SHUTOFF_HEAD_RATIO * TotalDevelopedHead
        m_Coefficients(2) = (1 - SHUTOFF_HEAD_RATIO) * TotalDevelopedHead / Flow ^ 2
        m_Coefficients(5) = 2 * (Efficiency / 100) / Flow
        m_Coefficients(6) = -(Efficiency / 100) / Flow ^ 2
      End If
    End If
    m_Coefficients(9) = m_Site.SystemFrictionalLossCoefficient
  End Sub

  ''' <summary>
  ''' Reads the pump (LineItem idx + 1, or idx + 11 for a proposed pump) and the site of measure
  ''' ID. A pump not saved yet keeps its values, with the site.
  ''' </summary>
  Public Sub LoadFromDB(ByVal ID As Integer, ByVal idx As Integer, ByVal isBaseline As Boolean, ByVal Conn As ADODB.Connection)
    Dim rs As ADODB.Recordset
    rs = Query(Conn, "SELECT * FROM PumpSystemDetails WHERE ID = ? AND LineItem = ?", ID, LineItem(idx, isBaseline))
    If Not rs.EOF Then LoadFields(rs)
    LoadSite(ID, Conn)
  End Sub

  ''' <summary>Reads the pump from its PumpSystemDetails row, and its site from the working database.</summary>
  Public Sub LoadFromDB(ByVal rs As ADODB.Recordset)
    LoadFields(rs)
    LoadSite(SafeCInt(rs.Fields("ID")), GlobalVars.WorkingDatabase)
  End Sub

  ''' <summary>Replaces the pump's PumpSystemDetails row (the motor is saved in it too).</summary>
  Public Sub SaveToDB(ByVal ID As Integer, ByVal idx As Integer, ByVal isBaseline As Boolean, ByVal Conn As ADODB.Connection)
    Dim rs As New ADODB.Recordset
    Dim i As Integer
    Query(Conn, "DELETE FROM PumpSystemDetails WHERE ID = ? AND LineItem = ?", ID, LineItem(idx, isBaseline))
    rs.Open("SELECT * FROM PumpSystemDetails WHERE 0=1", Conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
    rs.AddNew()
    rs.Fields("ID").Value = ID
    rs.Fields("LineItem").Value = LineItem(idx, isBaseline)
    rs.Fields("PumpID").Value = PumpID
    rs.Fields("Manufacturer").Value = Manufacturer
    rs.Fields("Model").Value = Model
    rs.Fields("SerialNum").Value = SerialNum
    rs.Fields("PumpType").Value = PumpType
    rs.Fields("NumOfStages").Value = NumOfStages
    rs.Fields("Flow").Value = Flow
    rs.Fields("TotalDevelopedHead").Value = TotalDevelopedHead
    rs.Fields("Efficiency").Value = Efficiency
    rs.Fields("PumpDischargePressure").Value = PumpDischargePressure
    rs.Fields("PumpCurveType").Value = PumpCurveType
    For i = 0 To 5
      rs.Fields("UDFlow_" & i).Value = m_UDFlow(i)
      rs.Fields("UDTotalDevelopedHead_" & i).Value = m_UDTotalDevelopedHead(i)
      rs.Fields("UDEfficiency_" & i).Value = m_UDEfficiency(i)
      rs.Fields("UDUse_" & i).Value = m_UDUse(i)
    Next
    For i = 0 To 9
      rs.Fields("Coefficient_" & i).Value = m_Coefficients(i)
    Next
    rs.Fields("MotorManufacturer").Value = DriveMotor.Manufacturer
    rs.Fields("MotorModel").Value = DriveMotor.Model
    rs.Fields("MotorEfficiency").Value = DriveMotor.Efficiency
    rs.Fields("MotorHP").Value = DriveMotor.HP
    rs.Fields("MotorSpeed").Value = DriveMotor.Speed
    rs.Fields("MotorServiceFactor").Value = DriveMotor.ServiceFactor
    rs.Fields("MotorEnclosureType").Value = DriveMotor.EnclosureType
    rs.Update()
    rs.Close()
  End Sub

  ''' <summary>A copy with its own points, coefficients, motor and chart, on the same site.</summary>
  Public Function Clone() As Object Implements ICloneable.Clone
    Dim Copy As PumpSystem = MemberwiseClone()
    Copy.m_UDFlow = m_UDFlow.Clone()
    Copy.m_UDTotalDevelopedHead = m_UDTotalDevelopedHead.Clone()
    Copy.m_UDEfficiency = m_UDEfficiency.Clone()
    Copy.m_UDUse = m_UDUse.Clone()
    Copy.m_Coefficients = m_Coefficients.Clone()
    Copy.DriveMotor = DriveMotor.Clone()
    Copy.m_PSChrt = Nothing
    Return Copy
  End Function

  Private Shared Function LineItem(ByVal idx As Integer, ByVal isBaseline As Boolean) As Integer
    Return idx + IIf(isBaseline, 1, 11)
  End Function

  Private Shared Function Query(ByVal Conn As ADODB.Connection, ByVal sSQL As String, ByVal ParamArray vValues() As Object) As ADODB.Recordset
    Dim Cmd As New ADODB.Command
    Cmd.ActiveConnection = Conn
    Cmd.CommandText = sSQL
    Return Cmd.Execute(, vValues)
  End Function

  Private Sub LoadFields(ByVal rs As ADODB.Recordset)
    Dim i As Integer
    PumpID = SafeCStr(rs.Fields("PumpID"))
    Manufacturer = SafeCStr(rs.Fields("Manufacturer"))
    Model = SafeCStr(rs.Fields("Model"))
    SerialNum = SafeCStr(rs.Fields("SerialNum"))
    PumpType = SafeCInt(rs.Fields("PumpType"))
    NumOfStages = SafeCInt(rs.Fields("NumOfStages"))
    Flow = SafeCDbl(rs.Fields("Flow"))
    TotalDevelopedHead = SafeCDbl(rs.Fields("TotalDevelopedHead"))
    Efficiency = SafeCDbl(rs.Fields("Efficiency"))
    PumpDischargePressure = SafeCDbl(rs.Fields("PumpDischargePressure"))
    PumpCurveType = SafeCInt(rs.Fields("PumpCurveType"))
    For i = 0 To 5
      m_UDFlow(i) = SafeCDbl(rs.Fields("UDFlow_" & i))
      m_UDTotalDevelopedHead(i) = SafeCDbl(rs.Fields("UDTotalDevelopedHead_" & i))
      m_UDEfficiency(i) = SafeCDbl(rs.Fields("UDEfficiency_" & i))
      m_UDUse(i) = CBool(SafeCInt(rs.Fields("UDUse_" & i)))
    Next
    For i = 0 To 9
      m_Coefficients(i) = SafeCDbl(rs.Fields("Coefficient_" & i))
    Next
    DriveMotor.Manufacturer = SafeCStr(rs.Fields("MotorManufacturer"))
    DriveMotor.Model = SafeCStr(rs.Fields("MotorModel"))
    DriveMotor.Efficiency = SafeCDbl(rs.Fields("MotorEfficiency"))
    DriveMotor.HP = SafeCDbl(rs.Fields("MotorHP"))
    DriveMotor.Speed = SafeCDbl(rs.Fields("MotorSpeed"))
    DriveMotor.ServiceFactor = SafeCDbl(rs.Fields("MotorServiceFactor"))
    DriveMotor.EnclosureType = SafeCInt(rs.Fields("MotorEnclosureType"))
  End Sub

  Private Sub LoadSite(ByVal ID As Integer, ByVal Conn As ADODB.Connection)
    Dim rs As ADODB.Recordset
    rs = Query(Conn, "SELECT * FROM PumpSystemMeasure WHERE ID = ?", ID)
    If Not rs.EOF Then m_Site.LoadFromDB(rs)
  End Sub

End Class
