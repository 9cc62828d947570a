' A Windows Forms data-entry sheet that loads one pump-system measure from the working database
' and edits its operating modes. The yearly grid lists annual hours and pump selections per mode,
' and when the measure's units are daily, two more grids hold per-month values. DoFormDisplay
' stores the IDs and calls LoadData, which assigns PumpSysMeasure; that setter unbinds the grids,
' builds the table wrappers and rebinds them. Edits trigger recalculation routines that write
' derived hours and totals back into grid cells. The navigation handlers save the measure, and
' Next runs CheckFatal and then CheckFields before leaving; UpdateCombinedCurves builds combined
' pump curve points for each mode and saves each as a PNG chart.
Option Explicit On

Imports SPCControls
Imports SPCControls.ScrollableGrid
Imports Microsoft.VisualBasic.MsgBoxStyle
Imports Microsoft.VisualBasic.MsgBoxResult


Friend Class PumpSystem5
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Lazily created shared instance handed out by DefInstance; the flag beside it is True only
	''' while that constructor call runs.
	''' </summary>
	Private Shared m_vb6FormDefInstance As PumpSystem5
	Private Shared m_InitializingDefInstance As Boolean

	''' <summary>
	''' Database IDs captured by DoFormDisplay; iCurMeasureID is the key used by both LoadData and
	''' SaveData.
	''' </summary>
	Dim iCurProjID As Short
	Dim iCurSponID As Short
	Dim iCurSiteID As Short
	Dim iCurMeasureID As Short

	Private m_MeasureInfo As PumpSystemMeasure
	Private m_YearlyTable As PSProfileTable
	''' <summary>
	''' WithEvents, so each new PSDailyTable assigned here is wired to m_DailyTable_ColumnChanged
	''' without extra code.
	''' </summary>
	Private WithEvents m_DailyTable As PSDailyTable
	Private m_MonthlyTable As PSMonthlyTable
	Private m_OperModeNum As Integer

	Private m_IsExisting As Boolean
	''' <summary>
	''' True when the measure's units are DAILY; it controls whether the two monthly grids exist,
	''' are shown and are validated.
	''' </summary>
	Private IsDaily As Boolean

	''' <summary>
	''' Set by UpdateTotalHours while it writes cells so that DataGrid2_Scroll does not copy
	''' intermediate scroll positions to DataGrid3.
	''' </summary>
	Private bUpdatingTotals As Boolean = False

	Public Shared Property DefInstance() As PumpSystem5
		Get
			' A disposed form cannot be shown again, so a closed instance is replaced by a fresh
			' one on the next access.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New PumpSystem5()
				m_InitializingDefInstance = False
			End If
			Return m_vb6FormDefInstance
		End Get
		Set(ByVal Value As PumpSystem5)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	''' <summary>
	''' Assigning a measure rebuilds every grid source from it; IsExisting must already be set,
	''' because the yearly table is built with that flag.
	''' </summary>
	Private Property PumpSysMeasure() As PumpSystemMeasure
		Get
			Return m_MeasureInfo
		End Get
		Set(ByVal Value As PumpSystemMeasure)

			m_MeasureInfo = Value

			' Assigning Nothing stores it but leaves the current tables and bindings untouched.
			If Not m_MeasureInfo Is Nothing Then
				UnbindControls()
				IsDaily = (m_MeasureInfo.Units = PumpSystemMeasure.OperatingUnits.DAILY)
				' The daily and monthly tables are created only for daily units; otherwise only
				' the yearly grid is rebound.
				m_YearlyTable = New PSProfileTable(m_MeasureInfo, IsExisting)
				If IsDaily Then
					m_DailyTable = New PSDailyTable(m_MeasureInfo)
					m_MonthlyTable = New PSMonthlyTable(m_MeasureInfo)
				End If
				RebindControls()
			End If

		End Set
	End Property

	''' <summary>
	''' Entry point from the calling page; the IDs are ByRef but only read here.
	''' </summary>
	Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short)

        SpcNavBar1.FinishEnabled = False
        ' Kept True for the duration of LoadData and reset right after it.
        GlobalVars.bModifiedInit = True

        iCurProjID = iProjID
		iCurSponID = iSponID
		iCurSiteID = iSiteID
        iCurMeasureID = iMeasID

        Utils.SetFormHeader(Me, DatabaseFuncs.MeasureTypeIDToStr(MeasureType.TYPE_PUMPING_SYSTEM), "Sheet 5")

        lblSiteName.Text = DatabaseFuncs.LookupStringField("Name", "Site", "ID=" & CStr(iCurSiteID), "", Nothing)
        lblMeasureName.Text = DatabaseFuncs.LookupStringField("Name", "Measure", "ID=" & CStr(iCurMeasureID), "", Nothing)

        LoadData()
        GlobalVars.bModifiedInit = False

        ' Styles are applied after LoadData because SetTableStyle reads the loaded site's pump
        ' count and the m_IsExisting flag.
        SetTableStyle(Me.DataGrid1, False, New Collections.Specialized.BitVector32(0))

		'-----------
		'Daily table
		'-----------
		lblOperDaysPerMonth.Visible = IsDaily
		Me.DataGrid2.Visible = IsDaily
		lblOperHoursPerDay.Visible = IsDaily
		Me.DataGrid3.Visible = IsDaily

		If IsDaily Then
			SetTableDailyStyle(Me.DataGrid2, True, New Collections.Specialized.BitVector32(0))
			SetTableMonthlyStyle(Me.DataGrid3, True, New Collections.Specialized.BitVector32(0))
		End If

		Me.Visible = True

        If GlobalVars.iEntryMode = GlobalVars.DataEntryMode.MODE_STEP Then
        End If

	End Sub

	''' <summary>
	''' Reads the measure fresh from the working database and routes it through PumpSysMeasure, so
	''' every load ends with rebuilt, rebound grids.
	''' </summary>
	Private Sub LoadData()

		Dim PumpMeasure As New PumpSystemMeasure

		UnbindControls()

		PumpMeasure.LoadFromDB(iCurMeasureID, GlobalVars.WorkingDatabase)

		PumpSysMeasure = PumpMeasure

	End Sub

	''' <summary>
	''' Writes the in-memory measure back under the same ID it was loaded with; m_MeasureInfo must
	''' not be Nothing here.
	''' </summary>
	Private Sub SaveData()

		m_MeasureInfo.SaveToDB(iCurMeasureID, GlobalVars.WorkingDatabase)

	End Sub

	''' <summary>
	''' Besides storing the flag, the setter sets the heading to Existing or Proposed; the flag also
	''' picks baseline or proposed data in the curve and chart code.
	''' </summary>
	Public Property IsExisting() As Boolean
		Get
			Return m_IsExisting
		End Get
		Set(ByVal Value As Boolean)

			m_IsExisting = Value

			If m_IsExisting Then
				lblEquipDescp.Text = "Existing " & "Operating Time and Pump Selection"
			Else
				lblEquipDescp.Text = "Proposed " & "Operating Time and Pump Selection"
			End If

		End Set
	End Property

	'Initalize variables when the form is activated
	Private Sub PumpSystem5_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

		' Loads data only when no measure is held, so re-activating the form keeps unsaved edits;
		' cmdNextPage clears the measure so the next activation reloads it.
		Utils.PositionForm(Me, False)

		'Do nothing and return if this form is already loaded
		If m_MeasureInfo Is Nothing Then
			LoadData()
		Else
			Exit Sub
		End If

        End Sub

	''' <summary>
	''' Stores the window position whenever the form loses focus.
	''' </summary>
	Private Sub PumpSystem5_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate

		Utils.SavePosition(Me, False)

	End Sub


	Private Sub PumpSystem5_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Utils2.SetFormColors(Me)
		Utils.PositionForm(Me, False)
		FormStack.SetToolTips(Me)

	End Sub

	Protected Overrides Sub WndProc(ByRef m As Message)

		' This catches a close from the title bar or system menu. When HandleQueryUnload returns
		' False the message is dropped before MyBase.WndProc, and the form stays open.
		If m.Msg = WM_SYSCOMMAND And m.WParam.ToInt32() = SC_CLOSE Then
			If Not Utils.HandleQueryUnload(Me) Then Exit Sub
		End If

		MyBase.WndProc(m)        'Pass the message to the base

	End Sub

	''' <summary>
	''' Binds each non-empty table to its grid and recomputes the derived hours for the data just
	''' bound.
	''' </summary>
	Private Sub RebindControls()

		Dim newCurrMgr As CurrencyManager
		Dim newListView As DataView

		'------------
		'Yearly table
		'------------

		If Not m_YearlyTable Is Nothing Then

			Me.DataGrid1.DataSource = m_YearlyTable        'Data
			' The CurrencyManager's list is the DataView the grid edits; locking it stops the grid
			' from adding or deleting rows, so the row set stays one row per operating mode as
			' built by the table classes.
			newCurrMgr = CType(Me.BindingContext(Me.DataGrid1.DataSource, Me.DataGrid1.DataMember), CurrencyManager)
			newListView = CType(newCurrMgr.List, DataView)
			newListView.AllowNew = False
			newListView.AllowDelete = False

			' Refreshes the total annual hours label from the newly bound measure.
			UpdateAnnualHours()

		End If

		'-----------
		'Daily table
		'-----------

		If Not m_DailyTable Is Nothing Then

			Me.DataGrid2.DataSource = m_DailyTable        'Data
			newCurrMgr = CType(Me.BindingContext(Me.DataGrid2.DataSource, Me.DataGrid2.DataMember), CurrencyManager)
			newListView = CType(newCurrMgr.List, DataView)
			newListView.AllowNew = False
			newListView.AllowDelete = False

			UpdateOperModeHours()

		End If

		If Not m_MonthlyTable Is Nothing Then

			Me.DataGrid3.DataSource = m_MonthlyTable        'Data
			newCurrMgr = CType(Me.BindingContext(Me.DataGrid3.DataSource, Me.DataGrid2.DataMember), CurrencyManager)
			newListView = CType(newCurrMgr.List, DataView)
			newListView.AllowNew = False
			newListView.AllowDelete = False

			UpdateOperModeHours()

		End If


	End Sub

	''' <summary>
	''' Clears bindings on the form's direct child controls and detaches all three grids, so no grid
	''' keeps a reference to an earlier table.
	''' </summary>
	Private Sub UnbindControls()

		'-----------------------------------------------
		'Zero all datasources which forces databindings
		'out of existence
		'-----------------------------------------------

		Dim ctl As Control

		For Each ctl In Me.Controls
			ctl.DataBindings.Clear()
		Next

		Me.DataGrid1.DataSource = Nothing
		Me.DataGrid2.DataSource = Nothing
		Me.DataGrid3.DataSource = Nothing

	End Sub

	''' <summary>
	''' Builds the yearly grid layout: mode name, annual hours, then one check-box column per pump;
	''' the bReadOnly and Highlights arguments are not read.
	''' </summary>
	Private Sub SetTableStyle(ByVal dg As DataGrid, ByVal bReadOnly As Boolean, ByVal Highlights As Collections.Specialized.BitVector32)

        Dim tsYearly As New DataGridTableStyle
        Dim cbCol As DataGridBoolColumn
        Dim txtCol As DataGridTextBoxColumn
        Dim i As Integer

        ' A DataGridTableStyle applies only when its MappingName equals the bound table's name.
        tsYearly.MappingName = "PSProfile"

        'Trying to match header colors with controls
        tsYearly.HeaderBackColor = dg.HeaderBackColor
        tsYearly.HeaderFont = dg.HeaderFont
        tsYearly.HeaderForeColor = dg.HeaderForeColor

        'Set first column style
        txtCol = New PumpSystem4.ReadonlyColumn
        txtCol.MappingName = "Pump"
        txtCol.HeaderText = "Operating Mode (flow rate)"
        txtCol.Width = 200
        tsYearly.GridColumnStyles.Add(txtCol)

        'Set second column style
        'Format annual operating hours field
		'-----------------------------------
		If (Not m_IsExisting) Or IsDaily Then
			' Annual hours are read-only for a proposed measure or for daily units, where
			' UpdateOperModeHours computes them; otherwise the column is editable and highlighted.
			txtCol = New PumpSystem4.ReadonlyColumn
		Else
			txtCol = New DataGridColoredTextBoxColumn
		End If

		txtCol.MappingName = "AnnOpHrs"
		txtCol.HeaderText = "Annual Oper. Hours"
        txtCol.Width = 120
        tsYearly.GridColumnStyles.Add(txtCol)

        '3rd column format
		'-----------------
        For i = 0 To m_MeasureInfo.Site.NumPumps - 1

            cbCol = New DataGridBoolColumn

			' A pump's check box is locked when it is marked REMOVE on the proposed sheet, or for
			' every pump when the site runs its pumps in series.
			If (Not m_IsExisting) AndAlso _
			 m_MeasureInfo.ReplacementInfo(i).Replacement = PumpSystemReplacement.ReplacementTypes.REMOVE Then
				cbCol.ReadOnly = True
			ElseIf m_MeasureInfo.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.SERIES Then
                cbCol.ReadOnly = True
			End If

			' Columns map to fields Pump1, Pump2 and so on, numbered from 1 while the loop index
			' starts at 0.
			cbCol.MappingName = "Pump" & CStr(i + 1)
			cbCol.HeaderText = "Pump " & CStr(i + 1)

			cbCol.Width = 80
			tsYearly.GridColumnStyles.Add(cbCol)

		Next

		' Replacing rather than adding styles lets this run again on each DoFormDisplay without
		' piling up layouts.
		dg.TableStyles.Clear()
		dg.TableStyles.Add(tsYearly)

	End Sub

	''' <summary>
	''' Lays out the PSDaily grid: mode name plus twelve month columns mapped by short name and
	''' titled with the full month name.
	''' </summary>
	Private Sub SetTableDailyStyle(ByVal dg As DataGrid, ByVal bReadOnly As Boolean, ByVal Highlights As Collections.Specialized.BitVector32)

        Dim tsDaily As New DataGridTableStyle
        Dim txtCol As DataGridTextBoxColumn
        Dim i As Integer

        tsDaily.MappingName = "PSDaily"

        'Trying to match header colors with controls
        tsDaily.HeaderBackColor = dg.HeaderBackColor
        tsDaily.HeaderFont = dg.HeaderFont
        tsDaily.HeaderForeColor = dg.HeaderForeColor

        '1st column style
        txtCol = New PumpSystem4.ReadonlyColumn
        txtCol.MappingName = "Pump"
        txtCol.HeaderText = "Operating Mode (flow rate)"
        txtCol.Width = 200
        tsDaily.GridColumnStyles.Add(txtCol)

        Dim astrMonths() As String = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        Dim astrMonths2() As String = {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"}

        '2nd - 13th column format
        For i = 0 To 11

			' On an existing measure the month columns use the total-aware column class, which
			' neither highlights nor edits the grid's last two rows, where UpdateTotalHours writes
			' its totals.
			If Not m_IsExisting Then
				txtCol = New PumpSystem4.ReadonlyColumn
			Else
				txtCol = New DataGridColoredTextTotalBoxColumn
			End If

			txtCol.MappingName = astrMonths(i)
			txtCol.HeaderText = astrMonths2(i)
			txtCol.Width = 60
			tsDaily.GridColumnStyles.Add(txtCol)

		Next

		dg.TableStyles.Clear()
		dg.TableStyles.Add(tsDaily)

	End Sub

	''' <summary>
	''' Lays out the PSMonthly grid the same way as the daily one, with month columns editable and
	''' highlighted only on an existing measure.
	''' </summary>
	Private Sub SetTableMonthlyStyle(ByVal dg As DataGrid, ByVal bReadOnly As Boolean, ByVal Highlights As Collections.Specialized.BitVector32)

        Dim tsMonthly As New DataGridTableStyle
        Dim txtCol As DataGridTextBoxColumn
        Dim i As Integer

        tsMonthly.MappingName = "PSMonthly"

        'Trying to match header colors with controls
        tsMonthly.HeaderBackColor = dg.HeaderBackColor
        tsMonthly.HeaderFont = dg.HeaderFont
        tsMonthly.HeaderForeColor = dg.HeaderForeColor

        '1st column style
        txtCol = New PumpSystem4.ReadonlyColumn
        txtCol.MappingName = "Pump"
        txtCol.HeaderText = "Month"
        txtCol.Width = 200
        tsMonthly.GridColumnStyles.Add(txtCol)

        Dim astrMonths() As String = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        Dim astrMonths2() As String = {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"}

        '2nd - 13th column format
        For i = 0 To 11

			txtCol = New DataGridColoredTextBoxColumn

			' This choice overrides the column created just above it.
			If Not m_IsExisting Then
				txtCol = New PumpSystem4.ReadonlyColumn
			Else
				txtCol = New DataGridColoredTextBoxColumn
			End If

            txtCol.MappingName = astrMonths(i)
            txtCol.HeaderText = astrMonths2(i)
            txtCol.Width = 60
            tsMonthly.GridColumnStyles.Add(txtCol)

        Next

        dg.TableStyles.Clear()
        dg.TableStyles.Add(tsMonthly)

	End Sub

	'================================================
	'Name: DataGrid2_Scroll
	'Purpose: Keeps the horizontal scroll bars synchronized on
	'           the two data grids.
	'Called by: Scroll event
	'Arguments:
	'   e: <in) event arguments
	'Called Functions: None
	Private Sub DataGrid2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid2.Scroll

		' Skips mirroring while UpdateTotalHours is rewriting cells and restoring DataGrid2's own
		' position.
		If Me.bUpdatingTotals Then Exit Sub

		Me.DataGrid3.HorizScrollBarX = Me.DataGrid2.HorizScrollBarX

	End Sub


	''' <summary>
	''' Mirrors DataGrid3's horizontal position back onto DataGrid2 so both month grids stay
	''' aligned.
	''' </summary>
	Private Sub DataGrid3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid3.Scroll

		Me.DataGrid2.HorizScrollBarX = Me.DataGrid3.HorizScrollBarX

    End Sub
#Region "Navigation Bar"

    ''' <summary>
    ''' Soft check: a zero annual-hours mode triggers a Yes/No prompt, and answering Yes lets
    ''' navigation continue.
    ''' </summary>
    Private Function CheckFields() As Boolean

        Dim ctl As Control, sTempStr As String = "", i, iTotalHours As Integer
        Dim ansVar As MsgBoxResult, Message As String, vQuestion As String
        'Check for empty fields
        '----------------------
        For i = 1 To m_MeasureInfo.NumOperModes
            ' One zero is enough; the loop stops at the first mode with no hours, so the message
            ' does not say which mode.
            If m_MeasureInfo.BaselineOperModes(i - 1).HoursPerYear = 0 Then
                sTempStr = ",Missing Annual Oper. Hours for one or more operating mode"
                Exit For
            End If
        Next i

        If sTempStr <> "" Then        'If it is not equal to empty
            Message = "You have not filled in the following required fields:"
            vQuestion = vbNewLine & "Would you like to continue anyway?"
            ' The leading comma is dropped and each remaining comma becomes a new indented line,
            ' giving one tab-indented line per problem.
            sTempStr = Mid(sTempStr, 2)
            sTempStr = vbNewLine & vbTab & Replace(sTempStr, ",", vbNewLine & vbTab)
            ansVar = MsgBox(Message & sTempStr & vQuestion, MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "CCT2013")
            CheckFields = (ansVar = MsgBoxResult.Yes)
        Else
            CheckFields = True
        End If

    End Function

	''' <summary>
	''' Hard check run before CheckFields on Next; any failure shows an error and blocks navigation
	''' with no option to continue.
	''' </summary>
	Private Function CheckFatal() As Boolean

		Dim i As Integer, j As Integer, iHours As Integer, Message As String
		Dim astrMonths(), sTempStr As String
		Dim aiMaxDaysPerMonth() As Integer

		'Check for mximum number of days per month
		If IsDaily Then

			astrMonths = New String() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"}

			' February is taken as 28 days, so 29 days entered for February is rejected.
			aiMaxDaysPerMonth = New Integer() {31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}

			sTempStr = ""
			For i = 0 To 11
				iHours = m_MeasureInfo.OperDaysPerMonth(i)
				If iHours > aiMaxDaysPerMonth(i) Then
					sTempStr = sTempStr & "," & astrMonths(i)
				End If
			Next i
			If sTempStr <> "" Then
				sTempStr = Mid(sTempStr, 2)
				sTempStr = vbNewLine & vbTab & Replace(sTempStr, ",", vbNewLine & vbTab)
				Message = "You have entered more days than maximum for the following month(s): " & sTempStr
				MsgBox(Message, MsgBoxStyle.Critical, "CCT2013")
				CheckFatal = False
				Exit Function
			End If

			'Check sum total of daily hours must have each day of the week have less that 24 hours
			'-------------------------------------------------------------------------------------
			sTempStr = ""
			For i = 0 To 11
				iHours = 0
				For j = 1 To m_MeasureInfo.NumOperModes
					' For each month, the hours per day of all modes are added; for example, modes
					' of 10 and 16 hours in March give 26 and list March.
					iHours = iHours + m_MeasureInfo.BaselineOperModes(j - 1).Profile(i)
				Next j

				If iHours > 24 Then
					sTempStr = sTempStr & "," & astrMonths(i)
				End If

			Next

			If sTempStr <> "" Then
				sTempStr = Mid(sTempStr, 2)
				sTempStr = vbNewLine & vbTab & Replace(sTempStr, ",", vbNewLine & vbTab)
				Message = "Total daily hours must be less than 24. You have specified more " & vbNewLine & "than 24 hours for the following month(s): " & sTempStr
				MsgBox(Message, MsgBoxStyle.Critical, "CCT2013")
				CheckFatal = False
				Exit Function
			End If

		End If

		'-------------------------------------------
		'Check sum total of annual hours must be 8760 or less
		'-------------------------------------------
		iHours = 0

        ' The annual check runs for every unit type, daily or not; 8760 is 365 days times 24
        ' hours.
        For j = 1 To m_MeasureInfo.NumOperModes
            iHours = iHours + m_MeasureInfo.BaselineOperModes(j - 1).HoursPerYear
        Next j

        ' A total of exactly 8760 passes; for example, modes of 5000 and 4000 hours give 9000 and
        ' fail.
        If iHours > 8760 Then
            Message = "Total annual operating hours must be less than 8,760."
            MsgBox(Message, MsgBoxStyle.Critical, "CCT2013")
            CheckFatal = False
        Else
            CheckFatal = True
        End If

    End Function


	Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HelpClicked

        Utils.HandleHelpButton(Me, "")

	End Sub

	''' <summary>
	''' Home saves without running CheckFatal or CheckFields.
	''' </summary>
	Private Sub cmdMainPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HomeClicked

		'Saves the current screen to the database and loads up
		'the main page

		SaveData()

        Utils.SavePosition(Me, False)
        FormStack.GotoMainPage(Me)

    End Sub

	Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.SaveClicked

		' Saves to the working database, copies it onward, then reloads so the grids show what was
		' stored.
		SaveData()
		DatabaseFuncs.CopyFromWorkingDB(Nothing)

		LoadData()

	End Sub

	''' <summary>
	''' Back saves the current values without validation and returns to the previous page.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.BackClicked

        'Saves the current screen to the database and loads up
        'the previous screen as passed in by the calling routine

        SaveData()

        Utils.SavePosition(Me, False)
		UnbindControls()
        FormStack.GotoPrevPage(Me)

    End Sub

	''' <summary>
	''' Unlike Back, Next saves only after both checks pass.
	''' </summary>
	Private Sub cmdNextPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.NextClicked

        'Saves the current screen to the database and loads up
        'the previous screen as passed in by the calling routine

        If Not CheckFatal() Then Exit Sub
        If Not CheckFields() Then Exit Sub

		SaveData()
		Utils.SavePosition(Me, False)
		UnbindControls()
        FormStack.GotoPrevPage(Me)

        ' Cleared after leaving so the Activated handler reloads from the database next time this
        ' form is shown.
        m_MeasureInfo = Nothing

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.FinishClicked

    End Sub
#End Region

    ''' <summary>
    ''' Recomputes the annual total label each time the current cell of the yearly grid moves.
    ''' </summary>
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged

        UpdateAnnualHours()

    End Sub

	''' <summary>
	''' UpdateAnnualHours runs after UpdateOperModeHours, which writes new per-mode hours into the
	''' yearly grid.
	''' </summary>
	Private Sub DataGrid3_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid3.CurrentCellChanged

		UpdateOperModeHours()
		UpdateTotalHours()
		UpdateAnnualHours()

	End Sub

	''' <summary>
	''' Sums HoursPerYear across all modes into Label1; with no measure or no modes the label keeps
	''' its old text.
	''' </summary>
	Private Sub UpdateAnnualHours()

		Dim i, TotalHours As Integer

		If m_MeasureInfo Is Nothing OrElse m_MeasureInfo.NumOperModes = 0 Then
			Exit Sub
		End If

		TotalHours = 0

		For i = 1 To m_MeasureInfo.NumOperModes
			TotalHours = TotalHours + m_MeasureInfo.BaselineOperModes(i - 1).HoursPerYear
		Next i

		' Formatted with thousands separators, so 8760 displays as 8,760.
		Me.Label1.Text = Strings.Format(TotalHours, "#,##0")

    End Sub

	''' <summary>
	''' Derives each mode's annual hours for daily units as the sum over months of operating days
	''' times that mode's hours per day.
	''' </summary>
	Private Sub UpdateOperModeHours()

		Dim i, j, iOfs, iHoursPerDay As Integer

		iHoursPerDay = 0
		If m_MeasureInfo Is Nothing OrElse m_MeasureInfo.NumOperModes = 0 Then
			Exit Sub
		End If

		' If the cell at row 0, column 1 of the yearly grid holds a String (the mode label, before
		' its table style is set), the hours column is shifted one to the right, and iOfs adds that
		' shift to the column index written below.
		iOfs = IIf(Me.DataGrid1.Item(0, 1).GetType.Name = "String", 1, 0)

		For i = 0 To m_MeasureInfo.NumOperModes - 1
			iHoursPerDay = 0
			For j = 1 To 12
				' For example, 20 days in every month at 8 hours per day gives 12 × 20 × 8 = 1920
				' hours.
				iHoursPerDay = iHoursPerDay + m_MeasureInfo.OperDaysPerMonth(j - 1) * m_MeasureInfo.BaselineOperModes(i).Profile(j - 1)
			Next j
			' Row i of the yearly grid is taken to be mode i, which holds because RebindControls
			' stops rows being added or removed.
			Me.DataGrid1.Item(i, 1 + iOfs) = iHoursPerDay
		Next i

	End Sub

	''' <summary>
	''' Fills the two rows below the mode rows in DataGrid2: per-month total hours per day across
	''' modes, then that total times the month's operating days.
	''' </summary>
	Private Sub UpdateTotalHours()

		Dim i, j, iOfs, iHoursPerMonth As Integer
		If m_MeasureInfo Is Nothing OrElse m_MeasureInfo.NumOperModes = 0 Then
			Exit Sub
		End If

		' The current scroll position is saved so that writing cells does not leave the grid
		' scrolled elsewhere.
		Me.bUpdatingTotals = True
		Dim prevScroll As Integer = Me.DataGrid2.HorizScrollBarX

		iOfs = IIf(Me.DataGrid2.Item(0, 1).GetType.Name = "String", 1, 0)

		For j = 1 To 12
			iHoursPerMonth = 0
			For i = 1 To m_MeasureInfo.NumOperModes
				iHoursPerMonth = iHoursPerMonth + m_MeasureInfo.BaselineOperModes(i - 1).Profile(j - 1)

			Next i
			Me.DataGrid2.Item(m_MeasureInfo.NumOperModes + 0, j + iOfs) = iHoursPerMonth
			' For example, modes at 8 and 6 hours in January give 14 in the first total row and 14
			' × 31 = 434 in the second when January has 31 operating days.
			Me.DataGrid2.Item(m_MeasureInfo.NumOperModes + 1, j + iOfs) = iHoursPerMonth * m_MeasureInfo.OperDaysPerMonth(j - 1)

		Next j

		Me.DataGrid2.HorizScrollBarX = prevScroll

		Me.bUpdatingTotals = False

    End Sub

	''' <summary>
	''' Recalculates derived hours whenever a cell in the daily table changes.
	''' </summary>
	Private Sub m_DailyTable_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles m_DailyTable.ColumnChanged

		Dim iRow As Integer

		' The row's first field is read as its mode index; values outside 0 to NumOperModes − 1
		' cause no recalculation.
		iRow = CInt(e.Row.Item(0))

		If iRow >= 0 AndAlso iRow < m_MeasureInfo.NumOperModes Then
			UpdateOperModeHours()
			UpdateAnnualHours()
		End If

	End Sub


	''' <summary>
	''' For each operating mode, samples six points of the combined curve of the pumps active in
	''' that mode, stores fitted coefficients on the mode and saves a chart.
	''' </summary>
	Private Sub UpdateCombinedCurves()

		Dim udtCurvePoint(5) As GoalSeek.POINT
		' These start at the extremes and are reset at the start of each parallel mode, so each
		' mode's head range covers only the pumps checked in that mode.
		Dim MaxHead As Double = Double.MinValue
		Dim MinHead As Double = Double.MaxValue
		Dim OperMode(8) As PumpSystemOperMode
		Dim iOM As Integer, iPump As Integer
		Dim i As Integer, j As Integer, TotalFlow As Double
		Dim dblFlow() As Double, dblZeroHeadFlow() As Double
		Dim dblMaxFlow As Double, dblCombinedHead As Double, dblBestFlow As Double

		' Parallel pumps share a head, so flows are added at fixed head levels; series pumps share
		' a flow, so heads are added at fixed flows; any other configuration does nothing.
		If m_MeasureInfo.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.PARALLEL Then

			'-------------------------------------------------------
			'code to handle pump combined curves in parallel
			'-------------------------------------------------------
			For iOM = 0 To m_MeasureInfo.NumOperModes - 1
				ReDim udtCurvePoint(5)
				MaxHead = Double.MinValue
				MinHead = Double.MaxValue

				If m_IsExisting Then
					' The clone supplies only the pump selection and mode name; the coefficients
					' are written to the stored mode itself.
					OperMode(iOM) = CType(m_MeasureInfo.BaselineOperModes(iOM).Clone, PumpSystemOperMode)
				Else
					OperMode(iOM) = CType(m_MeasureInfo.ProposedOperModes(iOM).Clone, PumpSystemOperMode)
				End If
				For iPump = 0 To m_MeasureInfo.Site.NumPumps - 1

					If Not OperMode(iOM).IsActive(iPump) Then Continue For

					If m_IsExisting Then
						MinHead = Math.Min(MinHead, m_MeasureInfo.BaselinePumps(iPump).HeadShutoff)
						MaxHead = Math.Max(MaxHead, m_MeasureInfo.BaselinePumps(iPump).HeadShutoff)
					Else
						MinHead = Math.Min(MinHead, m_MeasureInfo.ProposedPumps(iPump).HeadShutoff)
						MaxHead = Math.Max(MaxHead, m_MeasureInfo.ProposedPumps(iPump).HeadShutoff)
					End If
				Next iPump
				'load the head values
				udtCurvePoint(0).y = MaxHead
				' The six heads come from the active pumps' shutoff heads and the site's total
				' developed head; for example, shutoffs 120 and 100 with a head of 80 give 120,
				' 100, 90, 80, 40 and 0.
				udtCurvePoint(1).y = MinHead
				'data points for drawing the best efficiency point on the chart
				udtCurvePoint(2).y = (MinHead + m_MeasureInfo.Site.TotalDevelopedHead) / 2
				udtCurvePoint(3).y = m_MeasureInfo.Site.TotalDevelopedHead
				'point 5 is used if the shutoff head happens to exceed the combined
				'shut-off head of the pumps.
				udtCurvePoint(4).y = m_MeasureInfo.Site.TotalDevelopedHead / 2
				'data point is the origin if the TDH is 0.
				udtCurvePoint(5).y = 0

				' Each point's flow is the sum of FlowForCombined at that head over the active
				' pumps only.
				For i = 0 To 5
					TotalFlow = 0
					For iPump = 0 To m_MeasureInfo.Site.NumPumps - 1
						If Not OperMode(iOM).IsActive(iPump) Then Continue For
						If m_IsExisting Then
							TotalFlow = TotalFlow + m_MeasureInfo.FlowForCombined(m_MeasureInfo.BaselinePumps(iPump), udtCurvePoint(i).y)
						Else
							TotalFlow = TotalFlow + m_MeasureInfo.FlowForCombined(
							m_MeasureInfo.ProposedPumps(iPump), udtCurvePoint(i).y)
						End If
					Next iPump
					udtCurvePoint(i).x = TotalFlow
				Next i

				'Now if the last few data points for the last combined flow are zero, it means the shutoff
				'head exceeded the point where the combined flow is zero. So, we are not
				'going to display those points.

				For i = 5 To 5
					' Recomputes the zero-head point; a zero total there shrinks the array to five
					' points, and the chart then shows five.
					TotalFlow = 0
					For iPump = 0 To m_MeasureInfo.Site.NumPumps - 1
						If Not OperMode(iOM).IsActive(iPump) Then Continue For
						If m_IsExisting Then
							TotalFlow = TotalFlow + m_MeasureInfo.FlowForCombined(m_MeasureInfo.BaselinePumps(iPump), udtCurvePoint(i).y)
						Else
							TotalFlow = TotalFlow + m_MeasureInfo.FlowForCombined(m_MeasureInfo.ProposedPumps(iPump), udtCurvePoint(i).y)
						End If
					Next iPump

					If TotalFlow <> 0 Then
						udtCurvePoint(i).x = TotalFlow
					Else
						ReDim Preserve udtCurvePoint(4)
					End If
				Next i

				If m_IsExisting Then
					' Both configurations pass 4 along with the point array to
					' SetCombinedCoefficients.
					m_MeasureInfo.BaselineOperModes(iOM).SetCombinedCoefficients(udtCurvePoint, 4)
				Else
					m_MeasureInfo.ProposedOperModes(iOM).SetCombinedCoefficients(udtCurvePoint, 4)
				End If
				BuildCombinedPumpChart(udtCurvePoint, OperMode(iOM).ModeName)
			Next iOM

		ElseIf m_MeasureInfo.Site.PumpConfiguration = PumpSystemSite.PumpConfigurations.SERIES Then

			'-----------------------------------------------------
			'code to handle pump combined curves in series
			'------------------------------------------------------

			For iOM = 0 To m_MeasureInfo.NumOperModes - 1
				' Both arrays are reset to two zeroed slots per mode so values from the previous
				' mode are not carried over.
				ReDim dblFlow(1)
				ReDim dblZeroHeadFlow(1)
				If m_IsExisting Then
					OperMode(iOM) = CType(m_MeasureInfo.BaselineOperModes(iOM).Clone, PumpSystemOperMode)
				Else
					OperMode(iOM) = CType(m_MeasureInfo.ProposedOperModes(iOM).Clone, PumpSystemOperMode)
				End If
				For iPump = 0 To m_MeasureInfo.Site.NumPumps - 1
					If Not OperMode(iOM).IsActive(iPump) Then Continue For
					' The arrays are cleared for each mode and grow to the highest selected pump
					' index, at least 1. Unselected pumps stay at 0.
					ReDim Preserve dblFlow(Math.Max(iPump, 1))
					ReDim Preserve dblZeroHeadFlow(Math.Max(iPump, 1))
					If m_IsExisting Then
						dblFlow(iPump) = m_MeasureInfo.BaselinePumps(iPump).Flow
						dblZeroHeadFlow(iPump) = m_MeasureInfo.FlowForCombined(m_MeasureInfo.BaselinePumps(iPump), 0)
					Else
						dblFlow(iPump) = m_MeasureInfo.ProposedPumps(iPump).Flow
						dblZeroHeadFlow(iPump) = m_MeasureInfo.FlowForCombined(m_MeasureInfo.ProposedPumps(iPump), 0)
					End If
				Next iPump

				' Reads indexes 0 and 1, which always exist; an unselected pump there reads as 0.
				dblBestFlow = (dblFlow(0) + dblFlow(1)) / 2.0#

				' The flow axis runs to the larger zero-head flow of the first two pumps.
				dblMaxFlow = Math.Max(dblZeroHeadFlow(0), dblZeroHeadFlow(1))

				'total developed head
				udtCurvePoint(0).x = 0
				'half of best efficiency total developed head
				udtCurvePoint(1).x = dblBestFlow / 2.0#
				'individual pump operating points
				udtCurvePoint(2).x = dblFlow(0)         'Pump 1
				udtCurvePoint(3).x = dblFlow(1)         'Pump 2
				' For example, flows 100 and 140 with zero-head flows 200 and 250 give x values 0,
				' 60, 100, 140, 185 and 250.
				udtCurvePoint(4).x = (dblBestFlow + dblMaxFlow) / 2.0#
				udtCurvePoint(5).x = dblMaxFlow

				' Each point's head is the sum of HeadForCombined at that flow over the active
				' pumps.
				For i = 0 To 5
					dblCombinedHead = 0
					For iPump = 0 To m_MeasureInfo.Site.NumPumps - 1
						If Not OperMode(iOM).IsActive(iPump) Then Continue For
						If m_IsExisting Then
							dblCombinedHead = dblCombinedHead + m_MeasureInfo.HeadForCombined(m_MeasureInfo.BaselinePumps(iPump), udtCurvePoint(i).x)
						Else
							dblCombinedHead = dblCombinedHead + m_MeasureInfo.HeadForCombined(m_MeasureInfo.ProposedPumps(iPump), udtCurvePoint(i).x)
						End If
					Next iPump
					udtCurvePoint(i).y = dblCombinedHead
				Next i
			If m_IsExisting Then
				m_MeasureInfo.BaselineOperModes(iOM).SetCombinedCoefficients(udtCurvePoint, 4)
			Else
                m_MeasureInfo.ProposedOperModes(iOM).SetCombinedCoefficients(udtCurvePoint, 4)
            End If
            BuildCombinedPumpChart(udtCurvePoint, OperMode(iOM).ModeName)
			Next iOM
        Else

        End If
    End Sub

	''' <summary>
	''' Creates a new one-series spline chart for a single mode's curve points and writes it to disk
	''' as a PNG.
	''' </summary>
	Private Sub BuildCombinedPumpChart(ByVal CombinedDataPoint() As GoalSeek.POINT, ByVal name As String)

		Dim CombinedChart As New PSChart

		With CombinedChart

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

		' Points are added in array order, so the spline follows the sampling order used in
		' UpdateCombinedCurves.
		For i = 0 To CombinedDataPoint.Length - 1
			CombinedChart.AddDataPoint(0, CombinedDataPoint(i).x, CombinedDataPoint(i).y)
		Next i

		' The file name joins Baseline or Proposed, the mode name and -Combined.png; for example,
		' an existing mode Low gives Baseline-Low-Combined.png.
		Dim ChartName As String = CStr(IIf(IsExisting, "Baseline", "Proposed")) & "-" & name & "-Combined.png"

		' The image is saved in a folder named after the trimmed site name under the document
		' directory.
		CombinedChart.SaveChart(GlobalVars.sDocDir & Trim(m_MeasureInfo.Site.Name) & "\" & ChartName, DataVisualization.Charting.ChartImageFormat.Png)


	End Sub

End Class

Partial Friend Class PumpSystem5
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Month column for a grid whose last two rows hold totals: those rows are painted plainly and
	''' cannot be edited.
	''' </summary>
	Class DataGridColoredTextTotalBoxColumn
		Inherits DataGridTextBoxColumn

		Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics,
		 ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager,
		 ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush,
		 ByVal alignToRight As Boolean)

			Dim origBack As System.Drawing.Brush = backBrush
			Dim origFore As System.Drawing.Brush = foreBrush
			Try

				Dim bReadOnly As Boolean
				' With more than two rows, the last two count as total rows; with two rows or
				' fewer, every row is treated as editable for painting.
				bReadOnly = If(source.Count <= 2 OrElse rowNum < source.Count - 2, False, True)

				If Not Me.ReadOnly AndAlso Not bReadOnly Then
					' Editable cells get a light-to-dark red gradient with white text.
					backBrush = New System.Drawing.Drawing2D.LinearGradientBrush(bounds, System.Drawing.Color.FromArgb(255, 200, 200), System.Drawing.Color.FromArgb(128, 20, 20), System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
					foreBrush = New System.Drawing.SolidBrush(System.Drawing.Color.White)
				End If

			Finally

				' Finally ensures the cell is painted even if building a brush throws, and brushes
				' created here are disposed, while the caller's brushes are left alone.
				MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
				If backBrush IsNot origBack Then backBrush.Dispose()
				If foreBrush IsNot origFore Then foreBrush.Dispose()

			End Try

		End Sub

		Protected Overrides Sub Edit(ByVal theSource As CurrencyManager, ByVal theRowNum As Integer,
		 ByVal theBounds As System.Drawing.Rectangle, ByVal theReadOnlyFlag As Boolean,
		 ByVal theInstantText As String, ByVal theCellIsVisibleFlag As Boolean)

			' For example, with five rows (three modes plus two totals), rows 0 to 2 open an
			' editor and rows 3 and 4 do not; a lone row is always editable.
			If theSource.Count = 1 OrElse theRowNum < theSource.Count - 2 Then MyBase.Edit(theSource, theRowNum, theBounds, theReadOnlyFlag, theInstantText, theCellIsVisibleFlag)

		End Sub

	End Class 'DataGridColoredTextTotalBoxColumn

	''' <summary>
	''' Text column that paints every cell with the red editing highlight unless the column is
	''' read-only.
	''' </summary>
	Class DataGridColoredTextBoxColumn
		Inherits DataGridTextBoxColumn

		Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics,
		 ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager,
		 ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush,
		 ByVal alignToRight As Boolean)

			Dim origBack As System.Drawing.Brush = backBrush
			Dim origFore As System.Drawing.Brush = foreBrush
			Try

				' The highlight depends only on the column's ReadOnly flag, not on the row.
				If Not Me.ReadOnly Then
					backBrush = New System.Drawing.Drawing2D.LinearGradientBrush(bounds, System.Drawing.Color.FromArgb(255, 200, 200), System.Drawing.Color.FromArgb(128, 20, 20), System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
					foreBrush = New System.Drawing.SolidBrush(System.Drawing.Color.White)
				End If

			Finally

				MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
				If backBrush IsNot origBack Then backBrush.Dispose()
				If foreBrush IsNot origFore Then foreBrush.Dispose()

			End Try

		End Sub

	End Class 'DataGridColoredTextBoxColumn


End Class
