Option Strict Off
Option Explicit On

''' <summary>
''' Conversions and sheet helpers shared by the forms.
''' </summary>
Public Module Utils

    ''' <summary>
    ''' The value itself, or a field's value.
    ''' </summary>
    Private Function ValueOf(ByVal vValue As Object) As Object
        If TypeOf vValue Is ADODB.Field Then Return CType(vValue, ADODB.Field).Value
        Return vValue
    End Function

    ''' <summary>
    ''' A number from a value, a field, or text such as "1,250" or "$12.50"; empty values and
    ''' text that is not a number, such as "N/A", give 0.
    ''' </summary>
    Public Function SafeCDbl(ByVal vValue As Object) As Double
        vValue = ValueOf(vValue)
        If vValue Is Nothing OrElse IsDBNull(vValue) Then Return 0
        If Not IsNumeric(vValue) Then Return 0
        Return CDbl(vValue)
    End Function

    Public Function SafeCInt(ByVal vValue As Object) As Integer
        Return CInt(SafeCDbl(vValue))
    End Function

    ''' <summary>
    ''' Text from a value or a field; an empty value gives "".
    ''' </summary>
    Public Function SafeCStr(ByVal vValue As Object) As String
        vValue = ValueOf(vValue)
        If vValue Is Nothing OrElse IsDBNull(vValue) Then Return ""
        Return CStr(vValue)
    End Function

    ''' <summary>
    ''' Fills the sheet's header: its title and sheet number, the submittal level and the project
    ''' (the calculator project, which has no sponsor). The window's caption carries the title too.
    ''' </summary>
    Public Sub SetFormHeader(ByVal frm As Form, ByVal sTitle As String, ByVal sSheet As String)
        Dim sSubmitLevel() As String = {"", "Preliminary Application", "Application", "Installation Report", "One Year Report"}
        SetHeaderLabel(frm, "lblFormTitle", sTitle)
        SetHeaderLabel(frm, "lblSheetID", sSheet)
        SetHeaderLabel(frm, "lblSubmitLevel", sSubmitLevel(GlobalVars.iSubmitLevel))
        SetHeaderLabel(frm, "lblProjName", DatabaseFuncs.QueryValue("SELECT Name FROM Project WHERE ID = ?", "", GlobalVars.CALC_PROJECT_ID))
        SetHeaderLabel(frm, "lblProjSponsor", "")
        frm.Text = GlobalVars.DEFAULT_FORM_CAPTION & " - " & sTitle
    End Sub

    Private Sub SetHeaderLabel(ByVal frm As Form, ByVal sName As String, ByVal sText As String)
        For Each ctl As Control In frm.Controls.Find(sName, True)
            ctl.Text = sText
        Next
    End Sub

    Private Const SW_SHOWNORMAL As Integer = 1
    Private Const SW_SHOWMAXIMIZED As Integer = 3

    ''' <summary>
    ''' Puts the sheet where the last sheet was, at its size and window state, so moving from sheet
    ''' to sheet keeps the window in place. Nothing changes before any position was saved. With
    ''' bKeepSize only the position is taken.
    ''' </summary>
    Public Sub PositionForm(ByVal frm As Form, ByVal bKeepSize As Boolean)
        With GlobalVars.iMainPlacement
            If .showCmd = -1 Then Exit Sub
            frm.StartPosition = FormStartPosition.Manual
            frm.WindowState = FormWindowState.Normal
            If bKeepSize Then
                frm.Location = New Point(.rcNormalPosition.left, .rcNormalPosition.top)
            Else
                frm.Bounds = Rectangle.FromLTRB(.rcNormalPosition.left, .rcNormalPosition.top, .rcNormalPosition.right, .rcNormalPosition.bottom)
            End If
            If .showCmd = SW_SHOWMAXIMIZED Then frm.WindowState = FormWindowState.Maximized
        End With
    End Sub

    ''' <summary>
    ''' Records the sheet's normal bounds and whether it is maximized in the window placement that
    ''' the next sheet takes and that is saved with the settings. A minimized sheet records
    ''' nothing. With bKeepSize only the position is recorded.
    ''' </summary>
    Public Sub SavePosition(ByVal frm As Form, ByVal bKeepSize As Boolean)
        Dim r As Rectangle
        If frm.WindowState = FormWindowState.Minimized Then Exit Sub
        r = IIf(frm.WindowState = FormWindowState.Normal, frm.Bounds, frm.RestoreBounds)
        With GlobalVars.iMainPlacement
            .showCmd = IIf(frm.WindowState = FormWindowState.Maximized, SW_SHOWMAXIMIZED, SW_SHOWNORMAL)
            If bKeepSize Then r.Size = New Size(.rcNormalPosition.right - .rcNormalPosition.left, .rcNormalPosition.bottom - .rcNormalPosition.top)
            .rcNormalPosition.left = r.Left
            .rcNormalPosition.top = r.Top
            .rcNormalPosition.right = r.Right
            .rcNormalPosition.bottom = r.Bottom
        End With
    End Sub

    ''' <summary>
    ''' Opens the user manual. Where it is not installed, says where it is looked for.
    ''' </summary>
    Public Sub HandleHelpButton(ByVal frm As Form, ByVal sTopic As String)
        Dim sManual As String = GlobalVars.sManualDir & "CCT" & GlobalVars.c_SPC_YEAR & " User Manual.pdf"
        If IO.File.Exists(sManual) Then
            Process.Start(sManual)
        Else
            MsgBox("The user manual is not installed. It is looked for at:" & vbNewLine & sManual, MsgBoxStyle.Information, GlobalVars.DEFAULT_FORM_CAPTION)
        End If
    End Sub

    ''' <summary>
    ''' The close box of a sheet: once confirmed, the sheet closes and the main page shows.
    ''' Entries not yet saved by Next or Save stay unsaved. Answered No, the sheet also refuses
    ''' the one close that Mono sends after the system command; where none follows (Windows), that
    ''' refusal lapses once the current message is done.
    ''' </summary>
    Public Function HandleQueryUnload(ByVal frm As Form) As Boolean
        If MsgBox("Close this sheet and return to the main page?" & vbNewLine & "Entries not saved with Next or Save are lost.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, GlobalVars.DEFAULT_FORM_CAPTION) <> MsgBoxResult.Yes Then
            AddHandler frm.FormClosing, AddressOf RefuseClose
            frm.BeginInvoke(New MethodInvoker(Sub() RemoveHandler frm.FormClosing, AddressOf RefuseClose))
            Return False
        End If
        FormStack.GotoMainPage(frm)
        Return True
    End Function

    Private Sub RefuseClose(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        e.Cancel = True
        RemoveHandler CType(sender, Form).FormClosing, AddressOf RefuseClose
    End Sub

    ''' <summary>
    ''' An entry field with nothing in it: blank text, or a list with nothing chosen or only its
    ''' "---- Select ... ----" prompt.
    ''' </summary>
    Public Function IsControlEmpty(ByVal ctl As Control) As Boolean
        Return Trim(ctl.Text) = "" OrElse (TypeOf ctl Is ComboBox AndAlso ctl.Text.StartsWith("----"))
    End Function

    Public Sub ClearCalcResults(ByRef Results As CalcResults.CALC_RESULTS)
        Results = New CalcResults.CALC_RESULTS
    End Sub

    ''' <summary>
    ''' The end use of a measure type, from the MeasureType table.
    ''' </summary>
    Public Function MeasureTypeToEndUseType(ByVal iMeasType As Integer) As GlobalVars.EndUseType
        Return DatabaseFuncs.QueryValue("SELECT EndUseTypeID FROM MeasureType WHERE ID = ?", GlobalVars.EndUseType.OTHER, iMeasType)
    End Function

    ''' <summary>
    ''' The end use of a measure, by its type; -1 when the measure is not found.
    ''' </summary>
    Public Function GetEndUseID(ByVal iMeasureID As Integer) As Short
        Dim vType As Object = DatabaseFuncs.QueryValue("SELECT MeasureTypeID FROM Measure WHERE ID = ?", Nothing, iMeasureID)
        If vType Is Nothing Then Return -1
        Return MeasureTypeToEndUseType(vType)
    End Function

    Public Enum DateTimeType
        DATETIME_HOUR
    End Enum

    ''' <summary>
    ''' True when the text is within what the period allows (hours: 0 to 8,760 a year); otherwise
    ''' says so and gives False.
    ''' </summary>
    Public Function SafeMaxDateTime(ByVal eType As DateTimeType, ByVal sValue As String) As Boolean
        Dim dValue As Double = SafeCDbl(sValue)
        Select Case eType
            Case DateTimeType.DATETIME_HOUR
                If dValue < 0 OrElse dValue > 8760 Then
                    MsgBox("Hours must be from 0 to 8,760 a year.", MsgBoxStyle.Information, GlobalVars.DEFAULT_FORM_CAPTION)
                    Return False
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Lets through only the keys of a number: digits, one decimal point, and editing keys. A
    ''' refused key comes back as 0.
    ''' </summary>
    Public Sub TBDoubleOnly(ByVal sText As String, ByRef KeyAscii As Short)
        If KeyAscii < 32 OrElse Char.IsDigit(ChrW(KeyAscii)) Then Exit Sub
        If KeyAscii = Asc(".") AndAlso InStr(sText, ".") = 0 Then Exit Sub
        KeyAscii = 0
    End Sub

    ''' <summary>
    ''' Lets through only digits and editing keys.
    ''' </summary>
    Public Sub TextBox_Integer(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Selects the box's text on entry, so typing replaces it.
    ''' </summary>
    Public Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs)
        CType(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' The entry fields of a sheet that the user can reach and has left blank: every visible,
    ''' enabled text box and list not marked read-only, in tab order.
    ''' </summary>
    Public Function GetBlankFields(ByVal Container As Control) As List(Of Control)
        Dim Blank As New List(Of Control)
        Dim Children As New List(Of Control)
        For Each ctl As Control In Container.Controls
            Children.Add(ctl)
        Next
        Children.Sort(Function(a, b) a.TabIndex.CompareTo(b.TabIndex))
        For Each ctl As Control In Children
            If ctl.Visible AndAlso ctl.Enabled Then
                If (TypeOf ctl Is TextBox AndAlso Not CType(ctl, TextBox).ReadOnly) OrElse TypeOf ctl Is ComboBox Then
                    If IsControlEmpty(ctl) Then Blank.Add(ctl)
                Else
                    Blank.AddRange(GetBlankFields(ctl))
                End If
            End If
        Next
        Return Blank
    End Function

    ''' <summary>
    ''' The names of the sheet's blank required fields, one a line; "" when all are filled.
    ''' </summary>
    Public Function GetMissingFields(ByVal frm As Form) As String
        Dim sNames As String = ""
        For Each ctl As Control In GetBlankFields(frm)
            sNames = sNames & FieldName(ctl) & vbNewLine
        Next
        Return sNames
    End Function

    ''' <summary>
    ''' A field's name for the user: its accessible name, or its control name in words
    ''' ("txtBaseHour" gives "Base Hour").
    ''' </summary>
    Public Function FieldName(ByVal ctl As Control) As String
        If ctl.AccessibleName <> "" Then Return ctl.AccessibleName
        Return System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Replace(ctl.Name, "^[a-z]+", ""), "(?<=[a-z])(?=[A-Z])", " ")
    End Function

    ''' <summary>
    ''' True when every required field of the sheet is filled; otherwise lists the blank ones,
    ''' puts the cursor in the first and gives False.
    ''' </summary>
    Public Function CheckRequired(ByVal frm As Form) As Boolean
        Dim Blank As List(Of Control) = GetBlankFields(frm)
        If Blank.Count = 0 Then Return True
        MsgBox("Please fill in the required fields:" & vbNewLine & vbNewLine & GetMissingFields(frm), MsgBoxStyle.Exclamation, GlobalVars.DEFAULT_FORM_CAPTION)
        Blank(0).Focus()
        Return False
    End Function

    ''' <summary>
    ''' The standard efficiency (percent) of a boiler of the application and output type at its
    ''' input (Btu/h); 0 where the table has none.
    ''' </summary>
    Public Function GetBoilerStdEffccy(ByVal iApplication As Integer, ByVal iOutputType As Integer, ByVal dInputBtu As Double) As Double
        Return SafeCDbl(DatabaseFuncs.QueryValue("SELECT Efficiency FROM BoilerStdEfficiency WHERE Application = ? AND OutputType = ? AND MinInputBtu <= ? AND ? < MaxInputBtu", _
            0, iApplication, iOutputType, dInputBtu, dInputBtu))
    End Function

    ''' <summary>
    ''' Fills a list with a field of every row of a table, in the order given (e.g. "ORDER BY ID").
    ''' </summary>
    Public Sub LoadComboBoxItems(ByVal cmb As ComboBox, ByVal sField As String, ByVal sTable As String, ByVal sOrder As String)
        Dim Rs As ADODB.Recordset = GlobalVars.WorkingDatabase.Execute("SELECT " & sField & " FROM " & sTable & " " & sOrder)
        cmb.Items.Clear()
        Do While Not Rs.EOF
            cmb.Items.Add(SafeCStr(Rs.Fields(0)))
            Rs.MoveNext()
        Loop
        Rs.Close()
    End Sub

    ''' <summary>
    ''' The EPACT (1992) minimum nominal full-load efficiency (percent) of a motor of the HP, enclosure
    ''' (0 ODP, 1 TEFC) and speed (rpm). Where EPACT sets none (a size or speed it does not cover,
    ''' or a motor made before 1997, when it took effect; iYear 0 when unknown) dNone is given.
    ''' </summary>
    Public Function GetEpactEff(ByVal dHP As Double, ByVal iEnclosure As Integer, ByVal dSpeed As Double, ByVal dNone As Double, ByVal iYear As Integer) As Double
        If iYear > 0 AndAlso iYear < 1997 Then Return dNone
        Return SafeCDbl(DatabaseFuncs.QueryValue("SELECT Efficiency FROM MotorEfficiency WHERE HP = ? AND Enclosure = ? AND Speed = ?", dNone, dHP, iEnclosure, dSpeed))
    End Function

End Module
