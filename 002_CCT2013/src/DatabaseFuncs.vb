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
        Dim Rs As ADODB.Recordset
        If Conn Is Nothing Then Conn = GlobalVars.WorkingDatabase
        Rs = Conn.Execute("SELECT " & sField & " FROM " & sTable & " WHERE " & sCriteria)
        LookupField = vDefault
        If Not Rs.EOF Then
            If Not IsDBNull(Rs.Fields(0).Value) Then LookupField = Rs.Fields(0).Value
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
        Dim Rs As ADODB.Recordset
        For Each Conn As ADODB.Connection In New ADODB.Connection() {GlobalVars.FinalDatabase, GlobalVars.WorkingDatabase}
            Rs = New ADODB.Recordset
            Rs.Open("SELECT * FROM Project WHERE ID=" & GlobalVars.CALC_PROJECT_ID, Conn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If Rs.EOF Then
                Rs.AddNew()
                Rs.Fields("ID").Value = GlobalVars.CALC_PROJECT_ID
                Rs.Fields("Name").Value = GlobalVars.CALC_PROJECT_NAME
                Rs.Fields("SponsorID").Value = GlobalVars.CALC_SPONSOR_ID
                Rs.Update()
            End If
            Rs.Close()
        Next
    End Sub

End Module
