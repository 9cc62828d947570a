Option Strict Off
Option Explicit On

' The calculators of measure types whose input sheets and calculations are not part of this
' program. Each takes the results already stored for its measure and leaves them as they are,
' so recalculating such a measure saves its stored savings again with the payment basis.

Public Module StoredResults
    ''' <summary>The results stored on the measure's row.</summary>
    Public Function LoadStoredResults(ByVal iMeasID As Short) As CalcResults.CALC_RESULTS2
        ' The function's name serves as its result variable. A new results object is made and then
        ' filled from the measure's stored row through GlobalVars.WorkingDatabase. The classes
        ' below pass Integer IDs, which are narrowed to Short here, so an ID above 32,767 raises
        ' an overflow.
        LoadStoredResults = New CalcResults.CALC_RESULTS2
        LoadStoredResults.LoadMeasureResults(iMeasID, GlobalVars.WorkingDatabase)
    End Function
End Module

''' <summary>
''' Classes typed CALC_RESULTS keep only BaseResults of the loaded object. Classes typed
''' CALC_RESULTS2, such as CMMotorMeasure and WetCleaningMeasure, keep the whole object.
''' </summary>
Public Class COSensorMeasure
    Public Results As CalcResults.CALC_RESULTS
    ''' <summary>
    ''' Conn is not used: the results always come from the working database.
    ''' </summary>
    Public Sub LoadFromDatabase(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
        Results = LoadStoredResults(iMeasID).BaseResults
    End Sub
    ''' <summary>
    ''' CalcSavings does nothing, so Results afterwards is what the load stored. If it is called
    ''' before any load, Results stays at its default.
    ''' </summary>
    Public Sub CalcSavings()
    End Sub
End Class

Public Class AirCompressorMeasure
    Public Results As CalcResults.CALC_RESULTS
    Public Sub LoadFromDB(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
        Results = LoadStoredResults(iMeasID).BaseResults
    End Sub
    ''' <summary>
    ''' eInstallType has no effect: the stored results are the same for every install type.
    ''' </summary>
    Public Sub CalcSavings(ByVal eInstallType As GlobalVars.InstallType)
    End Sub
End Class

Public Class DCVMeasure
    Public Results As CalcResults.CALC_RESULTS
    Public Sub LoadFromDatabase(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
        Results = LoadStoredResults(iMeasID).BaseResults
    End Sub
    Public Sub CalcSavings()
    End Sub
End Class

Public Class FanSystemMeasure
    ''' <summary>
    ''' Unlike the other classes, this one names its field _results and its calculation
    ''' CalculateResults, so callers must use those names.
    ''' </summary>
    Public _results As CalcResults.CALC_RESULTS
    Public Sub LoadFromDB(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
        _results = LoadStoredResults(iMeasID).BaseResults
    End Sub
    Public Sub CalculateResults()
    End Sub
End Class

Public Class CMMotorMeasure
    Public Results As CalcResults.CALC_RESULTS2
    Public Sub LoadData(ByVal iMeasID As Integer)
        Results = LoadStoredResults(iMeasID)
    End Sub
    Public Sub CalcSavings()
    End Sub
End Class

Public Class WetCleaningMeasure
    Public Results As CalcResults.CALC_RESULTS2
    Public Sub LoadFromDatabase(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
        Results = LoadStoredResults(iMeasID)
    End Sub
    Public Sub CalcSavings()
    End Sub
End Class

Public Class DripIrrigationMeasure
    Public Results As CalcResults.CALC_RESULTS
    Public Sub LoadDripMeasureInfo(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
        Results = LoadStoredResults(iMeasID).BaseResults
    End Sub
    ''' <summary>
    ''' iMeasID is ignored; the results come from the earlier LoadDripMeasureInfo call.
    ''' </summary>
    Public Sub CalcSavings(ByVal iMeasID As Integer)
    End Sub
End Class

Public Class ThermalOxidizerMeasure
    Public Results As CalcResults.CALC_RESULTS
    Public Sub LoadFromDatabase(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
        Results = LoadStoredResults(iMeasID).BaseResults
    End Sub
    Public Sub CalcSavings()
    End Sub
End Class

Public Class WasteWaterMeasure
    Public Results As CalcResults.CALC_RESULTS
    ''' <summary>
    ''' WasteWaterInfo has no members, and the Info argument of LoadFromDatabase is ignored.
    ''' </summary>
    Public Class WasteWaterInfo
    End Class
    Public Sub LoadFromDatabase(ByVal iMeasID As Integer, ByVal Info As WasteWaterInfo)
        Results = LoadStoredResults(iMeasID).BaseResults
    End Sub
    Public Sub CalcSavings(ByVal iMeasID As Integer)
    End Sub
End Class

Public Module modCMInjMolder
    ''' <summary>
    ''' The class is nested in a module. Its name is promoted to the namespace, so callers can use
    ''' it without the module's name.
    ''' </summary>
    Public Class InjectionMolderMeasure
        Public Results As CalcResults.CALC_RESULTS
        Public Sub LoadFromDB(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
            Results = LoadStoredResults(iMeasID).BaseResults
        End Sub
        Public Sub CalcSavings()
        End Sub
    End Class
End Module

Public Module RCDoorsMeasure
    Public Class RapidCloseDoorMeasure
        Public Results As CalcResults.CALC_RESULTS
        Public Sub LoadFromDB(ByVal iMeasID As Integer, ByVal Conn As ADODB.Connection)
            Results = LoadStoredResults(iMeasID).BaseResults
        End Sub
        Public Sub CalcSavings(ByVal iMeasID As Integer)
        End Sub
    End Class
End Module

Public Module TankinsMeasureFuncs
    Public Class TankinsMeasure
        Public Results As CalcResults.CALC_RESULTS
        ''' <summary>
        ''' This load and SteamTrapMeasure's load take no connection.
        ''' </summary>
        Public Sub LoadFromDatabase(ByVal iMeasID As Integer)
            Results = LoadStoredResults(iMeasID).BaseResults
        End Sub
        Public Sub CalcSavings(ByVal iMeasID As Integer)
        End Sub
    End Class
End Module

Public Module SteamTrapMeasureFuncs
    Public Class SteamTrapMeasure
        Public Results As CalcResults.CALC_RESULTS
        Public Sub LoadFromDatabase(ByVal iMeasID As Integer)
            Results = LoadStoredResults(iMeasID).BaseResults
        End Sub
        ''' <summary>
        ''' Unlike the other calculations, this one takes the ID as Short. It is ignored like the
        ''' rest.
        ''' </summary>
        Public Sub CalculateResults(ByVal iMeasID As Short)
        End Sub
    End Class
End Module

Public Module modCSDairyPumps
    ''' <summary>
    ''' Stored holds the loaded results between LoadDairyPumpDetail and CalDairyPumpSavings.
    ''' </summary>
    Public Structure tDairyPumpInfo
        Dim Stored As CalcResults.CALC_RESULTS
    End Structure

    ''' <summary>
    ''' PumpInfo is passed ByRef so that the caller's structure receives Stored.
    ''' </summary>
    Public Sub LoadDairyPumpDetail(ByVal iMeasID As Short, ByRef PumpInfo As tDairyPumpInfo)
        PumpInfo.Stored = LoadStoredResults(iMeasID).BaseResults
    End Sub

    ''' <summary>
    ''' The load must come first. Otherwise Results takes the structure's default Stored.
    ''' </summary>
    Public Sub CalDairyPumpSavings(ByRef PumpInfo As tDairyPumpInfo, ByRef Results As CalcResults.CALC_RESULTS)
        Results = PumpInfo.Stored
    End Sub

    ''' <summary>The pumps have no detail of their own here, so nothing is written.</summary>
    Public Sub SaveDairyPumpDetail(ByVal iMeasID As Short, ByRef PumpInfo As tDairyPumpInfo)
    End Sub
End Module
