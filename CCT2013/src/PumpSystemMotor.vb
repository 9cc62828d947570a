Option Strict Off
Option Explicit On

''' <summary>
''' The drive motor of a pump: its nameplate (sheet 2) and its efficiency at part load. The pump
''' keeps it and saves it in its own PumpSystemDetails row.
''' </summary>
<Serializable()> _
Public Class PumpSystemMotor
  Implements ICloneable

  ''' <summary>
  ''' Share of the full-load losses that do not change with load (core and friction losses). The
  ''' rest grow with the square of the load, so efficiency peaks near sqrt(0.35 / 0.65), about 73%
  ''' load, and falls to 0 at no load.
  ''' </summary>
  Private Const FIXED_LOSS_FRACTION As Double = 0.35

  Public Property Manufacturer() As String = ""
  Public Property Model() As String = ""
  ''' <summary>Nominal full-load efficiency, in percent (93.6 for 93.6%).</summary>
  Public Property Efficiency() As Double
  Public Property HP() As Double
  ''' <summary>Full-load speed, rpm.</summary>
  Public Property Speed() As Double
  Public Property ServiceFactor() As Double
  ''' <summary>Position in sheet 2's enclosure list: 0 ODP, 1 TEFC / TXPL.</summary>
  Public Property EnclosureType() As Integer

  ''' <summary>
  ''' Efficiency (a fraction) at a load given as a fraction of rated HP. The full-load losses,
  ''' L = 1 / eff - 1 per unit of output, split into a fixed part f·L and a part (1 - f)·L·load²
  ''' that grows with load: eff(load) = load / (load + f·L + (1 - f)·L·load²). At full load this is
  ''' the nominal efficiency: 93.6% gives L = 0.06838 and at half load 0.5 / (0.5 + 0.02393 +
  ''' 0.01111) = 0.9345.
  ''' </summary>
  Default Public ReadOnly Property PartLoadEfficiency(ByVal loadFraction As Double) As Double
    Get
      Dim dLoss As Double
      If Efficiency <= 0 Then Return 0
      dLoss = 100 / Efficiency - 1
      Return loadFraction / (loadFraction + FIXED_LOSS_FRACTION * dLoss + (1 - FIXED_LOSS_FRACTION) * dLoss * loadFraction ^ 2)
    End Get
  End Property

  ''' <summary>
  ''' The part-load curve's coefficients as text for the debug output: the fixed and the
  ''' load-squared losses per unit of rated output.
  ''' </summary>
  Public Function GetCoefficients() As String
    Dim dLoss As Double
    If Efficiency > 0 Then dLoss = 100 / Efficiency - 1
    Return "Motor Coefficients - Fixed Loss=" & FIXED_LOSS_FRACTION * dLoss & ", Load Loss=" & (1 - FIXED_LOSS_FRACTION) * dLoss
  End Function

  Public Function Clone() As Object Implements ICloneable.Clone
    Return MemberwiseClone()
  End Function

End Class
