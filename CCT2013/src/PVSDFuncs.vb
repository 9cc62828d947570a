Option Strict Off
Option Explicit On

''' <summary>
''' The motor data of a process VSD measure, by its detail ID, and the load profiles and
''' control-strategy power curves its calculation reads.
''' </summary>
Public Module PVSDFuncs

    Public Structure MotorInfo
        Dim fHP As Single
        ''' <summary>Full-load efficiency, percent.</summary>
        Dim fEfficiency As Single
    End Structure

    Public Structure MotorOpHours
        Dim fHoursPerDay As Single
        Dim fDaysPerYear As Single
        ''' <summary>Hours a year, from TotOperHrs.</summary>
        Dim fTotalsHrs As Single
    End Structure

    ''' <summary>
    ''' A three-phase reading of the motor at full flow and the power it gives.
    ''' </summary>
    Public Structure MotorResults
        Dim fAmps As Single
        Dim fVolts As Single
        Dim fPowerFactor As Single
        Dim fKW As Single
    End Structure

    Public Sub LoadMotorInfo(ByRef Info As MotorInfo, ByVal iDetailID As Short)
        Dim Rs As ADODB.Recordset = DatabaseFuncs.RunSQL("SELECT * FROM PVSDMotor WHERE DetailID = ?", iDetailID)
        Info = New MotorInfo
        If Not Rs.EOF Then
            Info.fHP = Utils.SafeCDbl(Rs.Fields("HP"))
            Info.fEfficiency = Utils.SafeCDbl(Rs.Fields("Efficiency"))
        End If
        Rs.Close()
    End Sub

    Public Sub LoadMotorOpHours(ByRef OpHours As MotorOpHours, ByVal iDetailID As Short)
        Dim Rs As ADODB.Recordset = DatabaseFuncs.RunSQL("SELECT * FROM PVSDMotorOpHours WHERE DetailID = ?", iDetailID)
        OpHours = New MotorOpHours
        If Not Rs.EOF Then
            OpHours.fHoursPerDay = Utils.SafeCDbl(Rs.Fields("HoursPerDay"))
            OpHours.fDaysPerYear = Utils.SafeCDbl(Rs.Fields("DaysPerYear"))
        End If
        Rs.Close()
    End Sub

    ''' <summary>
    ''' The reading, with its power: kW = √3 × volts × amps × power factor / 1000.
    ''' </summary>
    Public Sub LoadMotorResultInfo(ByRef Res As MotorResults, ByVal iDetailID As Short)
        Dim Rs As ADODB.Recordset = DatabaseFuncs.RunSQL("SELECT * FROM PVSDMotorResults WHERE DetailID = ?", iDetailID)
        Res = New MotorResults
        If Not Rs.EOF Then
            Res.fAmps = Utils.SafeCDbl(Rs.Fields("Amps"))
            Res.fVolts = Utils.SafeCDbl(Rs.Fields("Volts"))
            Res.fPowerFactor = Utils.SafeCDbl(Rs.Fields("PowerFactor"))
        End If
        Rs.Close()
        Res.fKW = Math.Sqrt(3) * Res.fVolts * Res.fAmps * Res.fPowerFactor / 1000
    End Sub

    ''' <summary>
    ''' The motor's hours a year: hours a day times days a year.
    ''' </summary>
    Public Sub TotOperHrs(ByRef OpHours As MotorOpHours)
        OpHours.fTotalsHrs = OpHours.fHoursPerDay * OpHours.fDaysPerYear
    End Sub

    ''' <summary>
    ''' The share of the hours (percent) spent at each of the 20 flow stages (5 % to 100 %) of a
    ''' load profile, in fPct(1) to fPct(20).
    ''' </summary>
    Public Sub LoadPercentages(ByRef fPct() As Single, ByVal iProfileID As Short)
        LoadStages(fPct, "SELECT Stage, Percentage FROM PVSDOpPercentage WHERE ID = ?", iProfileID)
    End Sub

    ''' <summary>
    ''' The power (fraction of full-flow power) a control strategy draws at each of the 20 flow
    ''' stages, in fEff(1) to fEff(20).
    ''' </summary>
    Public Sub LoadPVSDEffcy(ByRef fEff() As Single, ByVal iStrategy As Short)
        LoadStages(fEff, "SELECT Stage, Efficiency FROM PVSDEfficiency WHERE Strategy = ?", iStrategy)
    End Sub

    Private Sub LoadStages(ByRef fValues() As Single, ByVal sSQL As String, ByVal iKey As Short)
        Dim Rs As ADODB.Recordset = DatabaseFuncs.RunSQL(sSQL, iKey)
        Array.Clear(fValues, 0, fValues.Length)
        Do While Not Rs.EOF
            fValues(Rs.Fields(0).Value) = Utils.SafeCDbl(Rs.Fields(1))
            Rs.MoveNext()
        Loop
        Rs.Close()
    End Sub

End Module
