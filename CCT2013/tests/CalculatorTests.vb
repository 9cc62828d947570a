''' <summary>
''' The savings of the measure types whose detail rows come from elsewhere, checked against hand
''' calculations from the formulas in each calculator.
''' </summary>
Public Class CalculatorTests

    ''' <summary>A measure of the type in the calculator project, as another program would add it.</summary>
    Private Function AddMeasure(ByVal eType As MeasureType) As Short
        TestDocs.Fresh()
        TestDocs.Start()
        DatabaseFuncs.RunSQL("INSERT INTO Measure (Name, MeasureTypeID, CalcMethodID, ProgramTypeID) VALUES ('Test', ?, ?, 1)", eType, CalcMethod.METHOD_MEASURED_SAVINGS)
        Dim iMeasID As Short = Value("SELECT MAX(ID) FROM Measure")
        DatabaseFuncs.RunSQL("INSERT INTO ProjectMeasure (ProjectID, MeasureID) VALUES (0, ?)", iMeasID)
        Return iMeasID
    End Function

    Private Function Recalc(ByVal iMeasID As Short, ByVal sColumn As String) As Double
        Dim Calc As New MeasureSavingsCalc
        Calc.RecalcSavings(0, 0, 0, iMeasID, False)
        Return Value("SELECT " & sColumn & " FROM Measure WHERE ID = ?", iMeasID)
    End Function

    Private Function Column(ByVal iMeasID As Short, ByVal sColumn As String) As Double
        Return Value("SELECT " & sColumn & " FROM Measure WHERE ID = ?", iMeasID)
    End Function

    ''' <summary>
    ''' Two lines, in either order: 10 × 100 W → 10 × 60 W at 3000 h (lamp type 1) and
    ''' 5 × 200 W → 5 × 120 W at 2000 h (lamp type 2). kWh 5000 → 3000. Interactive kWh, each
    ''' line's factor on its own savings: 1200 × 0.10 + 800 × 0.08 = 184.
    ''' Payment: 0.05 × (5000 − 3000 + min(3000, 184)) = 109.2.
    ''' </summary>
    <Theory>
    <InlineData(1, 2)>
    <InlineData(2, 1)>
    Public Sub LightingMeasureOpenedFromMainPageShowsItsSavings(ByVal iFirst As Integer, ByVal iSecond As Integer)
        Dim iMeasID As Short = AddMeasure(MeasureType.TYPE_LIGHTING)
        DatabaseFuncs.RunSQL("INSERT INTO LightingDetail (ID, LineItem, MeasureType, NumFixturesE, WattsPerFixE, OpHoursE, NumFixturesP, WattsPerFixP, OpHoursP, LampTypeIDP) VALUES " & _
            "(?, ?, 1, 10, 100, 3000, 10, 60, 3000, 1), (?, ?, 1, 5, 200, 2000, 5, 120, 2000, 2)", iMeasID, iFirst, iMeasID, iSecond)
        frmStartScreen.DefInstance.Show()
        frmStartScreen.DefInstance.lvwMeasures.Items(0).Selected = True
        frmStartScreen.DefInstance.cmdOpenMeasure.PerformClick()
        Click(frmMeasureData1.DefInstance, "Next")
        Assert.True(MeasureSavings.DefInstance.Visible)
        Assert.Equal("5,000", MeasureSavings.DefInstance.lblBaseKWh.Text)
        Assert.Equal("3,000", MeasureSavings.DefInstance.lblPropKWh.Text)
        Assert.Equal(184.0, Column(iMeasID, "InteractiveKwh"))
        Assert.Equal(2000.0, Column(iMeasID, "SavedKWh"))
        Assert.Equal(109.2, Column(iMeasID, "Incentive"), 6)
    End Sub

    ''' <summary>
    ''' An occupancy sensor on 10 × 100 W for 3000 h in an office (70 % on): 3000 → 2100 kWh; a
    ''' time clock on 20 × 50 W cutting 4000 h to 3000 h: 4000 → 3000 kWh. Totals 7000 → 5100;
    ''' interactive kWh 900 × 0.10 + 1000 × 0.08 = 170; proposed kW 0.7 + 1.0 × 3000 / 4000.
    ''' Payment: 0.05 × (7000 − 5100 + 170) = 103.5.
    ''' </summary>
    <Fact>
    Public Sub LightingControlsSavings()
        Dim iMeasID As Short = AddMeasure(MeasureType.TYPE_LIGHTING_CONTROL)
        DatabaseFuncs.RunSQL("INSERT INTO LightingControlDetail (ID, LineItem, ControlType, NumFixtures, WattsPerFix, OpHoursE, OpHoursP, SpaceTypeID, LampTypeID) VALUES " & _
            "(?, 1, 3, 10, 100, 3000, 0, 1, 1), (?, 2, 2, 20, 50, 4000, 3000, 0, 2)", iMeasID, iMeasID)
        Assert.Equal(103.5, Recalc(iMeasID, "Incentive"), 6)
        Assert.Equal(7000.0, Column(iMeasID, "BaselineKWh"))
        Assert.Equal(5100.0, Column(iMeasID, "ProposedKWh"))
        Assert.Equal(1.45, Column(iMeasID, "ProposedKW"), 6)
        Assert.Equal(170.0, Column(iMeasID, "InteractiveKwh"))
    End Sub

    ''' <summary>
    ''' An occupancy sensor on a line whose existing hours were left at 0 adds no proposed kW, as
    ''' the interactive kW skips such a line, and the results are saved.
    ''' </summary>
    <Fact>
    Public Sub LightingControlsLineWithoutExistingHours()
        Dim iMeasID As Short = AddMeasure(MeasureType.TYPE_LIGHTING_CONTROL)
        DatabaseFuncs.RunSQL("INSERT INTO LightingControlDetail (ID, LineItem, ControlType, NumFixtures, WattsPerFix, OpHoursE, OpHoursP, SpaceTypeID, LampTypeID) VALUES " & _
            "(?, 1, 3, 10, 100, 0, 0, 1, 1)", iMeasID)
        Recalc(iMeasID, "Incentive")
        Assert.Equal(0.0, Column(iMeasID, "ProposedKW"))
    End Sub

    ''' <summary>
    ''' Replacing a process boiler: 1,000,000 Btu/h × 2000 h × 50 % at 80 % and 90 %:
    ''' 12,500 and 11,111 therms. Adding an economizer that cuts the flue gas rise from 400 to 250
    ''' degrees: combustion efficiency 80 % → 83 %, 12,500 and 12,048 therms. Both paid $1/therm.
    ''' </summary>
    <Theory>
    <InlineData(1, 12500.0, 11111.0)>
    <InlineData(2, 12500.0, 12048.0)>
    Public Sub BoilerSavings(ByVal iApplication As Integer, ByVal dBase As Double, ByVal dProp As Double)
        Dim iMeasID As Short = AddMeasure(MeasureType.TYPE_BOILER)
        DatabaseFuncs.RunSQL("INSERT INTO BoilerDetail (ID, Application, OutputBtuE, OutputBtuP, NumOfBoilerP, BoilerEfficiencyE, BoilerEfficiencyP, " & _
            "AverageAnnualLoad, AnnualOperatingHours, EnteringFlueGasTemp, LeavingFlueGasTemp) VALUES (?, ?, 1000000, 1000000, 1, 80, 90, 50, 2000, 460, 310)", iMeasID, iApplication)
        Assert.Equal(dBase - dProp, Recalc(iMeasID, "Incentive"), 6)
        Assert.Equal(dBase, Column(iMeasID, "BaselineTherm"))
        Assert.Equal(dProp, Column(iMeasID, "ProposedTherm"))
    End Sub

    ''' <summary>
    ''' An existing efficiency below the 78 % standard is raised to it unless the boiler is custom
    ''' built; with no proposed efficiency there are no therms at all.
    ''' </summary>
    <Fact>
    Public Sub BoilerEfficiencyRules()
        Dim iMeasID As Short = AddMeasure(MeasureType.TYPE_BOILER)
        DatabaseFuncs.RunSQL("INSERT INTO BoilerDetail (ID, Application, OutputBtuP, NumOfBoilerP, BoilerEfficiencyE, BoilerEfficiencyP, AverageAnnualLoad, AnnualOperatingHours, CustomBuilt) " & _
            "VALUES (?, 1, 780000, 1, 60, 80, 100, 1000, False)", iMeasID)
        Recalc(iMeasID, "Incentive")
        Assert.Equal(10000.0, Column(iMeasID, "BaselineTherm"))
        DatabaseFuncs.RunSQL("UPDATE BoilerDetail SET CustomBuilt = True WHERE ID = ?", iMeasID)
        Recalc(iMeasID, "Incentive")
        Assert.Equal(13000.0, Column(iMeasID, "BaselineTherm"))
        DatabaseFuncs.RunSQL("UPDATE BoilerDetail SET BoilerEfficiencyP = 0 WHERE ID = ?", iMeasID)
        Assert.Equal(0.0, Recalc(iMeasID, "Incentive"))
        Assert.Equal(0.0, Column(iMeasID, "BaselineTherm"))
    End Sub

    ''' <summary>
    ''' Thermolators 2 × 10 kW by nameplate (× 0.287) and pumps 3 × 5 hp (× 0.6708): 15.802 kW;
    ''' metered, and pumps in kW: 35 kW. 4000 h, against the dryer's 0.1 kW; paid 0.09 $/kWh.
    ''' </summary>
    <Theory>
    <InlineData(1, 1, 63208.0)>
    <InlineData(2, 2, 140000.0)>
    Public Sub PlasticChillerDryerSavings(ByVal iThermMethod As Integer, ByVal iPumpUnits As Integer, ByVal dBaseKWh As Double)
        Dim iMeasID As Short = AddMeasure(MeasureType.TYPE_PULSE_COOLING)
        DatabaseFuncs.RunSQL("INSERT INTO PCDMeasure (ID, ThermNumofUnit, ThermInputPower, ThermEstimateMethod, ThermAnnualOpHours, PumpNumofUnit, PumpInputPower, PumpInputTypes) " & _
            "VALUES (?, 2, 10, ?, 4000, 3, 5, ?)", iMeasID, iThermMethod, iPumpUnits)
        Assert.Equal(0.09 * (dBaseKWh - 400), Recalc(iMeasID, "Incentive"), 6)
        Assert.Equal(dBaseKWh, Column(iMeasID, "BaselineKWh"))
        Assert.Equal(400.0, Column(iMeasID, "ProposedKWh"))
    End Sub

    ''' <summary>
    ''' Two motors read at 480 V, 50 A, power factor 0.85, 24 h × 365 days, half the time at full
    ''' flow and half at 50 %: a throttling valve draws 100 % and 80 %, the VSD that replaces it
    ''' 100 % and 30 %. Yearly kWh per motor = kW × 8760 × (0.5 × 1 + 0.5 × 0.8) and
    ''' × (0.5 × 1 + 0.5 × 0.3); demand = kWh / 8760 × 2.
    ''' </summary>
    <Fact>
    Public Sub ProcessVSDSavings()
        Dim iMeasID As Short = AddMeasure(MeasureType.TYPE_PVSD)
        DatabaseFuncs.RunSQL("INSERT INTO PVSDMeasure (ID, Quantity, Strategy, DetailID, OpPercentageIDE, OpPercentageIDP) VALUES (?, 2, 4, 7, 9, 9)", iMeasID)
        DatabaseFuncs.RunSQL("INSERT INTO PVSDMotorOpHours (DetailID, HoursPerDay, DaysPerYear) VALUES (7, 24, 365)")
        DatabaseFuncs.RunSQL("INSERT INTO PVSDMotorResults (DetailID, Amps, Volts, PowerFactor) VALUES (7, 50, 480, 0.85)")
        DatabaseFuncs.RunSQL("INSERT INTO PVSDOpPercentage (ID, Stage, Percentage) VALUES (9, 20, 50), (9, 10, 50)")
        Dim dKW As Double = Math.Sqrt(3) * 480 * 50 * 0.85 / 1000
        Dim dBase As Double = dKW * 8760 * 0.9 * 2, dProp As Double = dKW * 8760 * 0.65 * 2
        Recalc(iMeasID, "Incentive")
        Assert.InRange(Column(iMeasID, "BaselineKWh"), dBase - 2, dBase + 2)
        Assert.InRange(Column(iMeasID, "ProposedKWh"), dProp - 2, dProp + 2)
        Assert.Equal(Math.Round(dBase / 8760, 1), Column(iMeasID, "BaselineKW"), 6)
        Assert.InRange(Column(iMeasID, "Incentive"), 0.09 * (dBase - dProp) - 0.5, 0.09 * (dBase - dProp) + 0.5)

        ' A motor with no hours has no demand.
        DatabaseFuncs.RunSQL("UPDATE PVSDMotorOpHours SET HoursPerDay = 0")
        Recalc(iMeasID, "Incentive")
        Assert.Equal(0.0, Column(iMeasID, "BaselineKW"))
    End Sub

    ''' <summary>
    ''' Well 1: 10 hp, 8760 h, 2 in bore, 12 in stroke, 10 strokes/min, 28 bbl/day. Well 2: 20 hp,
    ''' 6000 h, 2.5 in, 24 in, 8/min, 40.5 bbl/day. Equations 1-8 of the calculator, worked here;
    ''' a third well with no motor is not counted.
    ''' </summary>
    <Fact>
    Public Sub PumpOffControllerSavings()
        Dim iMeasID As Short = AddMeasure(MeasureType.TYPE_PUMP_OFF_CONTROL)
        DatabaseFuncs.RunSQL("INSERT INTO PumpOffControllerMeasure (ID, WellsPerField, MeasureTypeID) VALUES (?, 3, 22)", iMeasID)
        DatabaseFuncs.RunSQL("INSERT INTO PumpOffControllerDetail (ID, LineItem, AvgDailyProd, HoursPerDay, Diameter, StrokeLength, StrokesPerMinute, MotorHP) VALUES " & _
            "(?, 1, 28, 8760, 2, 12, 10, 10), (?, 2, 40.5, 6000, 2.5, 24, 8, 20), (?, 3, 40, 6000, 2.5, 24, 8, 0)", iMeasID, iMeasID, iMeasID)
        Dim dBase As Double = 0, dProp As Double = 0
        For Each w As Double() In {New Double() {28, 8760, 2, 12, 10, 10}, New Double() {40.5, 6000, 2.5, 24, 8, 20}}
            Dim dKW As Double = 0.746 * w(5) * 0.2 / 0.75
            Dim dVolEff As Double = w(0) / ((w(2) ^ 2) / 576 * 3.14 * (w(3) / 12) * w(4) * 0.1780952380952381 * 1440) * 100
            dBase += dKW * w(1)
            dProp += (20.76 + 0.907 * (8.336 + 0.956 * dVolEff)) / 100 * dKW * w(1)
        Next
        Assert.Equal(0.09 * (dBase - dProp), Recalc(iMeasID, "Incentive"), 4)
        Assert.Equal(dBase, Column(iMeasID, "BaselineKWh"), 4)
        Assert.Equal(dProp, Column(iMeasID, "ProposedKWh"), 4)
    End Sub

    ''' <summary>A type calculated elsewhere keeps its stored savings and is paid on them.</summary>
    <Fact>
    Public Sub StoredResultsTypeKeepsItsSavings()
        Dim iMeasID As Short = AddMeasure(MeasureType.TYPE_GARAGE_CO_SENSOR)
        DatabaseFuncs.RunSQL("UPDATE Measure SET BaselineKW = 5, BaselineKWh = 10000, ProposedKW = 3, ProposedKWh = 6000, SavedKW = 2, SavedKWh = 4000 WHERE ID = ?", iMeasID)
        Assert.Equal(0.09 * 4000, Recalc(iMeasID, "Incentive"), 6)
        Assert.Equal(10000.0, Column(iMeasID, "BaselineKWh"))
        Assert.Equal(4000.0, Column(iMeasID, "SavedKWh"))
        Assert.Equal(2.0, Column(iMeasID, "SavedKW"))
    End Sub

End Class
