Public Class PVSDMeasure

    Private iCurProjID As Short
    Private iCurSponID As Short
    Private iCurSiteID As Short
    Private iCurMeasureID As Short

    Private fIncentRate As Double

    Private CurOp As MotorOpHours
    Private CurRes As MotorResults
    Public SavingsRes As CALC_RESULTS = New CALC_RESULTS
    'Variable for stroing omi measure
    Private strLocation As String
    Private strFunction As String
    Private strDesignation As String
    Private iQuantity As Short
    Private iStrategy As Short
    Private iStrategyP As Short
    Private iDetailID As Short
    Private iMeasurementID As Short
    Private iOpPctIDE As Short
    Private iOpPctIDP As Short
    Private CurMotInfo As MotorInfo
    Private CurMotOpHrs As MotorOpHours
    Private CurMotRes As MotorResults
 
    Private fCurPctE(20) As Single
    Private fCurPctP(20) As Single

    Private fElectricRate As Double
    Private bSimplePayback As Boolean

    Private mLife As Integer

    Private mSalValE As Double
    Private mSalValP As Double

    Private pCustomerType As Boolean
    Private pUtilityRate As Double
    Private pDiscRate As Double
    Public Sub LoadFromDatabase(ByVal iID As Integer, ByVal Conn As ADODB.Connection)

        Dim Rs As ADODB.Recordset
        Dim strSQL As String
        iCurMeasureID = iID
        strSQL = "SELECT * FROM PVSDMeasure WHERE ID =" & iID
        Rs = WorkingDatabase.Execute(strSQL)

        ' If no row matches, the fields keep their earlier values.
        If Not Rs.EOF Then
            strLocation = Trim(Rs.Fields("Location").Value)
            strFunction = Trim(Rs.Fields("Function").Value)
            strDesignation = Trim(Rs.Fields("Designation").Value)
            iQuantity = Rs.Fields("Quantity").Value
            iStrategy = Rs.Fields("Strategy").Value
            iDetailID = Rs.Fields("DetailID").Value
            iMeasurementID = Rs.Fields("MeasurementID").Value
            iOpPctIDE = Rs.Fields("OpPercentageIDE").Value
            iOpPctIDP = Rs.Fields("OpPercentageIDP").Value

        End If
        Rs.Close()

        'To allow code to compare the existing strategy with propose strategy
        'To show error message when proposed is less efficient than the existing
        'Get performance ID of the proposed strategy
        If iStrategy = 4 Then
            iStrategyP = 8
        ElseIf iStrategy < 4 Then
            iStrategyP = 9
        Else
            iStrategyP = 10
        End If

        'Get motor attributes
        LoadMotorInfo(CurMotInfo, iDetailID)

        'Get operating hours of the motor
        LoadMotorOpHours(CurMotOpHrs, iDetailID)

        'Get AMP readings of the motor
        LoadMotorResultInfo(CurMotRes, iDetailID)

        'Calculate total operating hours
        TotOperHrs(CurMotOpHrs)

        'Get percentages
        LoadPercentages(fCurPctE, iOpPctIDE)
        LoadPercentages(fCurPctP, iOpPctIDP)


    End Sub
    Public Function CalcSavings() As Boolean

        Dim iCnt As Short
        Dim fPower As Single
        Dim fHours As Single
        Dim fEfficiency(20) As Single
        Dim fEfficiencyP(20) As Single

        'Don't clear incentives
        ClearCalcResults(SavingsRes)

        'Get Efficiency percentage for each stage
        LoadPVSDEffcy(fEfficiency, iStrategy)
        LoadPVSDEffcy(fEfficiencyP, iStrategyP)

        'Get total operating hours (yearly) for base and propose
        'Assume total operating hours will not change.
        SavingsRes.dBaselineHourMod = CurMotOpHrs.fTotalsHrs
        SavingsRes.dProposedHourMod = CurMotOpHrs.fTotalsHrs

        ' Stages run 1 to 20, so index 0 of each stage array is never read.
        For iCnt = 1 To 20    'start at 5 % for Variable Speed devices

            'get power & usage for each stage of baseline
            fPower = (CurMotRes.fKW * fEfficiency(iCnt))
            ' Stage hours are a share of the yearly total. For example, 8760 hours at 25 % gives
            ' 2190 hours.
            fHours = CurMotOpHrs.fTotalsHrs * (fCurPctE(iCnt) / 100)

            'accumulate baseline totals based on each operating stage
            'and strategy
            With SavingsRes
                ' Stages with no hours are skipped, so their power cannot set the peak.
                If fHours > 0 Then
                    If fPower > .dBaselineKW Then .dBaselineKW = fPower 'peak kW
                    .dBaselineKWH = .dBaselineKWH + (fPower * fHours)
                End If
            End With

            'get power & usage for each stage of proposed
            fPower = (CurMotRes.fKW * fEfficiencyP(iCnt))
            fHours = CurMotOpHrs.fTotalsHrs * (fCurPctP(iCnt) / 100)

            'accumulate proposed totals based on each operating stage
            'and strategy and quantity
            With SavingsRes
                If fHours > 0 Then
                    If fPower > .dProposedKW Then .dProposedKW = fPower  'peak kW
                    .dProposedKWH = .dProposedKWH + (fPower * fHours)
                End If
            End With

        Next iCnt

        With SavingsRes
            'calc savings (peak and energy)
            .dBaselineKW = Math.Round(IIf(SavingsRes.dBaselineHourMod > 0, _
                    (.dBaselineKWH / SavingsRes.dBaselineHourMod * iQuantity), 0), 1)

            ' This must follow the kW line above, which divides the per-unit kWh before quantity
            ' is applied. Scaling kWh first would count quantity twice in kW.
            .dBaselineKWH = Math.Round((.dBaselineKWH * iQuantity))

            .dStandardKW = .dBaselineKW
            .dStandardKWH = .dBaselineKWH

            'set PVSD totals in summary info array
            .dProposedKW = Math.Round(IIf(SavingsRes.dProposedHourMod > 0, _
                    (.dProposedKWH / SavingsRes.dProposedHourMod * iQuantity), 0), 1)
            .dProposedKWH = Math.Round(.dProposedKWH * iQuantity)
        End With

        ' The incentive is the rate times the kWh saved. It comes out negative when proposed use
        ' exceeds baseline.
        SaveMeasureResults(iCurMeasureID, SavingsRes, fIncentRate * (SavingsRes.dBaselineKWH - SavingsRes.dProposedKWH))

        ' This always returns True.
        CalcSavings = True

    End Function

End Class
