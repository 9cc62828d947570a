Option Strict Off
Option Explicit On

''' <summary>
''' Brings a database's table structures in line with a template's. The databases are SQLite
''' files, so their structure is read from SQLite's own catalog.
''' </summary>
Public Module ADOXWrapper

    ''' <summary>
    ''' Adds to the target every table and column that the template has and the target lacks.
    ''' Nothing is dropped or changed, so the target's data stays.
    ''' </summary>
    Public Sub UpdateTables(ByVal Target As ADODB.Connection, ByVal Template As ADODB.Connection)
        Dim RsTables As ADODB.Recordset
        Dim RsCols As ADODB.Recordset
        Dim sTable As String
        Dim sColumn As String

        RsTables = Template.Execute("SELECT name, sql FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite_%'")
        Do While Not RsTables.EOF
            sTable = RsTables.Fields("name").Value
            Dim Existing As List(Of String) = TableColumns(Target, sTable)
            If Existing.Count = 0 Then
                Target.Execute(RsTables.Fields("sql").Value)
            Else
                RsCols = ColumnInfo(Template, sTable)
                Do While Not RsCols.EOF
                    sColumn = RsCols.Fields("name").Value
                    If Not Existing.Contains(sColumn.ToLower) Then
                        Target.Execute("ALTER TABLE [" & sTable & "] ADD COLUMN [" & sColumn & "] " & RsCols.Fields("type").Value & _
                            IIf(RsCols.Fields("notnull").Value <> 0, " NOT NULL", "") & _
                            IIf(IsDBNull(RsCols.Fields("dflt_value").Value), "", " DEFAULT " & RsCols.Fields("dflt_value").Value))
                    End If
                    RsCols.MoveNext()
                Loop
                RsCols.Close()
            End If
            RsTables.MoveNext()
        Loop
        RsTables.Close()
    End Sub

    Private Function ColumnInfo(ByVal Conn As ADODB.Connection, ByVal sTable As String) As ADODB.Recordset
        Dim Cmd As New ADODB.Command
        Cmd.ActiveConnection = Conn
        Cmd.CommandText = "SELECT name, type, ""notnull"", dflt_value FROM pragma_table_info(?)"
        Return Cmd.Execute(, New Object() {sTable})
    End Function

    ''' <summary>
    ''' The table's column names in lower case; none where the table does not exist.
    ''' </summary>
    Private Function TableColumns(ByVal Conn As ADODB.Connection, ByVal sTable As String) As List(Of String)
        Dim Names As New List(Of String)
        Dim Rs As ADODB.Recordset = ColumnInfo(Conn, sTable)
        Do While Not Rs.EOF
            Names.Add(CStr(Rs.Fields("name").Value).ToLower)
            Rs.MoveNext()
        Loop
        Rs.Close()
        Return Names
    End Function

End Module
