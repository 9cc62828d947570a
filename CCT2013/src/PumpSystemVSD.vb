Option Strict Off
Option Explicit On

''' <summary>
''' The variable speed drive the measure proposes (sheet 6): the pump it drives, its efficiency
''' and speed range, and, for a system under on/off control, what it is to hold. It is kept in the
''' measure's PumpSystemMeasure row.
''' </summary>
<Serializable()> _
Public Class PumpSystemVSD

  ''' <summary>The same numbers as PumpSystemSite.ControlParameters; 0 is none chosen.</summary>
  Public Enum ControlParameters
    FLOW = 1
    PRESSURE = 2
  End Enum

  ''' <summary>PumpID of the pump the drive is put on.</summary>
  Public Property VSDPumpID() As String = ""
  ''' <summary>Drive efficiency at full speed, in percent.</summary>
  Public Property FullLoadEfficiency() As Double
  ''' <summary>Lowest speed the drive may run at, in percent of full speed.</summary>
  Public Property MinOperatingSpeed() As Double
  ''' <summary>Drive efficiency at that speed, in percent.</summary>
  Public Property EfficiencyMinSpeed() As Double
  ''' <summary>Pressure setpoint and its correction, psi.</summary>
  Public Property Setpoint() As Double
  Public Property SetpointCorrection() As Double
  Public Property ControlParameter() As ControlParameters

  Public Sub LoadFromDB(ByVal rs As ADODB.Recordset)
    VSDPumpID = SafeCStr(rs.Fields("VSDPumpID"))
    FullLoadEfficiency = SafeCDbl(rs.Fields("VSDFullLoadEfficiency"))
    MinOperatingSpeed = SafeCDbl(rs.Fields("VSDMinOperatingSpeed"))
    EfficiencyMinSpeed = SafeCDbl(rs.Fields("VSDEfficiencyMinSpeed"))
    Setpoint = SafeCDbl(rs.Fields("VSDSetpoint"))
    SetpointCorrection = SafeCDbl(rs.Fields("VSDSetpointCorrection"))
    ControlParameter = SafeCInt(rs.Fields("VSDControlParameter"))
  End Sub

  Public Sub SaveToDB(ByVal rs As ADODB.Recordset)
    rs.Fields("VSDPumpID").Value = VSDPumpID
    rs.Fields("VSDFullLoadEfficiency").Value = FullLoadEfficiency
    rs.Fields("VSDMinOperatingSpeed").Value = MinOperatingSpeed
    rs.Fields("VSDEfficiencyMinSpeed").Value = EfficiencyMinSpeed
    rs.Fields("VSDSetpoint").Value = Setpoint
    rs.Fields("VSDSetpointCorrection").Value = SetpointCorrection
    rs.Fields("VSDControlParameter").Value = ControlParameter
  End Sub

End Class
