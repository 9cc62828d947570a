Option Strict Off
Option Explicit On

''' <summary>
''' Incentive rates of the default incentive program and program type, by end use.
''' </summary>
Public Module IncentiveFuncs

    ''' <summary>
    ''' The rate ($/kWh, or $/therm for gas) for the measure's end use and program type.
    ''' </summary>
    Public Function getMeasureIncentiveRate(ByVal iMeasID As Short) As Double
        Dim iEndUse As Short
        Return GenMeasureFuncs.getGenMeasureIncentiveRate(iMeasID, iEndUse)
    End Function

    ''' <summary>
    ''' The rate for the end use of a measure type, under the default program type.
    ''' </summary>
    Public Function getMeasureTypeIncentiveRate(ByVal iMeasType As Integer) As Double
        Return Utils.SafeCDbl(DatabaseFuncs.QueryValue("SELECT Incentive FROM IncentiveRates WHERE IncentiveProgramID = ? AND ProgramTypeID = ? AND EndUseTypeID = ?", 0, _
            GlobalVars.iDefaultIncentiveProgram, GlobalVars.iDefaultProgramType, Utils.MeasureTypeToEndUseType(iMeasType)))
    End Function

    ''' <summary>
    ''' The peak-demand rate ($/kW) for an end use, under the default program type.
    ''' </summary>
    Public Function getDemandIncentive(ByVal iEndUse As Integer) As Double
        Return Utils.SafeCDbl(DatabaseFuncs.QueryValue("SELECT DemandIncentive FROM IncentiveRates WHERE IncentiveProgramID = ? AND ProgramTypeID = ? AND EndUseTypeID = ?", 0, _
            GlobalVars.iDefaultIncentiveProgram, GlobalVars.iDefaultProgramType, iEndUse))
    End Function

    ''' <summary>
    ''' The project's electric rate ($/kWh).
    ''' </summary>
    Public Function getElectricRate(ByVal iProjID As Integer) As Double
        Return Utils.SafeCDbl(DatabaseFuncs.QueryValue("SELECT UtilityRate FROM Project WHERE ID = ?", 0, iProjID))
    End Function

    ''' <summary>
    ''' The interactive effects of a lighting change on the building's other systems, per unit of
    ''' lighting kWh saved, for the measure's type and a lamp type: (0) kW, (1) kWh, (2) therms.
    ''' All are 0 where the table has none.
    ''' </summary>
    Public Function GetInteractiveEffects(ByVal iMeasID As Integer, ByVal iLampType As Integer) As Double()
        Dim Factors(2) As Double
        Dim Rs As ADODB.Recordset = DatabaseFuncs.RunSQL("SELECT KWFactor, KWhFactor, ThermFactor FROM InteractiveEffects WHERE MeasureTypeID = ? AND LampTypeID = ?", _
            DatabaseFuncs.LookupMeasureType(iMeasID), iLampType)
        If Not Rs.EOF Then
            For i As Integer = 0 To 2
                Factors(i) = Utils.SafeCDbl(Rs.Fields(i))
            Next
        End If
        Rs.Close()
        Return Factors
    End Function

End Module
