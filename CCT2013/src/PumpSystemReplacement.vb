Option Strict Off
Option Explicit On

''' <summary>
''' What the measure does with one existing pump (sheet 6). It is kept in the measure's
''' PumpSystemMeasure row, as Replacement_0 to Replacement_2.
''' </summary>
<Serializable()> _
Public Class PumpSystemReplacement

  ''' <summary>The first three put in new equipment and ask for the proposed pump's sheets.</summary>
  Public Enum ReplacementTypes
    PUMP = 0
    MOTOR = 1
    PUMP_AND_MOTOR = 2
    LEAVE_ALONE = 3
    REMOVE = 4
  End Enum

  Public Property Replacement() As ReplacementTypes

  Public Sub LoadFromDB(ByVal idx As Integer, ByVal rs As ADODB.Recordset)
    Replacement = SafeCInt(rs.Fields("Replacement_" & idx))
  End Sub

  Public Sub SaveToDB(ByVal idx As Integer, ByVal rs As ADODB.Recordset)
    rs.Fields("Replacement_" & idx).Value = Replacement
  End Sub

End Class
