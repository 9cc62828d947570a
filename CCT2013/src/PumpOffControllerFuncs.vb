' Loads, saves and evaluates pump-off controller measures, each made of per-well line items stored
' in the PumpOffControllerMeasure and PumpOffControllerDetail tables through ADODB.
' POCMeasure.LoadFromDatabase fills its private measure through LoadPOCMeasure, and CalcSavings
' then passes each valid line item through the numbered equations: motor HP to average demand to
' baseline kWh, and volumetric efficiency to percentage runtime to post consumption and demand.
' The results are summed into Results. Line items are used from index 1, and index 0 is left empty
' by every loop here.
Imports ADODB

Module PumpOffControllerFuncs

    ''' <summary>
    ''' Holds one well's inputs; isValidMeasure decides whether it takes part in saving and in
    ''' CalcSavings.
    ''' </summary>
    Public Structure PumpOffControllerItem
        Public ProdWellID As String
        Public AvgDailyProd As Double
        Public AnnualHours As Short
        Public Diameter As Double
        Public StrokeLength As Double
        Public StrokesPerMinute As Double
        Public MotorHP As Double

        Public Sub Initialize()

        End Sub
    End Structure

    'USE each field to determine how manay pump ons
    Public Structure PumpOffControllerMeasure
        Public MeasType As GlobalVars.MeasureType
        Public WellsPerField As Short
        ''' <summary>
        ''' ReDim LineItems(n) makes n+1 slots, so wells occupy indexes 1 to WellsPerField.
        ''' </summary>
        <VBFixedArray(20)> Public LineItems() As PumpOffControllerItem

        Public Sub Initialize()
            WellsPerField = 20
            ReDim LineItems(WellsPerField)
        End Sub
    End Structure

    Public Enum M2POCReturn
        M2POC_OK = 0
        M2POC_CANCEL = 1
        M2POC_INVALID = 2
        M2POC_ERROR = 3
    End Enum

    'this gets called from both LoadMeasure and LoadDetails
    Public Sub LoadPOCMeasure(ByRef iID As Short, ByRef MeasureData As PumpOffControllerMeasure)
        Dim rs As Recordset
        Dim strSQL As String
        Dim iIndex As Short
        Dim iMeasType As Short
        iMeasType = LookupMeasureType(iID)
        ' Initialize and then Clear leave one blank well, so an ID with no header row loads as
        ' WellsPerField 1 and MeasType 0.
        MeasureData.Initialize()
        ClearPumpOffControllerMeasure(MeasureData)
        strSQL = "SELECT * FROM PumpOffControllerMeasure WHERE ID=" & iID
        rs = WorkingDatabase.Execute(strSQL)
        If Not rs.EOF Then
            MeasureData.WellsPerField = SafeCInt(rs.Fields("WellsPerField"))
            MeasureData.MeasType = SafeCInt(rs.Fields("MeasureTypeID"))
        End If
        rs.Close()
        ' ReDim without Preserve drops the cleared item and sizes the array to the loaded well
        ' count.
        ReDim MeasureData.LineItems(MeasureData.WellsPerField)
        ' Detail rows are read only for pump-off or general measure types; for any other type the
        ' ID's detail rows are deleted.
        If MeasureData.MeasType = GlobalVars.MeasureType.TYPE_PUMP_OFF_CONTROL Or MeasureData.MeasType = GlobalVars.MeasureType.TYPE_GENERAL Then
            '-----load the detail from the database
            strSQL = "SELECT * FROM PumpOffControllerDetail WHERE ID=" & iID & " ORDER BY LineItem"
            rs = WorkingDatabase.Execute(strSQL)
            Do While Not rs.EOF
                iIndex = rs.Fields("LineItem").Value
                ' Rows whose LineItem exceeds WellsPerField are skipped; with 3 wells, LineItem 5
                ' is ignored.
                If iIndex <= MeasureData.WellsPerField Then
                    MeasureData.LineItems(iIndex).ProdWellID = SafeCStr(rs.Fields("ProdWellID"))
                    MeasureData.LineItems(iIndex).AvgDailyProd = SafeCDbl(rs.Fields("AvgDailyProd"))
                    ' The HoursPerDay column fills AnnualHours, which is converted to Short.
                    MeasureData.LineItems(iIndex).AnnualHours = SafeCDbl(rs.Fields("HoursPerDay"))
                    MeasureData.LineItems(iIndex).Diameter = SafeCDbl(rs.Fields("Diameter"))
                    MeasureData.LineItems(iIndex).StrokeLength = SafeCDbl(rs.Fields("StrokeLength"))
                    MeasureData.LineItems(iIndex).StrokesPerMinute = SafeCDbl(rs.Fields("StrokesPerMinute"))
                    MeasureData.LineItems(iIndex).MotorHP = SafeCDbl(rs.Fields("MotorHP"))
                End If
                rs.MoveNext()
            Loop
            rs.Close()
        Else
            strSQL = "DELETE FROM PumpOffControllerDetail WHERE ID=" & iID
            WorkingDatabase.Execute(strSQL)
        End If
    End Sub

    'this gets called from SaveMeasure
    Public Sub SavePOCMeasure(ByRef iID As Short, ByRef MeasureData As PumpOffControllerMeasure)
        Dim rsMeasure As Recordset
        Dim strSQL As String
        Dim iDetID As Short, iLineNum As Short
        rsMeasure = New Recordset
        ' The header row is updated or inserted, and MeasureTypeID is always written as pump-off
        ' control whatever MeasType holds.
        strSQL = "SELECT * FROM PumpOffControllerMeasure WHERE ID=" & iID
        rsMeasure.Open(strSQL, WorkingDatabase, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If rsMeasure.EOF Then
            rsMeasure.AddNew()
            rsMeasure.Fields("ID").Value = iID
        End If
        rsMeasure.Fields("WellsPerField").Value = MeasureData.WellsPerField
        rsMeasure.Fields("MeasureTypeID").Value = GlobalVars.MeasureType.TYPE_PUMP_OFF_CONTROL

        rsMeasure.Update()
        rsMeasure.Close()
        ' Every detail row is deleted first, so each SELECT in the loop finds no row and each
        ' valid item is added new.
        strSQL = "DELETE FROM PumpOffControllerDetail WHERE ID=" & iID
        WorkingDatabase.Execute(strSQL)
        ' Saved rows are renumbered without gaps: if items 1 and 3 are valid and 2 is not, they
        ' are stored as LineItem 1 and 2.
        iLineNum = 1
        For iDetID = 1 To MeasureData.WellsPerField
            strSQL = "SELECT * FROM PumpOffControllerDetail WHERE ID=" & iID & " AND LineItem=" & iDetID
            ' The same Recordset object is reopened for each well after the previous Close.
            rsMeasure.Open(strSQL, WorkingDatabase, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If Not isValidMeasure(MeasureData.LineItems(iDetID)) Then
                If Not rsMeasure.EOF Then rsMeasure.Delete()
            Else
                If rsMeasure.EOF Then
                    rsMeasure.AddNew()
                    rsMeasure.Fields("ID").Value = iID
                    rsMeasure.Fields("LineItem").Value = iLineNum
                End If
                rsMeasure.Fields("ProdWellID").Value = MeasureData.LineItems(iDetID).ProdWellID
                rsMeasure.Fields("AvgDailyProd").Value = MeasureData.LineItems(iDetID).AvgDailyProd
                rsMeasure.Fields("HoursPerDay").Value = MeasureData.LineItems(iDetID).AnnualHours
                rsMeasure.Fields("Diameter").Value = MeasureData.LineItems(iDetID).Diameter
                rsMeasure.Fields("StrokeLength").Value = MeasureData.LineItems(iDetID).StrokeLength
                rsMeasure.Fields("StrokesPerMinute").Value = MeasureData.LineItems(iDetID).StrokesPerMinute
                rsMeasure.Fields("MotorHP").Value = MeasureData.LineItems(iDetID).MotorHP
                rsMeasure.Update()
                iLineNum = iLineNum + 1
            End If
            rsMeasure.Close()
        Next iDetID
    End Sub

    Public Sub ClearPumpOffControllerMeasure(ByRef Measure As PumpOffControllerMeasure)
        Dim i As Short
        ' Resets to a single well with every input zeroed, which isValidMeasure rejects.
        Measure.WellsPerField = 1
        ReDim Measure.LineItems(Measure.WellsPerField)
        For i = 1 To Measure.WellsPerField
            Measure.LineItems(i).ProdWellID = ""
            Measure.LineItems(i).AvgDailyProd = 0
            Measure.LineItems(i).AnnualHours = 0
            Measure.LineItems(i).Diameter = 0
            Measure.LineItems(i).StrokeLength = 0
            Measure.LineItems(i).StrokesPerMinute = 0
            Measure.LineItems(i).MotorHP = 0
        Next i
    End Sub

    Public Function isValidMeasure(ByRef Measure As PumpOffControllerItem) As Boolean
        ' All six numeric inputs must be above zero; ProdWellID is not checked, and
        ' non-short-circuit And evaluates every test.
        isValidMeasure = Measure.AvgDailyProd > 0 And Measure.AnnualHours > 0 And Measure.Diameter > 0 And Measure.StrokeLength > 0 And Measure.StrokesPerMinute > 0 And Measure.MotorHP > 0
    End Function

    Public Function GetAveragePowerDemand(ByRef MotorHP As Double) As Double
        ' For example, 10 HP gives 0.746 × 10 × 0.2 / 0.75 ≈ 1.989 kW.
        GetAveragePowerDemand = 0.746 * MotorHP * 0.2 / 0.75 ' eq 1
    End Function

    Public Function GetBaselineEnergyConsumption(ByRef AveragePowerDemand As Double, ByRef AnnualHours As Double) As Double
        ' Demand times hours; 1.989 kW over 8760 hours is about 17,426 kWh.
        GetBaselineEnergyConsumption = AveragePowerDemand * AnnualHours 'eq 2
    End Function

    Public Function GetPostEnergyConsumption(ByRef PercentageRuntime As Double, ByRef BaselineEnergyConsumption As Double) As Double
        Dim tmpPCT As Double
        ' Post consumption is a linear share of baseline; a runtime of 50 gives 20.76 + 45.35 =
        ' 66.11 percent of baseline.
        tmpPCT = 20.76 + 0.907 * PercentageRuntime ' eq 3
        GetPostEnergyConsumption = (tmpPCT / 100) * BaselineEnergyConsumption ' eq 4
    End Function

    Public Function GetPostPowerDemand(ByVal BaselineDemand As Double, ByVal BaselineUsage As Double, ByVal ProposedUsage As Double) As Double
        ' Adds 0.062 to the usage ratio; a ratio of 0.6611 gives 0.7231 times the baseline demand.
        ' A zero BaselineUsage would divide by zero, but CalcSavings only calls this for valid
        ' items.
        GetPostPowerDemand = (0.062 + ProposedUsage / BaselineUsage) * BaselineDemand ' eq 5
    End Function

    Public Function GetPercentageRuntime(ByRef VolumetricEfficiency As Double) As Double
        ' A volumetric efficiency of 50 gives 8.336 + 47.8 = 56.136 percent runtime.
        GetPercentageRuntime = 8.336 + 0.956 * VolumetricEfficiency 'eq 6
    End Function

    Public Function GetVolumetricEfficiency(ByRef Item As PumpOffControllerItem) As Double
        Dim ActualProduction As Double
        ' Computed production grows with the square of Diameter and linearly with StrokeLength and
        ' StrokesPerMinute; a zero in any of these would divide by zero below, and isValidMeasure
        ' rules that out in CalcSavings.
        ActualProduction = (Item.Diameter ^ 2) / 576 * 3.14 * (Item.StrokeLength / 12) * Item.StrokesPerMinute * 0.1780952380952381 * 1440 ' eq 7
        ' Percentage of computed production actually reached: AvgDailyProd equal to
        ' ActualProduction gives 100.
        GetVolumetricEfficiency = Item.AvgDailyProd / ActualProduction * 100 ' eq 8
    End Function

    <Serializable()> _
    Public Class POCMeasure
        ''' <summary>
        ''' Filled by LoadFromDatabase; CalcSavings reads it, so loading must come first.
        ''' </summary>
        Private CurInfo As PumpOffControllerMeasure
        Private fIncentRate As Double
        ''' <summary>
        ''' CalcSavings adds to this without resetting it, so repeated calls keep accumulating.
        ''' </summary>
        Private fTotalIncentive As Double
        <NonSerialized()> Public Results As CALC_RESULTS
        Sub LoadFromDatabase(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
            fIncentRate = getMeasureIncentiveRate(iMeasID)
            Call LoadPOCMeasure(iMeasID, CurInfo)
        End Sub

        Sub CalcSavings()
            '# first calculate demand and consumption
            '# see page 2 in the documentation
            Dim TotalKWHBaseline As Double, TotalHourModBaseline As Double, TotalKWBaseline As Double, TotalHourModProposed As Double, TotalKWProposed As Double, TotalKWHProposed As Double
            Dim il As Integer, AverageDemand As Double, AnnualUsage As Double, PostEnergyCons As Double, PostHourMod As Double, PostPowerDemand As Double, PercentageRuntime As Double
            Dim VolEff As Double
            Dim KWSavings As Double

            ' The baseline totals are not set here but start at zero as new locals on each call.
            TotalKWProposed = 0
            TotalKWHProposed = 0
            TotalHourModProposed = 0
            For il = 1 To CurInfo.WellsPerField
                If isValidMeasure(CurInfo.LineItems(il)) Then
                    AverageDemand = GetAveragePowerDemand(CurInfo.LineItems(il).MotorHP)
                    AnnualUsage = GetBaselineEnergyConsumption(AverageDemand, CurInfo.LineItems(il).AnnualHours)

                    VolEff = GetVolumetricEfficiency(CurInfo.LineItems(il))
                    PercentageRuntime = GetPercentageRuntime(VolEff)
                    PostEnergyCons = GetPostEnergyConsumption(PercentageRuntime, AnnualUsage)
                    ' Proposed hours are the runtime share of annual hours; 56.136 percent of 8760
                    ' is about 4917.5.
                    PostHourMod = PercentageRuntime * CurInfo.LineItems(il).AnnualHours / 100
                    ' Demand is computed from PostEnergyCons before the cap below, so the cap does
                    ' not change demand.
                    PostPowerDemand = GetPostPowerDemand(AverageDemand, AnnualUsage, PostEnergyCons)
                    ' Above 100 percent efficiency no energy saving is claimed, so proposed
                    ' consumption equals baseline.
                    If VolEff > 100 Then PostEnergyCons = AnnualUsage

                    TotalKWHBaseline = TotalKWHBaseline + AnnualUsage
                    TotalHourModBaseline = TotalHourModBaseline + CurInfo.LineItems(il).AnnualHours
                    TotalKWBaseline = TotalKWBaseline + AverageDemand
                    TotalKWHProposed = TotalKWHProposed + PostEnergyCons
                    TotalHourModProposed = TotalHourModProposed + PostHourMod
                    TotalKWProposed = TotalKWProposed + PostPowerDemand
                    ' This is a kWh difference, zero for capped wells, and it is priced at the
                    ' incentive rate.
                    KWSavings = AnnualUsage - PostEnergyCons
                    fTotalIncentive = fTotalIncentive + (KWSavings * fIncentRate)
                End If
            Next

            ' Hour and therm fields with no counterpart are zeroed, and the standard figures
            ' repeat the baseline totals.
            Results.dBaselineHourFL = 0
            Results.dBaselineHourMod = TotalHourModBaseline
            Results.dBaselineKW = TotalKWBaseline
            Results.dBaselineKWH = TotalKWHBaseline
            Results.dBaselineTherms = 0
            Results.dStandardKW = TotalKWBaseline
            Results.dStandardKWH = TotalKWHBaseline
            Results.dStandardTherms = 0
            Results.dProposedHourFL = 0
            Results.dProposedHourMod = TotalHourModProposed
            Results.dProposedKW = TotalKWProposed
            Results.dProposedKWH = TotalKWHProposed
            Results.dProposedTherms = 0
        End Sub
    End Class
End Module
