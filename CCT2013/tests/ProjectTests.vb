Imports System.Windows.Forms

''' <summary>The project-wide jobs of the main page: recalculating every measure, and the bonus summary.</summary>
Public Class ProjectTests

    Private Function AddMeasure(ByVal eType As MeasureType, ByVal eMethod As CalcMethod, ByVal sSet As String, ByVal ParamArray vValues() As Object) As Short
        DatabaseFuncs.RunSQL("INSERT INTO Measure (Name, MeasureTypeID, CalcMethodID, ProgramTypeID) VALUES ('M', ?, ?, 1)", eType, eMethod)
        Dim iMeasID As Short = Value("SELECT MAX(ID) FROM Measure")
        DatabaseFuncs.RunSQL("INSERT INTO ProjectMeasure (ProjectID, MeasureID) VALUES (0, ?)", iMeasID)
        If sSet <> "" Then DatabaseFuncs.RunSQL("UPDATE Measure SET " & sSet & " WHERE ID = ?", vValues.Concat(New Object() {iMeasID}).ToArray())
        Return iMeasID
    End Function

    ''' <summary>
    ''' A General measure with no figures yet is calculated (50 → 30 kW for 4000 h at 0.09 $/kWh);
    ''' one with stored figures only has its payback redone: cost 3000 less salvage 100 and
    ''' incentive 500 is 2400, against 4000 kWh × 0.15 $ = 600 a year for 10 years at 10 %, with
    ''' 200 salvage at the end.
    ''' </summary>
    <Fact>
    Public Sub RecalculateAllSavingsFromMainPage()
        TestDocs.Fresh()
        TestDocs.Start()
        DatabaseFuncs.RunSQL("UPDATE Project SET IncludePaybackCalc = 1, CustomerType = 1, DiscountRate = 0.1, UtilityRate = 0.15 WHERE ID = 0")
        Dim iGeneral As Short = AddMeasure(MeasureType.TYPE_GENERAL, CalcMethod.METHOD_GENERAL, "")
        DatabaseFuncs.RunSQL("INSERT INTO GeneralMeasure (ID, BaseLoad, BaseHour, PropLoad, PropHour, IncentiveRate) VALUES (?, 50, 4000, 30, 4000, 0.09)", iGeneral)
        Dim iStored As Short = AddMeasure(MeasureType.TYPE_GARAGE_CO_SENSOR, CalcMethod.METHOD_MEASURED_SAVINGS,
            "BaselineKWh = 10000, ProposedKWh = 6000, SavedKWh = 4000, Incentive = 500, Cost = 3000, Life = 10, SalvageValueExisting = 100, SalvageValueProposed = 200")

        frmStartScreen.DefInstance.Show()
        Answering(DialogResult.OK, Sub() frmStartScreen.DefInstance.cmdRecalcAll.PerformClick())

        Assert.Equal(200000.0, Value("SELECT BaselineKWh FROM Measure WHERE ID = ?", iGeneral))
        Assert.Equal(7200.0, Value("SELECT Incentive FROM Measure WHERE ID = ?", iGeneral), 6)
        Assert.Equal(500.0, Value("SELECT Incentive FROM Measure WHERE ID = ?", iStored))
        Dim dNpv As Double = -2400 + 200 / 1.1 ^ 10
        For t As Integer = 1 To 10
            dNpv += 600 / 1.1 ^ t
        Next
        Assert.Equal(4.0, Value("SELECT PaybackPeriod FROM Measure WHERE ID = ?", iStored), 6)
        Assert.Equal(dNpv, Value("SELECT NetPresentValue FROM Measure WHERE ID = ?", iStored), 6)
        ' At the stored rate of return the cash flows are worth nothing.
        Dim dIrr As Double = Value("SELECT InternalRateofReturn FROM Measure WHERE ID = ?", iStored) / 100
        Dim dAtIrr As Double = -2400 + 200 / (1 + dIrr) ^ 10
        For t As Integer = 1 To 10
            dAtIrr += 600 / (1 + dIrr) ^ t
        Next
        Assert.Equal(0.0, dAtIrr, 3)
        ' The bonus summary is recalculated last: the General measure has Process Other, the other
        ' HVAC Ventilation, its type's PG&E categories.
        Assert.Equal(True, Value("SELECT isAProcessOther FROM BonusSummary WHERE ID = 0"))
        Assert.Equal(True, Value("SELECT isAHVACVentilation FROM BonusSummary WHERE ID = 0"))
    End Sub

    ''' <summary>
    ''' Incentives by category, for the default utility (PG&E): the share of each, and whether the
    ''' project meets the criteria, show on the bonus summary; Next saves them and goes back.
    ''' </summary>
    <Fact>
    Public Sub BonusSummaryFromMainPage()
        TestDocs.Fresh()
        TestDocs.Start()
        AddMeasure(MeasureType.TYPE_LIGHTING, CalcMethod.METHOD_MEASURED_SAVINGS, "Incentive = 6000, MeasureBonusCategoryID = 1")
        AddMeasure(MeasureType.TYPE_HVAC, CalcMethod.METHOD_MEASURED_SAVINGS, "Incentive = 3000, MeasureBonusCategoryID = 14")
        AddMeasure(MeasureType.TYPE_PUMPING_SYSTEM, CalcMethod.METHOD_MEASURED_SAVINGS, "Incentive = 1500, MeasureBonusCategoryID = 18")
        frmStartScreen.DefInstance.Show()
        frmStartScreen.DefInstance.cmdBonusSummary.PerformClick()
        Dim Bonus As BonusSummary = BonusSummary.DefInstance
        Assert.True(Bonus.Visible)
        Assert.True(Bonus.pnlPGE.Visible)
        Assert.True(Bonus.chkPGEALighting.Checked)
        Assert.True(Bonus.chkPGEBProcessPumping.Checked)
        Assert.False(Bonus.chkPGEAProcessOther.Checked)
        Assert.True(Bonus.chkPGEYes.Checked)
        Assert.Equal(" " & FormatCurrency(6000), Bonus.lblPGELighting.Text)
        Click(Bonus, "Next")
        Assert.True(frmStartScreen.DefInstance.Visible)
        Assert.Equal(2100.0, Value("SELECT ComprehensiveBonus FROM Project WHERE ID = 0"), 6)
    End Sub

    ''' <summary>
    ''' Part A counts any share above 0 and part B a share of 10 % or more; three part B
    ''' categories make the project eligible, and the bonus is 20 % of the total incentive, at most
    ''' 25,000, from 2013 on.
    ''' </summary>
    <Theory>
    <InlineData(2013, 1, 1500, 2200.0, True)>
    <InlineData(2013, 1, 900, 0.0, False)>
    <InlineData(2013, 20, 1500, 25000.0, True)>
    <InlineData(2012, 1, 1500, 0.0, True)>
    Public Sub BonusRules(ByVal iYear As Short, ByVal iScale As Integer, ByVal dPumping As Double, ByVal dBonus As Double, ByVal bEligible As Boolean)
        TestDocs.Fresh()
        TestDocs.Start()
        AddMeasure(MeasureType.TYPE_LIGHTING, CalcMethod.METHOD_MEASURED_SAVINGS, "Incentive = ?, MeasureBonusCategoryID = 1", 6000 * iScale)
        AddMeasure(MeasureType.TYPE_HVAC, CalcMethod.METHOD_MEASURED_SAVINGS, "Incentive = ?, MeasureBonusCategoryID = 14", 3000 * iScale)
        AddMeasure(MeasureType.TYPE_PUMPING_SYSTEM, CalcMethod.METHOD_MEASURED_SAVINGS, "DEERIncentive = ?, MeasureBonusCategoryID = 18", dPumping * iScale)
        AddMeasure(MeasureType.TYPE_OTHER_OTHER, CalcMethod.METHOD_MEASURED_SAVINGS, "Incentive = ?, MeasureBonusCategoryID = 19", 500 * iScale)
        iProjectYear = iYear
        BonusSummary.DefInstance.RecalcSavings(0, 0, 0, 0, False)
        Assert.Equal(dBonus, Value("SELECT ComprehensiveBonus FROM Project WHERE ID = 0"), 6)
        Assert.Equal(bEligible, Value("SELECT isMeetCriteria FROM BonusSummary WHERE ID = 0"))
        Assert.Equal(True, Value("SELECT isAProcessOther FROM BonusSummary WHERE ID = 0"))
        Assert.Equal(False, Value("SELECT isBProcessOther FROM BonusSummary WHERE ID = 0"))
    End Sub

End Class
