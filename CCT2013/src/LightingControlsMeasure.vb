' Computes savings for up to twenty lighting-control line items of one measure and writes them
' back through DatabaseFuncs.SaveMeasureResults. LoadFromDatabase must run first, because it
' stores the measure ID and incentive rate that CalcSavings later reads. CalcSavings does not use
' the array loaded earlier: it queries each line again itself. For each line, existing consumption
' uses the recorded hours. Proposed consumption keeps the existing fixture wattage and uses either
' the existing hours scaled by the space type's usage percentage (occupancy sensors) or the
' proposed hours. Totals and interactive effects fill Results, and saved kWh times the incentive
' rate is passed on for saving.
Option Strict Off
Option Explicit On

Imports System.Math

Public Class LightingControlsMeasure
    ''' <summary>
    ''' Slots 1 to 20 hold line items, and these loops never fill or read slot 0. Only column 1 of
    ''' each per-column array is loaded from a database row.
    ''' </summary>
    Dim CurInfo(20) As GlobalVars.LightingInfo
    Dim fIncentRate As Double
    Dim iCurMeasureID As Short
    Public Results As CalcResults.CALC_RESULTS
    ''' <summary>
    ''' tKWe accumulates connected kW across both columns and tKWp accumulates proposed kW.
    ''' CalcSavings resets both to zero at its start.
    ''' </summary>
    Dim tKWe As Double
    Dim tKWp As Double

    ''' <summary>
    ''' CalcSavings compares this code with LineItem2ControlType to choose the occupancy-sensor
    ''' formulas instead of the proposed-hours formulas.
    ''' </summary>
    Const OCCUPANCY_SENSOR As Short = 3

    Public Sub LoadFromDatabase(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
        Dim iCol As Short
        Dim y As Short
        Dim RS As ADODB.Recordset

        ' The Short field takes an Integer, so an ID above 32767 throws an overflow. CalcSavings
        ' reuses this ID to query rows, look up interactive effects and save results.
        iCurMeasureID = iMeasID
        fIncentRate = IncentiveFuncs.getMeasureIncentiveRate(iMeasID)

        For y = 1 To 20
            CurInfo(y).Initialize()

            ' Each line item is a separate query on ID and LineItem. A missing row becomes a blank
            ' placeholder instead of being skipped.
            RS = GlobalVars.WorkingDatabase.Execute("SELECT * FROM LightingControlDetail WHERE ID=" & iCurMeasureID & " AND LineItem=" & y)
            If RS.EOF Then
                ' -1 marks an empty slot.
                CurInfo(y).ControlType = -1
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
                    CurInfo(y).NewOpHours = 0
                Next iCol
            Else
                ' The stored control type is one less than the database value.
                CurInfo(y).ControlType = RS.Fields("ControlType").Value - 1
                CurInfo(y).AreaDesc = Trim(SafeCStr(RS.Fields("AreaDescription")))
                CurInfo(y).UsageGroup = Trim(SafeCStr(RS.Fields("UsageGroup")))

                CurInfo(y).NumFixtures(1) = RS.Fields("NumFixtures").Value
                CurInfo(y).LampType(1) = RS.Fields("LampTypeID").Value
                CurInfo(y).LampLength(1) = RS.Fields("LampLengthID").Value
                CurInfo(y).BallastType(1) = RS.Fields("BallastTypeID").Value
                CurInfo(y).LampsPerFix(1) = RS.Fields("LampsPerFixID").Value
                CurInfo(y).WattsPerLamp(1) = RS.Fields("WattsPerLampID").Value
                CurInfo(y).WattsPerFix(1) = RS.Fields("WattsPerFix").Value
                CurInfo(y).OpHours(1) = RS.Fields("OpHoursE").Value
                ' OpHoursE supplies the existing hours and OpHoursP the single proposed-hours
                ' field. No column-2 values are read from the row.
                CurInfo(y).NewOpHours = RS.Fields("OpHoursP").Value
                CurInfo(y).SpaceType = RS.Fields("SpaceTypeID").Value
            End If
            RS.Close()
        Next y
    End Sub

    Public Sub CalcSavings()
        Dim tKWLine() As Double
        Dim tKWh() As Double

        Dim tKWb As Double = 0
        Dim FixKW As Double

        Dim tIETherms As Double
        Dim tIEKWh As Double
        Dim tIEKW As Double

        Dim tKWSum(2) As Double
        Dim tKWhSum(2) As Double
        Dim OPHSum(2) As Double

        Dim iCol As Short
        Dim iLineNum As Short
        Dim InteractiveSavings() As Double

        Dim RS As ADODB.Recordset
        Dim UsagePerc As Double

        '------------------------------------------
        'INITIALIZE ALL RESULT ELEMENTS TO ZERO
        tKWe = 0
        tKWp = 0
        ReDim tKWLine(2)
        ReDim tKWh(2)

        tKWSum(1) = 0
        tKWhSum(1) = 0
        OPHSum(1) = 0
        tKWSum(2) = 0
        tKWhSum(2) = 0
        OPHSum(2) = 0

        tKWLine(1) = 0
        tKWh(1) = 0

        tKWLine(2) = 0
        tKWh(2) = 0

        tIEKW = 0
        tIEKWh = 0
        tIETherms = 0

        '------------------------------------------
        'PROCESS EACH LINE ITEM
        For iLineNum = 1 To 20
            ' Every slot is rebuilt from the database here, so any change made to CurInfo after
            ' LoadFromDatabase is overwritten.
            CurInfo(iLineNum).Initialize()

            RS = GlobalVars.WorkingDatabase.Execute("SELECT * FROM LightingControlDetail WHERE ID=" & iCurMeasureID & " AND LineItem=" & iLineNum)
            ' Finally closes the recordset even when a field read or a calculation throws.
            Try
            ' An empty line item adds nothing to any total.
            If RS.EOF Then
                CurInfo(iLineNum).ControlType = -1
                CurInfo(iLineNum).AreaDesc = ""
                CurInfo(iLineNum).UsageGroup = ""
                For iCol = 1 To 2
                    CurInfo(iLineNum).NumFixtures(iCol) = 0
                    CurInfo(iLineNum).LampType(iCol) = 0
                    CurInfo(iLineNum).LampLength(iCol) = 0
                    CurInfo(iLineNum).BallastType(iCol) = 0
                    CurInfo(iLineNum).LampsPerFix(iCol) = 0
                    CurInfo(iLineNum).WattsPerLamp(iCol) = 0
                    CurInfo(iLineNum).WattsPerFix(iCol) = 0
                    CurInfo(iLineNum).OpHours(iCol) = 0
                    CurInfo(iLineNum).NewOpHours = 0
                Next iCol
            Else
                CurInfo(iLineNum).ControlType = RS.Fields("ControlType").Value - 1
                CurInfo(iLineNum).AreaDesc = Trim(SafeCStr(RS.Fields("AreaDescription")))
                CurInfo(iLineNum).UsageGroup = Trim(SafeCStr(RS.Fields("UsageGroup")))

                CurInfo(iLineNum).NumFixtures(1) = RS.Fields("NumFixtures").Value
                CurInfo(iLineNum).LampType(1) = RS.Fields("LampTypeID").Value
                CurInfo(iLineNum).LampLength(1) = RS.Fields("LampLengthID").Value
                CurInfo(iLineNum).BallastType(1) = RS.Fields("BallastTypeID").Value
                CurInfo(iLineNum).LampsPerFix(1) = RS.Fields("LampsPerFixID").Value
                CurInfo(iLineNum).WattsPerLamp(1) = RS.Fields("WattsPerLampID").Value
                CurInfo(iLineNum).WattsPerFix(1) = RS.Fields("WattsPerFix").Value
                CurInfo(iLineNum).OpHours(1) = RS.Fields("OpHoursE").Value
                CurInfo(iLineNum).NewOpHours = RS.Fields("OpHoursP").Value
                CurInfo(iLineNum).SpaceType = RS.Fields("SpaceTypeID").Value


                ' UsagePerc comes from the line's space type. The interactive factors are looked
                ' up by the measure and the line's existing lamp type.
                UsagePerc = DatabaseFuncs.SpaceType2UsagePerc(CurInfo(iLineNum).SpaceType)
                InteractiveSavings = IncentiveFuncs.GetInteractiveEffects(iCurMeasureID, CurInfo(iLineNum).LampType(1))


                'Calculate Existing And Proposed KWh
                If LineItem2ControlType(iLineNum, iCurMeasureID) = OCCUPANCY_SENSOR Then   'Occupancy Sensors (Utilizing Existing Hours)
                    ' Example: 10 fixtures at 100 W for 3000 h give 3000 kWh existing, and with
                    ' UsagePerc 0.7 the proposed value is 2100 kWh. Both figures are rounded to
                    ' whole kWh.
                    tKWh(1) = Round(CurInfo(iLineNum).NumFixtures(1) * CurInfo(iLineNum).WattsPerFix(1) * CurInfo(iLineNum).OpHours(1) / 1000, 0)
                    tKWh(2) = Round(CurInfo(iLineNum).NumFixtures(1) * CurInfo(iLineNum).WattsPerFix(1) * (CurInfo(iLineNum).OpHours(1) * UsagePerc) / 1000, 0)
                Else
                    tKWh(1) = Round(CurInfo(iLineNum).NumFixtures(1) * CurInfo(iLineNum).WattsPerFix(1) * CurInfo(iLineNum).OpHours(1) / 1000, 0)
                    tKWh(2) = Round(CurInfo(iLineNum).NumFixtures(1) * CurInfo(iLineNum).WattsPerFix(1) * CurInfo(iLineNum).NewOpHours / 1000, 0)
                End If

                ' Interactive kW divides the line's kWh saving by its existing hours: 900 kWh over
                ' 3000 h is 0.3 kW, which is then multiplied by factor 0. A line with zero
                ' existing hours adds nothing.
                tIEKW = tIEKW + IIf(CurInfo(iLineNum).OpHours(1) = 0, 0, (tKWh(1) - tKWh(2)) / CurInfo(iLineNum).OpHours(1) * InteractiveSavings(0))
                tIEKWh = tIEKWh + (tKWh(1) - tKWh(2)) * InteractiveSavings(1)
                tIETherms = tIETherms + (tKWh(1) - tKWh(2)) * InteractiveSavings(2)


                ' Column 1 builds baseline hours and kWh. Column 2 builds proposed values from the
                ' column-1 fixtures and wattage, because the control changes hours and not load.
                For iCol = 1 To 2
                    tKWSum(iCol) = tKWSum(iCol) + (CurInfo(iLineNum).NumFixtures(iCol) * CurInfo(iLineNum).WattsPerFix(iCol)) / 1000
                    tKWe = tKWe + (CurInfo(iLineNum).NumFixtures(iCol) * CurInfo(iLineNum).WattsPerFix(iCol)) / 1000

                    If iCol = 2 Then
                        ' FixKW is the existing connected load of the line, in kW.
                        FixKW = (CurInfo(iLineNum).NumFixtures(1) * CurInfo(iLineNum).WattsPerFix(1)) / 1000
                        If LineItem2ControlType(iLineNum, iCurMeasureID) = OCCUPANCY_SENSOR Then  'Occupancy Sensor
                            OPHSum(iCol) = OPHSum(iCol) + (CurInfo(iLineNum).OpHours(1) * UsagePerc)
                            tKWhSum(iCol) = CInt(tKWhSum(iCol) + FixKW * CurInfo(iLineNum).OpHours(1) * UsagePerc)
                            ' When hours are nonzero this reduces to FixKW times UsagePerc, so 1
                            ' kW at 0.7 adds 0.7 kW.
                            tKWp = tKWp + IIf(CurInfo(iLineNum).OpHours(1) = 0, 0, (FixKW * UsagePerc * CurInfo(iLineNum).OpHours(1)) / CurInfo(iLineNum).OpHours(1))
                        Else
                            OPHSum(iCol) = OPHSum(iCol) + CurInfo(iLineNum).NewOpHours
                            tKWhSum(iCol) = CInt(tKWhSum(iCol) + FixKW * CurInfo(iLineNum).NewOpHours)
                            ' Proposed kW scales the existing load by the ratio of proposed to
                            ' existing hours: 1 kW with 2000 proposed and 3000 existing hours adds
                            ' about 0.667 kW.
                            tKWp = tKWp + IIf(CurInfo(iLineNum).OpHours(1) = 0, 0, (FixKW * CurInfo(iLineNum).NewOpHours) / CurInfo(iLineNum).OpHours(1))
                        End If
                    Else
                        OPHSum(iCol) = OPHSum(iCol) + CurInfo(iLineNum).OpHours(iCol)
                    End If

                    ' This runs for both columns after the branch above. CInt rounds the running
                    ' total to a whole number at every step.
                    tKWhSum(iCol) = CInt(tKWhSum(iCol) + CurInfo(iLineNum).NumFixtures(iCol) * CurInfo(iLineNum).WattsPerFix(iCol) * CurInfo(iLineNum).OpHours(iCol) / 1000)
                Next iCol
            End If
            Finally
                RS.Close()
            End Try
        Next

        'SAVE RESULTS
        Results.dBaselineHourFL = 0
        Results.dBaselineHourMod = OPHSum(1)
        Results.dBaselineKW = tKWe
        Results.dBaselineKWH = tKWhSum(1)
        Results.dBaselineTherms = 0
        ' Standard kW comes from the column-1 sum alone, while baseline kW uses tKWe.
        Results.dStandardKW = tKWSum(1)
        Results.dStandardKWH = tKWhSum(1)
        Results.dStandardTherms = 0

        Results.dProposedHourFL = 0
        Results.dProposedHourMod = OPHSum(2)
        Results.dProposedKW = tKWp
        Results.dProposedKWH = tKWhSum(2)
        Results.dProposedTherms = 0

        ' The factor-0 sum goes to kW, the factor-1 sum to kWh and the factor-2 sum to therms.
        Results.dInteractiveKw = tIEKW
        Results.dInteractiveKwh = tIEKWh
        Results.dInteractiveTherms = tIETherms

        ' Interactive savings are capped at the proposed total. With 5 kW baseline, 3 kW proposed
        ' and 4 kW interactive, saved kW is 2 + 3 = 5.
        Results.dSavedKW = (tKWe - tKWp) + System.Math.Min(tIEKW, tKWp)
        ' The same cap applies to kWh. Saved kWh times the incentive rate is the amount handed to
        ' SaveMeasureResults.
        Results.dSavedKWh = (tKWhSum(1) - tKWhSum(2)) + System.Math.Min(tIEKWh, tKWhSum(2))
        Results.dSavedTherms = 0

        'Add the final record to the database for reporting.
        DatabaseFuncs.SaveMeasureResults(iCurMeasureID, Results, Results.dSavedKWh * fIncentRate)
    End Sub

End Class
