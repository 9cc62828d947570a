Option Strict Off
Option Explicit On

''' <summary>
''' A measure's payback figures. myIrr leaves them in npv, pBP and myIrrRes.
''' </summary>
Public Module ReportFuncs

    Public npv As Double
    Public pBP As Double
    Public myIrrRes As Double

    ''' <summary>
    ''' Payback from the cost net of the incentives and of the salvage of the equipment replaced,
    ''' with yearly savings of the kWh saved at the utility rate over the life, and the new
    ''' equipment's salvage at its end:
    ''' pBP = net cost / yearly savings (0 with no savings);
    ''' npv = -net cost + sum of yearly savings / (1 + rate)^t, t = 1 to life, + salvage / (1 + rate)^life;
    ''' myIrrRes = the rate at which npv is 0 (0 where there is none between -99 % and 1000 %).
    ''' The incentives (measure and DEER) count only with bIncludeIncentive.
    ''' </summary>
    Public Sub myIrr(ByVal dCost As Double, ByVal dSavedKWh As Double, ByVal iLife As Integer, ByVal dSalvageExisting As Double, ByVal dSalvageProposed As Double, _
                     ByVal dUtilityRate As Double, ByVal dIncentive As Double, ByVal bIncludeIncentive As Boolean, ByVal dDiscountRate As Double, ByVal dDEERIncentive As Double)
        Dim dNetCost As Double = dCost - dSalvageExisting - IIf(bIncludeIncentive, dIncentive + dDEERIncentive, 0)
        Dim dYearly As Double = dSavedKWh * dUtilityRate
        Dim dLow As Double = -0.99, dHigh As Double = 10.0, dMid As Double

        pBP = IIf(dYearly = 0, 0, dNetCost / dYearly)
        npv = PresentValue(dNetCost, dYearly, iLife, dSalvageProposed, dDiscountRate)
        myIrrRes = 0
        If Math.Sign(PresentValue(dNetCost, dYearly, iLife, dSalvageProposed, dLow)) = Math.Sign(PresentValue(dNetCost, dYearly, iLife, dSalvageProposed, dHigh)) Then Exit Sub
        For i As Integer = 1 To 200
            dMid = (dLow + dHigh) / 2
            If Math.Sign(PresentValue(dNetCost, dYearly, iLife, dSalvageProposed, dMid)) = Math.Sign(PresentValue(dNetCost, dYearly, iLife, dSalvageProposed, dLow)) Then
                dLow = dMid
            Else
                dHigh = dMid
            End If
        Next
        myIrrRes = (dLow + dHigh) / 2
    End Sub

    Private Function PresentValue(ByVal dNetCost As Double, ByVal dYearly As Double, ByVal iLife As Integer, ByVal dSalvage As Double, ByVal dRate As Double) As Double
        PresentValue = -dNetCost + dSalvage / (1 + dRate) ^ iLife
        For t As Integer = 1 To iLife
            PresentValue = PresentValue + dYearly / (1 + dRate) ^ t
        Next
    End Function

End Module
