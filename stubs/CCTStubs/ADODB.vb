' Stand-in for the ADODB COM library (ActiveX Data Objects over the Jet engine), which can't be
' had here: there is no COM and no Jet. Only the members the program calls are kept. The .mdb
' files it names are SQLite databases, reached through Mono.Data.Sqlite; the Jet connection
' strings and the Jet SQL the program sends are accepted as they are.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenDynamic = 2
    End Enum

    Public Enum LockTypeEnum
        adLockPessimistic = 2
        adLockOptimistic = 3
    End Enum

    Public Class Connection
        Private m_Conn As SqliteConnection

        ''' <summary>1 when open, as ADO's adStateOpen; 0 when closed.</summary>
        Public ReadOnly Property State As Integer
            Get
                Return If(m_Conn IsNot Nothing AndAlso m_Conn.State = Data.ConnectionState.Open, 1, 0)
            End Get
        End Property

        ''' <summary>Opens the file named by Data Source; the file must exist, as with Jet.</summary>
        Public Sub Open(ByVal ConnectionString As String)
            ' Only the Data Source keyword is read here; a Provider and any other keywords are
            ' ignored, whereas ADO opens through the provider the string names.
            Dim m As Match = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ArgumentException("No Data Source in the connection string.")
            Dim file As String = ResolvePath(m.Groups(1).Value.Trim())
            If Not IO.File.Exists(file) Then Throw New FileNotFoundException("Could not find file '" & m.Groups(1).Value & "'.")
            m_Conn = New SqliteConnection("Data Source=" & file & ";Version=3;FailIfMissing=True")
            m_Conn.Open()
        End Sub

        Public Sub Close()
            m_Conn.Close()
            m_Conn = Nothing
        End Sub

        ''' <summary>Runs a statement; a SELECT gives its rows, any other statement an empty Recordset.</summary>
        Public Function Execute(ByVal CommandText As String) As Recordset
            Dim rs As New Recordset
            ' A statement counts as returning rows only if it begins with SELECT. Any other
            ' statement gives an open, empty Recordset with EOF true, whereas ADO returns a closed
            ' Recordset for a command that returns no rows.
            If Regex.IsMatch(CommandText, "^\s*SELECT\b", RegexOptions.IgnoreCase) Then
                rs.Load(CommandText, Me, False)
            Else
                Using cmd As SqliteCommand = CreateCommand(CommandText)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            Return rs
        End Function

        Friend Function CreateCommand(ByVal sql As String) As SqliteCommand
            If m_Conn Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
            Dim cmd As SqliteCommand = m_Conn.CreateCommand()
            ' Jet takes "DELETE * FROM" and a number run into a following And or Or ("5And").
            sql = Regex.Replace(sql, "^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "(?<=\b\d+)(?=(And|Or)\b)", " ", RegexOptions.IgnoreCase)
            cmd.CommandText = ExpandSelectAliases(sql)
            Return cmd
        End Function

        ''' <summary>
        ''' Jet lets a select list use the aliases it names earlier ("Max(x) AS Hi, Hi * 2 AS y");
        ''' SQLite does not, so each such use is replaced by the aliased expression.
        ''' </summary>
        Private Shared Function ExpandSelectAliases(ByVal sql As String) As String
            Dim m As Match = Regex.Match(sql, "^\s*SELECT\s+(.*?)\s+FROM\s", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Return sql
            Dim list As String = m.Groups(1).Value
            Dim items As New List(Of String)
            Dim depth As Integer = 0, start As Integer = 0, quoted As Boolean = False
            For i As Integer = 0 To list.Length - 1
                Select Case list(i)
                    Case "'"c : quoted = Not quoted
                    Case "("c : If Not quoted Then depth += 1
                    Case ")"c : If Not quoted Then depth -= 1
                    Case ","c
                        If depth = 0 AndAlso Not quoted Then items.Add(list.Substring(start, i - start)) : start = i + 1
                End Select
            Next
            items.Add(list.Substring(start))
            Dim aliases As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For i As Integer = 0 To items.Count - 1
                For Each kv As KeyValuePair(Of String, String) In aliases
                    items(i) = Regex.Replace(items(i), "(?<![\w.])" & Regex.Escape(kv.Key) & "(?!\w)", "(" & kv.Value & ")", RegexOptions.IgnoreCase)
                Next
                Dim a As Match = Regex.Match(items(i), "^(.*)\s+AS\s+(\w+)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If a.Success Then aliases(a.Groups(2).Value) = a.Groups(1).Value
            Next
            Return sql.Substring(0, m.Groups(1).Index) & String.Join(",", items) & sql.Substring(m.Groups(1).Index + m.Groups(1).Length)
        End Function

        ''' <summary>
        ''' Turns a Windows path into this machine's: backslashes become slashes and each part is
        ''' matched without regard to case, as on Windows.
        ''' </summary>
        Private Shared Function ResolvePath(ByVal path As String) As String
            path = path.Replace("\"c, "/"c)
            If IO.File.Exists(path) OrElse Not IO.Path.IsPathRooted(path) Then Return path
            Dim cur As String = "/"
            For Each part As String In path.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim found As String = IO.Path.Combine(cur, part)
                If Directory.Exists(cur) AndAlso Not IO.File.Exists(found) AndAlso Not Directory.Exists(found) Then
                    For Each entry As String In Directory.GetFileSystemEntries(cur)
                        If String.Equals(IO.Path.GetFileName(entry), part, StringComparison.OrdinalIgnoreCase) Then found = entry : Exit For
                    Next
                End If
                cur = found
            Next
            Return cur
        End Function
    End Class

    ''' <summary>A statement with ? placeholders, run with its parameter values.</summary>
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String

        ''' <summary>Runs CommandText with Parameters taking the ? places in order.</summary>
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByRef Parameters As Object = Nothing) As Recordset
            Dim values As Object() = If(TryCast(Parameters, Object()), New Object() {})
            Dim n As Integer = 0
            Dim sql As String = Regex.Replace(CommandText, "\?", Function(m)
                                                                        n += 1
                                                                        Return "@q" & n
                                                                    End Function)
            Dim rs As New Recordset
            Using c As SqliteCommand = ActiveConnection.CreateCommand(sql)
                For i As Integer = 0 To values.Length - 1
                    c.Parameters.AddWithValue("@q" & (i + 1), Recordset.ToDbValue(values(i)))
                Next
                If Regex.IsMatch(sql, "^\s*SELECT\b", RegexOptions.IgnoreCase) Then
                    rs.Load(c)
                Else
                    RecordsAffected = c.ExecuteNonQuery()
                End If
            End Using
            Return rs
        End Function
    End Class

    Public Class Field
        Private ReadOnly m_Owner As Recordset
        Private ReadOnly m_Index As Integer

        Friend Sub New(ByVal owner As Recordset, ByVal index As Integer)
            m_Owner = owner
            m_Index = index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return m_Owner.ColumnName(m_Index)
            End Get
        End Property

        ''' <summary>The current row's value; DBNull where the column is empty.</summary>
        Public Property Value As Object
            Get
                Return m_Owner.GetValue(m_Index)
            End Get
            Set(ByVal v As Object)
                m_Owner.SetValue(m_Index, v)
            End Set
        End Property
    End Class

    Public Class Fields
        Private ReadOnly m_Owner As Recordset

        Friend Sub New(ByVal owner As Recordset)
            m_Owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_Owner.FieldCount
            End Get
        End Property

        ''' <summary>A field by column name or by position.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return New Field(m_Owner, m_Owner.ColumnIndex(Index))
            End Get
        End Property
    End Class

    Public Class Recordset
        Private Const ROWID As String = "__rowid__"

        Private m_Conn As Connection
        Private m_Table As String
        Private m_Columns As New List(Of String)
        Private m_Rows As New List(Of Object())
        Private m_Dirty As New List(Of HashSet(Of Integer))
        Private m_Pos As Integer

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return m_Pos >= m_Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Opens the rows of a query. A query on one table can be changed through AddNew, the
        ''' fields' Value, Update and Delete.
        ''' </summary>
        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum)
            ' CursorType and LockType are ignored here. The rows can be changed only when the
            ' query is a plain SELECT on one table with at most a WHERE or ORDER clause and no
            ' DISTINCT, whereas in ADO the lock type decides whether they can be changed.
            Load(Source, ActiveConnection, True)
        End Sub

        Friend Sub Load(ByVal sql As String, ByVal conn As Connection, ByVal updatable As Boolean)
            m_Conn = conn
            m_Table = Nothing
            Dim m As Match = Regex.Match(sql, "^\s*SELECT\s+(.*?)\s+FROM\s+(\[?\w+\]?)\s*(WHERE\b.*|ORDER\b.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If updatable AndAlso m.Success AndAlso Not m.Groups(1).Value.ToUpper().StartsWith("DISTINCT") Then
                m_Table = m.Groups(2).Value
                sql = "SELECT _rowid_ AS " & ROWID & ", " & m.Groups(1).Value & " FROM " & m_Table & " " & m.Groups(3).Value
            End If
            Using cmd As SqliteCommand = conn.CreateCommand(sql)
                Load(cmd)
            End Using
        End Sub

        Friend Sub Load(ByVal cmd As SqliteCommand)
            m_Columns.Clear()
            m_Rows.Clear()
            m_Dirty.Clear()
            m_Pos = 0
            Using reader As SqliteDataReader = cmd.ExecuteReader()
                For i As Integer = 0 To reader.FieldCount - 1
                    m_Columns.Add(reader.GetName(i))
                Next
                ' Every row is read into memory when the recordset is opened, so later changes
                ' made through other connections or recordsets do not show, unlike the dynamic
                ' cursor ADO can open.
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    For i As Integer = 0 To row.Length - 1
                        ' Jet's Long Integer is 32 bits.
                        If TypeOf row(i) Is Long AndAlso CLng(row(i)) >= Integer.MinValue AndAlso CLng(row(i)) <= Integer.MaxValue Then row(i) = CInt(row(i))
                    Next
                    m_Rows.Add(row)
                    m_Dirty.Add(Nothing)
                End While
            End Using
        End Sub

        Public Sub MoveNext()
            ' At EOF this does nothing, whereas ADO's MoveNext raises an error when EOF is already
            ' true.
            If Not EOF Then m_Pos += 1
        End Sub

        Public Sub Close()
            m_Rows.Clear()
            m_Dirty.Clear()
            m_Pos = 0
        End Sub

        ''' <summary>Starts a new row, which Update inserts.</summary>
        Public Sub AddNew()
            RequireTable()
            Dim row(m_Columns.Count - 1) As Object
            For i As Integer = 0 To row.Length - 1
                row(i) = DBNull.Value
            Next
            m_Rows.Add(row)
            m_Dirty.Add(New HashSet(Of Integer))
            m_Pos = m_Rows.Count - 1
        End Sub

        ''' <summary>Writes the changed fields of the current row, inserting it after AddNew.</summary>
        Public Sub Update()
            RequireTable()
            If EOF Then Throw New InvalidOperationException("There is no current record.")
            Dim row As Object() = m_Rows(m_Pos)
            Dim dirty As HashSet(Of Integer) = m_Dirty(m_Pos)
            ' A row with no changed fields, including a row just opened and not edited, is left
            ' alone and nothing is sent to the database.
            If dirty Is Nothing Then Exit Sub
            Dim cols As New List(Of Integer)(dirty)
            Dim isNew As Boolean = row(0) Is DBNull.Value
            Dim sql As String
            If isNew Then
                sql = "INSERT INTO " & m_Table & " (" & String.Join(", ", cols.ConvertAll(Function(c) "[" & m_Columns(c) & "]")) &
                      ") VALUES (" & String.Join(", ", cols.ConvertAll(Function(c) "@p" & c)) & ")"
                If cols.Count = 0 Then sql = "INSERT INTO " & m_Table & " DEFAULT VALUES"
            Else
                If cols.Count = 0 Then Exit Sub
                sql = "UPDATE " & m_Table & " SET " & String.Join(", ", cols.ConvertAll(Function(c) "[" & m_Columns(c) & "] = @p" & c)) &
                      " WHERE _rowid_ = @rowid"
            End If
            Using cmd As SqliteCommand = m_Conn.CreateCommand(sql)
                For Each c As Integer In cols
                    cmd.Parameters.AddWithValue("@p" & c, row(c))
                Next
                If Not isNew Then cmd.Parameters.AddWithValue("@rowid", row(0))
                cmd.ExecuteNonQuery()
            End Using
            If isNew Then
                ' Read the row back so that an autonumber ID and the column defaults show.
                Using cmd As SqliteCommand = m_Conn.CreateCommand("SELECT _rowid_ AS " & ROWID & ", * FROM " & m_Table & " WHERE _rowid_ = last_insert_rowid()"),
                      reader As SqliteDataReader = cmd.ExecuteReader()
                    If reader.Read() Then
                        For i As Integer = 0 To m_Columns.Count - 1
                            row(i) = reader.GetValue(reader.GetOrdinal(m_Columns(i)))
                        Next
                    End If
                End Using
            End If
            m_Dirty(m_Pos) = Nothing
        End Sub

        ''' <summary>Deletes the current row from its table.</summary>
        Public Sub Delete()
            RequireTable()
            ' The deleted row stays current here, and its fields can still be read from memory,
            ' whereas ADO raises an error when a deleted record's fields are read.
            Using cmd As SqliteCommand = m_Conn.CreateCommand("DELETE FROM " & m_Table & " WHERE _rowid_ = @rowid")
                cmd.Parameters.AddWithValue("@rowid", m_Rows(m_Pos)(0))
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Friend Function ColumnIndex(ByVal index As Object) As Integer
            Dim offset As Integer = If(m_Table Is Nothing, 0, 1)
            If TypeOf index Is String Then
                For i As Integer = offset To m_Columns.Count - 1
                    If String.Equals(m_Columns(i), CStr(index), StringComparison.OrdinalIgnoreCase) Then Return i
                Next
                Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(index))
            End If
            Dim n As Integer = CInt(index) + offset
            If n < offset OrElse n >= m_Columns.Count Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
            Return n
        End Function

        Friend ReadOnly Property FieldCount As Integer
            Get
                Return m_Columns.Count - If(m_Table Is Nothing, 0, 1)
            End Get
        End Property

        Friend Function ColumnName(ByVal col As Integer) As String
            Return m_Columns(col)
        End Function

        Friend Function GetValue(ByVal col As Integer) As Object
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return m_Rows(m_Pos)(col)
        End Function

        Friend Sub SetValue(ByVal col As Integer, ByVal value As Object)
            RequireTable()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            m_Rows(m_Pos)(col) = ToDbValue(value)
            If m_Dirty(m_Pos) Is Nothing Then m_Dirty(m_Pos) = New HashSet(Of Integer)
            m_Dirty(m_Pos).Add(col)
        End Sub

        ''' <summary>
        ''' Nothing becomes DBNull, and an enum value becomes its 64-bit number, so enum members can
        ''' be bound as parameters and stored as integers.
        ''' </summary>
        Friend Shared Function ToDbValue(ByVal value As Object) As Object
            If value Is Nothing Then Return DBNull.Value
            If value.GetType().IsEnum Then Return Convert.ToInt64(value)
            Return value
        End Function

        Private Sub RequireTable()
            If m_Table Is Nothing Then Throw New InvalidOperationException("The recordset is read-only.")
        End Sub
    End Class

End Namespace
