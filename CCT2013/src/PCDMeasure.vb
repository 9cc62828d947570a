' Keeps equipment details and estimation choices for a measure involving machines, thermolators,
' pumps and a PCD unit, and estimates its electrical savings. SaveToDatabase and LoadFromDatabase
' move the PCDData fields and the four enum settings to and from one PCDMeasure row keyed by ID
' through ADODB. CalcSavings reads the same state and writes baseline, standard and proposed
' figures into Results. Results is not persisted, so CalcSavings must run again after loading or
' deserializing.
Imports System.Math

<Serializable()> _
Public Class PCDMeasure
    ''' <summary>
    ''' Stored as an integer in ThermEstimateMethod and PumpEstimateMethod; only the thermolator
    ''' calculation checks it, where NAMEPLATERATING applies THERMOLATORADJUSTMENT.
    ''' </summary>
    Public Enum EstimationMethod
        NAMEPLATERATING = 1
        MEASUREWITHPOWERMETER = 2
    End Enum

    ''' <summary>
    ''' Saved and loaded with the record, but CalcSavings does not read it.
    ''' </summary>
    Public Enum ThermolatorTypes
        OIL = 1
        WATER = 2
    End Enum

    ''' <summary>
    ''' In CalcSavings, HP input is multiplied by PUMPADJUSTMENT and KW input is used unchanged.
    ''' </summary>
    Public Enum PumpInputTypes
        HP = 1
        KW = 2
    End Enum

    ''' <summary>
    ''' Shared by the load, save and calculation methods; replacing it through Site swaps all
    ''' equipment data at once.
    ''' </summary>
    Private m_Site As New PCDData

    Private m_ThermType As ThermolatorTypes
    Private m_ThermEstMethod As EstimationMethod

    Private m_PumpInputUnit As PumpInputTypes
    Private m_PumpEstMethod As EstimationMethod

    ''' <summary>
    ''' Example: a nameplate input of 10 on 2 units gives 10 x 2 x 0.287 = 5.74 kW.
    ''' </summary>
    Private Const THERMOLATORADJUSTMENT = 0.287
    ''' <summary>
    ''' Example: 5 HP on 2 pumps gives 5 x 2 x 0.6708 = 6.708 kW.
    ''' </summary>
    Private Const PUMPADJUSTMENT = 0.6708

    ''' <summary>
    ''' Left out of serialization and filled only by CalcSavings.
    ''' </summary>
    <NonSerialized()>
    Public Results As New CalcResults.CALC_RESULTS

    Public Property Site() As PCDData
        Get
            Return m_Site
        End Get
        Set(ByVal Value As PCDData)
            m_Site = Value
        End Set
    End Property

    ''' <summary>
    ''' Raised on every assignment, even when the value is unchanged, including the assignments made
    ''' by LoadFromDatabase.
    ''' </summary>
    Public Event ThermTypeChanged As EventHandler
    Public Property ThermType() As ThermolatorTypes
        Get
            Return m_ThermType
        End Get
        Set(ByVal Value As ThermolatorTypes)
            m_ThermType = Value
            RaiseEvent ThermTypeChanged(Me, New EventArgs)
        End Set
    End Property
    Public Event ThermEstMethodChanged As EventHandler
    Public Property ThermEstMethod() As EstimationMethod
        Get
            Return m_ThermEstMethod
        End Get
        Set(ByVal Value As EstimationMethod)
            m_ThermEstMethod = Value
            RaiseEvent ThermEstMethodChanged(Me, New EventArgs)
        End Set
    End Property

    Public Event PumpInputUnitChanged As EventHandler
    Public Property PumpInputUnit() As PumpInputTypes
        Get
            Return m_PumpInputUnit
        End Get
        Set(ByVal Value As PumpInputTypes)
            m_PumpInputUnit = Value
            RaiseEvent PumpInputUnitChanged(Me, New EventArgs)
        End Set
    End Property
    Public Event PumpEstMethodChanged As EventHandler
    Public Property PumpEstMethod() As EstimationMethod
        Get
            Return m_PumpEstMethod
        End Get
        Set(ByVal Value As EstimationMethod)
            m_PumpEstMethod = Value
            RaiseEvent PumpEstMethodChanged(Me, New EventArgs)
        End Set
    End Property

    ''' <summary>
    ''' Overwrites the row for iID if it exists, or creates it. Enum settings are written as their
    ''' numeric values.
    ''' </summary>
    Sub SaveToDatabase(ByVal iID As Integer, ByVal Conn As ADODB.Connection)
        Dim mRs As New ADODB.Recordset, strSQL As String

        strSQL = "SELECT * FROM PCDMeasure WHERE ID =" & iID
        mRs.Open(strSQL, Conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        ' EOF right after opening means no row has this ID, so a new one is added and given the
        ' key before the fields are filled.
        If mRs.EOF Then
            mRs.AddNew()
            mRs("ID").Value = iID
        End If
        With m_Site
            mRs.Fields("IMManufacturer").Value = .IMManufacturer
            mRs.Fields("IMModel").Value = .IMModel
            mRs.Fields("IMSerial").Value = .IMSerial
            mRs.Fields("IMNumofMachine").Value = .IMUnits
            mRs.Fields("IMCapacity").Value = .IMUnitCapacity

            mRs.Fields("ThermManufacturer").Value = .ThermManufacturer
            mRs.Fields("ThermModel").Value = .ThermModel
            mRs.Fields("ThermSerial").Value = .ThermSerial
            mRs.Fields("ThermNumofUnit").Value = .ThermUnits
            mRs.Fields("ThermInputPower").Value = .ThermInputPower
            mRs.Fields("ThermType").Value = ThermType
            mRs.Fields("ThermEstimateMethod").Value = ThermEstMethod
            mRs.Fields("ThermAnnualOpHours").Value = .ThermAnnualOpHours

            mRs.Fields("PumpNumofUnit").Value = .PumpUnits
            mRs.Fields("PumpInputPower").Value = .PumpInputPower
            mRs.Fields("PumpInputTypes").Value = PumpInputUnit
            mRs.Fields("PumpEstimateMethod").Value = PumpEstMethod

            mRs.Fields("PCDManufacturer").Value = .PCDManufacturer
            mRs.Fields("PCDModel").Value = .PCDModel
            mRs.Fields("PCDSerial").Value = .PCDSerial
        End With
        ' Commits the assignments; without it the new or edited row is not written.
        mRs.Update()
        mRs.Close()
    End Sub

    ''' <summary>
    ''' If no row matches iID, current values are left as they were and no change events fire.
    ''' </summary>
    Sub LoadFromDatabase(ByVal iID As Integer, ByVal Conn As ADODB.Connection)
        Dim mRs As New ADODB.Recordset, strSQL As String
        strSQL = "SELECT * FROM PCDMeasure WHERE ID =" & iID
        mRs.Open(strSQL, Conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        If mRs.EOF Then
            mRs.Close()
            Exit Sub
        End If
        With m_Site
            .IMManufacturer = mRs.Fields("IMManufacturer").Value
            .IMModel = mRs.Fields("IMModel").Value
            .IMSerial = mRs.Fields("IMSerial").Value
            .IMUnits = mRs.Fields("IMNumofMachine").Value
            .IMUnitCapacity = mRs.Fields("IMCapacity").Value

            .ThermManufacturer = mRs.Fields("ThermManufacturer").Value
            .ThermModel = mRs.Fields("ThermModel").Value
            .ThermSerial = mRs.Fields("ThermSerial").Value
            .ThermUnits = mRs.Fields("ThermNumofUnit").Value
            .ThermInputPower = mRs.Fields("ThermInputPower").Value
            ' Assigned through the properties, so the four change events fire as each setting
            ' loads.
            ThermType = mRs.Fields("ThermType").Value
            ThermEstMethod = mRs.Fields("ThermEstimateMethod").Value
            .ThermAnnualOpHours = mRs.Fields("ThermAnnualOpHours").Value

            .PumpUnits = mRs.Fields("PumpNumofUnit").Value
            .PumpInputPower = mRs.Fields("PumpInputPower").Value
            PumpInputUnit = mRs.Fields("PumpInputTypes").Value
            PumpEstMethod = mRs.Fields("PumpEstimateMethod").Value

            .PCDManufacturer = mRs.Fields("PCDManufacturer").Value
            .PCDModel = mRs.Fields("PCDModel").Value
            .PCDSerial = mRs.Fields("PCDSerial").Value
        End With
        mRs.Close()
    End Sub

    ''' <summary>
    ''' Sums thermolator and pump kW into a baseline, annualises it with ThermAnnualOpHours (used
    ''' for pumps as well), and sets the proposed load to a fixed 0.1 kW whenever any baseline load
    ''' exists.
    ''' </summary>
    Sub CalcSavings()
        Dim dBaseKWYr As Double, dBaseKW As Double, dProposedKW As Double, dProposedKWYr As Double
        Dim dThermKW As Double, dPumpKW As Double
        With m_Site
            ' A unit count of zero or less, or an enum value outside the defined ones, contributes
            ' zero kW.
            If .ThermUnits > 0 Then
                If ThermEstMethod = EstimationMethod.NAMEPLATERATING Then
                    dThermKW = (.ThermInputPower * .ThermUnits) * THERMOLATORADJUSTMENT
                ElseIf ThermEstMethod = EstimationMethod.MEASUREWITHPOWERMETER Then
                    dThermKW = (.ThermInputPower * .ThermUnits)
                Else
                    dThermKW = 0
                End If
            Else
                dThermKW = 0
            End If
            If .PumpUnits > 0 Then
                If PumpInputUnit = PumpInputTypes.HP Then
                    dPumpKW = (.PumpInputPower * .PumpUnits) * PUMPADJUSTMENT
                ElseIf PumpInputUnit = PumpInputTypes.KW Then
                    dPumpKW = (.PumpInputPower * .PumpUnits)
                Else
                    dPumpKW = 0
                End If
            Else
                dPumpKW = 0
            End If

            ' Example: thermolator nameplate 10 x 2 x 0.287 = 5.74 kW plus pump KW 3 x 1 = 3 kW
            ' gives 8.74 kW; at 4000 hours that is 34960 kWh.
            dBaseKW = dThermKW + dPumpKW
            dBaseKWYr = dBaseKW * .ThermAnnualOpHours

            ' A zero or negative baseline gives a proposed load of zero, so no savings are shown.
            If dBaseKW > 0 Then
                dProposedKW = 0.1
            Else
                dProposedKW = 0
            End If

            ' Example: 0.1 kW x 4000 hours = 400 kWh proposed.
            dProposedKWYr = dProposedKW * .ThermAnnualOpHours

            ' Gas figures are always zero, and both hour fields take the thermolator operating
            ' hours.
            Results.dBaselineTherms = 0
            Results.dStandardTherms = 0
            Results.dProposedTherms = 0
            Results.dBaselineHourMod = .ThermAnnualOpHours
            Results.dProposedHourMod = .ThermAnnualOpHours

            ' kW is rounded to one decimal and kWh to a whole number. Math.Round rounds halves to
            ' even by default. The standard case is set equal to the baseline.
            Results.dBaselineKW = Math.Round(dBaseKW, 1)
            Results.dBaselineKWH = Math.Round(dBaseKWYr)
            Results.dStandardKW = Results.dBaselineKW
            Results.dStandardKWH = Results.dBaselineKWH

            Results.dProposedKW = Math.Round(dProposedKW, 1)
            Results.dProposedKWH = Math.Round(dProposedKWYr)

        End With
    End Sub
End Class
