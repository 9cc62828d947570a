Imports System.Reflection
Imports CCT2013.PumpSystemSite

''' <summary>
''' The pumping-system wizard's calculations: the savings of measures entered as the sheets enter
''' them, the curve fits, the checks of the operating hours and the goal seek.
''' </summary>
Public Class PumpSystemTests

    ''' <summary>
    ''' Adds a Pumping System measure to the calculator project and enters what sheets 1 to 5
    ''' enter, saving after each as they do: one centrifugal pump under throttling (flow control)
    ''' in Sacramento, 500 gpm at 80 ft with 20 ft static head, water; the pump rated 500 gpm at
    ''' 80 ft and 75% (computer-generated curve) on a 15 HP, 1800 rpm, 91% motor; one mode of
    ''' 400 gpm for 6,000 hours a year, on peak.
    ''' </summary>
    Private Function EnterExistingSystem() As Short
        Dim iMeasID As Short = 1
        TestDocs.Fresh()
        TestDocs.Start()
        DatabaseFuncs.RunSQL("INSERT INTO Measure (ID, Name, MeasureTypeID, CalcMethodID, SiteID) VALUES (?, 'Pumps', ?, ?, ?)", iMeasID, GlobalVars.MeasureType.TYPE_PUMPING_SYSTEM, GlobalVars.CalcMethod.METHOD_MEASURED_SAVINGS, GlobalVars.CALC_SITE_ID)
        DatabaseFuncs.RunSQL("INSERT INTO ProjectMeasure (ProjectID, MeasureID) VALUES (?, ?)", GlobalVars.CALC_PROJECT_ID, iMeasID)

        Dim M As PumpSystemMeasure = Sheet(iMeasID)
        With M.Site
            .Name = "Test"
            .PumpSystemType = PumpingSystemTypes.CENTRIFUGAL
            .NumPumps = 1
            .City = 12
            .ControlType = ControlTypes.THROTTLING
            .ControlParameter = ControlParameters.FLOW
            .FluidSpecificGravity = 1
            .Flow = 500
            .TotalDevelopedHead = 80
            .StaticHead = 20
            .SetSystemFrictionalLossCoefficient()
        End With
        M.SaveToDB(iMeasID, GlobalVars.WorkingDatabase)

        M = Sheet(iMeasID)
        With M(0)
            .PumpID = "P1"
            .PumpType = PumpSystem.PumpTypes.CENTRIF_END_SUCTION_ANSI_API
            .Flow = 500
            .TotalDevelopedHead = 80
            .Efficiency = 75
            .DriveMotor.HP = 15
            .DriveMotor.Speed = 1800
            .DriveMotor.ServiceFactor = 1.15
            .DriveMotor.Efficiency = 91
            .SetCoefficients()
        End With
        M.NumOperModes = 1
        M.BaselineOperModes(0).ModeName = "Day"
        M.BaselineOperModes(0).AvgFlowRate = 400
        M.BaselineOperModes(0).HoursPerYear = 6000
        M.BaselineOperModes(0).IsOnPeak = True
        M.SaveToDB(iMeasID, GlobalVars.WorkingDatabase)
        Return iMeasID
    End Function

    ''' <summary>The measure as the next sheet loads it.</summary>
    Private Function Sheet(ByVal iMeasID As Short) As PumpSystemMeasure
        Sheet = New PumpSystemMeasure
        Sheet.LoadFromDB(iMeasID, GlobalVars.WorkingDatabase)
    End Function

    ''' <summary>The savings sheet's recalculation; gives the measure's Measure row.</summary>
    Private Function SavingsSheet(ByVal iMeasID As Short) As ADODB.Recordset
        Dim Calc As New MeasureSavingsCalc
        Calc.RecalcSavings(GlobalVars.CALC_PROJECT_ID, GlobalVars.CALC_SPONSOR_ID, GlobalVars.CALC_SITE_ID, iMeasID, False)
        Return DatabaseFuncs.RunSQL("SELECT BaselineKW, BaselineKWh, ProposedKW, ProposedKWh, SavedKWh FROM Measure WHERE ID = ?", iMeasID)
    End Function

    ''' <summary>
    ''' Sheet 6 puts a VSD (97% at full load, 50% minimum speed) on the throttled pump. By hand:
    ''' Existing, throttled at 400 gpm on the pump curve 100 - 0.00008·Q² (shutoff 1.25 × 80 ft):
    '''   head 100 - 12.8 = 87.2 ft, efficiency 0.003·400 - 0.000003·400² = 0.72,
    '''   water HP 400·87.2 / 3960 = 8.80808, motor HP 8.80808 / 0.72 = 12.23345, load 0.815563;
    '''   motor losses 100/91 - 1 = 0.098901, efficiency 0.815563 / (0.815563 + 0.35·0.098901
    '''   + 0.65·0.098901·0.815563²) = 0.913348; kW 12.23345·0.7457 / 0.913348 = 9.98795,
    '''   kWh 6000 × 9.98795 = 59927.72.
    ''' Proposed, on the system curve 0.00024·Q² + 20 (through 500 gpm, 80 ft): 58.4 ft at 400 gpm;
    '''   full-speed flow sqrt(100 / (58.4/400² + 0.00008)) = 474.0455 gpm (speed 1518.8 rpm);
    '''   efficiency there 0.003·474.0455 - 0.000003·474.0455² = 0.747979; water HP 400·58.4 / 3960
    '''   = 5.89899, motor HP 7.88657, load 0.525771, motor efficiency 0.909391;
    '''   kW 7.88657·0.7457 / (0.909391·0.97) = 6.66699, kWh 40001.95.
    ''' Saved, each side rounded to the kWh as the savings sheet keeps them, 59928 - 40002 = 19926 kWh.
    ''' </summary>
    <Fact>
    Public Sub ThrottlingReplacedByVSDSavesWhatTheFormulasGive()
        Dim iMeasID As Short = EnterExistingSystem()
        Dim M As PumpSystemMeasure = Sheet(iMeasID)
        M.HasVSD = True
        M.VSDInfo.VSDPumpID = "P1"
        M.VSDInfo.FullLoadEfficiency = 97
        M.VSDInfo.MinOperatingSpeed = 50
        M.ProposedPumps(0) = M(0).Clone
        M.ProposedOperModes(0) = M.BaselineOperModes(0).Clone
        M.SaveToDB(iMeasID, GlobalVars.WorkingDatabase)

        Dim Rs As ADODB.Recordset = SavingsSheet(iMeasID)
        Assert.Equal(9.98795, Rs.Fields("BaselineKW").Value, 4)
        Assert.Equal(59927.72, Rs.Fields("BaselineKWh").Value, 1)
        Assert.Equal(6.66699, Rs.Fields("ProposedKW").Value, 4)
        Assert.Equal(40001.95, Rs.Fields("ProposedKWh").Value, 1)
        Assert.Equal(19926.0, Rs.Fields("SavedKWh").Value, 0)
    End Sub

    ''' <summary>
    ''' The same pump as a positive displacement pump at 30 psi, with the VSD run at the design
    ''' flow (500 gpm, full speed): only the drive's 97% differs, so the proposed kW is the
    ''' existing kW / 0.97.
    ''' </summary>
    <Fact>
    Public Sub PositiveDisplacementVSDAtDesignFlowAddsOnlyTheDriveLosses()
        Dim iMeasID As Short = EnterExistingSystem()
        Dim M As PumpSystemMeasure = Sheet(iMeasID)
        M.Site.PumpSystemType = PumpingSystemTypes.POSITIVE_DISPLACEMENT
        M(0).PumpDischargePressure = 30
        M.BaselineOperModes(0).AvgFlowRate = 500
        M.HasVSD = True
        M.VSDInfo.VSDPumpID = "P1"
        M.VSDInfo.FullLoadEfficiency = 97
        M.VSDInfo.MinOperatingSpeed = 50
        M.ProposedPumps(0) = M(0).Clone
        M.ProposedOperModes(0) = M.BaselineOperModes(0).Clone
        M.SaveToDB(iMeasID, GlobalVars.WorkingDatabase)

        Dim Rs As ADODB.Recordset = SavingsSheet(iMeasID)
        Assert.Equal(Rs.Fields("BaselineKW").Value / 0.97, Rs.Fields("ProposedKW").Value, 6)
    End Sub

    ''' <summary>
    ''' Sheet 6 replaces the pump (pump only: the motor stays) and sheet 7 rates the new one 420
    ''' gpm at 70 ft and 82%. By hand, throttled at 400 gpm on 87.5 - 0.25·70/420²·Q²: head 87.5 -
    ''' 15.873 = 71.627 ft, efficiency 2·0.82/420·400 - 0.82/420²·400² = 0.818141, water HP
    ''' 7.23505, motor HP 8.84328, load 0.589552, motor efficiency 0.911897, kW 8.84328·0.7457 /
    ''' 0.911897 = 7.23155, kWh 43389.33. Saved, each side rounded to the kWh as the savings sheet
    ''' keeps them, 59928 - 43389 = 16539 kWh (the existing side as in the VSD case).
    ''' </summary>
    <Fact>
    Public Sub PumpReplacementSavesWhatTheFormulasGive()
        Dim iMeasID As Short = EnterExistingSystem()
        Dim M As PumpSystemMeasure = Sheet(iMeasID)
        M.HasReplacement = True
        M.ReplacementInfo(0).Replacement = PumpSystemReplacement.ReplacementTypes.PUMP
        M.ProposedPumps(0) = M(0).Clone
        M.ProposedOperModes(0) = M.BaselineOperModes(0).Clone
        M.SaveToDB(iMeasID, GlobalVars.WorkingDatabase)

        M = Sheet(iMeasID)
        With M.ProposedPumps(0)
            .PumpID = "P2"
            .Flow = 420
            .TotalDevelopedHead = 70
            .Efficiency = 82
            .SetCoefficients()
        End With
        M.SaveToDB(iMeasID, GlobalVars.WorkingDatabase)

        Dim Rs As ADODB.Recordset = SavingsSheet(iMeasID)
        Assert.Equal(59927.72, Rs.Fields("BaselineKWh").Value, 1)
        Assert.Equal(7.23155, Rs.Fields("ProposedKW").Value, 4)
        Assert.Equal(43389.33, Rs.Fields("ProposedKWh").Value, 1)
        Assert.Equal(16539.0, Rs.Fields("SavedKWh").Value, 0)
    End Sub

    ''' <summary>
    ''' Points on head = 120 - 0.0001·Q² and efficiency = 0.003·Q - 0.000003·Q² (100 to 500 gpm)
    ''' come back from the pump's fits (five points, degree 4; four points, degree 3) and from an
    ''' operating mode's combined curve; lifts of 5, 10 and 15 ft at 100, 200 and 300 gpm give a
    ''' slope of 0.05 ft/gpm; a computer-generated curve passes through its design point.
    ''' </summary>
    <Fact>
    Public Sub CurvesFittedThroughKnownPointsGiveThemBack()
        Dim Head(4), Eff(4) As GoalSeek.POINT
        Dim i As Integer
        For i = 0 To 4
            Head(i).x = 100 * (i + 1)
            Head(i).y = 120 - 0.0001 * Head(i).x ^ 2
            Eff(i).x = Head(i).x
            Eff(i).y = 0.003 * Eff(i).x - 0.000003 * Eff(i).x ^ 2
        Next

        Dim P As New PumpSystem
        Dim Mode As New PumpSystemOperMode
        For Each iDegree As Short In New Short() {4, 3}
            Dim Points(iDegree), EffPoints(iDegree) As GoalSeek.POINT
            Array.Copy(Head, Points, iDegree + 1)
            Array.Copy(Eff, EffPoints, iDegree + 1)
            P.SetPumpCoefficients(Points, iDegree)
            P.SetEfficiencyCoefficients(EffPoints, iDegree)
            Mode.SetCombinedCoefficients(Points, iDegree)
            For i = 0 To iDegree
                Assert.Equal(Head(i).y, Poly(P.Coefficients, 0, Head(i).x), 6)
                Assert.Equal(Eff(i).y, Poly(P.Coefficients, 5, Eff(i).x) * Eff(i).x, 6)
                Assert.Equal(Head(i).y, Poly(Mode.CombinedCoefficients, 0, Head(i).x), 6)
            Next
        Next

        Dim Site As New PumpSystemSite
        Site.SetSuctionLiftCoefficient(New Double() {100, 200, 300, 0, 0, 0}, New Double() {5, 10, 15, 0, 0, 0})
        Assert.Equal(0.05, Site.SuctionLiftCoefficient, 9)

        P.Flow = 500
        P.TotalDevelopedHead = 80
        P.Efficiency = 75
        P.PumpCurveType = PumpSystem.PumpCurveTypes.COMPUTERGENERATED
        P.SetCoefficients()
        Assert.Equal(80, Poly(P.Coefficients, 0, 500), 9)
        Assert.Equal(0.75, Poly(P.Coefficients, 5, 500) * 500, 9)
    End Sub

    ''' <summary>c(first) + c(first + 1)·x + ... up to x^4, or to the end of c.</summary>
    Private Function Poly(ByVal c() As Double, ByVal iFirst As Integer, ByVal x As Double) As Double
        Dim i As Integer
        For i = Math.Min(c.Length - 1, iFirst + 4) To iFirst Step -1
            Poly = Poly * x + c(i)
        Next
    End Function

    ''' <summary>
    ''' Sheet 5's checks in daily units (8 hours a day on 20 days of every month): days beyond a
    ''' month's length, more than 24 hours in a day and more than 8,760 hours a year are refused
    ''' with a message; exactly 28 days in February, 24 hours and 8,760 hours pass.
    ''' </summary>
    <Fact>
    Public Sub OperatingHoursAreChecked()
        Dim iMeasID As Short = EnterExistingSystem()
        Dim M As PumpSystemMeasure = Sheet(iMeasID)
        Dim i As Integer
        M.Units = PumpSystemMeasure.OperatingUnits.DAILY
        For i = 0 To 11
            M.OperDaysPerMonth(i) = 20
            M.BaselineOperModes(0).Profile(i) = 8
        Next
        M.SaveToDB(iMeasID, GlobalVars.WorkingDatabase)

        Dim Sheet5 As PumpSystem5 = PumpSystem5.DefInstance
        Sheet5.IsExisting = True
        Sheet5.DoFormDisplay(GlobalVars.CALC_PROJECT_ID, GlobalVars.CALC_SPONSOR_ID, GlobalVars.CALC_SITE_ID, iMeasID)
        M = GetType(PumpSystem5).GetField("m_MeasureInfo", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Sheet5)
        Dim CheckFatal As Func(Of Boolean) = GetType(PumpSystem5).GetMethod("CheckFatal", BindingFlags.Instance Or BindingFlags.NonPublic).CreateDelegate(GetType(Func(Of Boolean)), Sheet5)
        Dim sMessage As String = ""

        M.OperDaysPerMonth(1) = 28
        M.BaselineOperModes(0).Profile(6) = 24
        M.BaselineOperModes(0).HoursPerYear = 8760
        Assert.True(Answered(CheckFatal, sMessage))
        Assert.Equal("", sMessage)

        M.OperDaysPerMonth(1) = 29
        Assert.False(Answered(CheckFatal, sMessage))
        Assert.Contains("more days than maximum", sMessage)
        Assert.Contains("February", sMessage)
        M.OperDaysPerMonth(1) = 28

        M.BaselineOperModes(0).Profile(6) = 25
        Assert.False(Answered(CheckFatal, sMessage))
        Assert.Contains("more " & vbNewLine & "than 24 hours", sMessage)
        Assert.Contains("July", sMessage)
        M.BaselineOperModes(0).Profile(6) = 24

        M.BaselineOperModes(0).HoursPerYear = 8761
        Assert.False(Answered(CheckFatal, sMessage))
        Assert.Contains("8,760", sMessage)
        Sheet5.Close()
    End Sub

    ''' <summary>
    ''' Sheet 4: mode 1 typed, mode 2 chosen and typed; each keeps its own name, flow and on-peak
    ''' flag (the fields are read back as when the user leaves them).
    ''' </summary>
    <Fact>
    Public Sub TwoModesEnteredInTurnKeepTheirOwnValues()
        Dim iMeasID As Short = EnterExistingSystem()
        Dim Sheet4 As PumpSystem4 = PumpSystem4.DefInstance
        Sheet4.IsExisting = True
        Sheet4.DoFormDisplay(GlobalVars.CALC_PROJECT_ID, GlobalVars.CALC_SPONSOR_ID, GlobalVars.CALC_SITE_ID, iMeasID)
        Sheet4.cmbNumDayTypes.Text = "2"
        Sheet4.cmbCurDay.SelectedIndex = 0
        Sheet4.txtModeName.Text = "Day"
        Sheet4.txtAvgFlowRate.Text = "550"
        Sheet4.chkHasWeekdayOps.Checked = True
        Sheet4.ValidateChildren()
        Sheet4.cmbCurDay.SelectedIndex = 1
        Sheet4.txtModeName.Text = "Night"
        Sheet4.txtAvgFlowRate.Text = "350"
        Sheet4.chkHasWeekdayOps.Checked = False
        Sheet4.ValidateChildren()

        Dim M As PumpSystemMeasure = GetType(PumpSystem4).GetField("m_MeasureInfo", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Sheet4)
        Assert.Equal({"Day", "Night"}, {M.BaselineOperModes(0).ModeName, M.BaselineOperModes(1).ModeName})
        Assert.Equal({550.0, 350.0}, {M.BaselineOperModes(0).AvgFlowRate, M.BaselineOperModes(1).AvgFlowRate})
        Assert.Equal({True, False}, {M.BaselineOperModes(0).IsOnPeak, M.BaselineOperModes(1).IsOnPeak})
        Sheet4.Close()
    End Sub

    ''' <summary>
    ''' Sheet 1A with lifts of 5, 10 and 15 ft at 100, 200 and 300 gpm, Next pressed without
    ''' viewing the plot: the stored curve k·Q² + 0.05·Q + 20 gives 80 ft at the design 500 gpm.
    ''' </summary>
    <Fact>
    Public Sub StoredSystemCurvePassesThroughDesignPointWithVaryingLift()
        Dim iMeasID As Short = EnterExistingSystem()
        Dim M As PumpSystemMeasure = Sheet(iMeasID)
        M.Site.IsVariableSuctionLift = True
        For i As Integer = 0 To 2
            M.Site(i) = 100 * (i + 1)
            M.Site.VariableSuctionLift(i) = 5 * (i + 1)
        Next
        M.SaveToDB(iMeasID, GlobalVars.WorkingDatabase)

        Dim Sheet1a As New PumpSystem1a
        Sheet1a.DoFormDisplay(GlobalVars.CALC_PROJECT_ID, GlobalVars.CALC_SPONSOR_ID, GlobalVars.CALC_SITE_ID, iMeasID)
        Answering(Windows.Forms.DialogResult.Yes, Sub() Click(Sheet1a, "Next"))
        With Sheet(iMeasID).Site
            Assert.Equal(0.05, .SuctionLiftCoefficient, 6)
            Assert.Equal(80.0, .SystemFrictionalLossCoefficient * 500 ^ 2 + .SuctionLiftCoefficient * 500 + .StaticHead, 6)
        End With
        Sheet1a.Close()
        PumpSystem2.DefInstance.Close()
    End Sub

    ''' <summary>
    ''' Runs a check, closing the message boxes it shows; sMessage gets their text.
    ''' </summary>
    Private Function Answered(ByVal Check As Func(Of Boolean), ByRef sMessage As String) As Boolean
        Dim bPassed As Boolean
        sMessage = String.Join("", Answering(Windows.Forms.DialogResult.OK, Sub() bPassed = Check()))
        Return bPassed
    End Function

    ''' <summary>
    ''' The seek finds where 100 - 0.00008·Q² meets a 36 ft static head, sqrt(64 / 0.00008) =
    ''' 894.4272 gpm; on a flat curve (no flow term) it stops and reports that the value does not
    ''' change.
    ''' </summary>
    <Fact>
    Public Sub GoalSeekConvergesOrReportsWhy()
        Dim G As New GoalSeek
        Dim Result() As String
        G.SetConstants(New Double() {100, 0, -0.00008, 0, 0, 0, 0, 0, 0, 0}, 36, 80, 500)
        Result = G.funGoalSeek(0, 0, 0, False, 375, 0.000001)
        Assert.Equal("OK", Result(0))
        Assert.Equal(894.4272, CDbl(Result(2)), 4)

        G.SetConstants(New Double() {100, 0, 0, 0, 0, 0, 0, 0, 0, 0}, 36, 80, 500)
        Result = G.funGoalSeek(0, 0, 0, False, 375, 0.000001)
        Assert.Equal("ERROR", Result(0))
        Assert.StartsWith("The target value is not changing", Result(1))
    End Sub

End Class
