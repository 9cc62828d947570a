Option Strict Off
Option Explicit On

''' <summary>
''' Copies records between databases.
''' </summary>
Public Module Import

    ''' <summary>
    ''' Copies the rows of sTable whose sKeyField is vKey (and that meet sCriteria, when given)
    ''' from SrcConn to DestConn, in the columns both tables have. The copies take iNewKey as
    ''' their key when bNewKey is set. Where DestConn already holds that key, its rows are
    ''' replaced when bReplace is set and kept otherwise.
    ''' </summary>
    Public Sub ImpCopyTable(ByVal sTable As String, ByVal vKey As Object, ByVal SrcConn As ADODB.Connection, ByVal DestConn As ADODB.Connection, ByVal iNewKey As Integer, ByVal bNewKey As Boolean, ByVal sCriteria As String, ByVal sKeyField As String, ByVal bReplace As Boolean)
        Dim Cmd As New ADODB.Command
        Dim RsSrc As ADODB.Recordset
        Dim RsDest As New ADODB.Recordset
        Dim vDestKey As Object = IIf(bNewKey, iNewKey, vKey)
        Dim i As Integer

        Cmd.ActiveConnection = DestConn
        Cmd.CommandText = "SELECT COUNT(*) FROM " & sTable & " WHERE " & sKeyField & " = ?"
        If Cmd.Execute(, New Object() {vDestKey}).Fields(0).Value > 0 Then
            If Not bReplace Then Exit Sub
            Cmd.CommandText = "DELETE FROM " & sTable & " WHERE " & sKeyField & " = ?"
            Cmd.Execute(, New Object() {vDestKey})
        End If

        Cmd.ActiveConnection = SrcConn
        Cmd.CommandText = "SELECT * FROM " & sTable & " WHERE " & sKeyField & " = ?" & IIf(sCriteria = "", "", " AND (" & sCriteria & ")")
        RsSrc = Cmd.Execute(, New Object() {vKey})
        RsDest.Open("SELECT * FROM " & sTable & " WHERE 0=1", DestConn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Dim DestColumns As New List(Of String)
        For i = 0 To RsDest.Fields.Count - 1
            DestColumns.Add(RsDest.Fields(i).Name.ToLower)
        Next
        Do While Not RsSrc.EOF
            RsDest.AddNew()
            For i = 0 To RsSrc.Fields.Count - 1
                If DestColumns.Contains(RsSrc.Fields(i).Name.ToLower) Then
                    RsDest.Fields(RsSrc.Fields(i).Name).Value = RsSrc.Fields(i).Value
                End If
            Next
            RsDest.Fields(sKeyField).Value = vDestKey
            RsDest.Update()
            RsSrc.MoveNext()
        Loop
        RsSrc.Close()
        RsDest.Close()
    End Sub

End Module
