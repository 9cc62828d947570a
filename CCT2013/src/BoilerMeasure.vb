' Computes annual therm savings and an incentive for one boiler measure. LoadFromDatabase fills
' the private fields from the measure's install type, incentive rate, stored results and
' BoilerDetail row, and may raise the existing efficiency. CalcSavings then reads those fields and
' writes every figure into Results, so it must run after the load. The economizer case looks up
' combustion efficiency through GetCombustionEffccy.
Option Strict Off
Option Explicit On
Public Class BoilerMeasure

    Private iApplication As GlobalVars.BoilerApplication
    Private fOutputBtuE As Double
    Private fOutputBtuP As Double
    Private iAnnualHrs As Short
    Private fAnnualLoad As Double
    Private fEffcyE As Double
    Private fEffcyP As Double
    Private iTempRiseE As Short
    Private iTempRiseP As Short
    Private bCustomBuilt As Boolean
    Private fCustEff As Double
    Private fIncentRate As Double
    Private iInstType As CCT2013.GlobalVars.InstallType

    ''' <summary>
    ''' Loaded with stored values during LoadFromDatabase; the space-heat case in CalcSavings keeps
    ''' the therms already stored here.
    ''' </summary>
    Public Results As CCT2013.CalcResults.CALC_RESULTS2

    Public Sub New()
        Results = New CCT2013.CalcResults.CALC_RESULTS2
    End Sub

    Public Sub LoadFromDatabase(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)

        Dim RS As ADODB.Recordset
        Dim sql_string As String
        Dim fStdEffcy As Double
        Dim fInputBtuP As Double
        Dim iOutTypeP As Short

        iInstType = CCT2013.DatabaseFuncs.LookupMeasureInstallType(iMeasID)
        fIncentRate = CCT2013.IncentiveFuncs.getMeasureIncentiveRate(iMeasID)
        Results.LoadMeasureResults(iMeasID, CCT2013.GlobalVars.WorkingDatabase)
        sql_string = "SELECT * FROM BoilerDetail WHERE ID=" & iMeasID
        RS = CCT2013.GlobalVars.WorkingDatabase.Execute(sql_string)

        If Not RS.EOF Then
            iApplication = Utils.SafeCInt(RS.Fields("Application"))
            fOutputBtuE = Utils.SafeCDbl(RS.Fields("OutputBtuE"))
            ' Total proposed output is per-boiler output times boiler count, e.g. 500000 × 2 =
            ' 1000000 Btu/h.
            fOutputBtuP = Utils.SafeCDbl(RS.Fields("OutputBtuP")) * Utils.SafeCInt(RS.Fields("NumOfBoilerP"))
            ' Percentages are stored as whole numbers; 82 becomes 0.82.
            fEffcyE = Utils.SafeCDbl(RS.Fields("BoilerEfficiencyE")) / 100
            fEffcyP = Utils.SafeCDbl(RS.Fields("BoilerEfficiencyP")) / 100
            fAnnualLoad = Utils.SafeCDbl(RS.Fields("AverageAnnualLoad")) / 100
            iAnnualHrs = CShort(Utils.SafeCDbl(RS.Fields("AnnualOperatingHours")))
            ' The rise is the flue gas temperature minus 60, e.g. 400 gives 340, the value matched
            ' against CombustionEfficiency.Tem_rise.
            iTempRiseE = Utils.SafeCInt(RS.Fields("EnteringFlueGasTemp")) - 60
            iTempRiseP = Utils.SafeCInt(RS.Fields("LeavingFlueGasTemp")) - 60
            fInputBtuP = Utils.SafeCDbl(RS.Fields("InputBtuP"))
            iOutTypeP = Utils.SafeCInt(RS.Fields("BoilerOutTypeP"))
            ' CustomBuilt stays False when the column is null or no row is found, so the
            ' standard-efficiency adjustment below applies.
            If RS.Fields("CustomBuilt").Value IsNot System.DBNull.Value Then
                bCustomBuilt = CBool(RS.Fields("CustomBuilt").Value)
            End If
        End If
        RS.Close()

        ' Keeps the entered existing efficiency as a percent before the adjustment below can
        ' change fEffcyE.
        fCustEff = fEffcyE * 100

        ' If replace application use default 78% standard efficiency

        If iApplication = GlobalVars.BoilerApplication.REPLACE_PROCESS_BOILER Then
            fStdEffcy = 0.78
        Else
            fStdEffcy = Utils.GetBoilerStdEffccy(iApplication, iOutTypeP, fInputBtuP) / 100
        End If

        If Not bCustomBuilt Then
            'For a new installation the standard efficiency is used as the existing efficiency.
            'Otherwise the Max of the existing and standard efficiency is kept as fEffcyE, used for energy calculations as well
            If iInstType = CCT2013.GlobalVars.InstallType.NEW_INSTALL Then
                fEffcyE = fStdEffcy
            Else
                ' E.g. existing 0.75 against standard 0.80 gives 0.80. A zero existing efficiency
                ' stays zero, which makes CalcSavings skip the replace-process formula.
                If fEffcyE > 0 Then
                    fEffcyE = Math.Max(fEffcyE, fStdEffcy)
                Else
                    fEffcyE = 0
                End If
            End If
        End If
    End Sub

    Public Sub CalcSavings()

        Dim fBaseTherms As Double
        Dim fPropTherms As Double
        Dim fPropEffcy As Double
        Dim fCurEffcy As Double

        ' An application not listed leaves both therm values at zero.
        Select Case iApplication

            Case CCT2013.GlobalVars.BoilerApplication.REPLACE_PROCESS_BOILER

                ' Replace process boiler - energy savings comes from increased efficiency of the new boiler

                If fEffcyE > 0 And fEffcyP > 0 Then

                    ' Therms = output Btu/h × hours × load fraction / (efficiency × 100000 Btu per
                    ' therm). For example, 1000000 × 4000 × 0.5 / (0.8 × 100000) = 25000.
                    fBaseTherms = System.Math.Round(fOutputBtuP * iAnnualHrs * fAnnualLoad / (fEffcyE * 100000), 0)
                    fPropTherms = System.Math.Round(fOutputBtuP * iAnnualHrs * fAnnualLoad / (fEffcyP * 100000), 0)

                End If

            Case CCT2013.GlobalVars.BoilerApplication.ADD_PROCESS_ECONOMIZER

                ' Add process economizer energy savings comes from increased combustion efficiency

                fCurEffcy = GetCombustionEffccy(iTempRiseE) / 100
                ' Both cases use the existing boiler output; only the combustion efficiency
                ' differs.
                fPropEffcy = GetCombustionEffccy(iTempRiseP) / 100

                If fCurEffcy > 0 And fPropEffcy > 0 Then

                    fBaseTherms = System.Math.Round(fOutputBtuE * iAnnualHrs * fAnnualLoad / (fCurEffcy * 100000), 0)
                    fPropTherms = System.Math.Round(fOutputBtuE * iAnnualHrs * fAnnualLoad / (fPropEffcy * 100000), 0)

                End If

            Case CCT2013.GlobalVars.BoilerApplication.REPLACE_SPACE_HEAT_BOILER

                ' Replace space heat boiler - energy savings comes from increased efficiency of the new boiler

                fBaseTherms = Results.BaselineTherms
                ' Copies the values already loaded into Results, so they pass through unchanged.
                fPropTherms = Results.ProposedTherms

        End Select

        Results.BaselineHourFL = 0
        Results.BaselineHourMod = iAnnualHrs
        Results.BaselineKW = 0
        Results.BaselineKWH = 0
        Results.BaselineTherms = fBaseTherms
        Results.StandardKW = 0
        Results.StandardKWH = 0
        ' The standard case is set equal to the baseline.
        Results.StandardTherms = fBaseTherms
        Results.ProposedHourFL = 0
        Results.ProposedHourMod = 0
        Results.ProposedKW = 0
        Results.ProposedKWH = 0
        Results.ProposedTherms = fPropTherms
        Results.SavedKW = 0
        Results.SavedKWH = 0
        Results.SavedTherms = Results.BaselineTherms - Results.ProposedTherms
        ' Negative savings give zero incentive; e.g. 25000 − 22000 = 3000 therms times the rate.
        Results.Incentive = Math.Max(0, Results.SavedTherms) * fIncentRate

    End Sub

    '   Returns combustion efficiency for the given temp rise, interpolated linearly
    '   between the nearest points of the CombustionEfficiency table.

    Private Function GetCombustionEffccy(ByRef iRise As Short) As Double
        Dim RS As ADODB.Recordset
        Dim sql_string As String

        ' The table is joined to itself. ce1 takes rows above the rise, and ce2 takes rows at or
        ' below it. CurEff then interpolates linearly between the two points, e.g. rise 340
        ' between 300 and 400.
        sql_string = "SELECT Max(ce1.Efficiency) AS EffHi, Min(ce1.Tem_rise) AS RiseHi, " _
                   & "Min(ce2.Efficiency) AS EffLo, Max(ce2.Tem_rise) AS RiseLo, " _
                   & "EffLo + (EffHi - EffLo) * (" & iRise & " - RiseLo) / (RiseHi - RiseLo) as CurEff " _
                   & "FROM CombustionEfficiency AS ce1, CombustionEfficiency AS ce2 " _
                   & "WHERE (((ce1.Tem_rise) > " & iRise & ") AND ((ce2.Tem_rise) <= " & iRise & "))"

        RS = CCT2013.GlobalVars.WorkingDatabase.Execute(sql_string)
        ' Leaves the result at 0 when no row returns; CalcSavings treats a zero efficiency as no
        ' savings computed.
        If RS.EOF = False Then GetCombustionEffccy = Utils.SafeCDbl(RS.Fields("CurEff"))
        RS.Close()

    End Function

End Class
