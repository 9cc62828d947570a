Option Strict Off
Option Explicit On

''' <summary>
''' Lookups and writes of single values, and the records the program keeps for itself. A
''' connection of Nothing means the working database.
''' </summary>
Public Module DatabaseFuncs

    ''' <summary>
    ''' The first row's value of a field or expression, or the default when no row matches or
    ''' the value is empty.
    ''' </summary>
    Private Function LookupField(ByVal sField As String, ByVal sTable As String, ByVal sCriteria As String, ByVal vDefault As Object, ByVal Conn As ADODB.Connection) As Object
        If Conn Is Nothing Then Conn = GlobalVars.WorkingDatabase
        Return FirstValue(Conn.Execute("SELECT " & sField & " FROM " & sTable & " WHERE " & sCriteria), vDefault)
    End Function

    ''' <summary>The first row's first value, or the default when there is none or it is empty; the recordset is closed.</summary>
    Private Function FirstValue(ByVal Rs As ADODB.Recordset, ByVal vDefault As Object) As Object
        FirstValue = vDefault
        If Not Rs.EOF Then
            If Not IsDBNull(Rs.Fields(0).Value) Then FirstValue = Rs.Fields(0).Value
        End If
        Rs.Close()
    End Function

    Public Function LookupStringField(ByVal sField As String, ByVal sTable As String, ByVal sCriteria As String, Optional ByVal vDefault As Object = "", Optional ByVal Conn As ADODB.Connection = Nothing) As String
        Return CStr(LookupField(sField, sTable, sCriteria, vDefault, Conn))
    End Function

    Public Function LookupIntegerField(ByVal sField As String, ByVal sTable As String, ByVal sCriteria As String, Optional ByVal vDefault As Object = 0, Optional ByVal Conn As ADODB.Connection = Nothing) As Integer
        Return Utils.SafeCInt(LookupField(sField, sTable, sCriteria, vDefault, Conn))
    End Function

    Public Function LookupFloatField(ByVal sField As String, ByVal sTable As String, ByVal sCriteria As String, Optional ByVal vDefault As Object = 0, Optional ByVal Conn As ADODB.Connection = Nothing) As Double
        Return Utils.SafeCDbl(LookupField(sField, sTable, sCriteria, vDefault, Conn))
    End Function

    ''' <summary>
    ''' Writes the value into the field of every row that meets the criteria.
    ''' </summary>
    Public Sub SetStringField(ByVal sField As String, ByVal sTable As String, ByVal sCriteria As String, ByVal sValue As String, Optional ByVal Conn As ADODB.Connection = Nothing)
        Dim Rs As New ADODB.Recordset
        If Conn Is Nothing Then Conn = GlobalVars.WorkingDatabase
        Rs.Open("SELECT " & sField & " FROM " & sTable & " WHERE " & sCriteria, Conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Do While Not Rs.EOF
            Rs.Fields(sField).Value = sValue
            Rs.Update()
            Rs.MoveNext()
        Loop
        Rs.Close()
    End Sub

    ''' <summary>
    ''' Creates the Energy Savings Calculator project, under the CALC_* IDs, in the user database
    ''' and in the working database that the sheets edit, where it is not there yet.
    ''' </summary>
    Public Sub CreateESCProject()
        For Each Conn As ADODB.Connection In New ADODB.Connection() {GlobalVars.FinalDatabase, GlobalVars.WorkingDatabase}
            Dim Cmd As New ADODB.Command
            Cmd.ActiveConnection = Conn
            Cmd.CommandText = "SELECT ID FROM Project WHERE ID = ?"
            If Cmd.Execute(, New Object() {GlobalVars.CALC_PROJECT_ID}).EOF Then
                Cmd.CommandText = "INSERT INTO Project (ID, Name, SponsorID) VALUES (?, ?, ?)"
                Cmd.Execute(, New Object() {GlobalVars.CALC_PROJECT_ID, GlobalVars.CALC_PROJECT_NAME, GlobalVars.CALC_SPONSOR_ID})
            End If
        Next
    End Sub

    Public Function LookupBooleanField(ByVal sField As String, ByVal sTable As String, ByVal sCriteria As String, Optional ByVal vDefault As Object = False, Optional ByVal Conn As ADODB.Connection = Nothing) As Boolean
        Return CBool(LookupField(sField, sTable, sCriteria, vDefault, Conn))
    End Function

    ''' <summary>
    ''' Runs a query on the working database, its ? places taking the values in order.
    ''' </summary>
    Public Function RunSQL(ByVal sSQL As String, ByVal ParamArray vValues() As Object) As ADODB.Recordset
        Dim Cmd As New ADODB.Command
        Cmd.ActiveConnection = GlobalVars.WorkingDatabase
        Cmd.CommandText = sSQL
        Return Cmd.Execute(, vValues)
    End Function

    ''' <summary>
    ''' The first value a query gives, or the default when it gives no row or an empty value.
    ''' </summary>
    Public Function QueryValue(ByVal sSQL As String, ByVal vDefault As Object, ByVal ParamArray vValues() As Object) As Object
        Return FirstValue(RunSQL(sSQL, vValues), vDefault)
    End Function

    Public Function LookupMeasureType(ByVal iMeasID As Integer) As Integer
        Return Utils.SafeCInt(QueryValue("SELECT MeasureTypeID FROM Measure WHERE ID = ?", 0, iMeasID))
    End Function

    Public Function MeasureTypeIDToStr(ByVal iMeasType As Integer) As String
        Return QueryValue("SELECT Name FROM MeasureType WHERE ID = ?", "", iMeasType)
    End Function

    Public Function MeasureTypeStrToID(ByVal sMeasType As String) As Integer
        Return Utils.SafeCInt(QueryValue("SELECT ID FROM MeasureType WHERE Name = ?", 0, sMeasType))
    End Function

    Public Function LookupMeasureTypeStr(ByVal iMeasID As Integer) As String
        Return MeasureTypeIDToStr(LookupMeasureType(iMeasID))
    End Function

    Public Function LookupMeasureInstallType(ByVal iMeasID As Integer) As GlobalVars.InstallType
        Return Utils.SafeCInt(QueryValue("SELECT InstallTypeID FROM Measure WHERE ID = ?", 0, iMeasID))
    End Function

    Public Function LookupMeasureCalcMethod(ByVal iMeasID As Integer) As GlobalVars.CalcMethod
        Return Utils.SafeCInt(QueryValue("SELECT CalcMethodID FROM Measure WHERE ID = ?", 0, iMeasID))
    End Function

    ''' <summary>
    ''' Calculated and measured savings are the two approaches; other methods have none.
    ''' </summary>
    Public Function MeasureID2ApproachID(ByVal iMeasID As Integer) As GlobalVars.Approach
        Select Case LookupMeasureCalcMethod(iMeasID)
            Case GlobalVars.CalcMethod.METHOD_CALC_SAVINGS
                Return GlobalVars.Approach.APPROACH_CALCULATED
            Case GlobalVars.CalcMethod.METHOD_MEASURED_SAVINGS
                Return GlobalVars.Approach.APPROACH_MEASURED
        End Select
        Return GlobalVars.Approach.APPROACH_UNKNOWN
    End Function

    Public Function MeasureID2ProjectID(ByVal iMeasID As Integer) As Short
        Return Utils.SafeCInt(QueryValue("SELECT ProjectID FROM ProjectMeasure WHERE MeasureID = ?", 0, iMeasID))
    End Function

    Public Function ProjectID2SponsorID(ByVal iProjID As Integer) As Short
        Return Utils.SafeCInt(QueryValue("SELECT SponsorID FROM Project WHERE ID = ?", 0, iProjID))
    End Function

    ''' <summary>
    ''' Writes a measure's results to its Measure row, with the incentive its payment basis gives.
    ''' The row's years, lives, early-retirement, dual-baseline and DEER figures, which the
    ''' calculations do not work out, stay as they are.
    ''' </summary>
    Public Sub SaveMeasureResults(ByVal iMeasID As Short, ByVal Results As CalcResults.CALC_RESULTS, ByVal dPaymentBasis As Double)
        Dim Results2 As New CalcResults.CALC_RESULTS2
        Results2.LoadMeasureResults(iMeasID, GlobalVars.WorkingDatabase)
        Dim Stored As CalcResults.CALC_RESULTS = Results2.BaseResults
        Results.hasDualBaseline = Stored.hasDualBaseline
        Results.iDefaultUsefulLife = Stored.iDefaultUsefulLife
        Results.bIsDeerEligible = Stored.bIsDeerEligible
        Results.dDEERKWSavings = Stored.dDEERKWSavings
        Results2.BaseResults = Results
        SaveMeasureResults2(iMeasID, Results2, dPaymentBasis)
    End Sub

    Public Sub SaveMeasureResults2(ByVal iMeasID As Short, ByVal Results As CalcResults.CALC_RESULTS2, ByVal dPaymentBasis As Double)
        Results.Incentive = dPaymentBasis
        Results.SaveMeasureResults(iMeasID, GlobalVars.WorkingDatabase)
    End Sub

    ''' <summary>
    ''' Records whether a sheet of a record was left with required fields blank.
    ''' </summary>
    Public Sub SetMissingData(ByVal sFormName As String, ByVal iID As Integer, ByVal eFormType As GlobalVars.FormType, ByVal bMissing As Boolean)
        RunSQL("DELETE FROM MissingData WHERE FormType = ? AND RecordID = ? AND FormName = ?", eFormType, iID, sFormName)
        If bMissing Then
            RunSQL("INSERT INTO MissingData (FormType, RecordID, FormName) VALUES (?, ?, ?)", eFormType, iID, sFormName)
        End If
    End Sub

    ''' <summary>
    ''' The sheets of a record left with required fields blank, separated by commas; "" when none.
    ''' </summary>
    Public Function GetMissingData(ByVal iID As Integer, ByVal eFormType As GlobalVars.FormType) As String
        Dim sForms As String = ""
        Dim Rs As ADODB.Recordset = RunSQL("SELECT FormName FROM MissingData WHERE FormType = ? AND RecordID = ? ORDER BY FormName", eFormType, iID)
        Do While Not Rs.EOF
            sForms = sForms & IIf(sForms = "", "", ", ") & Rs.Fields("FormName").Value
            Rs.MoveNext()
        Loop
        Rs.Close()
        Return sForms
    End Function

    ''' <summary>
    ''' Saves the working data into the user database (or the one given): every table's rows
    ''' replace the rows with the same key there. The settings in Messages stay the user
    ''' database's own.
    ''' </summary>
    Public Sub CopyFromWorkingDB(ByVal DestConn As ADODB.Connection)
        Dim RsTables As ADODB.Recordset
        Dim RsKeys As ADODB.Recordset
        Dim sTable As String
        Dim sKeyField As String

        If DestConn Is Nothing Then DestConn = GlobalVars.FinalDatabase
        RsTables = GlobalVars.WorkingDatabase.Execute("SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite_%' AND name <> 'Messages'")
        Do While Not RsTables.EOF
            sTable = RsTables.Fields("name").Value
            sKeyField = GlobalVars.WorkingDatabase.Execute("SELECT * FROM [" & sTable & "] WHERE 0=1").Fields(0).Name
            RsKeys = GlobalVars.WorkingDatabase.Execute("SELECT DISTINCT [" & sKeyField & "] FROM [" & sTable & "]")
            Do While Not RsKeys.EOF
                Import.ImpCopyTable(sTable, RsKeys.Fields(0).Value, GlobalVars.WorkingDatabase, DestConn, 0, False, "", sKeyField, True)
                RsKeys.MoveNext()
            Loop
            RsKeys.Close()
            RsTables.MoveNext()
        Loop
        RsTables.Close()
    End Sub

    ''' <summary>
    ''' The project's measure IDs in ids(1) to ids(n); ids(0) is not used.
    ''' </summary>
    Public Sub LoadProjMeasures(ByVal iProjID As Short, ByRef ids() As Short)
        Dim IDList As New List(Of Short)
        Dim Rs As ADODB.Recordset = RunSQL("SELECT MeasureID FROM ProjectMeasure WHERE ProjectID = ? ORDER BY MeasureID", iProjID)
        Do While Not Rs.EOF
            IDList.Add(Rs.Fields(0).Value)
            Rs.MoveNext()
        Loop
        Rs.Close()
        IDList.Insert(0, 0)
        ids = IDList.ToArray()
    End Sub

    ''' <summary>
    ''' Gives a measure without a bonus category the one its measure type has under the default
    ''' utility; a category already set stays.
    ''' </summary>
    Public Sub SetMeasureBonusCategory(ByVal iMeasID As Short)
        RunSQL("UPDATE Measure SET MeasureBonusCategoryID = (SELECT MIN(mtbc.MeasureBonusCategoryID) FROM MeasureTypeBonusCategory mtbc " & _
               "WHERE mtbc.MeasureTypeID = Measure.MeasureTypeID AND mtbc.UtilityID = ? AND mtbc.Active = True) " & _
               "WHERE ID = ? AND MeasureBonusCategoryID = 0 AND EXISTS (SELECT * FROM MeasureTypeBonusCategory mtbc " & _
               "WHERE mtbc.MeasureTypeID = Measure.MeasureTypeID AND mtbc.UtilityID = ? AND mtbc.Active = True)", _
               GlobalVars.iDefaultUtility, iMeasID, GlobalVars.iDefaultUtility)
    End Sub

    ''' <summary>
    ''' The share of the existing hours that the lights of a space type stay on under an occupancy
    ''' sensor (a fraction).
    ''' </summary>
    Public Function SpaceType2UsagePerc(ByVal iSpaceType As Integer) As Double
        Return Utils.SafeCDbl(QueryValue("SELECT UsagePercent FROM SpaceType WHERE ID = ?", 0, iSpaceType)) / 100
    End Function

    ''' <summary>
    ''' The control type of a lighting-controls line item, as stored.
    ''' </summary>
    Public Function LineItem2ControlType(ByVal iLineItem As Integer, ByVal iMeasID As Integer) As Short
        Return Utils.SafeCInt(QueryValue("SELECT ControlType FROM LightingControlDetail WHERE ID = ? AND LineItem = ?", 0, iMeasID, iLineItem))
    End Function

    ''' <summary>
    ''' The weather ID of a site's city (its place in sheet 1's list, counted from 1, which is its
    ''' WeatherZone ID): that ID less 1, so the first city is 0; -1 for no city.
    ''' </summary>
    Public Function LookupWeatherIDZone(ByVal iCity As Integer) As Integer
        Return Utils.SafeCInt(QueryValue("SELECT ID - 1 FROM WeatherZone WHERE ID = ?", -1, iCity))
    End Function

    ''' <summary>
    ''' The peak demand period of a weather zone (counted from 1, the WeatherZone ID): its first
    ''' day as month/day, a space, and its hours, e.g. "8/15 14:00-17:00"; "" for no zone.
    ''' </summary>
    Public Function GetDemandHours(ByVal iZone As Short) As String
        Return Utils.SafeCStr(QueryValue("SELECT DemandHours FROM WeatherZone WHERE ID = ?", "", iZone))
    End Function

End Module
