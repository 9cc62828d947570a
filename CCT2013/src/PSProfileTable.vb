' Three DataTable subclasses show parts of a PumpSystemMeasure as editable grids: hours per year
' and pump on/off flags for each operating mode, daily hours for each mode by month, and operating
' days for each month. Each constructor that takes a measure keeps a reference to it, builds a
' fixed schema and fills rows from it between BeginLoadData and EndLoadData. Column 0 of each row
' stores an index that OnColumnChanged uses to find the matching mode or month, so cell edits are
' written back into the shared measure. The parameterless constructors only build the schema.
Option Explicit On

Public Class PSProfileTable
    Inherits DataTable

    Private m_MeasureInfo As PumpSystemMeasure = Nothing
    ''' <summary>
    ''' Selects the baseline or the proposed mode list in both the constructor and OnColumnChanged,
    ''' so edits go back to the list the rows were read from.
    ''' </summary>
    Private isExisting As Boolean = True        'setup to track baseline or proposed values  True for baseline

#Region "Initialization"
    'define initial table
    Public Sub New()
        SetupSchema()
    End Sub

    Public Sub New(ByRef MeasureInfo As PumpSystemMeasure, ByVal Baseline As Boolean)
        m_MeasureInfo = MeasureInfo
        isExisting = Baseline

        'set up schema
        SetupSchema()
        'set up table
        Clear()

        BeginLoadData()
        Dim OpRow As DataRow
        Dim cPump As Integer

        ' One row per operating mode, with column 0 holding the mode's position so later edits can
        ' find it.
        For modeCount As Integer = 0 To m_MeasureInfo.NumOperModes - 1
            OpRow = NewRow
            ' IIf evaluates both branches, so both BaselineOperModes and ProposedOperModes are
            ' indexed here and each must hold at least NumOperModes entries.
            Dim OpMode As Object = IIf(Baseline, m_MeasureInfo.BaselineOperModes(modeCount),
                             m_MeasureInfo.ProposedOperModes(modeCount))
            OpRow(0) = modeCount
            ' The label puts the average flow rate in brackets, formatted with thousands
            ' separators: a mode named Low with flow 12000 shows as "Low     (12,000)".
            OpRow(1) = OpMode.ModeName & "     (" & Format(OpMode.AvgFlowRate, "#,##0") & ")"
            OpRow(2) = OpMode.HoursPerYear

            ' Pump flags start at column 3, and the schema defines only three pump columns
            ' (ordinals 3 to 5), so NumPumps must not exceed three.
            For cPump = 0 To m_MeasureInfo.Site.NumPumps - 1
                OpRow(3 + cPump) = OpMode.IsActive(cPump)
            Next
            OpMode = Nothing
            Rows.Add(OpRow)
        Next
        EndLoadData()
    End Sub

    Private Sub SetupSchema()
        'Setup Schema
        TableName = "PSProfile"
        Columns.Clear()
        Columns.Add("Index", GetType(Integer))
        Columns.Add("Pump", GetType(String))
        Columns.Add("AnnOpHrs", GetType(Integer))
        Columns.Add("Pump1", GetType(Boolean))
        Columns.Add("Pump2", GetType(Boolean))
        Columns.Add("Pump3", GetType(Boolean))

    End Sub

#End Region

    Protected Overrides Sub OnColumnChanged(ByVal e As System.Data.DataColumnChangeEventArgs)
        ' The mode index comes from column 0, not from the row's position in Rows, so it still
        ' works if the view is sorted.
        Dim index As Integer = CInt(e.Row(0))
        Dim OpMode As Object = IIf(isExisting, m_MeasureInfo.BaselineOperModes(index),
                  m_MeasureInfo.ProposedOperModes(index))

        ' Only the hours column passes the change to MyBase.OnColumnChanged, so ColumnChanged
        ' listeners are notified for hours edits but not for pump flag edits.
        Select Case e.Column.Ordinal
            Case 2  'HoursPerYear
                OpMode.HoursPerYear = Utils.SafeCDbl(e.ProposedValue)
                MyBase.OnColumnChanged(e)
            Case 3  'first operation pump
                OpMode.IsActive(0) = Utils.SafeCInt(e.ProposedValue)
            Case 4  'second operation pump
                OpMode.IsActive(1) = Utils.SafeCInt(e.ProposedValue)
            Case 5  'third operaton pump
                OpMode.IsActive(2) = Utils.SafeCInt(e.ProposedValue)
        End Select

        OpMode = Nothing

    End Sub

