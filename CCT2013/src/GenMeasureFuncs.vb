' Computes and maintains general-measure data and project-wide recalculations, all through the
' shared ADO connection GlobalVars.WorkingDatabase. A general measure's incentive comes from
' loading its GeneralMeasure row with LoadGenMeasure and multiplying its usage reduction by a rate
' that getGenMeasureIncentiveRate looks up from the measure's program type and end use.
' getGenMeasureHighIncentive scans a project's measures for the largest such incentive.
' UpdateAllSavings walks every measure of a project and either passes it to a MeasureSavingsCalc
' instance through a reflected RecalcSavings call or refreshes its NPV, payback and IRR through
' ReCalcIrr, then recalculates the bonus summary. CheckAllProjectData collects the sections that
' have missing data and asks the user whether to continue, while ClearGenMeasure, LoadGenMeasure
' and SaveGenMeasure move the GeneralMeasure structure to and from its table, with Load always
' clearing first.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility


Module GenMeasureFuncs

    '=========================================================
    Function bIsGenMeasure(ByRef iMeasureID As Short) As Boolean
        ' True only when the type looked up for this measure equals TYPE_GENERAL; every other type
        ' gives False.
        bIsGenMeasure = DatabaseFuncs.LookupMeasureType(iMeasureID) = GlobalVars.MeasureType.TYPE_GENERAL
    End Function
    '=========================================================
    Function getGenMeasureIncentive(ByRef iMeasureID As Short) As Double
        Dim MyDetails As GeneralMeasure
        Dim dRate As Double

        ' The Boolean result is not checked. When no GeneralMeasure row exists, Details stays in
        ' the cleared state from ClearGenMeasure, so both usages are 0 and the incentive is 0
        ' whatever the rate.
        LoadGenMeasure(iMeasureID, MyDetails)
        ' EndUseId is passed ByRef, so getGenMeasureIncentiveRate overwrites MyDetails.EndUseId
        ' with the value from Utils.GetEndUseID before using it; the end use stored in the
        ' GeneralMeasure row does not drive the rate.
        dRate = getGenMeasureIncentiveRate(iMeasureID, MyDetails.EndUseId)
        ' Savings times rate. For example, BaseUsage 12000 and PropUsage 9000 at a rate of 0.09
        ' give 3000 * 0.09 = 270. A PropUsage above BaseUsage gives a negative result.
        getGenMeasureIncentive = (MyDetails.BaseUsage - MyDetails.PropUsage) * dRate
    End Function
    '===================================================================
    Public Function getGenMeasureIncentiveRate(ByRef iMeasureID As Short, ByRef EndUseId As Short, Optional ByVal bIncludeAdder As Boolean = False) As Double
        Dim iProgramType As Short
        Dim StrField As String
        Dim StrTable As String
        Dim StrCriteria As String
        Dim sFields As String

        ' The EndUseId passed in is ignored and replaced here; because the parameter is ByRef, the
        ' caller sees the new value afterwards.
        EndUseId = Utils.GetEndUseID(iMeasureID)

        StrField = "ProgramTypeID"
        StrTable = "Measure"
        StrCriteria = "ID=" & iMeasureID
        ' The measure's program type is the first key into the rate table.
        iProgramType = DatabaseFuncs.LookupIntegerField(StrField, StrTable, StrCriteria, 0, Nothing)

        ' Both branches use the same join and criteria. They differ only in the selected
        ' expression, which with the adder is the sum of Incentive and IncentiveAdder, aliased
        ' back to Incentive.
        If bIncludeAdder Then
            sFields = "(Incentive + IncentiveAdder) as Incentive"
            StrTable = " IncentiveRates, IncentiveProgram"
            ' StrField is reused as the WHERE text. It joins rates to programs and limits the rows
            ' to this program type, this end use and the global default incentive program, with
            ' the numbers concatenated straight into the SQL.
            StrField = "IncentiveRates.IncentiveProgramID = IncentiveProgram.ID and " & _
                "ProgramTypeID = " & iProgramType & _
                " and EndUseTypeID =" & EndUseId & _
                " and IncentiveProgram.ID=" & GlobalVars.iDefaultIncentiveProgram
            getGenMeasureIncentiveRate = DatabaseFuncs.LookupFloatField(sFields, StrTable, StrField, 0, Nothing)
        Else
            sFields = "Incentive"
            StrTable = " IncentiveRates, IncentiveProgram"
            StrField = "IncentiveRates.IncentiveProgramID = IncentiveProgram.ID and " & _
                "ProgramTypeID = " & iProgramType & _
                " and EndUseTypeID =" & EndUseId & _
                " and IncentiveProgram.ID=" & GlobalVars.iDefaultIncentiveProgram
            getGenMeasureIncentiveRate = DatabaseFuncs.LookupFloatField(sFields, StrTable, StrField, 0, Nothing)
        End If
    End Function
    '========================================================================
    Function getGenMeasureHighIncentive(ByRef iProjID As Short, Optional ByRef bLnSpcOnly As Boolean = True) As Double
        '-- this only considers General Measures (within projects made before 2012)
        Dim iMeas As Short
        Dim Rs As ADODB.Recordset
        Dim dIncent As Double
        Dim dHighest As Double
        Dim sSql As String

        ' With bLnSpcOnly set (its default) and the global project type anything other than
        ' PROJECT_LARGE, the function returns the Double default of 0 without querying. The test
        ' reads GlobalVars.iProjType, not the type of iProjID.
        If bLnSpcOnly AndAlso (GlobalVars.iProjType <> GlobalVars.ProjectType.PROJECT_LARGE) Then
            Exit Function
        End If
        '-- keep track of what general measures are in the project
        sSql = "SELECT m.* from Measure m, ProjectMeasure pm WHERE m.ID = pm.MeasureID and pm.ProjectID = " & iProjID
        ' Every measure linked to the project through ProjectMeasure, of any type.
        Rs = GlobalVars.WorkingDatabase.Execute(sSql)
        Do Until Rs.EOF
            iMeas = Rs.Fields("ID").Value
            ' The type is looked up again for each row. Each general measure then costs a
            ' LoadGenMeasure plus the program-type and rate lookups in getGenMeasureIncentiveRate.
            If bIsGenMeasure(iMeas) Then
                dIncent = getGenMeasureIncentive(iMeas)
                ' dHighest starts at 0, so only positive incentives register and a project without
                ' any returns 0. For example, incentives 150, 420 and 300 yield 420.
                If dIncent > dHighest Then dHighest = dIncent
            End If
            Rs.MoveNext()
        Loop
        Rs.Close()
        Rs = Nothing
        getGenMeasureHighIncentive = dHighest
    End Function
    '========================================================================
    Public Sub UpdateAllSavings(ByRef iProjID As Short)
        '- use this function when changing a globally used value on the Utility Rate form (BOTH FORMS)
        Dim Rs As ADODB.Recordset
        Dim sSql As String
        Dim frmSavings As MeasureSavingsCalc
        Dim iMeasureCounter As Short
        Dim eMeasType As GlobalVars.MeasureType
        Dim eCalcMeth As GlobalVars.CalcMethod
        Dim iCategory As Short
        Dim iMeasID As Short
        Dim dBaseKW As Double
        Dim dBaseKWH As Double
        Dim dBaseTherm As Double
        Dim dMeasIncentive As Double
        Dim dDEERIncentive As Double
        Dim iSiteNum As Short
        Dim bIncludePayback As Boolean
        Dim iSponsorID As Short

        Dim NewArgs() As Object


        sSql = "SELECT SponsorID, IncludePaybackCalc FROM Project WHERE ID = " & iProjID
        Rs = GlobalVars.WorkingDatabase.Execute(sSql)
        ' Assumes the Project row exists, since the fields are read without an EOF check.
        iSponsorID = Rs.Fields("SponsorID").Value
        ' Any nonzero IncludePaybackCalc value counts as True.
        bIncludePayback = IIf(Rs.Fields("IncludePaybackCalc").Value = 0, False, True)
        Rs.Close()
        Rs = Nothing
        sSql = "SELECT m.* FROM Measure m, ProjectMeasure pm WHERE m.ID=pm.MeasureID AND pm.ProjectID=" & iProjID
        Rs = GlobalVars.WorkingDatabase.Execute(sSql)
        iMeasureCounter = 0
        Do Until Rs.EOF
            '- increment counter
            iMeasureCounter = iMeasureCounter + 1
            '- init form to nothing
            frmSavings = Nothing
            '- get relevant project values
            eMeasType = Rs.Fields("MeasureTypeID").Value
            eCalcMeth = Rs.Fields("CalcMethodID").Value
            iSiteNum = Rs.Fields("SiteID").Value
            iMeasID = Rs.Fields("ID").Value
            dBaseKW = Rs.Fields("BaselineKW").Value
            dBaseKWH = Rs.Fields("BaselineKWh").Value
            dBaseTherm = Rs.Fields("BaselineTherm").Value
            dMeasIncentive = Rs.Fields("Incentive").Value
            dDEERIncentive = Rs.Fields("DEERIncentive").Value
            ' A missing or null category presumably reads as 0 through SafeCInt, which the next
            ' test treats as unassigned.
            iCategory = Utils.SafeCInt(Rs.Fields("MeasureBonusCategoryID"))

            ' A measure without a bonus category gets one assigned in the database. The local
            ' iCategory is not refreshed afterwards.
            If iCategory = 0 Then
                DatabaseFuncs.SetMeasureBonusCategory(iMeasID)
            End If

            ' A measure with any nonzero baseline kW, kWh or therm, or a nonzero stored incentive,
            ' gets no recalc object, so it can only reach ReCalcIrr below. The remaining branches
            ' decide by calculation method and then by measure type.
            If (dBaseKW <> 0 OrElse dBaseKWH <> 0 OrElse dBaseTherm <> 0) OrElse dMeasIncentive <> 0 Then
                frmSavings = Nothing
            ElseIf eCalcMeth = GlobalVars.CalcMethod.METHOD_CALC_SAVINGS Then
                '- special case for AC2
                If eMeasType = GlobalVars.MeasureType.TYPE_AIR_COMP Then
                    frmSavings = New MeasureSavingsCalc
                Else
                    frmSavings = New MeasureSavingsCalc
                End If
            ElseIf eCalcMeth = GlobalVars.CalcMethod.METHOD_MEASURED_SAVINGS Then
                ' A measured-savings measure whose type is not listed keeps the Nothing set at the
                ' top of the loop, so it also falls through to the payback branch.
                Select Case eMeasType
                    Case GlobalVars.MeasureType.TYPE_LIGHTING
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_LIGHTING_CONTROL
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_HVAC
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_VSD
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_BOILER
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_PVSD
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_INJ_MOLD
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_MOTOR
                        ' Both sides of the year test create the same class, so the project year
                        ' does not change the outcome for this type.
                        If GlobalVars.iProjectYear < 2004 Then
                            frmSavings = New MeasureSavingsCalc
                        Else
                            frmSavings = New MeasureSavingsCalc
                        End If
                    Case GlobalVars.MeasureType.TYPE_AIR_COMP
                        If GlobalVars.iProjectYear < 2004 Then
                            frmSavings = New MeasureSavingsCalc
                        Else
                            frmSavings = New MeasureSavingsCalc
                        End If
                    Case GlobalVars.MeasureType.TYPE_ECONO_CYCLE
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_DAIRY_PUMP
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_COOLROOF
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_CHILLER_VSD
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_DEMAND_CONTROL_VENT
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_GARAGE_CO_SENSOR
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_WET_CLEANING
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_PULSE_COOLING
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_DRIP_IRRIGATION
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_PUMP_OFF_CONTROL
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_WASTEWATER_RETRO
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_THERMAL_OXIDIZER
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_PROCESS_CHILLER
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_REFRIGERATED_TANK
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_COOLING_TOWER_VSD 'VSD added for Cooling Towers
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_RAPID_CLOSE_DOORS
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_SCE_PEAK_LIGHTING
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_STEAM_TRAP
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_LOW_SHGC_WINDOWS
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_PUMPING_SYSTEM
                        frmSavings = New MeasureSavingsCalc
                    Case GlobalVars.MeasureType.TYPE_FAN_SYSTEM
                        frmSavings = New MeasureSavingsCalc
                End Select
            ElseIf eCalcMeth = GlobalVars.CalcMethod.METHOD_PRESCRIBED Then
                frmSavings = New MeasureSavingsCalc
            ElseIf eCalcMeth = GlobalVars.CalcMethod.METHOD_NEW_CONSTR Or _
            eCalcMeth = GlobalVars.CalcMethod.METHOD_NEW_CONSTR_AService2 Or _
            eCalcMeth = GlobalVars.CalcMethod.METHOD_SBD Or _
            eCalcMeth = GlobalVars.CalcMethod.METHOD_ZNE Or _
            eCalcMeth = GlobalVars.CalcMethod.METHOD_DOE Then
                frmSavings = New MeasureSavingsCalc
            Else
                ' Every other calculation method also gets a recalc object.
                frmSavings = New MeasureSavingsCalc
            End If

            ' RecalcSavings is bound by name at run time, so renaming it or changing its
            ' parameters on MeasureSavingsCalc fails only when this line executes.
            If Not frmSavings Is Nothing Then
                ' Argument order matches the BonusSummary call after the loop: project, sponsor,
                ' site, measure, then True.
                NewArgs = New Object() {iProjID, iSponsorID, iSiteNum, iMeasID, True}
                ' Every measure chosen above is recalculated by MeasureSavingsCalc, by its method
                ' and type.
                frmSavings.GetType.InvokeMember("RecalcSavings", _
                    Reflection.BindingFlags.Instance Or _
                    Reflection.BindingFlags.Public Or _
                    Reflection.BindingFlags.InvokeMethod, _
                    Nothing, frmSavings, _
                    NewArgs)
            ElseIf bIncludePayback Then
                ' Only measures left without a recalc object get their financials refreshed, and
                ' only when the project includes the payback calculation.
                ReCalcIrr(iMeasID, iProjID, dDEERIncentive)
            End If
            Rs.MoveNext()
        Loop
        Rs.Close()
        Rs = Nothing
        ' Runs once after the loop, with iSiteNum and iMeasID still holding the last measure's
        ' values. For a project with no measures, both are still 0.
        BonusSummary.DefInstance.RecalcSavings(iProjID, iSponsorID, iSiteNum, iMeasID, True)

    End Sub
    '========================================================================
    Private Sub ReCalcIrr(ByRef iMeasID As Short, ByRef iProjID As Short, ByRef fDEERIncent As Double)
        Dim dIncent As Double
        Dim fCost As Double
        Dim iLife As Short
        Dim dSavedKWH As Double
        Dim fSalvageValueExisting As Double
        Dim fSalvageValueProposed As Double
        Dim Rs As ADODB.Recordset
        Dim iCustType As Short
        Dim dDiscountRate As Double
        Dim dUtilRate As Double

        ' If the Project row is missing, customer type, discount rate and utility rate all stay 0.
        Rs = GlobalVars.WorkingDatabase.Execute("SELECT CustomerType, DiscountRate, UtilityRate FROM Project WHERE ID = " & iProjID)
        If Not Rs.EOF Then
            iCustType = Rs.Fields("CustomerType").Value
            dDiscountRate = Rs.Fields("DiscountRate").Value
            dUtilRate = Rs.Fields("UtilityRate").Value
        End If
        Rs.Close()
        Rs = Nothing
        ' Likewise, a missing Measure row leaves savings, incentive, cost, life and both salvage
        ' values at 0.
        Rs = GlobalVars.WorkingDatabase.Execute("SELECT SavedKWh, Incentive, Cost, Life, SalvageValueExisting, SalvageValueProposed FROM " & _
        "Measure WHERE ID= " & iMeasID)

        If Not Rs.EOF Then
            dSavedKWH = Rs.Fields("SavedKWh").Value
            dIncent = Rs.Fields("Incentive").Value
            fCost = Rs.Fields("Cost").Value
            iLife = Rs.Fields("Life").Value
            fSalvageValueExisting = Rs.Fields("SalvageValueExisting").Value
            fSalvageValueProposed = Rs.Fields("SalvageValueProposed").Value
        End If
        Rs.Close()
        Rs = Nothing

        ' myIrr leaves its results in ReportFuncs.npv, pBP and myIrrRes, which are read below, so
        ' this call must come first. Customer type 2 passes False as the eighth argument; any
        ' other type passes True.
        ReportFuncs.myIrr(fCost, dSavedKWH, iLife, fSalvageValueExisting, fSalvageValueProposed, dUtilRate, dIncent, CBool(IIf(iCustType = 2, False, True)), dDiscountRate, fDEERIncent)

        Rs = New ADODB.Recordset
        ' The row is reopened with a dynamic cursor and a pessimistic lock so it can be edited in
        ' place; the earlier Execute recordsets are only read.
        Rs.Open("SELECT * FROM Measure WHERE ID=" & iMeasID, GlobalVars.WorkingDatabase, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        If Not Rs.EOF Then
            Rs.Fields("NetPresentValue").Value = ReportFuncs.npv
            Rs.Fields("PaybackPeriod").Value = ReportFuncs.pBP
            ' IRR is stored as a percentage, so a result of 0.125 becomes 12.5.
            Rs.Fields("InternalRateofReturn").Value = ReportFuncs.myIrrRes * 100

            Rs.Update()
        End If
        Rs.Close()
    End Sub
    '========================================================================
    Public Function CheckAllProjectData(ByRef iProjID As Short) As MsgBoxResult
        Dim sMissing As String
        Dim sPrjCaption As String
        Dim ans As Microsoft.VisualBasic.MsgBoxResult
        Dim iCounter As Short
        Dim Rs As ADODB.Recordset
        Dim iSponsorID As Short
        Dim iCustID As Integer
        Dim iPayeeID As Integer
        Dim iSiteID As Integer
        Dim iMeasID As Integer

        '-- get project cust info
        Rs = GlobalVars.WorkingDatabase.Execute("SELECT SponsorID FROM Project WHERE ID = " & iProjID)
        ' Assumes the Project row exists, since SponsorID is read without an EOF check.
        iSponsorID = Rs.Fields("SponsorID").Value
        Rs.Close()
        Rs = Nothing

        ' Yes is the default answer, so a project with no missing data returns Yes without showing
        ' any dialog.
        ans = MsgBoxResult.Yes
        sPrjCaption = ""
        '- begin tracking missing data
        '- project form
        sMissing = DatabaseFuncs.GetMissingData(iProjID, GlobalVars.FormType.FORM_PROJECT)
        If sMissing <> "" Then
            ' Each incomplete section becomes a new line indented by a tab.
            sPrjCaption = sPrjCaption & vbCrLf & Chr(9) & "Project Information"
        End If
        '- sponsor form
        sMissing = DatabaseFuncs.GetMissingData(iSponsorID, GlobalVars.FormType.FORM_SPONSOR)
        If sMissing <> "" Then
            sPrjCaption = sPrjCaption & vbCrLf & Chr(9) & "Sponsor Information"
        End If
        '- customer form
        '- find all project customers
        Rs = GlobalVars.WorkingDatabase.Execute("SELECT CustomerID FROM ProjectCustomer WHERE ProjectID=" & iProjID)
        iCounter = 0
        Do Until Rs.EOF
            iCounter = iCounter + 1
            iCustID = Rs.Fields("CustomerID").Value

            sMissing = DatabaseFuncs.GetMissingData(iCustID, GlobalVars.FormType.FORM_CUSTOMER)
            If sMissing <> "" Then
                ' Customers are numbered only for projects below the year threshold. Later
                ' projects add the same unnumbered caption once for each incomplete customer.
                If GlobalVars.iProjectYear < 2004 Then
                    sPrjCaption = sPrjCaption & vbCrLf & Chr(9) & "Customer #" & iCounter & " Information"
                Else
                    sPrjCaption = sPrjCaption & vbCrLf & Chr(9) & "Customer Information"
                End If
            End If

            Rs.MoveNext()
        Loop
        Rs.Close()
        '- find all project 3rd party payees
        Rs = GlobalVars.WorkingDatabase.Execute("SELECT PayeeTypeID, PayeeID FROM Project WHERE ID=" & iProjID)
        iCounter = 0
        Do Until Rs.EOF
            iCounter = iCounter + 1
            '- only count 3rd party customers here (to determine form name)
            If Rs.Fields("PayeeTypeID").Value = 2 Then
                iPayeeID = Rs.Fields("PayeeID").Value

                sMissing = DatabaseFuncs.GetMissingData(iPayeeID, GlobalVars.FormType.FORM_PAYEE)
                If sMissing <> "" Then
                    sPrjCaption = sPrjCaption & vbCrLf & Chr(9) & "Third Party Payee Information"
                End If
            End If

            Rs.MoveNext()
        Loop
        Rs.Close()

        '- find all project sites
        Rs = GlobalVars.WorkingDatabase.Execute("SELECT SiteID FROM ProjectSite WHERE ProjectID=" & iProjID)
        iCounter = 0
        Do Until Rs.EOF
            iCounter = iCounter + 1
            iSiteID = Rs.Fields("SiteID").Value

            sMissing = DatabaseFuncs.GetMissingData(iSiteID, GlobalVars.FormType.FORM_SITE)
            If sMissing.ToString <> "" Then
                ' Numbering follows recordset order: the second site returned is "Site #2"
                ' whatever its SiteID. Measures below are numbered the same way.
                sPrjCaption = sPrjCaption & vbCrLf & Chr(9) & "Site #" & iCounter & " Information"
            End If

            Rs.MoveNext()
        Loop
        Rs.Close()

        '- find all project measures
        Rs = GlobalVars.WorkingDatabase.Execute("SELECT MeasureID FROM ProjectMeasure WHERE ProjectID=" & iProjID)
        iCounter = 0
        Do Until Rs.EOF
            iCounter = iCounter + 1
            iMeasID = Rs.Fields("MeasureID").Value

            sMissing = DatabaseFuncs.GetMissingData(iMeasID, GlobalVars.FormType.FORM_MEASURE)
            If sMissing <> "" Then
                sPrjCaption = sPrjCaption & vbCrLf & Chr(9) & "Measure #" & iCounter & " Information"
            End If

            Rs.MoveNext()
        Loop
        Rs.Close()
        If sPrjCaption <> "" Then
            sMissing = "Data is incomplete in the following sections:"
            sMissing = sMissing & sPrjCaption
            sMissing = sMissing & vbCrLf & "If you continue, your application may be delayed or rejected. Would you like to continue anyway?"
            ' The answer is Yes or No from the user, after a list of every incomplete section
            ' under the heading.
            ans = MsgBox(sMissing, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "CCT2013")
        End If
        CheckAllProjectData = ans
    End Function
    '=========== GenMeasureStuff ==================================================
    Enum LoadTypeEnum
        CONSTANT = 0
        VARIABLE = 1
    End Enum

    Enum LoadUnitEnum
        KW = 0
        THERM_PER_HOUR = 1
    End Enum

    ''' <summary>
    ''' In-memory copy of one GeneralMeasure row. Each *Value field maps to the column without that
    ''' suffix, for example BaseLoadValue to BaseLoad.
    ''' </summary>
    Structure GeneralMeasure
        Dim LoadType As LoadTypeEnum
        Dim LoadUnits As LoadUnitEnum
        Dim EndUseId As Short
        Dim ProcessDescription As String
        Dim BaseLoadDescription As String
        Dim BaseLoadValue As Double
        Dim ISPBaseLoadDescription As String
        Dim ISPBaseLoadValue As Double
        Dim BaseHourDescription As String
        Dim BaseHourValue As Double
        Dim PropLoadDescription As String
        Dim PropLoadValue As Double
        Dim PropHourDescription As String
        Dim PropHourValue As Double
        Dim ISPBaseUsage As Double
        ''' <summary>
        ''' BaseUsage minus PropUsage is the saving that getGenMeasureIncentive multiplies by the
        ''' looked-up rate.
        ''' </summary>
        Dim BaseUsage As Double
        Dim PropUsage As Double
        ''' <summary>
        ''' IncentiveRate is loaded and saved, but getGenMeasureIncentive uses the rate from
        ''' getGenMeasureIncentiveRate, not this field.
        ''' </summary>
        Dim IncentiveRate As Double
        Dim MeasureBonusCategoryID As Short
    End Structure
    '---------------------------------------------------------------------
    Public Sub ClearGenMeasure(ByRef Details As GeneralMeasure)

        ' Resets every field to zero, an empty string or the first enum member. LoadGenMeasure
        ' relies on this so that a missing row yields these defaults.
        Details.LoadType = LoadTypeEnum.CONSTANT
        Details.LoadUnits = LoadUnitEnum.KW
        Details.EndUseId = 0
        Details.ProcessDescription = ""
        Details.BaseHourDescription = ""
        Details.BaseHourValue = 0
        Details.ISPBaseLoadDescription = ""
        Details.ISPBaseLoadValue = 0
        Details.ISPBaseUsage = 0
        Details.BaseLoadDescription = ""
        Details.BaseLoadValue = 0
        Details.BaseUsage = 0
        Details.PropHourDescription = ""
        Details.PropHourValue = 0
        Details.PropLoadDescription = ""
        Details.PropLoadValue = 0
        Details.PropUsage = 0
        Details.IncentiveRate = 0
        Details.MeasureBonusCategoryID = 0
    End Sub
    '---------------------------------------------------------------------
    Public Function LoadGenMeasure(ByRef iID As Short, ByRef Details As GeneralMeasure) As Boolean

        Dim StrSQL As String
        Dim Rs As ADODB.Recordset

        Call ClearGenMeasure(Details)

        StrSQL = "SELECT * FROM GeneralMeasure WHERE ID=" & iID
        Rs = GlobalVars.WorkingDatabase.Execute(StrSQL)

        ' No row: returns False and leaves Details cleared.
        If Rs.EOF Then
            LoadGenMeasure = False
        Else
            ' Descriptions are trimmed on the way in, which removes the trailing space that
            ' SaveGenMeasure appends.
            Details.LoadType = Utils.SafeCInt(Rs.Fields("LoadType"))
            Details.LoadUnits = Utils.SafeCInt(Rs.Fields("LoadUnits"))
            ' CShort raises an OverflowException if the stored value is outside the Short range.
            Details.EndUseId = CShort(Utils.SafeCInt(Rs.Fields("EndUseID")))
            Details.ProcessDescription = Trim(Utils.SafeCStr(Rs.Fields("ProcessDescription")))
            Details.BaseHourDescription = Trim(Utils.SafeCStr(Rs.Fields("BaseHourDescription")))
            Details.BaseHourValue = Utils.SafeCDbl(Rs.Fields("BaseHour"))
            Details.ISPBaseLoadDescription = Trim(Utils.SafeCStr(Rs.Fields("ISPBaseLoadDescription")))
            Details.ISPBaseLoadValue = Utils.SafeCDbl(Rs.Fields("ISPBaseLoad"))
            Details.ISPBaseUsage = Utils.SafeCDbl(Rs.Fields("ISPBaseUsage"))
            Details.BaseLoadDescription = Trim(Utils.SafeCStr(Rs.Fields("BaseLoadDescription")))
            Details.BaseLoadValue = Utils.SafeCDbl(Rs.Fields("BaseLoad"))
            Details.BaseUsage = Utils.SafeCDbl(Rs.Fields("BaseUsage"))
            Details.PropHourDescription = Trim(Utils.SafeCStr(Rs.Fields("PropHourDescription")))
            Details.PropHourValue = Utils.SafeCDbl(Rs.Fields("PropHour"))
            Details.PropLoadDescription = Trim(Utils.SafeCStr(Rs.Fields("PropLoadDescription")))
            Details.PropLoadValue = Utils.SafeCDbl(Rs.Fields("PropLoad"))
            Details.PropUsage = Utils.SafeCDbl(Rs.Fields("PropUsage"))
            Details.IncentiveRate = Utils.SafeCDbl(Rs.Fields("IncentiveRate"))
            Details.MeasureBonusCategoryID = CShort(Utils.SafeCInt(Rs.Fields("MeasureBonusCategoryID")))
            LoadGenMeasure = True
        End If
        Rs.Close()
    End Function
    '---------------------------------------------------------------------
    Public Sub SaveGenMeasure(ByRef iID As Short, ByRef Details As GeneralMeasure, Optional ByRef iScreenNum As Short = 0)

        'NOTE: THE iScreenNum PARAMETER ONLY APPLIES TO APPLICATIONS BEFORE 2010... IT WAS OBSOLETE AFTER THAT AND IT SHOULD ALWAYS BE "0".'
        Dim StrSQL As String
        Dim Rs As ADODB.Recordset

        StrSQL = "SELECT * FROM GeneralMeasure WHERE ID=" & iID
        Rs = New ADODB.Recordset
        ' A dynamic, pessimistically locked recordset lets the same call either edit the existing
        ' row or add a new one.
        Rs.Open(StrSQL, GlobalVars.WorkingDatabase, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)

        If Rs.EOF Then
            ' For a new row only ID is set here. The assignments below fill the rest, and any that
            ' iScreenNum skips are not written by this call.
            Rs.AddNew()
            Rs.Fields("ID").Value = iID
        End If
        '- remember case for etoolmod
        Rs.Fields("LoadUnits").Value = Details.LoadUnits
        ' A space is appended to each description. LoadGenMeasure trims it off, so a round trip
        ' returns the text without its own outer spaces.
        Rs.Fields("ProcessDescription").Value = Details.ProcessDescription & " "
        Rs.Fields("LoadType").Value = Details.LoadType
        Rs.Fields("EndUseID").Value = Details.EndUseId
        Rs.Fields("ISPBaseLoadDescription").Value = Details.ISPBaseLoadDescription & " "
        Rs.Fields("ISPBaseLoad").Value = Details.ISPBaseLoadValue
        Rs.Fields("ISPBaseUsage").Value = Details.ISPBaseUsage
        Rs.Fields("BaseLoadDescription").Value = Details.BaseLoadDescription & " "
        Rs.Fields("BaseLoad").Value = Details.BaseLoadValue
        Rs.Fields("BaseHourDescription").Value = Details.BaseHourDescription & " "
        Rs.Fields("BaseHour").Value = Details.BaseHourValue
        ' iScreenNum 1 writes only the baseline fields above. A value of 2 also writes the
        ' proposed fields, rate and bonus category, and any other value, including the default 0,
        ' writes both usages as well.
        If iScreenNum = 1 Then GoTo SaveToDB

        Rs.Fields("PropLoadDescription").Value = Details.PropLoadDescription & " "
        Rs.Fields("PropLoad").Value = Details.PropLoadValue
        Rs.Fields("PropHourDescription").Value = Details.PropHourDescription & " "
        Rs.Fields("PropHour").Value = Details.PropHourValue
        Rs.Fields("IncentiveRate").Value = Details.IncentiveRate
        Rs.Fields("MeasureBonusCategoryID").Value = Details.MeasureBonusCategoryID
        If iScreenNum = 2 Then GoTo SaveToDB
        Rs.Fields("BaseUsage").Value = Details.BaseUsage
        Rs.Fields("PropUsage").Value = Details.PropUsage
SaveToDB:
        ' Update commits whichever fields were set, whether or not a jump was taken.
        Rs.Update()
        Rs.Close()
    End Sub

End Module
