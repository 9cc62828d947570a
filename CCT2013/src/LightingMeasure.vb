' Computes existing-versus-proposed savings for a lighting measure of up to twenty line items and
' stores them through DatabaseFuncs.SaveMeasureResults. LoadFromDatabase must run first, because
' it fills CurInfo with existing (column 1) and proposed (column 2) fixtures and hours and also
' sets the measure ID and incentive rate. CalcSavings then works only from that array. It sums kW,
' hours and kWh per column, accumulates interactive effects per line, and caps interactive savings
' at the proposed totals before saving.
Option Strict Off
Option Explicit On

Public Class LightingMeasure
    ''' <summary>
    ''' Slots 1 to 20 are line items, with column 1 holding existing equipment and column 2 proposed
    ''' equipment.
    ''' </summary>
    Dim CurInfo(20) As GlobalVars.LightingInfo
    Dim fIncentRate As Double
    Dim iCurMeasureID As Short
    Public Results As CalcResults.CALC_RESULTS

    Public Sub LoadFromDatabase(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
        Dim iCol As Short
        Dim y As Short
        Dim RS As ADODB.Recordset

        iCurMeasureID = iMeasID
        fIncentRate = IncentiveFuncs.getMeasureIncentiveRate(iMeasID)

        For y = 1 To 20
            CurInfo(y).Initialize()

            ' A missing row becomes a zeroed placeholder, so CalcSavings can sum all twenty slots
            ' without checks.
            RS = GlobalVars.WorkingDatabase.Execute("SELECT * FROM LightingDetail WHERE ID=" & iMeasID & " AND LineItem=" & y)
            If RS.EOF Then
                ' -1 marks an empty slot. Loaded values are stored one less than MeasureType.
                CurInfo(y).MeasureType_Renamed = -1
                CurInfo(y).AreaDesc = ""
                CurInfo(y).UsageGroup = ""
                For iCol = 1 To 2
                    CurInfo(y).NumFixtures(iCol) = 0
                    CurInfo(y).LampType(iCol) = 0
                    CurInfo(y).LampLength(iCol) = 0
                    CurInfo(y).BallastType(iCol) = 0
                    CurInfo(y).LampsPerFix(iCol) = 0
                    CurInfo(y).WattsPerLamp(iCol) = 0
                    CurInfo(y).WattsPerFix(iCol) = 0
                    CurInfo(y).OpHours(iCol) = 0
                Next iCol
            Else
                CurInfo(y).MeasureType_Renamed = RS.Fields("MeasureType").Value - 1
                CurInfo(y).AreaDesc = Trim(SafeCStr(RS.Fields("AreaDescription")))
                CurInfo(y).UsageGroup = Trim(SafeCStr(RS.Fields("UsageGroup")))

                CurInfo(y).NumFixtures(1) = RS.Fields("NumFixturesE").Value
                CurInfo(y).LampType(1) = RS.Fields("LampTypeIDE").Value
                CurInfo(y).LampLength(1) = RS.Fields("LampLengthIDE").Value
                CurInfo(y).BallastType(1) = RS.Fields("BallastTypeIDE").Value
                CurInfo(y).LampsPerFix(1) = RS.Fields("LampsPerFixIDE").Value
                CurInfo(y).WattsPerLamp(1) = RS.Fields("WattsPerLampIDE").Value
                CurInfo(y).WattsPerFix(1) = RS.Fields("WattsPerFixE").Value
                CurInfo(y).OpHours(1) = RS.Fields("OpHoursE").Value

                ' Proposed values come from the P-suffixed columns, including their own operating
                ' hours.
                CurInfo(y).NumFixtures(2) = RS.Fields("NumFixturesP").Value
                CurInfo(y).LampType(2) = RS.Fields("LampTypeIDP").Value
                CurInfo(y).LampLength(2) = RS.Fields("LampLengthIDP").Value
                CurInfo(y).BallastType(2) = RS.Fields("BallastTypeIDP").Value
                CurInfo(y).LampsPerFix(2) = RS.Fields("LampsPerFixIDP").Value
                CurInfo(y).WattsPerLamp(2) = RS.Fields("WattsPerLampIDP").Value
                CurInfo(y).WattsPerFix(2) = RS.Fields("WattsPerFixP").Value
                CurInfo(y).OpHours(2) = RS.Fields("OpHoursP").Value
            End If

            RS.Close()
        Next y
    End Sub

    Public Sub CalcSavings()
        Dim tKWb() As Double
        Dim tKWh() As Double

        Dim OPHb() As Double


        Dim iCol As Short
        Dim iLineNum As Short

        Dim InteractiveEffects() As Double

        Dim tIETherms As Double
        Dim tIEKWh As Double
        Dim tIEKW As Double
        Dim dLineKWh As Double


        ReDim tKWb(2)
        ReDim OPHb(2)
        ReDim tKWh(2)

        tKWb(1) = 0
        tKWh(1) = 0
        OPHb(1) = 0

        tKWb(2) = 0
        tKWh(2) = 0
        OPHb(2) = 0

        tIEKW = 0
        tIEKWh = 0
        tIETherms = 0


        ' GetUpperBound(0) is 20, so the loop covers slots 1 to 20 and skips slot 0.
        For iLineNum = 1 To CurInfo.GetUpperBound(0)

            For iCol = 1 To 2


                tKWb(iCol) = tKWb(iCol) +
                             ((CurInfo(iLineNum).NumFixtures(iCol) * CurInfo(iLineNum).WattsPerFix(iCol)) / 1000)

                OPHb(iCol) = OPHb(iCol) + CurInfo(iLineNum).OpHours(iCol)

                ' Per-line kWh example: 10 fixtures at 100 W for 3000 h add 3000. CInt rounds the
                ' running total at every step.
                tKWh(iCol) = CInt(tKWh(iCol) +
                                  (CurInfo(iLineNum).NumFixtures(iCol) * CurInfo(iLineNum).WattsPerFix(iCol) *
                                   CurInfo(iLineNum).OpHours(iCol)) / 1000)


            Next iCol

            ' Factors are looked up by the proposed lamp type, whereas the lighting-controls
            ' measure uses the existing lamp type.
            InteractiveEffects = IncentiveFuncs.GetInteractiveEffects(iCurMeasureID, CurInfo(iLineNum).LampType(2))

            ' The factors apply to this line's own saved kWh.
            dLineKWh = (CurInfo(iLineNum).NumFixtures(1) * CurInfo(iLineNum).WattsPerFix(1) * CurInfo(iLineNum).OpHours(1) -
                        CurInfo(iLineNum).NumFixtures(2) * CurInfo(iLineNum).WattsPerFix(2) * CurInfo(iLineNum).OpHours(2)) / 1000

            ' Example: 3000 kWh existing minus 8 fixtures at 60 W for 3000 h (1440 kWh) gives 1560
            ' kWh. Over 3000 existing hours that is 0.52 kW, which is then multiplied by factor 0.
            ' A line with zero existing hours adds nothing.
            tIEKW = tIEKW +
                       IIf(CurInfo(iLineNum).OpHours(1) = 0, 0,
                           (dLineKWh / CurInfo(iLineNum).OpHours(1)) * InteractiveEffects(0))

            tIEKWh = tIEKWh + (dLineKWh * InteractiveEffects(1))
            tIETherms = tIETherms + (dLineKWh * InteractiveEffects(2))

        Next
        Results.dBaselineHourFL = 0
        Results.dBaselineHourMod = OPHb(1)
        Results.dBaselineKW = tKWb(1)
        Results.dBaselineKWH = tKWh(1)
        Results.dBaselineTherms = 0

        Results.dStandardKW = tKWb(1)
        Results.dStandardKWH = tKWh(1)
        Results.dStandardTherms = 0

        Results.dProposedHourFL = 0
        Results.dProposedHourMod = OPHb(2)
        Results.dProposedKW = tKWb(2)
        Results.dProposedKWH = tKWh(2)
        Results.dProposedTherms = 0


        Results.dInteractiveKw = tIEKW
        Results.dInteractiveKwh = tIEKWh
        Results.dInteractiveTherms = tIETherms


        ' Interactive kW is capped at the proposed kW before it is added to the demand reduction,
        ' and kWh is capped the same way.
        Results.dSavedKW = (tKWb(1) - tKWb(2)) + System.Math.Min(tIEKW, tKWb(2))
        Results.dSavedKWh = (tKWh(1) - tKWh(2)) + System.Math.Min(tIEKWh, tKWh(2))
        Results.dSavedTherms = 0

        ' The incentive amount passed on is saved kWh times the rate stored by LoadFromDatabase.
        DatabaseFuncs.SaveMeasureResults(iCurMeasureID, Results, Results.dSavedKWh * fIncentRate)
    End Sub
End Class