End Class

Public Class PSDailyTable
    Inherits DataTable

    Private m_MeasureInfo As PumpSystemMeasure = Nothing

#Region "Initialization"
    'define initial table
    Public Sub New()
        SetupSchema()
    End Sub

    Public Sub New(ByRef MeasureInfo As PumpSystemMeasure)
        m_MeasureInfo = MeasureInfo

        SetupSchema()
        Clear()

        BeginLoadData()
        'One row for each profile mode
        Dim OpRow As DataRow
        ' Each mode's row copies its daily hours for each month into columns 2 to 13.
        For modeCount As Integer = 0 To m_MeasureInfo.NumOperModes - 1
            OpRow = NewRow
            OpRow(0) = modeCount
            OpRow(1) = m_MeasureInfo.BaselineOperModes(modeCount).ModeName & _
                      "     (" & Format(m_MeasureInfo.BaselineOperModes(modeCount).AvgFlowRate, "#,##0") & ")"
            For month As Integer = 0 To 11
                OpRow(2 + month) = m_MeasureInfo.BaselineOperModes(modeCount).Profile(month)
            Next
            Rows.Add(OpRow)
        Next
        'Final two rows:  hours per day, hours per month
        OpRow = NewRow
        ' The two total rows get index values NumOperModes and NumOperModes + 1, which lie outside
        ' the mode range, so OnColumnChanged ignores edits to them.
        OpRow(0) = m_MeasureInfo.NumOperModes
        OpRow(1) = "Total Hours per Day: "
        Dim monthRow As DataRow = NewRow()
        monthRow(0) = m_MeasureInfo.NumOperModes + 1
        monthRow(1) = "Total Hours per Month: "
        Dim HoursPerDay As Integer
        For month As Integer = 0 To 11
            HoursPerDay = 0
            For modeCount As Integer = 0 To m_MeasureInfo.NumOperModes - 1
                HoursPerDay += m_MeasureInfo.BaselineOperModes(modeCount).Profile(month)
            Next
            OpRow(2 + month) = HoursPerDay
            ' Example: two modes running 8 and 6 hours a day in January with 22 operating days
            ' give 14 in the daily total row and 308 in the monthly row.
            monthRow(2 + month) = HoursPerDay * m_MeasureInfo.OperDaysPerMonth(month)
        Next
        Rows.Add(OpRow)
        Rows.Add(monthRow)

        EndLoadData()
    End Sub
    Private Sub SetupSchema()
        'Setup Schema
        TableName = "PSDaily"
        Columns.Clear()
        Columns.Add("Index", GetType(Integer))
        Columns.Add("Pump", GetType(String))
        Columns.Add("Jan", GetType(Integer))
        Columns.Add("Feb", GetType(Integer))
        Columns.Add("Mar", GetType(Integer))
        Columns.Add("Apr", GetType(Integer))
        Columns.Add("May", GetType(Integer))
        Columns.Add("Jun", GetType(Integer))
        Columns.Add("Jul", GetType(Integer))
        Columns.Add("Aug", GetType(Integer))
        Columns.Add("Sep", GetType(Integer))
        Columns.Add("Oct", GetType(Integer))
        Columns.Add("Nov", GetType(Integer))
        Columns.Add("Dec", GetType(Integer))

    End Sub

