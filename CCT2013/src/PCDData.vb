Option Strict Off
Option Explicit On

''' <summary>
''' The equipment of a plastic chiller dryer measure: the injection molders, the thermolators and
''' pumps whose load the dryer replaces, and the dryer itself.
''' </summary>
<Serializable()> _
Public Class PCDData
    Public IMManufacturer As String = ""
    Public IMModel As String = ""
    Public IMSerial As String = ""
    Public IMUnits As Integer
    Public IMUnitCapacity As Double

    Public ThermManufacturer As String = ""
    Public ThermModel As String = ""
    Public ThermSerial As String = ""
    Public ThermUnits As Integer
    ''' <summary>kW per unit.</summary>
    Public ThermInputPower As Double
    Public ThermAnnualOpHours As Double

    Public PumpUnits As Integer
    ''' <summary>Per unit, in hp or kW as the measure's PumpInputUnit says.</summary>
    Public PumpInputPower As Double

    Public PCDManufacturer As String = ""
    Public PCDModel As String = ""
    Public PCDSerial As String = ""
End Class
