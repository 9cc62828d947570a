Option Strict Off
Option Explicit On

''' <summary>
''' One operating mode of the system (sheets 4 and 5): its flow, its hours (a year, and hours a
''' day by month when the measure counts daily), whether it runs on peak, which pumps run in it,
''' and, for parallel or series pumps, the combined head curve of the pumps that run. Its rows in
''' PumpSystemOperMode have LineItem idx + 1, or idx + 11 for a proposed mode.
''' </summary>
<Serializable()> _
Public Class PumpSystemOperMode
  Implements ICloneable

  Public Event ModeNameChanged As EventHandler
  Public Event IsOnPeakChanged As EventHandler
  Public Event AvgFlowRateChanged As EventHandler
  Public Event HoursPerYearChanged As EventHandler

  Private m_ModeName As String = ""
  Public Property ModeName() As String
    Get
      Return m_ModeName
    End Get
    Set(ByVal Value As String)
      m_ModeName = Value
      RaiseEvent ModeNameChanged(Me, New System.EventArgs)
    End Set
  End Property

  Private m_IsOnPeak As Boolean
  Public Property IsOnPeak() As Boolean
    Get
      Return m_IsOnPeak
    End Get
    Set(ByVal Value As Boolean)
      m_IsOnPeak = Value
      RaiseEvent IsOnPeakChanged(Me, New System.EventArgs)
    End Set
  End Property

  ''' <summary>gpm.</summary>
  Private m_AvgFlowRate As Double
  Public Property AvgFlowRate() As Double
    Get
      Return m_AvgFlowRate
    End Get
    Set(ByVal Value As Double)
      m_AvgFlowRate = Value
      RaiseEvent AvgFlowRateChanged(Me, New System.EventArgs)
    End Set
  End Property

  Private m_HoursPerYear As Integer
  Public Property HoursPerYear() As Integer
    Get
      Return m_HoursPerYear
    End Get
    Set(ByVal Value As Integer)
      m_HoursPerYear = Value
      RaiseEvent HoursPerYearChanged(Me, New System.EventArgs)
    End Set
  End Property

  Public Property GallonsPerYear() As Double

  Private m_Profile(11) As Integer
  ''' <summary>Hours a day the mode runs in a month (0 January to 11 December).</summary>
  Public Property Profile(ByVal month As Integer) As Integer
    Get
      Return m_Profile(month)
    End Get
    Set(ByVal Value As Integer)
      m_Profile(month) = Value
    End Set
  End Property

  ''' <summary>A new mode runs every pump; sheet 5 turns them off.</summary>
  Private m_IsActive() As Boolean = {True, True, True}
  ''' <summary>Whether pump p (0 to 2) runs in this mode.</summary>
  Default Public Property IsActive(ByVal p As Integer) As Boolean
    Get
      Return m_IsActive(p)
    End Get
    Set(ByVal Value As Boolean)
      m_IsActive(p) = Value
    End Set
  End Property

  Private m_CombinedCoefficients(4) As Double
  ''' <summary>The combined head curve: head = c0 + c1·Q + ... + c4·Q^4.</summary>
  Public ReadOnly Property CombinedCoefficients() As Double()
    Get
      Return m_CombinedCoefficients
    End Get
  End Property

  Public Property CombinedCoefficient(ByVal i As Integer) As Double
    Get
      Return m_CombinedCoefficients(i)
    End Get
    Set(ByVal Value As Double)
      m_CombinedCoefficients(i) = Value
    End Set
  End Property

  ''' <summary>
  ''' Fits the combined head curve (x flow, y head) of the given degree by least squares; the
  ''' coefficients above the degree are 0.
  ''' </summary>
  Public Sub SetCombinedCoefficients(ByVal Points() As GoalSeek.POINT, ByVal Degree As Integer)
    PumpSystem.FitHeadCurve(m_CombinedCoefficients, Points, Degree)
  End Sub

  ''' <summary>
  ''' Reads mode idx of measure ID; a mode not saved yet keeps its values. The hours a day are
  ''' read only when the measure counts in DAILY units.
  ''' </summary>
  Public Sub LoadFromDB(ByVal ID As Integer, ByVal idx As Integer, ByVal isBaseline As Boolean, ByVal units As PumpSystemMeasure.OperatingUnits, ByVal Conn As ADODB.Connection)
    Dim Cmd As New ADODB.Command
    Dim rs As ADODB.Recordset
    Cmd.ActiveConnection = Conn
    Cmd.CommandText = "SELECT * FROM PumpSystemOperMode WHERE ID = ? AND LineItem = ?"
    rs = Cmd.Execute(, New Object() {ID, idx + IIf(isBaseline, 1, 11)})
    If Not rs.EOF Then LoadFromDB(units, rs)
  End Sub

  Public Sub LoadFromDB(ByVal units As PumpSystemMeasure.OperatingUnits, ByVal rs As ADODB.Recordset)
    Dim i As Integer
    m_ModeName = SafeCStr(rs.Fields("ModeName"))
    m_IsOnPeak = CBool(SafeCInt(rs.Fields("IsOnPeak")))
    m_AvgFlowRate = SafeCDbl(rs.Fields("AvgFlowRate"))
    m_HoursPerYear = SafeCInt(rs.Fields("HoursPerYear"))
    GallonsPerYear = SafeCDbl(rs.Fields("GallonsPerYear"))
    If units = PumpSystemMeasure.OperatingUnits.DAILY Then
      For i = 0 To 11
        m_Profile(i) = SafeCInt(rs.Fields("Profile_" & i))
      Next
    End If
    For i = 0 To 2
      m_IsActive(i) = CBool(SafeCInt(rs.Fields("IsActive_" & i)))
    Next
    For i = 0 To 4
      m_CombinedCoefficients(i) = SafeCDbl(rs.Fields("CombinedCoefficient_" & i))
    Next
  End Sub

  ''' <summary>
  ''' Adds the mode's row; SaveToDB of the measure deletes its modes' rows first. The hours a day
  ''' are kept only in DAILY units.
  ''' </summary>
  Public Sub SaveToDB(ByVal ID As Integer, ByVal idx As Integer, ByVal isBaseline As Boolean, ByVal units As PumpSystemMeasure.OperatingUnits, ByVal Conn As ADODB.Connection)
    Dim rs As New ADODB.Recordset
    Dim i As Integer
    rs.Open("SELECT * FROM PumpSystemOperMode WHERE 0=1", Conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
    rs.AddNew()
    rs.Fields("ID").Value = ID
    rs.Fields("LineItem").Value = idx + IIf(isBaseline, 1, 11)
    rs.Fields("ModeName").Value = m_ModeName
    rs.Fields("IsOnPeak").Value = m_IsOnPeak
    rs.Fields("AvgFlowRate").Value = m_AvgFlowRate
    rs.Fields("HoursPerYear").Value = m_HoursPerYear
    rs.Fields("GallonsPerYear").Value = GallonsPerYear
    If units = PumpSystemMeasure.OperatingUnits.DAILY Then
      For i = 0 To 11
        rs.Fields("Profile_" & i).Value = m_Profile(i)
      Next
    End If
    For i = 0 To 2
      rs.Fields("IsActive_" & i).Value = m_IsActive(i)
    Next
    For i = 0 To 4
      rs.Fields("CombinedCoefficient_" & i).Value = m_CombinedCoefficients(i)
    Next
    rs.Update()
    rs.Close()
  End Sub

  ''' <summary>A copy with its own hours, pumps and curve, and no one listening to its events.</summary>
  Public Function Clone() As Object Implements ICloneable.Clone
    Dim Copy As PumpSystemOperMode = MemberwiseClone()
    Copy.m_Profile = m_Profile.Clone()
    Copy.m_IsActive = m_IsActive.Clone()
    Copy.m_CombinedCoefficients = m_CombinedCoefficients.Clone()
    Copy.ModeNameChangedEvent = Nothing
    Copy.IsOnPeakChangedEvent = Nothing
    Copy.AvgFlowRateChangedEvent = Nothing
    Copy.HoursPerYearChangedEvent = Nothing
    Return Copy
  End Function

End Class