#End Region

    Protected Overrides Sub OnColumnChanged(ByVal e As System.Data.DataColumnChangeEventArgs)
        ' The month column, 0 for January to 11 for December.
        Dim month As Integer = e.Column.Ordinal - 2
        If month < 0 Then Exit Sub   'Ord < 2 means index or name changed

        Dim modeNum As Integer = CInt(e.Row(0))
        ' Skips the two total rows. When the totals below are set, this handler runs again for
        ' those rows and stops here, so the update does not recurse further.
        If modeNum < 0 OrElse modeNum >= m_MeasureInfo.NumOperModes Then Exit Sub
        ' The new value is stored in the measure before the base event is raised, so listeners see
        ' the updated profile.
        m_MeasureInfo.BaselineOperModes(modeNum).Profile(month) = Utils.SafeCInt(e.ProposedValue)
        MyBase.OnColumnChanged(e)

        ' The totals are recalculated only when the table has one row per mode plus the two total
        ' rows, the layout the constructor builds.
        If Not Rows.Count = m_MeasureInfo.NumOperModes + 2 Then Exit Sub
        Dim HoursPerDay As Integer = 0
        For modeCount As Integer = 0 To m_MeasureInfo.NumOperModes - 1
            HoursPerDay += m_MeasureInfo.BaselineOperModes(modeCount).Profile(month)
        Next
        ' The totals sit in the last two rows: hours per day first, then hours per month.
        Dim totalsRow As DataRow = Rows(Rows.Count - 2)
        Dim monthRow As DataRow = Rows(Rows.Count - 1)
        totalsRow(2 + month) = HoursPerDay
        ' Uses the current OperDaysPerMonth, which PSMonthlyTable edits in the same measure.
        monthRow(2 + month) = HoursPerDay * m_MeasureInfo.OperDaysPerMonth(month)

    End Sub

End Class

Public Class PSMonthlyTable
    Inherits DataTable

    Private m_MeasureInfo As PumpSystemMeasure = Nothing

#Region "Initialization"
    'define initial table
    Public Sub New()
        SetupSchema()
    End Sub

    Public Sub New(ByRef MeasureInfo As PumpSystemMeasure)
        m_MeasureInfo = MeasureInfo

        SetupSchema()
        Clear()

        BeginLoadData()
        'One row for the number of days 
        Dim monthRow As DataRow = NewRow()
        monthRow(0) = 0
        monthRow(1) = ""
        For month As Integer = 0 To 11
            monthRow(2 + month) = m_MeasureInfo.OperDaysPerMonth(month)
        Next
        Rows.Add(monthRow)

        EndLoadData()
    End Sub

    Private Sub SetupSchema()
        'Setup Schema
        TableName = "PSMonthly"
        Columns.Clear()
        Columns.Add("Index", GetType(Integer))
        Columns.Add("Pump", GetType(String))
        Columns.Add("Jan", GetType(Integer))
        Columns.Add("Feb", GetType(Integer))
        Columns.Add("Mar", GetType(Integer))
        Columns.Add("Apr", GetType(Integer))
        Columns.Add("May", GetType(Integer))
        Columns.Add("Jun", GetType(Integer))
        Columns.Add("Jul", GetType(Integer))
        Columns.Add("Aug", GetType(Integer))
        Columns.Add("Sep", GetType(Integer))
        Columns.Add("Oct", GetType(Integer))
        Columns.Add("Nov", GetType(Integer))
        Columns.Add("Dec", GetType(Integer))
    End Sub

#End Region

    Protected Overrides Sub OnColumnChanged(ByVal e As System.Data.DataColumnChangeEventArgs)
        Dim month As Integer = e.Column.Ordinal - 2
        If month < 0 Then Exit Sub   'Ord < 2 means index or name changed

        Dim modeNum As Integer = CInt(e.Row(0))
        ' Only the days row, index 0, writes to the measure.
        If modeNum <> 0 Then Exit Sub
        ' OperDaysPerMonth is shared with PSDailyTable, which uses it to compute its
        ' hours-per-month totals.
        m_MeasureInfo.OperDaysPerMonth(month) = Utils.SafeCInt(e.ProposedValue)
        MyBase.OnColumnChanged(e)

        ' Uses the same total-row layout check and recalculation as PSDailyTable, based on the row
        ' count of this table.
        If Not Rows.Count = m_MeasureInfo.NumOperModes + 2 Then Exit Sub
        Dim HoursPerDay As Integer = 0
        For modeCount As Integer = 0 To m_MeasureInfo.NumOperModes - 1
            HoursPerDay += m_MeasureInfo.BaselineOperModes(modeCount).Profile(month)
        Next
        Dim totalsRow As DataRow = Rows(Rows.Count - 2)
        Dim monthRow As DataRow = Rows(Rows.Count - 1)
        totalsRow(2 + month) = HoursPerDay
        monthRow(2 + month) = HoursPerDay * m_MeasureInfo.OperDaysPerMonth(month)

    End Sub

End Class
