' Lets the user enter the operating modes of a pumping-system measure, in either the existing
' (baseline) view or the proposed view, as chosen by IsExisting. DoFormDisplay stores the record
' IDs and calls LoadData. LoadData reads a fresh measure from the working database, and the
' PumpSysMeasure setter then builds the read-only grid table and binds the edit controls to the
' mode picked in cmbCurDay. The nested table reads the view flag through the shared DefInstance,
' so IsExisting must be set on that instance before DoFormDisplay runs. Each save first fits a
' combined pump curve per mode and writes its chart image. The navigation handlers then pass the
' same IDs to the neighbouring sheets.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing

Imports CCT2013.DatabaseFuncs
Imports CCT2013.InputBoxFuncs

Imports CCT2013.Utils
Imports CCT2013.Utils2
Imports CCT2013.FormStack
Imports CCT2013.GlobalVars

Friend Class PumpSystem4
	Inherits System.Windows.Forms.Form
	'------------------------------------------------------------------------' 
	' MODULE: PumpSystem4                                                    '
	'                                                                        ' 
	' DESCRIPTION: Used to input system operating info.                                              '
	'------------------------------------------------------------------------'
	
	Private Shared m_vb6FormDefInstance As PumpSystem4
	''' <summary>
	''' True only while the DefInstance getter is constructing a new form.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' The four IDs come from DoFormDisplay and are passed unchanged to whichever sheet is opened
	''' next.
	''' </summary>
	Private iCurProjID As Short
	Private iCurSponID As Short
	Private iCurSiteID As Short
	Private iCurMeasureID As Short
    ''' <summary>
    ''' Replaced only through PumpSysMeasure. It is set to Nothing when the user leaves for another
    ''' sheet, so that the Activated handler reloads it on return.
    ''' </summary>
    Private m_MeasureInfo As PumpSystemMeasure
    ''' <summary>
    ''' Rebuilt whenever a new measure is assigned. Its change handlers are detached first, so that
    ''' an old table stops refreshing from the old measure's modes.
    ''' </summary>
    Private m_DayTypeTable As PSOperModeTable
	''' <summary>
	''' Read once per display. When it is NEW_INSTALL, RebindControls forces the units to daily.
	''' </summary>
	Private iInstType As InstallType
    ''' <summary>
    ''' Chooses baseline or proposed mode arrays everywhere in this form. The nested table reads it
    ''' only through DefInstance.
    ''' </summary>
    Private m_IsExisting As Boolean

    ''' <summary>
    ''' Lazily creates a replacement form when none exists or the previous one was disposed. Callers
    ''' therefore always get a usable instance.
    ''' </summary>
    Public Shared Property DefInstance() As PumpSystem4
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New PumpSystem4()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As PumpSystem4)
            m_vb6FormDefInstance = Value
        End Set
    End Property


    ''' <summary>
    ''' Holds display strings only: every column is text that is already formatted. Any change to a
    ''' subscribed mode, or to the mode count, clears the table and rebuilds all rows from the mode
    ''' objects.
    ''' </summary>
    Private Class PSOperModeTable
        Inherits DataTable

        Private m_MeasureInfo As PumpSystemMeasure
        ''' <summary>
        ''' Lets UnbindHandlers run more than once without removing the handlers a second time.
        ''' </summary>
        Private m_BoundHandlers As Boolean


        Sub New(ByVal MeasureInfo As PumpSystemMeasure)
            m_MeasureInfo = MeasureInfo

            Dim frmtr As New PumpSystemFormatter
            Columns.Add("ModeName", GetType(String))
            Columns.Add("IsOnPeak", GetType(String))
            Columns.Add("AvgFlowRate", GetType(String))
            Columns.Add("HoursPerYear", GetType(String))
            Columns.Add("GallonsPerYear", GetType(String))


            ' This name must equal the MappingName that DoFormDisplay gives the grid style,
            ' otherwise the grid falls back to default columns.
            TableName = IIf(CCT2013.PumpSystem4.DefInstance.IsExisting, "EPSOperMode", "PPSOperMode")

            Clear()
            BeginLoadData()
            Dim i As Integer
            ' Adds one row per active mode; row i shows mode slot i-1. For example, with
            ' NumOperModes = 3 the rows come from slots 0, 1 and 2.
            For i = 1 To m_MeasureInfo.NumOperModes
                Dim dr As DataRow = NewRow()
                ' IIf evaluates both branches, so both mode arrays are indexed at i-1 here. Op is
                ' late-bound, which Option Strict Off permits.
                Dim Op As Object = IIf(CCT2013.PumpSystem4.DefInstance.IsExisting, _
                                       m_MeasureInfo.BaselineOperModes(i - 1), _
                                       m_MeasureInfo.ProposedOperModes(i - 1))
                dr(0) = Op.ModeName
                dr(1) = IIf(Op.IsOnPeak, "Yes", "No")
                ' Each number shows with thousands separators and no decimals, e.g. 1234.6 becomes
                ' "1,235".
                dr(2) = Format(Op.AvgFlowRate, "#,##0")
                dr(3) = Format(Op.HoursPerYear, "#,##0")
                ' The constructor shows the stored gallons value; only the two change handlers
                ' below recompute it.
                dr(4) = Format(Op.GallonsPerYear, "#,##0")
                Rows.Add(dr)
            Next
            ' Subscribes to all eight mode slots, not just the active count, so edits to a mode
            ' that later becomes active still refresh the table. Baseline slots are used without a
            ' null check; proposed slots that are Nothing are skipped.
            For i = 1 To 8
                If CCT2013.PumpSystem4.DefInstance.IsExisting Then
                    AddHandler m_MeasureInfo.BaselineOperModes(i - 1).ModeNameChanged, AddressOf DataChanged
                    AddHandler m_MeasureInfo.BaselineOperModes(i - 1).IsOnPeakChanged, AddressOf DataChanged
                    AddHandler m_MeasureInfo.BaselineOperModes(i - 1).AvgFlowRateChanged, AddressOf DataChanged
                    AddHandler m_MeasureInfo.BaselineOperModes(i - 1).HoursPerYearChanged, AddressOf DataChanged
                Else
                    If Not m_MeasureInfo.ProposedOperModes(i - 1) Is Nothing Then
                        AddHandler m_MeasureInfo.ProposedOperModes(i - 1).ModeNameChanged, AddressOf DataChanged
                        AddHandler m_MeasureInfo.ProposedOperModes(i - 1).IsOnPeakChanged, AddressOf DataChanged
                        AddHandler m_MeasureInfo.ProposedOperModes(i - 1).AvgFlowRateChanged, AddressOf DataChanged
                        AddHandler m_MeasureInfo.ProposedOperModes(i - 1).HoursPerYearChanged, AddressOf DataChanged
                    End If
                End If
            Next

            AddHandler m_MeasureInfo.NumOperModesChanged, AddressOf NumOperModesChanged
            m_BoundHandlers = True
            EndLoadData()
        End Sub

        ''' <summary>
        ''' Runs when the mode count changes. It rebuilds every row and recomputes each mode's
        ''' gallons as flow × hours × 60, e.g. 100 × 2,000 × 60 = 12,000,000.
        ''' </summary>
        Private Sub NumOperModesChanged(ByVal sender As Object, ByVal e As EventArgs)
            Clear()
            BeginLoadData()
            Dim i As Integer
            For i = 1 To m_MeasureInfo.NumOperModes
                Dim dr As DataRow = NewRow()
                Dim Op As Object = IIf(CCT2013.PumpSystem4.DefInstance.IsExisting, _
                                       m_MeasureInfo.BaselineOperModes(i - 1), _
                                       m_MeasureInfo.ProposedOperModes(i - 1))
                dr(0) = Op.ModeName
                dr(1) = IIf(Op.IsOnPeak, "Yes", "No")
                dr(2) = Format(Op.AvgFlowRate, "#,##0")
                dr(3) = Format(Op.HoursPerYear, "#,##0")
                ' Writing GallonsPerYear back does not re-enter DataChanged, because no handler is
                ' attached to that property.
                Op.GallonsPerYear = Op.AvgFlowRate * Op.HoursPerYear * 60
                dr(4) = Format(Op.GallonsPerYear, "#,##0")
                Rows.Add(dr)
            Next
            EndLoadData()
        End Sub

        ''' <summary>
        ''' Fired by a name, on-peak, flow or hours change on any subscribed mode. It redoes the
        ''' full rebuild, so the grid and the gallons totals follow each edit made in the bound
        ''' controls.
        ''' </summary>
        Private Sub DataChanged(ByVal sender As Object, ByVal e As EventArgs)
            Clear()
            BeginLoadData()
            Dim i As Integer
            For i = 1 To m_MeasureInfo.NumOperModes
                Dim dr As DataRow = NewRow()
                Dim Op As Object = IIf(CCT2013.PumpSystem4.DefInstance.IsExisting, _
                                       m_MeasureInfo.BaselineOperModes(i - 1), _
                                       m_MeasureInfo.ProposedOperModes(i - 1))
                dr(0) = Op.ModeName
                dr(1) = IIf(Op.IsOnPeak, "Yes", "No")
                dr(2) = Format(Op.AvgFlowRate, "#,##0")
                dr(3) = Format(Op.HoursPerYear, "#,##0")
                Op.GallonsPerYear = Op.AvgFlowRate * Op.HoursPerYear * 60
                dr(4) = Format(Op.GallonsPerYear, "#,##0")
                Rows.Add(dr)
            Next
            EndLoadData()
        End Sub

        ''' <summary>
        ''' Overridden without calling the base, so the table raises no ColumnChanged event when
        ''' cells are written.
        ''' </summary>
        Protected Overrides Sub OnColumnChanged(ByVal e As System.Data.DataColumnChangeEventArgs)
        End Sub

        ''' <summary>
        ''' Decides between baseline and proposed slots using the current view flag. It must
        ''' therefore run while that flag still has the value it had when the table was built, or
        ''' the handlers on the other array stay attached.
        ''' </summary>
        Public Sub UnbindHandlers()
            If m_BoundHandlers Then
                Dim i As Integer
                For i = 1 To 8
                    If CCT2013.PumpSystem4.DefInstance.IsExisting Then
                        RemoveHandler m_MeasureInfo.BaselineOperModes(i - 1).ModeNameChanged, AddressOf DataChanged
                        RemoveHandler m_MeasureInfo.BaselineOperModes(i - 1).IsOnPeakChanged, AddressOf DataChanged
                        RemoveHandler m_MeasureInfo.BaselineOperModes(i - 1).AvgFlowRateChanged, AddressOf DataChanged
                        RemoveHandler m_MeasureInfo.BaselineOperModes(i - 1).HoursPerYearChanged, AddressOf DataChanged
                    Else
                        If Not m_MeasureInfo.ProposedOperModes(i - 1) Is Nothing Then
                            RemoveHandler m_MeasureInfo.ProposedOperModes(i - 1).ModeNameChanged, AddressOf DataChanged
                            RemoveHandler m_MeasureInfo.ProposedOperModes(i - 1).IsOnPeakChanged, AddressOf DataChanged
                            RemoveHandler m_MeasureInfo.ProposedOperModes(i - 1).AvgFlowRateChanged, AddressOf DataChanged
                            RemoveHandler m_MeasureInfo.ProposedOperModes(i - 1).HoursPerYearChanged, AddressOf DataChanged
                        End If
                    End If
                Next

                RemoveHandler m_MeasureInfo.NumOperModesChanged, AddressOf NumOperModesChanged
                m_BoundHandlers = False
            End If
        End Sub
    End Class


    ''' <summary>
    ''' Because Edit does nothing, a grid cell never enters edit mode. Values can change only
    ''' through the bound text boxes and check box.
    ''' </summary>
    Friend Class ReadonlyColumn
        Inherits DataGridTextBoxColumn

        Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
            ' Prevent modification of this cell
        End Sub
    End Class

    ''' <summary>
    ''' Loads the record, builds the grid style, then sets control enablement from the view. In
    ''' step-by-step entry mode it may move on to the next page at once.
    ''' </summary>
    Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short)

        SpcNavBar1.FinishEnabled = False
        ' Kept raised while the data is loaded and bound, and lowered right after.
        bModifiedInit = True
        iCurProjID = iProjID
        iCurSponID = iSponID
        iCurSiteID = iSiteID
        iCurMeasureID = iMeasID
        iInstType = LookupMeasureInstallType(iCurMeasureID)
        SetFormHeader(Me, MeasureTypeIDToStr(MeasureType.TYPE_PUMPING_SYSTEM), "Sheet 4")
		lblSiteName.Text = LookupStringField("Name", "Site", "ID=" & iCurSiteID, "", Nothing)
        lblMeasureName.Text = LookupStringField("Name", "Measure", "ID=" & iCurMeasureID, "", Nothing)

        Me.Visible = True
        LoadData()
        bModifiedInit = False

        Dim gridTableStyle As New DataGridTableStyle()


        ' Has to match PSOperModeTable's TableName for the same view, or the five column styles
        ' below are not applied.
        gridTableStyle.MappingName = IIf(IsExisting, "EPSOperMode", "PPSOperMode")
        gridTableStyle.HeaderBackColor = DataGrid1.HeaderBackColor
        gridTableStyle.HeaderFont = DataGrid1.HeaderFont
        gridTableStyle.HeaderForeColor = DataGrid1.HeaderForeColor


        Dim tstyle As ReadonlyColumn

        ' Every column uses ReadonlyColumn, so the whole grid is display-only.
        tstyle = New ReadonlyColumn
        tstyle.MappingName = "ModeName"
        tstyle.HeaderText = "Description"
        tstyle.Width = 200
        gridTableStyle.GridColumnStyles.Add(tstyle)

        tstyle = New ReadonlyColumn
        tstyle.MappingName = "IsOnPeak"
        tstyle.HeaderText = "On-Peak"
        tstyle.Width = 80
        gridTableStyle.GridColumnStyles.Add(tstyle)

        tstyle = New ReadonlyColumn
        tstyle.MappingName = "AvgFlowRate"
        tstyle.HeaderText = "Average Flow Rate"
        tstyle.Width = 120
        gridTableStyle.GridColumnStyles.Add(tstyle)

        tstyle = New ReadonlyColumn
        tstyle.MappingName = "HoursPerYear"
        tstyle.HeaderText = "Hours/Year"
        tstyle.Width = 80
        gridTableStyle.GridColumnStyles.Add(tstyle)

        tstyle = New ReadonlyColumn
        tstyle.MappingName = "GallonsPerYear"
        tstyle.HeaderText = "Gallons/Year"
        tstyle.Width = 80
        gridTableStyle.GridColumnStyles.Add(tstyle)


        ' Clearing first means a repeat display replaces the style rather than adding a second one
        ' for the same table name.
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(gridTableStyle)

        ' The existing view enables every control. The proposed view disables everything except
        ' buttons and the navigation bar.
        If IsExisting Then
            EnableControls()
        Else
            DisableControls()
        End If

        ' In step mode, an Ok answer triggers the same path as the Next button, including its
        ' validation.
        If iEntryMode = DataEntryMode.MODE_STEP Then
            If ProcessStepByStep(Me) = MsgBoxResult.Ok Then
                cmdNextPage_Click(Me, New System.EventArgs())
            End If
        End If

    End Sub

    ''' <summary>
    ''' The setter's order matters. It drops old bindings, guarantees at least one mode, detaches
    ''' the old table from its measure, builds a new table, and then rebinds the controls to the new
    ''' objects.
    ''' </summary>
    Private Property PumpSysMeasure() As PumpSystemMeasure
        Get
            Return m_MeasureInfo
        End Get
        Set(ByVal Value As PumpSystemMeasure)
            m_MeasureInfo = Value

            If Not m_MeasureInfo Is Nothing Then
                UnbindControls()
                ' A measure stored with zero modes opens with one mode, so the grid and cmbCurDay
                ' always have a row to select.
                If m_MeasureInfo.NumOperModes = 0 Then
                    m_MeasureInfo.NumOperModes = 1
                End If

                If Not m_DayTypeTable Is Nothing Then
                    m_DayTypeTable.UnbindHandlers()
                End If
                m_DayTypeTable = New PSOperModeTable(m_MeasureInfo)
                RebindControls()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting the flag only changes the caption. The data already shown is not reloaded, so
    ''' callers set it before DoFormDisplay.
    ''' </summary>
    Public Property IsExisting() As Boolean
        Set(ByVal value As Boolean)
            m_IsExisting = value
            If m_IsExisting Then

                lblEquipDescp.Text = "Existing System Operating Info"
            Else

                lblEquipDescp.Text = "Proposed System Operating Info"

            End If
        End Set
        Get
            Return m_IsExisting
        End Get
    End Property

    ''' <summary>
    ''' Builds a new measure object from WorkingDatabase each time, discarding any unsaved in-memory
    ''' edits.
    ''' </summary>
    Private Sub LoadData()
        Dim newMeasure As New PumpSystemMeasure()
        UnbindControls()
        newMeasure.LoadFromDB(iCurMeasureID, WorkingDatabase)
        PumpSysMeasure = newMeasure
    End Sub

    ''' <summary>
    ''' Curves are recomputed first so that the coefficients written with the measure match the
    ''' current modes and pumps.
    ''' </summary>
    Private Sub SaveData()

        UpdateCombinedCurves()
        m_MeasureInfo.SaveToDB(iCurMeasureID, WorkingDatabase)

    End Sub

    ''' <summary>
    ''' Reloads only when another handler has released the measure, which picks up changes saved by
    ''' the sheet the user returns from.
    ''' </summary>
    Private Sub PumpSystem4_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        PositionForm(Me, False)
        If m_MeasureInfo Is Nothing Then
            LoadData()
        End If
    End Sub

    Private Sub PumpSystem4_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        SavePosition(Me, False)
    End Sub
	
	''' <summary>
	''' The units list holds exactly two formatted entries, daily then yearly. RebindControls
	''' selects one of them by matching the formatted text.
	''' </summary>
	Private Sub PumpSystem4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim frmtr As New PumpSystemFormatter
        SetFormColors(Me)
        cmbUnits.Items.Clear()
        cmbUnits.Items.Add(frmtr.Format("Enum", PumpSystemMeasure.OperatingUnits.DAILY, Nothing))
        cmbUnits.Items.Add(frmtr.Format("Enum", PumpSystemMeasure.OperatingUnits.YEARLY, Nothing))
        PositionForm(Me, False)
        SetToolTips(Me)

    End Sub

    ''' <summary>
    ''' Intercepts the close command from the title bar or system menu. If HandleQueryUnload
    ''' refuses, the message is dropped and the form stays open.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Const WM_SYSCOMMAND As Integer = &H112
        Const SC_CLOSE As Integer = &HF060
        ' Check to see if the user x-ed the form.
        If (m.Msg = WM_SYSCOMMAND) And (m.WParam.ToInt32 = SC_CLOSE) Then
            ' The user x-ed the form.
            If Not HandleQueryUnload(Me) Then Return
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' With no argument it does a full rebind: grid source, mode count, units, and the mode
    ''' selected in cmbCurDay. With an index it only rebinds the edit controls to that mode.
    ''' </summary>
    Private Sub RebindControls(Optional ByVal CurDayType As Integer = -1)
        Dim Op As PumpSystemOperMode
        Dim frmtr As New PumpSystemFormatter
        If Not m_MeasureInfo Is Nothing Then
            If CurDayType < 0 Then
                If iInstType = InstallType.NEW_INSTALL Then
                    m_MeasureInfo.Units = PumpSystemMeasure.OperatingUnits.DAILY
                End If
                DataGrid1.DataSource = m_DayTypeTable
                ' The currency manager's list is the table's DataView. Turning off AllowNew and
                ' AllowDelete stops the grid from adding or deleting rows.
                Dim src As CurrencyManager = BindingContext(DataGrid1.DataSource, DataGrid1.DataMember)
                Dim view1 As DataView = src.List
                view1.AllowNew = False
                view1.AllowDelete = False
                cmbNumDayTypes.Text = m_MeasureInfo.NumOperModes
                ' Called directly so that cmbCurDay's list is resized to the mode count. That
                ' handler sets cmbCurDay's selection, which triggers a nested rebind before this
                ' one finishes.
                cmbNumDayTypes_SelectedIndexChanged(Me, New System.EventArgs())
                cmbUnits.Text = frmtr.Format("Enum", m_MeasureInfo.Units, Nothing)
                ' Called directly so that the measure's units follow the text just set, including
                ' the daily value forced for new installs.
                cmbUnits_SelectedIndexChanged(Me, New System.EventArgs())
                If IsExisting Then
                    Op = m_MeasureInfo.BaselineOperModes(cmbCurDay.SelectedIndex)
                Else
                    Op = m_MeasureInfo.ProposedOperModes(cmbCurDay.SelectedIndex)
                End If
            Else
                If IsExisting Then
                    Op = m_MeasureInfo.BaselineOperModes(CurDayType)
                Else
                    Op = m_MeasureInfo.ProposedOperModes(CurDayType)
                End If
            End If

            ' Old bindings are cleared first, because binding the same property twice on a control
            ' throws. Mono leaves a cleared binding wired to its control, so each old one is first
            ' told to write no more into the mode it was bound to.
            For Each Ctl As Control In New Control() {txtModeName, chkHasWeekdayOps, txtAvgFlowRate}
                For Each Old As Binding In Ctl.DataBindings
                    Old.DataSourceUpdateMode = DataSourceUpdateMode.Never
                Next
            Next
            txtModeName.DataBindings.Clear()
            chkHasWeekdayOps.DataBindings.Clear()
            txtAvgFlowRate.DataBindings.Clear()

            ' From here on, edits in these controls write straight into the selected mode object.
            ' That raises the mode's change events, and the grid table rebuilds.
            txtModeName.DataBindings.Add("Text", Op, "ModeName")
            chkHasWeekdayOps.DataBindings.Add("Checked", Op, "IsOnPeak")
            ' The flow text box shows the same "#,##0" format as the grid column.
            txtAvgFlowRate.DataBindings.Add(New FormattedBinding("Text", Op, "AvgFlowRate", "#,##0"))

        End If

    End Sub

    ''' <summary>
    ''' Clears bindings only on the form's direct child controls; controls nested inside containers
    ''' keep theirs. It runs before the measure is swapped or the form is left.
    ''' </summary>
    Private Sub UnbindControls()
        Dim ctl As Control
        For Each ctl In Me.Controls
            ctl.DataBindings.Clear()
        Next
    End Sub


    ''' <summary>
    ''' Returns the mode at zero-based slot i from whichever array the current view uses.
    ''' </summary>
    Private Function CurOperMode(ByVal i As Integer) As PumpSystemOperMode
        If IsExisting Then
            Return m_MeasureInfo.BaselineOperModes(i)
        Else
            Return m_MeasureInfo.ProposedOperModes(i)
        End If
    End Function

    ''' <summary>
    ''' Only warns. The user may answer Yes and continue with blank descriptions. Descriptions are
    ''' read from the baseline or proposed modes this sheet shows.
    ''' </summary>
    Private Function CheckFields() As Boolean

        ' Each message is stored with a leading comma.
        Dim s As String = ""
        Dim i As Integer

        For i = 1 To m_MeasureInfo.NumOperModes
            If Trim(CurOperMode(i - 1).ModeName) = "" Then
                s = ",Description; Blank Field for 1 or more Operating Modes"
                Exit For
            End If
        Next

        If s <> "" Then
            Dim msg, cap As String
            Dim style As MsgBoxStyle
            Dim response As MsgBoxResult

            msg = "The following warning(s) were found:"             ' Define message.

            style = MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or _
                MsgBoxStyle.Question
            cap = "CCT2013"
            ' Drops the first comma and turns the others into new lines. For example ",A,B"
            ' becomes "A,B" and then shows as two tab-indented lines.
            s = Mid(s, 2)
            s = vbCrLf & vbTab & Replace(s, ",", vbCrLf & vbTab)

            response = MsgBox(msg & s & vbCrLf & "Would you like to continue anyway?", style, cap)

            If response = MsgBoxResult.Yes Then    ' User chose Yes.
                Return True
            Else    ' User chose No.
                Return False
            End If

        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' Returns False after showing the first set of fatal problems. A missing mode count or unit
    ''' choice stops it at once; the count combo also gets focus. Flow and hours problems are
    ''' gathered into one message.
    ''' </summary>
    Private Function CheckFatal() As Boolean
        ' Function used to make sure fatal errors are absent!

        Dim s As String
        Dim i As Integer

        ' SelectedIndex is -1 when nothing in the list is chosen, including text typed in that
        ' matches no item.
        If cmbNumDayTypes.SelectedIndex = -1 Then
            s = "You must specify the number of Operating Modes."
            MsgBox(s, MsgBoxStyle.Critical, "CCT2013")
            cmbNumDayTypes.Focus()
            Return False
        ElseIf cmbUnits.SelectedIndex = -1 Then
            s = "You must specify Operating Hour Input."
            MsgBox(s, MsgBoxStyle.Critical, "CCT2013")
            Return False
        End If

        ' The design-flow limit is checked only if every flow is positive. A zero flow therefore
        ' reports just the positivity error.
        For i = 1 To m_MeasureInfo.NumOperModes
            If CurOperMode(i - 1).AvgFlowRate <= 0.0# Then
                s = ",Average Flow Rate must be greater than zero"
                Exit For
            End If
        Next

        ' s starts as Nothing, which VB string comparison treats as equal to "", so this branch
        ' runs when no flow error was found.
        If s = "" Then
            For i = 1 To m_MeasureInfo.NumOperModes
                If CurOperMode(i - 1).AvgFlowRate > m_MeasureInfo.Site.Flow Then
                    s = ",Average Flow Rate must be less than or equal to System Design Flow (" _
                        & m_MeasureInfo.Site.Flow & ")"
                    Exit For
                End If
            Next
        End If

        ' The hours check appends to any flow error. A mode with flow 0 and hours 0 therefore
        ' lists two lines.
        For i = 0 To m_MeasureInfo.NumOperModes - 1
            If CurOperMode(i).HoursPerYear = 0 Then
                s = s & ",Missing Hours/Year for one or more operating modes (Click on 'Edit. Oper. Modes' button)"
                Exit For
            End If
        Next

        If s <> "" Then
            Dim msg, cap As String
            msg = "You must fix the following error(s) before continuing:"             ' Define message.

            s = Mid(s, 2)
            s = vbCrLf & vbTab & Replace(s, ",", vbCrLf & vbTab)
            MsgBox(msg & s, MsgBoxStyle.Critical, "CCT2013")
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' Stores the new mode count and resizes cmbCurDay to the items 1..N. It keeps the previously
    ''' selected mode when that mode still exists, and otherwise selects the first.
    ''' </summary>
    Private Sub cmbNumDayTypes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNumDayTypes.SelectedIndexChanged
        If Not m_MeasureInfo Is Nothing Then
            Dim i As Integer
            Dim OldDay As Integer = Math.Max(0, cmbCurDay.SelectedIndex)
            m_MeasureInfo.NumOperModes = SafeCInt(cmbNumDayTypes.Text)
            If cmbCurDay.Items.Count < m_MeasureInfo.NumOperModes Then
                For i = cmbCurDay.Items.Count + 1 To m_MeasureInfo.NumOperModes
                    cmbCurDay.Items.Add(i)
                Next


            ElseIf cmbCurDay.Items.Count > m_MeasureInfo.NumOperModes Then
                ' Removes from the end backwards so the indices stay valid. For example, going
                ' from 4 items to 2 removes index 3, then index 2.
                For i = cmbCurDay.Items.Count - 1 To m_MeasureInfo.NumOperModes Step -1
                    cmbCurDay.Items.RemoveAt(i)
                Next
            End If
            ' Example: mode 4 (index 3) was selected and the count drops to 2, so index 3 is out
            ' of range and the selection resets to index 0.
            If OldDay < cmbCurDay.Items.Count Then
                cmbCurDay.SelectedIndex = OldDay
            Else
                cmbCurDay.SelectedIndex = 0
            End If
        End If

    End Sub

    Private Sub cmbUnits_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUnits.SelectedIndexChanged
        If Not m_MeasureInfo Is Nothing Then
            Dim frmtr As New PumpSystemFormatter
            ' Maps the display text back to the enum with the same formatter that filled the list.
            Dim OpUnit As PumpSystemMeasure.OperatingUnits = _
                     frmtr.Parse(m_MeasureInfo.Units.GetType, cmbUnits.Text)


            m_MeasureInfo.Units = OpUnit

        End If
    End Sub

    ''' <summary>
    ''' Runs only the warning checks, not the fatal ones, before saving. It then hands the same
    ''' record and view to the mode editor and stacks this form to come back to.
    ''' </summary>
    Private Sub cmdOperModeEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOperModeEdit.Click
        If Not CheckFields() Then
            Exit Sub
        End If
        SaveData()
        SavePosition(Me, False)
        UnbindControls()
        PumpSystem5.DefInstance.Show()
        PumpSystem5.DefInstance.IsExisting = IsExisting
        PushForm(Me)
        Me.Visible = False
        ' Releasing the measure makes the Activated handler reload it when the user returns from
        ' the editor.
        m_MeasureInfo = Nothing
        PumpSystem5.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)

    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HelpClicked
        HandleHelpButton(Me, "")
    End Sub

    ''' <summary>
    ''' Saves without any validation before going home.
    ''' </summary>
    Private Sub cmdMainPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HomeClicked
        SaveData()
        SavePosition(Me, False)
        GotoMainPage(Me)
    End Sub

    ''' <summary>
    ''' After copying the working data out, reloading makes the in-memory measure match what was
    ''' just stored.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.SaveClicked
        SaveData()
        CopyFromWorkingDB(Nothing)
        LoadData()
    End Sub

    ''' <summary>
    ''' Saves without validation. It goes back to sheet 2a when the measure has a replacement or the
    ''' existing view is shown, and to sheet 6 otherwise.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.BackClicked
        SaveData()
        SavePosition(Me, False)
        If m_MeasureInfo.HasReplacement Or m_IsExisting Then
            My.Forms.PumpSystem2a.IsExisting = m_IsExisting
            My.Forms.PumpSystem2a.PumpNum = m_MeasureInfo.Site.NumPumps
            My.Forms.PumpSystem2a.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
        Else
            PumpSystem6.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
        End If
        Me.Visible = False
    End Sub


    Private Sub cmdNextPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.NextClicked

        Dim GoAhead As Boolean

        ' Captured at the moment of the click. Holding Ctrl while pressing Next writes the
        ' calculation's debug messages to a file.
        GoAhead = ((Control.ModifierKeys And Keys.Control) = Keys.Control)

        ' Fatal errors are checked first, and warnings only if none are found.
        If Not CheckFatal() Then
            Exit Sub
        End If

        If Not CheckFields() Then
            Exit Sub
        End If

        SaveData()
        SavePosition(Me, False)
        UnbindControls()

        ' The existing view has no savings step of its own: it moves on to sheet 6 and closes this
        ' form.
        If m_IsExisting Then
            Visible = False
            m_MeasureInfo = Nothing
            PumpSystem6.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
            Me.Close()
        Else
            ' The proposed view calculates savings and then inspects the abort flags and messages
            ' that the calculation left on the measure.
            m_MeasureInfo.CalcSavings()

            If GoAhead Then
                m_MeasureInfo.SaveDebugMessages("PumpSystemOutput.txt")
            End If

            ' A goal-seek abort takes priority. A VSD abort is reported only when it comes with
            ' messages. In both cases the user stays on this sheet.
            If m_MeasureInfo.ABORT_GOALSEEK = True Then
                MsgBox("The specified pump does not appear suited to this " _
                    & "application - please modify the pump or system specifications.", _
                    MsgBoxStyle.Critical)
            ElseIf (m_MeasureInfo.ABORT_VSD = True AndAlso m_MeasureInfo.ReportMessages <> "") Then

                MsgBox(m_MeasureInfo.ReportMessages, MsgBoxStyle.Critical)

            Else

                'code to show warning messages inside the SaveMeasureCalculations
                If m_MeasureInfo.ReportMessages <> "" Then
                    Dim wmsg As String
                    wmsg = "The following warnings were encountered while calculating measure results:" & vbCrLf & vbCrLf
                    wmsg = wmsg + m_MeasureInfo.ReportMessages & vbCrLf & vbCrLf
                    wmsg = wmsg & "Would you like to continue?"

                    ' Answering No keeps the user on this sheet; Yes ends the measure.
                    If MsgBox(wmsg, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If

                End If

                UnbindControls()
                EndMeasure(Me, iCurMeasureID, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Does nothing; DoFormDisplay also disables the Finish button.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.FinishClicked
    End Sub

    ''' <summary>
    ''' Matches exact runtime type names and looks only at direct child controls.
    ''' </summary>
    Private Sub DisableControls()
        Dim ctl As Control
        For Each ctl In Me.Controls
            If Not (ctl.GetType.Name = "Button" Or ctl.GetType.Name = "SPCNavBar") Then
                ctl.Enabled = False
            End If


        Next
    End Sub

    Private Sub EnableControls()
        Dim ctl As Control
        For Each ctl In Me.Controls
            ctl.Enabled = True


        Next
    End Sub

    ''' <summary>
    ''' Clicking any cell selects that row's mode in cmbCurDay, which rebinds the edit controls. The
    ''' whole row is then highlighted.
    ''' </summary>
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        cmbCurDay.SelectedIndex = DataGrid1.CurrentCell.RowNumber
        DataGrid1.CurrentRowIndex = cmbCurDay.SelectedIndex
        DataGrid1.Select(cmbCurDay.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Moves the grid highlight to the chosen mode and binds the edit controls to it.
    ''' </summary>
    Private Sub cmbCurDay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCurDay.SelectedIndexChanged


        DataGrid1.UnSelect(DataGrid1.CurrentRowIndex)
        DataGrid1.CurrentRowIndex = cmbCurDay.SelectedIndex
        DataGrid1.Select(cmbCurDay.SelectedIndex)
        RebindControls(cmbCurDay.SelectedIndex)

    End Sub

    ''' <summary>
    ''' For each active mode, builds six points of the combined curve of its active pumps, fits
    ''' coefficients on the real mode, and saves a chart. In parallel the heads are fixed and flows
    ''' are summed; in series the flows are fixed and heads are summed. Any other configuration
    ''' leaves the modes untouched.
    ''' </summary>
    Private Sub UpdateCombinedCurves()
        Dim XYData(5) As GoalSeek.POINT
        Dim ZeroHeadFlow() As Double
        Dim MaxShutoffHead As Double = Double.MinValue
        Dim MinShutoffHead As Double = Double.MaxValue
        ' Clones are read only for IsActive and ModeName; the coefficients are written on the
        ' original modes.
        Dim Opers(8) As PumpSystemOperMode
        If m_MeasureInfo.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.PARALLEL Then

            Dim i As Integer
            For i = 0 To m_MeasureInfo.NumOperModes - 1

                Dim j As Integer
                ' A fresh six-point array for each mode, because the zero-head pass below may
                ' shrink the array to five.
                XYData = New GoalSeek.POINT(5) {}
                MaxShutoffHead = Double.MinValue
                MinShutoffHead = Double.MaxValue
                If IsExisting Then
                    Opers(i) = CType(m_MeasureInfo.BaselineOperModes(i).Clone(), PumpSystemOperMode)
                Else
                    Opers(i) = CType(m_MeasureInfo.ProposedOperModes(i).Clone(), PumpSystemOperMode)
                End If

                ' Takes the smallest and largest shutoff head over the active pumps. If no pump is
                ' active, both keep their initial extreme values.
                For j = 0 To m_MeasureInfo.Site.NumPumps - 1
                    If Opers(i).IsActive(j) Then
                        If IsExisting Then
                            MinShutoffHead = Math.Min(MinShutoffHead, m_MeasureInfo.BaselinePumps(j).HeadShutoff)
                            MaxShutoffHead = Math.Max(MaxShutoffHead, m_MeasureInfo.BaselinePumps(j).HeadShutoff)
                        Else
                            MinShutoffHead = Math.Min(MinShutoffHead, m_MeasureInfo.ProposedPumps(j).HeadShutoff)
                            MaxShutoffHead = Math.Max(MaxShutoffHead, m_MeasureInfo.ProposedPumps(j).HeadShutoff)

                        End If
                    End If
                Next j


                ' Example: active shutoff heads 120 and 100 with a total developed head of 80 give
                ' heads 120, 100, 90, 80, 40 and 0.
                XYData(0).y = MaxShutoffHead
                XYData(1).y = MinShutoffHead
                XYData(2).y = (MinShutoffHead + m_MeasureInfo.Site.TotalDevelopedHead) / 2
                XYData(3).y = m_MeasureInfo.Site.TotalDevelopedHead
                XYData(4).y = m_MeasureInfo.Site.TotalDevelopedHead / 2
                XYData(5).y = 0.0#

                ' Each point's flow is the sum over active pumps of the flow each gives at that
                ' head.
                For j = 0 To 5
                    Dim Sum As Double = 0.0#
                    Dim k As Integer
                    For k = 0 To m_MeasureInfo.Site.NumPumps - 1
                        If Opers(i).IsActive(k) Then
                            If IsExisting Then
                                Sum = Sum + m_MeasureInfo.FlowForCombined(m_MeasureInfo.BaselinePumps(k), XYData(j).y)
                            Else
                                Sum = Sum + m_MeasureInfo.FlowForCombined(m_MeasureInfo.ProposedPumps(k), XYData(j).y)
                            End If
                        End If
                    Next k
                    XYData(j).x = Sum
                Next j

                ' Repeats the zero-head sum for the last point. If the total is 0, that point is
                ' dropped and five points remain, indices 0 to 4.
                For j = 5 To 5
                    Dim Sum As Double = 0.0#
                    Dim k As Integer
                    For k = 0 To m_MeasureInfo.Site.NumPumps - 1
                        If Opers(i).IsActive(k) Then
                            If IsExisting Then
                                Sum = Sum + m_MeasureInfo.FlowForCombined(m_MeasureInfo.BaselinePumps(k), XYData(j).y)
                            Else
                                Sum = Sum + m_MeasureInfo.FlowForCombined(m_MeasureInfo.ProposedPumps(k), XYData(j).y)
                            End If
                        End If
                    Next k
                    If Sum <> 0.0# Then
                        XYData(j).x = Sum
                    Else
                        ReDim Preserve XYData(4)
                    End If
                Next j
                If IsExisting Then
                    ' Fits the mode's stored combined curve from the points just built.
                    m_MeasureInfo.BaselineOperModes(i).SetCombinedCoefficients(XYData, 4)
                Else
                    m_MeasureInfo.ProposedOperModes(i).SetCombinedCoefficients(XYData, 4)
                End If
                Me.BuildCombinedPumpChart(XYData, Opers(i).ModeName)

            Next i
        ElseIf m_MeasureInfo.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.SERIES Then
            Dim i As Integer
            For i = 0 To m_MeasureInfo.NumOperModes - 1
                If IsExisting Then
                    Opers(i) = CType(m_MeasureInfo.BaselineOperModes(i).Clone(), PumpSystemOperMode)
                Else
                    Opers(i) = CType(m_MeasureInfo.ProposedOperModes(i).Clone(), PumpSystemOperMode)
                End If
                Dim j As Integer
                Dim DesignFlow() As Double
                ' Entries for inactive pumps stay 0. ZeroHeadFlow is declared outside the mode
                ' loop, so it is resized and reused for each mode.
                For j = 0 To m_MeasureInfo.Site.NumPumps - 1
                    ReDim Preserve DesignFlow(j)
                    ReDim Preserve ZeroHeadFlow(j)
                    If Opers(i).IsActive(j) Then
                        If IsExisting Then
                            DesignFlow(j) = m_MeasureInfo.BaselinePumps(j).Flow
                            ZeroHeadFlow(j) = m_MeasureInfo.FlowForCombined(m_MeasureInfo.BaselinePumps(j), 0.0#)
                        Else
                            DesignFlow(j) = m_MeasureInfo.ProposedPumps(j).Flow
                            ZeroHeadFlow(j) = m_MeasureInfo.FlowForCombined(m_MeasureInfo.ProposedPumps(j), 0.0#)
                        End If
                    End If
                Next j
                ' Only pumps 0 and 1 are mirrored, so the series branch indexes DesignFlow(1) and
                ' ZeroHeadFlow(1) and needs at least two pumps. An inactive pump's entry stays 0
                ' until it is copied from the other pump here.
                If Not Opers(i).IsActive(0) Then
                    DesignFlow(0) = DesignFlow(1)
                    ZeroHeadFlow(0) = ZeroHeadFlow(1)
                ElseIf Not Opers(i).IsActive(1) Then
                    DesignFlow(1) = DesignFlow(0)
                    ZeroHeadFlow(1) = ZeroHeadFlow(0)
                End If
                Dim XCorrect, XT As Double
                ' Example: design flows 500 and 700 and zero-head flows 900 and 1,000 give
                ' XCorrect 600, XT 1,000, and flows 0, 300, 500, 700, 800 and 1,000.
                XCorrect = (DesignFlow(0) + DesignFlow(1)) / 2
                XT = Math.Max(ZeroHeadFlow(0), ZeroHeadFlow(1))
                XYData(0).x = 0.0#
                XYData(1).x = XCorrect / 2
                XYData(2).x = DesignFlow(0)
                XYData(3).x = DesignFlow(1)
                XYData(4).x = (XCorrect + XT) / 2
                XYData(5).x = XT

                ' Each point's head is the sum over active pumps of the head each gives at that
                ' flow.
                For j = 0 To 5
                    Dim Sum As Double = 0.0#
                    Dim k As Integer
                    For k = 0 To m_MeasureInfo.Site.NumPumps - 1
                        If Opers(i).IsActive(k) Then
                            If IsExisting Then
                                Sum = Sum + m_MeasureInfo.HeadForCombined(m_MeasureInfo.BaselinePumps(k), XYData(j).x)
                            Else
                                Sum = Sum + m_MeasureInfo.HeadForCombined(m_MeasureInfo.ProposedPumps(k), XYData(j).x)
                            End If
                        End If
                    Next k
                    XYData(j).y = Sum
                Next j

                If IsExisting Then
                    m_MeasureInfo.BaselineOperModes(i).SetCombinedCoefficients(XYData, 4)
                Else
                    m_MeasureInfo.ProposedOperModes(i).SetCombinedCoefficients(XYData, 4)
                End If
                Me.BuildCombinedPumpChart(XYData, Opers(i).ModeName)

            Next i
        Else


        End If
    End Sub

    ''' <summary>
    ''' Draws one spline series through the points in array order and saves it as a PNG. The file
    ''' goes in the site's folder under sDocDir.
    ''' </summary>
    Private Sub BuildCombinedPumpChart(ByVal CombinedDataPoint() As GoalSeek.POINT, ByVal name As String)
        Dim chart As New PSChart()

        With chart
            .ClearAllData()
            .AddChartArea(0)
            .AxisY2Format(0) = "P2"
            .AxisXTitle(0) = "Combined Flow"
            .AxisYTitle(0) = "Total Developed Head"
            .AxisXMinimum(0) = 0
            .AxisYMinimum(0) = 0
            .AddSeries(0)
            .SeriesName(0) = "Combined Pump Curve @ " & name
            .AxisXType(0) = DataVisualization.Charting.AxisType.Primary
            .AxisYType(0) = DataVisualization.Charting.AxisType.Primary
            .SeriesChartType(0) = DataVisualization.Charting.SeriesChartType.Spline
        End With

        Dim i As Integer

        For i = 0 To CombinedDataPoint.Length - 1

            chart.AddDataPoint(0, CombinedDataPoint(i).x, CombinedDataPoint(i).y)

        Next i

        ' Example: the existing view with mode "Night" gives "Baseline-Night-Combined.png". The
        ' mode name is used as typed, while the site name is trimmed.
        Dim chartName As String = IIf(IsExisting, _
                                      "Baseline", _
                                      "Proposed") & _
                                  "-" & _
                                  name & _
                                  "-" & _
                                  "Combined.png"

        chart.SaveChart(sDocDir & Trim(m_MeasureInfo.Site.Name) & "\" & chartName, _
                        DataVisualization.Charting.ChartImageFormat.Png)

    End Sub
End Class
