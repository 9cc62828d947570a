' Recalculates and stores the savings for one measure. RecalcSavings looks up the measure's
' calculation method and type. General measures go to UpdateGenSavings, which computes and saves
' its own results. Every other type goes through a Select Case that either runs a type-specific
' calculator or reloads stored CALC_RESULTS2. The result lands in SavingsRes or SavingsRes2, and
' SaveResults, SaveResults2 or SaveResultsIE then works out a payment basis from incentive rates
' and the baseline flags before writing it. The save routines read iCurMeasureID and MeasType, so
' RecalcSavings must set both first.
Imports ADODB
Public Class MeasureSavingsCalc
    ''' <summary>
    ''' ID of the measure being processed. It is set at the start of RecalcSavings and read by every
    ''' save routine and by UpdateGenSavings instead of a parameter, so calling UpdateGenSavings on
    ''' a fresh instance uses the Short default of 0.
    ''' </summary>
    Private iCurMeasureID As Short
    ''' <summary>
    ''' Numeric measure type ID for the current measure. It chooses the Select Case branch, decides
    ''' which incentive rate applies to kWh and which to therms in SaveResults and SaveResults2, and
    ''' picks the type-level therm rate in SaveResultsIE.
    ''' </summary>
    Private MeasType As Short
    ''' <summary>
    ''' Results in the CALC_RESULTS2 form, read only by SaveResults2. It is created with New, so it
    ''' holds an object even before any branch assigns it.
    ''' </summary>
    Private SavingsRes2 As New CalcResults.CALC_RESULTS2
    ''' <summary>
    ''' Results in the CALC_RESULTS form, read by SaveResults and SaveResultsIE and filled directly
    ''' by UpdateGenSavings.
    ''' </summary>
    Private SavingsRes As CalcResults.CALC_RESULTS
    ''' <summary>
    ''' Recalculates the measure identified by iMeasID and persists its results and payment basis;
    ''' the project, sponsor, site and unload arguments are not read in this body.
    ''' </summary>
    Public Sub RecalcSavings(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short, ByRef bUnload As Boolean)
        ' Stored before anything else because all the helper methods below take the measure ID
        ' from this field, not from the argument.
        iCurMeasureID = iMeasID
        Dim eCalcMethod As GlobalVars.CalcMethod
        ' The calculation method is per measure; METHOD_GENERAL skips the type switch entirely.
        eCalcMethod = DatabaseFuncs.LookupMeasureCalcMethod(iMeasID)
        ' The type comes back as a string and is converted to an ID. This has to happen before any
        ' save routine runs, since they branch on MeasType.
        MeasType = DatabaseFuncs.MeasureTypeStrToID(DatabaseFuncs.LookupMeasureTypeStr(iMeasID))
        If eCalcMethod = GlobalVars.CalcMethod.METHOD_GENERAL Then
            ' General measures compute their usage, dollars and results inside UpdateGenSavings
            ' and save there; none of the SaveResults routines runs on this path.
            Me.UpdateGenSavings()
        Else
            'Lookup method for calculating measure
            Select Case MeasType
                ' Reload branch: nothing is recalculated. The stored CALC_RESULTS2 row is loaded
                ' from WorkingDatabase and passed through SaveResults2, so only the payment basis
                ' is refreshed with the current rates and baseline flags. The local SavingsRes2
                ' has the same name as the field, so Me.SavingsRes2 must be assigned explicitly or
                ' SaveResults2 would read the old field.
                Case GlobalVars.MeasureType.MEASURE_TYPE_SHADES
                    Dim SavingsRes2 As New CalcResults.CALC_RESULTS2
                    SavingsRes2.LoadMeasureResults(iCurMeasureID, WorkingDatabase)
                    Me.SavingsRes2 = SavingsRes2
                    SaveResults2()

                ' Calculator pattern used by most branches. It loads inputs, calls CalcSavings,
                ' copies Results into SavingsRes, writes the bonus category read from this
                ' measure's Measure row onto the results, and then calls SaveResults.
                Case GlobalVars.MeasureType.TYPE_GARAGE_CO_SENSOR
                    Dim COSensorMsr As New COSensorMeasure
                    If Not COSensorMsr Is Nothing Then
                        COSensorMsr.LoadFromDatabase(iCurMeasureID, WorkingDatabase)
                        COSensorMsr.CalcSavings()
                        Me.SavingsRes = COSensorMsr.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.TYPE_AIR_COMP
                    Dim AirCompFuncs As New AirCompressorMeasure
                    If Not AirCompFuncs Is Nothing Then
                        AirCompFuncs.LoadFromDB(iCurMeasureID, WorkingDatabase)
                        ' The air compressor calculation also takes the measure's install type,
                        ' looked up by ID.
                        AirCompFuncs.CalcSavings(DatabaseFuncs.LookupMeasureInstallType(iCurMeasureID))
                        Me.SavingsRes = AirCompFuncs.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                ' The dairy pump measure uses module routines instead of a calculator class, and
                ' it writes straight into Me.SavingsRes. Unlike the class-based branches, it does
                ' not overwrite iMeasureBonusCategoryID from the Measure table.
                Case GlobalVars.MeasureType.TYPE_DAIRY_PUMP
                    Dim PumpInfo As modCSDairyPumps.tDairyPumpInfo
                    Call LoadDairyPumpDetail(iCurMeasureID, PumpInfo)
                    Call CalDairyPumpSavings(PumpInfo, Me.SavingsRes)
                    ' The pump detail is saved after the calculation, so whatever state PumpInfo
                    ' holds after CalDairyPumpSavings is what gets written.
                    Call SaveDairyPumpDetail(iCurMeasureID, PumpInfo)
                    Call Me.SaveResults()


                Case GlobalVars.MeasureType.TYPE_DEMAND_CONTROL_VENT
                    Dim DCVFuncs As New DCVMeasure
                    If Not DCVFuncs Is Nothing Then
                        DCVFuncs.LoadFromDatabase(iCurMeasureID, WorkingDatabase)
                        DCVFuncs.CalcSavings()
                        Me.SavingsRes = DCVFuncs.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.TYPE_FAN_SYSTEM
                    Dim ESFanFuncs As New FanSystemMeasure
                    If Not ESFanFuncs Is Nothing Then
                        ' Inputs are loaded from Working2013, while the bonus category lookup
                        ' below still uses WorkingDatabase.
                        ESFanFuncs.LoadFromDB(iCurMeasureID, Working2013)
                        ESFanFuncs.CalculateResults()
                        ' This calculator exposes its results through _results rather than a
                        ' Results member.
                        Me.SavingsRes = ESFanFuncs._results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.MEASURE_TYPE_ES_CDA_SYSTEM
                    Dim SavingsRes2 As New CalcResults.CALC_RESULTS2
                    SavingsRes2.LoadMeasureResults(iCurMeasureID, WorkingDatabase)
                    Me.SavingsRes2 = SavingsRes2
                    SaveResults2()

                Case GlobalVars.MeasureType.MEASURE_TYPE_CHILLER_TOWER_ENH
                    Dim SavingsRes2 As New CalcResults.CALC_RESULTS2
                    SavingsRes2.LoadMeasureResults(iCurMeasureID, WorkingDatabase)
                    Me.SavingsRes2 = SavingsRes2
                    SaveResults2()

                Case GlobalVars.MeasureType.MEASURE_TYPE_ES_VFD
                    Dim SavingsRes2 As New CalcResults.CALC_RESULTS2
                    SavingsRes2.LoadMeasureResults(iCurMeasureID, WorkingDatabase)
                    Me.SavingsRes2 = SavingsRes2
                    SaveResults2()

                Case GlobalVars.MeasureType.MEASURE_TYPE_ES_CIP_SYSTEM
                    Dim SavingsRes2 As New CalcResults.CALC_RESULTS2
                    SavingsRes2.LoadMeasureResults(iCurMeasureID, WorkingDatabase)
                    Me.SavingsRes2 = SavingsRes2
                    SaveResults2()

                Case GlobalVars.MeasureType.TYPE_INJ_MOLD
                    Dim CMInjMsr As New modCMInjMolder.InjectionMolderMeasure
                    If Not CMInjMsr Is Nothing Then
                        CMInjMsr.LoadFromDB(iCurMeasureID, Working2013)
                        CMInjMsr.CalcSavings()
                        Me.SavingsRes = CMInjMsr.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                ' Motor results are CALC_RESULTS2. They are written once with SaveMeasureResults
                ' on WorkingDatabase and then again through SaveResults2 with the payment basis.
                ' No bonus category lookup is done for this type.
                Case GlobalVars.MeasureType.TYPE_MOTOR
                    Dim CMMotorMsr As New CMMotorMeasure
                    If Not CMMotorMsr Is Nothing Then
                        CMMotorMsr.LoadData(iCurMeasureID)
                        CMMotorMsr.CalcSavings()
                        Me.SavingsRes2 = CMMotorMsr.Results
                        Me.SavingsRes2.SaveMeasureResults(iCurMeasureID, WorkingDatabase)
                        SaveResults2()
                    End If

                ' Lighting uses SaveResultsIE, whose payment basis credits interactive kWh
                ' savings.
                Case GlobalVars.MeasureType.TYPE_LIGHTING
                    Dim LightMsr As New LightingMeasure
                    LightMsr.LoadFromDatabase(iCurMeasureID, Working2013)
                    LightMsr.CalcSavings()
                    Me.SavingsRes = LightMsr.Results
                    Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                    SaveResultsIE()


                ' Lighting controls are saved through SaveResultsIE in the same way as lighting.
                Case GlobalVars.MeasureType.TYPE_LIGHTING_CONTROL
                    Dim LightMsr As New LightingControlsMeasure
                    LightMsr.LoadFromDatabase(iCurMeasureID, Working2013)
                    LightMsr.CalcSavings()
                    Me.SavingsRes = LightMsr.Results
                    Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                    SaveResultsIE()

                Case GlobalVars.MeasureType.MEASURE_TYPE_WATER_HEATER
                    Dim SavingsRes2 As New CalcResults.CALC_RESULTS2
                    SavingsRes2.LoadMeasureResults(iCurMeasureID, WorkingDatabase)
                    Me.SavingsRes2 = SavingsRes2
                    SaveResults2()

                ' Boiler results are CALC_RESULTS2 and saved through SaveResults2 without a
                ' Measure-table bonus category lookup.
                Case GlobalVars.MeasureType.TYPE_BOILER
                    Dim BoilerMsr As New BoilerMeasure
                    If Not BoilerMsr Is Nothing Then
                        BoilerMsr.LoadFromDatabase(iCurMeasureID, Working2013)
                        BoilerMsr.CalcSavings()
                        Me.SavingsRes2 = BoilerMsr.Results
                        Me.SaveResults2()
                    End If

                ' Wet cleaning follows the boiler pattern: CALC_RESULTS2 results and no bonus
                ' category lookup.
                Case GlobalVars.MeasureType.TYPE_WET_CLEANING
                    Dim WetCleaningMsr As New WetCleaningMeasure
                    If Not WetCleaningMsr Is Nothing Then
                        WetCleaningMsr.LoadFromDatabase(iCurMeasureID, WorkingDatabase)
                        WetCleaningMsr.CalcSavings()
                        Me.SavingsRes2 = WetCleaningMsr.Results
                        Me.SaveResults2()
                    End If

                Case GlobalVars.MeasureType.TYPE_PULSE_COOLING
                    Dim PCDFuncs As New PCDMeasure
                    If Not PCDFuncs Is Nothing Then
                        PCDFuncs.LoadFromDatabase(iCurMeasureID, Working2013)
                        PCDFuncs.CalcSavings()
                        Me.SavingsRes = PCDFuncs.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.TYPE_PUMPING_SYSTEM
                    Dim PumpFuncs As New PumpSystemMeasure
                    If Not PumpFuncs Is Nothing Then
                        PumpFuncs.LoadFromDB(Me.iCurMeasureID, Working2013)
                        PumpFuncs.CalcSavings()
                        Me.SavingsRes = PumpFuncs.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.TYPE_PUMP_OFF_CONTROL
                    Dim POCFuncs As New PumpOffControllerFuncs.POCMeasure
                    If Not POCFuncs Is Nothing Then
                        POCFuncs.LoadFromDatabase(iCurMeasureID, Working2013)
                        POCFuncs.CalcSavings()
                        Me.SavingsRes = POCFuncs.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.TYPE_RAPID_CLOSE_DOORS
                    Dim RCDoorFuncs As New RCDoorsMeasure.RapidCloseDoorMeasure
                    If Not RCDoorFuncs Is Nothing Then
                        RCDoorFuncs.LoadFromDB(iCurMeasureID, Working2013)
                        ' This calculator takes the measure ID again in CalcSavings as well as in
                        ' LoadFromDB.
                        RCDoorFuncs.CalcSavings(iCurMeasureID)
                        Me.SavingsRes = RCDoorFuncs.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.TYPE_REFRIGERATED_TANK
                    Dim TankinMsr As New TankinsMeasureFuncs.TankinsMeasure
                    If Not TankinMsr Is Nothing Then
                        ' This loader takes only the measure ID, with no database argument.
                        TankinMsr.LoadFromDatabase(iCurMeasureID)
                        TankinMsr.CalcSavings(iCurMeasureID)
                        Me.SavingsRes = TankinMsr.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.TYPE_STEAM_TRAP
                    Dim SteamTrapFuncs As New SteamTrapMeasureFuncs.SteamTrapMeasure
                    If Not SteamTrapFuncs Is Nothing Then
                        SteamTrapFuncs.LoadFromDatabase(iCurMeasureID)
                        ' CalculateResults receives the global GlobalVars.iCurCalcMeasure, not
                        ' this object's iCurMeasureID field.
                        SteamTrapFuncs.CalculateResults(GlobalVars.iCurCalcMeasure)
                        Me.SavingsRes = SteamTrapFuncs.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.TYPE_DRIP_IRRIGATION
                    Dim DripFuncs As New DripIrrigationMeasure
                    If Not DripFuncs Is Nothing Then
                        DripFuncs.LoadDripMeasureInfo(iCurMeasureID, Working2013)
                        DripFuncs.CalcSavings(iCurMeasureID)
                        Me.SavingsRes = DripFuncs.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.TYPE_THERMAL_OXIDIZER
                    Dim toFuncs As New ThermalOxidizerMeasure
                    If Not toFuncs Is Nothing Then
                        toFuncs.LoadFromDatabase(iCurMeasureID, Working2013)
                        toFuncs.CalcSavings()
                        Me.SavingsRes = toFuncs.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.MEASURE_TYPE_CUSTOM2CUSTOM
                    Dim SavingsRes2 As New CalcResults.CALC_RESULTS2
                    SavingsRes2.LoadMeasureResults(iCurMeasureID, WorkingDatabase)
                    Me.SavingsRes2 = SavingsRes2
                    SaveResults2()

                Case GlobalVars.MeasureType.MEASURE_TYPE_CUSTOM_IE
                    Dim SavingsRes2 As New CalcResults.CALC_RESULTS2
                    SavingsRes2.LoadMeasureResults(iCurMeasureID, WorkingDatabase)
                    Me.SavingsRes2 = SavingsRes2
                    SaveResults2()

                Case GlobalVars.MeasureType.TYPE_PVSD
                    Dim PVSDFuncs As New PVSDMeasure
                    If Not PVSDFuncs Is Nothing Then
                        PVSDFuncs.LoadFromDatabase(iCurMeasureID, Working2013)
                        PVSDFuncs.CalcSavings()
                        ' The PVSD calculator exposes its results as SavingsRes instead of
                        ' Results.
                        Me.SavingsRes = PVSDFuncs.SavingsRes
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If

                Case GlobalVars.MeasureType.MEASURE_TYPE_WORKPLACE_SEQUENCING
                    Dim SavingsRes2 As New CalcResults.CALC_RESULTS2
                    SavingsRes2.LoadMeasureResults(iCurMeasureID, WorkingDatabase)
                    Me.SavingsRes2 = SavingsRes2
                    SaveResults2()

                Case GlobalVars.MeasureType.TYPE_WASTEWATER_RETRO
                    Dim WasteWaterFuncs As New WasteWaterMeasure
                    If Not WasteWaterFuncs Is Nothing Then
                        ' The waste water loader is given a newly created, empty WasteWaterInfo
                        ' together with the measure ID.
                        WasteWaterFuncs.LoadFromDatabase(iCurMeasureID, New WasteWaterMeasure.WasteWaterInfo)
                        WasteWaterFuncs.CalcSavings(iCurMeasureID)
                        Me.SavingsRes = WasteWaterFuncs.Results
                        Me.SavingsRes.iMeasureBonusCategoryID = DatabaseFuncs.LookupIntegerField("MeasureBonusCategoryID", "Measure", "ID=" & CStr(iCurMeasureID), -1, WorkingDatabase)
                        SaveResults()
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Saves CALC_RESULTS with a payment basis equal to the kWh rate times (kWh used for payment
    ''' minus proposed kWh), plus the therm rate times the therm difference floored at 0. Example:
    ''' kWh rate 0.10, baseline 1000 kWh and proposed 600 kWh gives 40. With a therm rate of 1.0,
    ''' baseline 50 and proposed 70, the therm term is Max(-20, 0) = 0, so the basis is 40. The kWh
    ''' term is not floored, so it goes negative when proposed kWh exceeds the baseline.
    ''' </summary>
    Private Sub SaveResults()
        Dim PreviouslyCalculatedBaselineIsStd As Boolean, HasDualBaseline As Boolean
        ' Despite its name, this flag is the MeasureType table's IsPossibleDualBaseline column for
        ' the measure's type.
        PreviouslyCalculatedBaselineIsStd = DatabaseFuncs.LookupBooleanField("IsPossibleDualBaseline", "MeasureType", "ID=" & DatabaseFuncs.LookupMeasureType(Me.iCurMeasureID))
        ' Per-measure flag from the Measure row.
        HasDualBaseline = DatabaseFuncs.LookupBooleanField("HasDualBaseline", "Measure", "ID=" & Me.iCurMeasureID)
        Dim dElecIncRate As Double
        Dim dTherIncentiveRate As Double
        Dim dElecUsageForPayment As Double
        Dim dGasUsageForPayment As Double

        'Decide if gas or electric based on the end use type of the measure type
        If Utils.MeasureTypeToEndUseType(MeasType) = GlobalVars.EndUseType.GAS Then
            ' For gas end-use types, the therm rate is the measure's own rate and the kWh rate is
            ' the type-level rate of TYPE_OTHER_OTHER.
            dElecIncRate = IncentiveFuncs.getMeasureTypeIncentiveRate(MeasureType.TYPE_OTHER_OTHER) 'use the measure type incentive rate not the measure incentive
            dTherIncentiveRate = IncentiveFuncs.getMeasureIncentiveRate(Me.iCurMeasureID)
        Else
            ' For every other end-use type it is reversed: the kWh rate is the measure's own rate
            ' and the therm rate is the type-level rate of TYPE_BOILER.
            dElecIncRate = IncentiveFuncs.getMeasureIncentiveRate(Me.iCurMeasureID)
            dTherIncentiveRate = IncentiveFuncs.getMeasureTypeIncentiveRate(MeasureType.TYPE_BOILER) 'use the measure type incentive rate not the measure
        End If


        '========================================
        'If PreviouslyCalculatedBaselineIsStd is true then savings were calculated with the standard CCT results  and 
        'and we are no longer supporting the % limiter calculations.
        dElecUsageForPayment = IIf(PreviouslyCalculatedBaselineIsStd = True AndAlso HasDualBaseline = False, SavingsRes.dStandardKWH, SavingsRes.dBaselineKWH)
        ' Standard kWh and therms are used only when the type allows a dual baseline and the
        ' measure has none; in every other flag combination the baseline figures are used.
        ' Example: IsPossibleDualBaseline True with HasDualBaseline True gives the baseline
        ' figures.
        dGasUsageForPayment = IIf(PreviouslyCalculatedBaselineIsStd = True AndAlso HasDualBaseline = False, SavingsRes.dStandardTherms, SavingsRes.dBaselineTherms)

        'Send the proper kwh paymentbasis value
        DatabaseFuncs.SaveMeasureResults(iCurMeasureID, SavingsRes, (dElecIncRate * (dElecUsageForPayment - SavingsRes.dProposedKWH)) + (dTherIncentiveRate * Math.Max(dGasUsageForPayment - SavingsRes.dProposedTherms, 0.0)))
    End Sub
    ''' <summary>
    ''' Mirrors SaveResults, but reads the CALC_RESULTS2 properties and writes through
    ''' SaveMeasureResults2. Any change to the rate or baseline rules has to be made in both
    ''' routines to keep them matching.
    ''' </summary>
    Private Sub SaveResults2()
        Dim PreviouslyCalculatedBaselineIsStd As Boolean, HasDualBaseline As Boolean
        PreviouslyCalculatedBaselineIsStd = DatabaseFuncs.LookupBooleanField("IsPossibleDualBaseline", "MeasureType", "ID=" & DatabaseFuncs.LookupMeasureType(Me.iCurMeasureID))
        HasDualBaseline = DatabaseFuncs.LookupBooleanField("HasDualBaseline", "Measure", "ID=" & Me.iCurMeasureID)
        Dim dElecIncRate As Double
        Dim dTherIncentiveRate As Double
        Dim dElecUsageForPayment As Double
        Dim dGasUsageForPayment As Double

        'Decide if gas or electric based on the end use type of the measure type
        If Utils.MeasureTypeToEndUseType(MeasType) = GlobalVars.EndUseType.GAS Then
            ' Gas end use: the measure's own rate goes to therms and the TYPE_OTHER_OTHER type
            ' rate goes to kWh, as in SaveResults.
            dElecIncRate = IncentiveFuncs.getMeasureTypeIncentiveRate(MeasureType.TYPE_OTHER_OTHER) 'use the measure type incentive rate not the measure incentive
            dTherIncentiveRate = IncentiveFuncs.getMeasureIncentiveRate(Me.iCurMeasureID)
        Else
            ' Electric end use: the measure's own rate goes to kWh and the TYPE_BOILER type rate
            ' goes to therms.
            dElecIncRate = IncentiveFuncs.getMeasureIncentiveRate(Me.iCurMeasureID)
            dTherIncentiveRate = IncentiveFuncs.getMeasureTypeIncentiveRate(MeasureType.TYPE_BOILER) 'use the measure type incentive rate not the measure
        End If


        '========================================
        'If PreviouslyCalculatedBaselineIsStd is true then savings were calculated with the standard CCT results  and 
        'and we are no longer supporting the % limiter calculations.
        dElecUsageForPayment = IIf(PreviouslyCalculatedBaselineIsStd = True AndAlso HasDualBaseline = False, SavingsRes2.StandardKWH, SavingsRes2.BaselineKWH)
        ' Same selection as in SaveResults: the Standard values are used only when the type flag
        ' is True and HasDualBaseline is False.
        dGasUsageForPayment = IIf(PreviouslyCalculatedBaselineIsStd = True AndAlso HasDualBaseline = False, SavingsRes2.StandardTherms, SavingsRes2.BaselineTherms)

        'Send the proper kwh paymentbasis value
        DatabaseFuncs.SaveMeasureResults2(iCurMeasureID, SavingsRes2, (dElecIncRate * (dElecUsageForPayment - SavingsRes2.ProposedKWH)) + (dTherIncentiveRate * Math.Max(dGasUsageForPayment - SavingsRes2.ProposedTherms, 0.0)))
    End Sub

    ''' <summary>
    ''' This method saves results fo IE Lighting and IE Lighting Controls. 
    ''' </summary>
    Private Sub SaveResultsIE()

        ' There is no gas/electric split here. The kWh rate is always the measure's own rate, and
        ' the therm rate is the type-level rate for this measure's own type.
        Dim dElecIncRate As Double = IncentiveFuncs.getMeasureIncentiveRate(Me.iCurMeasureID)
        Dim dTherIncentiveRate As Double = IncentiveFuncs.getMeasureTypeIncentiveRate(Me.MeasType)

        '========================================
        'If PreviouslyCalculatedBaselineIsStd is true then savings were calculated with the standard CCT results  and 
        'and we are no longer supporting the % limiter calculations.
        Dim PreviouslyCalculatedBaselineIsStd As Boolean = DatabaseFuncs.LookupBooleanField("IsPossibleDualBaseline", "MeasureType", "ID=" & DatabaseFuncs.LookupMeasureType(Me.iCurMeasureID))
        ' The baseline choice follows the same rule as SaveResults, applied to SavingsRes.
        Dim HasDualBaseline As Boolean = DatabaseFuncs.LookupBooleanField("HasDualBaseline", "Measure", "ID=" & Me.iCurMeasureID)
        Dim dElecUsageForPayment As Double = IIf(PreviouslyCalculatedBaselineIsStd = True AndAlso HasDualBaseline = False, SavingsRes.dStandardKWH, SavingsRes.dBaselineKWH)
        Dim dGasUsageForPayment As Double = IIf(PreviouslyCalculatedBaselineIsStd = True AndAlso HasDualBaseline = False, SavingsRes.dStandardTherms, SavingsRes.dBaselineTherms)
        'Formula to account for baseline payment for interactive.
        Dim dPaymentBasis As Double = dElecIncRate * (dElecUsageForPayment - SavingsRes.dProposedKWH + Math.Min(SavingsRes.dProposedKWH, SavingsRes.dInteractiveKwh)) + _
                    (dTherIncentiveRate * (dGasUsageForPayment - SavingsRes.dProposedTherms))

        ' The interactive credit adds back Min(proposed kWh, interactive kWh), so the credit can
        ' never exceed the proposed kWh. Example: baseline 1000, proposed 600 and interactive 50
        ' gives 1000 - 600 + 50 = 450 kWh, or 45 at a rate of 0.10. With interactive at 800 the
        ' credit caps at 600, giving 1000 kWh. The therm term here is not floored at zero.
        DatabaseFuncs.SaveMeasureResults(Me.iCurMeasureID, SavingsRes, dPaymentBasis)

    End Sub
    ''' <summary>
    ''' Handles general measures. Usage is hours times load for the baseline and the proposed case,
    ''' and the dollars are the measure's own incentive rate times the usage difference. The result
    ''' fields are filled by load unit and saved with those dollars as the payment basis. Because it
    ''' bypasses SaveResults, the dual-baseline flags and the gas/electric rate split do not apply
    ''' here.
    ''' </summary>
    Public Sub UpdateGenSavings()
        Dim GenMsr As GenMeasureFuncs.GeneralMeasure
        GenMeasureFuncs.LoadGenMeasure(Me.iCurMeasureID, GenMsr)
        ' Example: 2000 baseline hours at 5 kW gives 10000; 2000 proposed hours at 3 kW gives
        ' 6000. At a rate of 0.08 the savings dollars come to 320.
        GenMsr.BaseUsage = GenMsr.BaseHourValue * GenMsr.BaseLoadValue
        GenMsr.PropUsage = GenMsr.PropHourValue * GenMsr.PropLoadValue


        Dim dIncentRate As Double = GenMsr.IncentiveRate
        ' Computed before the load-type check, so non-constant loads still pay on BaseUsage minus
        ' PropUsage even though their kWh fields are stored as zero below.
        Dim dSavingsDollars As Double = dIncentRate * (GenMsr.BaseUsage - GenMsr.PropUsage)
        ' Results are cleared before filling, so each branch below sets only the fields that apply
        ' to it.
        Utils.ClearCalcResults(SavingsRes)
        ' KW units fill the demand and kWh fields; any other unit is treated as therms.
        If GenMsr.LoadUnits = GenMeasureFuncs.LoadUnitEnum.KW Then
            SavingsRes.dBaselineKW = GenMsr.BaseLoadValue
            SavingsRes.dStandardKW = GenMsr.ISPBaseLoadValue    'The standard baseline is the ISP baseline value for General measure (KW).
            SavingsRes.dStandardKWH = GenMsr.ISPBaseUsage       'The Standard baseLine usage for a  general measures (KW)

            SavingsRes.dBaselineHourMod = GenMsr.BaseHourValue
            SavingsRes.dProposedKW = GenMsr.PropLoadValue
            SavingsRes.dProposedHourMod = GenMsr.PropHourValue
            ' Only constant loads store kWh usage. Other load types keep the kW and hour values
            ' but store 0 for the baseline and proposed kWh.
            If GenMsr.LoadType = GenMeasureFuncs.LoadTypeEnum.CONSTANT Then
                SavingsRes.dBaselineKWH = GenMsr.BaseUsage
                SavingsRes.dProposedKWH = GenMsr.PropUsage
            Else
                SavingsRes.dBaselineKWH = 0.0
                SavingsRes.dProposedKWH = 0.0
            End If
            SavingsRes.iMeasureBonusCategoryID = GenMsr.MeasureBonusCategoryID
        Else
            ' For therm units the usage goes into the therm fields, and the kW and Standard fields
            ' are left as cleared.
            SavingsRes.dBaselineTherms = GenMsr.BaseUsage
            SavingsRes.dBaselineHourMod = GenMsr.BaseHourValue
            SavingsRes.dProposedTherms = GenMsr.PropUsage
            SavingsRes.dProposedHourMod = GenMsr.PropHourValue
            SavingsRes.iMeasureBonusCategoryID = GenMsr.MeasureBonusCategoryID
        End If

        ' The savings dollars computed above are stored as the payment basis without any further
        ' adjustment.
        DatabaseFuncs.SaveMeasureResults(Me.iCurMeasureID, SavingsRes, dSavingsDollars)
    End Sub
End Class
