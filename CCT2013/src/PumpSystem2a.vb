' Edits the pump curve data for one pump of a pumping-system measure, either the baseline
' (existing) pump or the proposed pump, chosen by IsExisting and PumpNum. DoFormDisplay stores the
' IDs, styles the grid and calls LoadData. LoadData assigns a freshly loaded measure to
' PumpSysMeasure, whose setter picks the pump, sets enabled and visible controls, builds a
' PSPumpCurveTable over the pump's six user-defined curve points and rebinds everything. Grid
' edits flow straight back into the pump object through the table's OnColumnChanged override,
' while the text boxes write through data bindings. The navigation handlers save, which also
' rebuilds and writes the chart image, then pass the same four IDs to PumpSystem2 or PumpSystem4.
' Bindings must always be cleared before the selected pump changes and added again afterwards.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class PumpSystem2a
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DataTable with one row per user-defined curve point (rows 1 to 6) that mirrors a
    ''' PumpSystem's point arrays; the Index column holds the 1-based row number that maps each row
    ''' back to array slot Index - 1.
    ''' </summary>
    Private Class PSPumpCurveTable
        Inherits DataTable
        Private m_Pumpinfo As PumpSystem
        Private m_BoundHandlers As Boolean


        ''' <summary>
        ''' Fills the six rows from array slots 0 to 5. The column order set here matters because
        ''' OnColumnChanged dispatches on column ordinal, and the TableName must match the
        ''' MappingName of the grid style built in DoFormDisplay.
        ''' </summary>
        Public Sub New(ByVal PumpSys As PumpSystem)
            m_Pumpinfo = PumpSys
            Dim Formatter As New PumpSystemFormatter
            Me.Columns.Add("Index", GetType(Int32))
            Me.Columns.Add("Flow", GetType(Double))
            Me.Columns.Add("Developed Head", GetType(Double))
            Me.Columns.Add("Efficiency", GetType(Double))
            Me.Columns.Add("Use", GetType(Boolean))
            Me.TableName = "PSPumpCurveTable"
            Me.Clear()
            Me.BeginLoadData()
            For i As Int32 = 1 To 6
                Dim NewRow As DataRow = Me.NewRow
                NewRow(0) = i
                ' The Flow column is read from the pump's default indexed property, slot i - 1 for
                ' row i.
                NewRow(1) = m_Pumpinfo(i - 1)
                NewRow(2) = m_Pumpinfo.UDTotalDevelopedHead(i - 1)
                NewRow(3) = m_Pumpinfo.UDEfficiency(i - 1)
                NewRow(4) = m_Pumpinfo.UDUse(i - 1)
                Me.Rows.Add(NewRow)
            Next
            Me.EndLoadData()
        End Sub

        ''' <summary>
        ''' Writes every grid edit back into the pump object at once, so the table is a live view
        ''' and needs no separate save. The slot comes from the row's Index value minus one; for
        ''' example, editing Efficiency on row 3 sets UDEfficiency(2). Edits to ordinal 0 (Index)
        ''' match no branch and change nothing in the pump. The base call at the end still raises
        ''' the ColumnChanged event for any listeners.
        ''' </summary>
        Protected Overrides Sub OnColumnChanged(ByVal e As System.Data.DataColumnChangeEventArgs)
            Dim Row As Int32 = CType(e.Row(0), Int32)
            If e.Column.Ordinal = 1 Then
                m_Pumpinfo(Row - 1) = Utils.SafeCDbl(e.ProposedValue)
            ElseIf e.Column.Ordinal = 2 Then
                m_Pumpinfo.UDTotalDevelopedHead(Row - 1) = Utils.SafeCDbl(e.ProposedValue)
            ElseIf e.Column.Ordinal = 3 Then
                m_Pumpinfo.UDEfficiency(Row - 1) = Utils.SafeCDbl(e.ProposedValue)
            ElseIf e.Column.Ordinal = 4 Then
                ' A DBNull proposed value (an unset check box) is stored as False rather than
                ' passed to the Boolean conversion.
                m_Pumpinfo.UDUse(Row - 1) = Not IsDBNull(e.ProposedValue) AndAlso CType(e.ProposedValue, Boolean)
            End If
            MyBase.OnColumnChanged(e)
        End Sub

    End Class

    ''' <summary>
    ''' Grid text column that draws editable cells with a pink-to-dark-red gradient and white text;
    ''' read-only columns, such as the hidden Index column, keep the grid's own brushes.
    ''' </summary>
    Public Class DataGridColoredTextBoxColumn
        Inherits DataGridTextBoxColumn

        ''' <summary>
        ''' Brushes created here are swapped in only for editable columns. The Finally block makes
        ''' sure the base Paint always runs and that only brushes created in this call are disposed.
        ''' The reference comparison with the original brushes keeps the grid-owned brushes from
        ''' being disposed.
        ''' </summary>
        Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
            Dim origBack As System.Drawing.Brush = backBrush
            Dim origFore As System.Drawing.Brush = foreBrush
            Try
                If Not Me.ReadOnly Then
                    backBrush = New System.Drawing.Drawing2D.LinearGradientBrush(bounds, Color.FromArgb(255, 200, 200), Color.FromArgb(128, 20, 20), System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
                    foreBrush = New System.Drawing.SolidBrush(System.Drawing.Color.White)
                End If
            Finally
                MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
                If backBrush IsNot origBack Then backBrush.Dispose()
                If foreBrush IsNot origFore Then foreBrush.Dispose()
            End Try
        End Sub

    End Class

    ''' <summary>
    ''' IDs passed in by DoFormDisplay and forwarded unchanged to whichever form is shown next.
    ''' </summary>
    Private iCurProjID As Short, iCurSponID As Short, iCurSiteID As Short, iCurMeasureID As Short
    ''' <summary>
    ''' The loaded measure. The Next handler sets it to Nothing, and the Activated handler then
    ''' reloads it from the working database.
    ''' </summary>
    Private m_MeasureInfo As PumpSystemMeasure
    Private m_SiteInfo As PumpSystemSite
    Private m_PumpInfo As PumpSystem
    Private m_IsExisting As Boolean
    ''' <summary>
    ''' Zero-based pump index; the PumpNum property exposes it as 1-based, so PumpNum = 2 stores 1
    ''' and selects BaselinePumps(1) or ProposedPumps(1).
    ''' </summary>
    Private m_PumpNum As Integer
    Private fmtr As New PumpSystemFormatter
    Dim iInstType As InstallType 'show continuous (existing) or flash (new)

    ''' <summary>
    ''' Rebuilt for the newly selected pump in the PumpSysMeasure and IsExisting setters, before
    ''' RebindControls assigns it to the grid.
    ''' </summary>
    Private m_PSPumpCurveTable As PSPumpCurveTable

    ''' <summary>
    ''' The setter runs the full load path in a fixed order. It unbinds first so that no binding
    ''' still points at the previous pump. It then picks the baseline or proposed pump, applies the
    ''' enable rules (EnableInputs) and visibility rules (UpdateControls), builds a new curve table
    ''' and rebinds. Assigning Nothing only stores the value and leaves the controls as they were.
    ''' </summary>
    Private Property PumpSysMeasure() As PumpSystemMeasure
        Get
            PumpSysMeasure = m_MeasureInfo
        End Get
        Set(ByVal Value As PumpSystemMeasure)
            m_MeasureInfo = Value

            If m_MeasureInfo Is Nothing = False Then
                'Make sure everything is unbound
                UnbindControls()

                'Load the site object for this Measure.
                m_SiteInfo = m_MeasureInfo.Site

                ' EnableInputs runs after m_PumpInfo and m_PumpNum are set, because in proposed
                ' mode it reads ReplacementInfo(m_PumpNum).
                If (m_IsExisting) Then
                    m_PumpInfo = m_MeasureInfo.BaselinePumps(m_PumpNum)
                    EnableInputs()
                Else
                    m_PumpInfo = m_MeasureInfo.ProposedPumps(m_PumpNum)
                    EnableInputs()
                End If

                UpdateControls()

                m_PSPumpCurveTable = New PSPumpCurveTable(m_PumpInfo)
                'Bind Input fields
                RebindControls()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Can be set before any measure is loaded; in that case only the caption and the Finish button
    ''' change. Once a measure is loaded, it also switches between the baseline and proposed pump at
    ''' the same index and rebinds.
    ''' </summary>
    Public Property IsExisting() As Boolean
        Get
            IsExisting = m_IsExisting
        End Get
        Set(ByVal Value As Boolean)
            m_IsExisting = Value

            If m_MeasureInfo Is Nothing = False Then
                'Make sure everything is unbound
                UnbindControls()

                If (m_IsExisting) Then
                    m_PumpInfo = m_MeasureInfo.BaselinePumps(m_PumpNum)
                Else
                    m_PumpInfo = m_MeasureInfo.ProposedPumps(m_PumpNum)
                End If

                m_PSPumpCurveTable = New PSPumpCurveTable(m_PumpInfo)

                'Bind Input fields
                RebindControls()

            End If
            If (m_IsExisting) Then
                ' PumpNum here is the 1-based getter, so the caption shows, for example, "Pump 1"
                ' for index 0.
                lblEquipDescp.Text = "Existing Pump Curve Data - Pump " & PumpNum
                ' Finish is enabled only on the proposed sheet.
                SpcNavBar1.FinishEnabled = False
            Else
                lblEquipDescp.Text = "Proposed Pump Curve Data - Pump " & PumpNum
                SpcNavBar1.FinishEnabled = True
            End If

        End Set
    End Property
    ''' <summary>
    ''' The setter converts to zero-based storage and, when a measure is loaded, reselects the pump
    ''' from the collection that matches the current IsExisting value before rebinding.
    ''' </summary>
    Public Property PumpNum() As Integer
        Get
            PumpNum = m_PumpNum + 1
        End Get
        Set(ByVal Value As Integer)
            m_PumpNum = Value - 1

            If m_MeasureInfo Is Nothing = False Then
                'Make sure everything is unbound
                UnbindControls()

                If (m_IsExisting) Then
                    m_PumpInfo = m_MeasureInfo.BaselinePumps(m_PumpNum)

                Else
                    m_PumpInfo = m_MeasureInfo.ProposedPumps(m_PumpNum)

                End If

                'Bind Input fields
                RebindControls()
            End If
            If (m_IsExisting) Then
                lblEquipDescp.Text = "Existing Pump Curve Data - Pump " & PumpNum
            Else
                lblEquipDescp.Text = "Proposed Pump Curve Data - Pump " & PumpNum
            End If


        End Set
    End Property
    ''' <summary>
    ''' Entry point used by other forms. It stores the IDs, sets the header (Sheet 2A for existing,
    ''' 7A for proposed), looks up the site and measure names, loads and binds data, then installs
    ''' the grid style. The ByRef ID arguments are only read.
    ''' </summary>
    Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short)

        Dim NewStyle As DataGridTableStyle
        Dim bCheckStyle As DataGridBoolColumn
        Dim txtcolumstyle As DataGridColoredTextBoxColumn


        ' Starts disabled; the IsExisting setter enables Finish for proposed pumps.
        SpcNavBar1.FinishEnabled = False

        'Set internal module level vars.
        bModifiedInit = True

        iCurProjID = iProjID
        iCurSponID = iSponID
        iCurSiteID = iSiteID
        iCurMeasureID = iMeasID
        iInstType = LookupMeasureInstallType(iCurMeasureID)

        If (m_IsExisting) Then
            Utils.SetFormHeader(Me, MeasureTypeIDToStr(MeasureType.TYPE_PUMPING_SYSTEM), "Sheet " & "2A")
        Else
            Utils.SetFormHeader(Me, MeasureTypeIDToStr(MeasureType.TYPE_PUMPING_SYSTEM), "Sheet " & "7A")
        End If

        ' Each name is looked up by ID in its table, with the criteria built as "ID=" plus the
        ' numeric ID.
        lblSiteName.Text = LookupStringField("Name", "Site", "ID=" & CStr(iCurSiteID), "", Nothing)
        lblMeasureName.Text = LookupStringField("Name", "Measure", "ID=" & CStr(iCurMeasureID), "", Nothing)

        'Get this measures general data from the database
        LoadData()

        'Set the DataGrid styles   

        NewStyle = New DataGridTableStyle
        ' Must equal the TableName set in the PSPumpCurveTable constructor, or the grid ignores
        ' this style and shows default columns.
        NewStyle.MappingName = "PSPumpCurveTable"

        NewStyle.HeaderBackColor = DataGrid1.HeaderBackColor
        NewStyle.HeaderFont = DataGrid1.HeaderFont
        NewStyle.HeaderForeColor = DataGrid1.HeaderForeColor
        NewStyle.AllowSorting = False

        txtcolumstyle = New DataGridColoredTextBoxColumn
        txtcolumstyle.MappingName = "Index"
        txtcolumstyle.HeaderText = "Index"
        ' A width of 0 hides the Index column while keeping it in the row data that
        ' OnColumnChanged reads. Because it is ReadOnly, it also skips the coloured painting.
        txtcolumstyle.Width = 0
        txtcolumstyle.ReadOnly = True
        NewStyle.GridColumnStyles.Add(txtcolumstyle)

        txtcolumstyle = New DataGridColoredTextBoxColumn
        txtcolumstyle.MappingName = "Flow"
        txtcolumstyle.HeaderText = "Flow (gpm)"
        txtcolumstyle.Width = 80
        NewStyle.GridColumnStyles.Add(txtcolumstyle)

        txtcolumstyle = New DataGridColoredTextBoxColumn
        txtcolumstyle.MappingName = "Developed Head"
        txtcolumstyle.HeaderText = "Developed Head (ft)"
        txtcolumstyle.Width = 120
        NewStyle.GridColumnStyles.Add(txtcolumstyle)

        txtcolumstyle = New DataGridColoredTextBoxColumn
        txtcolumstyle.MappingName = "Efficiency"
        txtcolumstyle.HeaderText = "Efficiency (%)"
        txtcolumstyle.Width = 120
        NewStyle.GridColumnStyles.Add(txtcolumstyle)

        bCheckStyle = New DataGridBoolColumn
        bCheckStyle.MappingName = "Use"
        bCheckStyle.HeaderText = "Use Point"
        bCheckStyle.Width = 80
        bCheckStyle.NullValue = "False"
        NewStyle.GridColumnStyles.Add(bCheckStyle)

        ' Clearing first lets DoFormDisplay run again on the same form; adding a second style with
        ' the same mapping name to the grid's style collection raises an exception.
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(NewStyle)
        DataGrid1.Dock = DockStyle.Fill

        bModifiedInit = False

        Me.Visible = True

        'Call the InputBox step-by-step
        If iEntryMode = GlobalVars.DataEntryMode.MODE_STEP Then
            ' In step-by-step mode, an OK result runs the motor-details handler and then the Next
            ' handler in that order, as if both buttons had been clicked.
            If ProcessStepByStep(Me) = vbOK Then
                'Simulate a click of the "Next" button.
                cmdMotorDetails_Click(Me, New System.EventArgs)
                cmdNextPage_Click(Me, New System.EventArgs)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves, pushes this form on the form stack, and opens PumpSystem2 on the same pump and mode.
    ''' m_PumpNum + 1 converts the index back to the 1-based pump number that PumpSystem2 expects.
    ''' </summary>
    Private Sub cmdMotorDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveData()
        SavePosition(Me, False)
        PumpSystem2.DefInstance.IsExisting = m_IsExisting
        PumpSystem2.DefInstance.PumpNum = m_PumpNum + 1
        PushForm(Me)
        Me.Visible = False
        PumpSystem2.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
    End Sub

    ''' <summary>
    ''' Always builds a new PumpSystemMeasure from the working database for the current measure ID,
    ''' so in-memory edits not yet saved are discarded. The assignment to PumpSysMeasure triggers
    ''' the whole select-and-bind sequence.
    ''' </summary>
    Private Sub LoadData()
        Dim NewPS As New PumpSystemMeasure

        UnbindControls()

        'Load the PumpSystem object from the database.
        NewPS.LoadFromDB(iCurMeasureID, WorkingDatabase)

        PumpSysMeasure = NewPS
    End Sub
    ''' <summary>
    ''' The chart is built before saving because BuildChart recomputes the pump's coefficients on
    ''' m_PumpInfo, an object inside m_MeasureInfo, so SaveToDB writes the updated coefficients.
    ''' m_MeasureInfo must be loaded when this runs.
    ''' </summary>
    Private Sub SaveData()


        'Build and save the pump curve chart
        BuildChart()

        'Save PumpSystemMeasure information.
        m_MeasureInfo.SaveToDB(iCurMeasureID, WorkingDatabase)

    End Sub
    ''' <summary>
    ''' Expects the controls to be unbound first, because adding a second Text binding to the same
    ''' control raises an exception. The site figures are copied into labels as plain text, not
    ''' bound, so they refresh only on the next rebind.
    ''' </summary>
    Private Sub RebindControls(Optional ByVal CurDayType As Integer = -1)

        If Not m_PumpInfo Is Nothing Then
            txtFlow.DataBindings.Add("Text", m_PumpInfo, "Flow")
            txtTotalDevelopedHead.DataBindings.Add("Text", m_PumpInfo, "TotalDevelopedHead")
            txtEfficiency.DataBindings.Add("Text", m_PumpInfo, "Efficiency")

            lblSystemMaxFlow.Text = m_SiteInfo.Flow & " (System Max Flow)"
            lblHeadMaxFlow.Text = m_SiteInfo.TotalDevelopedHead & " (System Head At Max Flow)"


            txtPumpDischargePressure.DataBindings.Add("Text", m_PumpInfo, "PumpDischargePressure")
            lblSupplyPressure.Text = m_SiteInfo.SupplyPressure & " (Press. At Max Flow)"


            'Call UpdateEfficiencyEstimatedAverage instead of binding the text value with the estimated value
            UpdateEfficiencyEstimatedAverage()

            ' The motor HP label binds to the pump's DriveMotor object, so it shows the value
            ' entered on the PumpSystem2 sheet.
            lblDriveMotorHP.DataBindings.Add("Text", m_PumpInfo.DriveMotor, "HP")

            cmbPumpCurveType.Text = fmtr.Format("Enum", m_PumpInfo.PumpCurveType, Nothing)
            ' The handler is called directly so that the curve type, the user-defined panel and
            ' the grid visibility match the combo's text even if setting Text raised no
            ' SelectedIndexChanged.
            cmbPumpCurveType_SelectedIndexChanged(Me, New EventArgs)
            DataGrid1.DataSource = m_PSPumpCurveTable
            ' The CurrencyManager for the grid's data source exposes the table's DataView. Turning
            ' off add and delete keeps exactly six rows, which the fixed six-slot arrays and
            ' OnColumnChanged's Index lookup depend on.
            With CType(CType(Me.BindingContext(DataGrid1.DataSource, DataGrid1.DataMember), CurrencyManager).List, DataView)
                .AllowNew = False
                .AllowDelete = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' Clears bindings on the form's direct child controls and on the direct children of the two
    ''' panels only; controls nested deeper, and the grid's DataSource, are not touched.
    ''' </summary>
    Private Sub UnbindControls()
        Dim ctl As Control

        For Each ctl In Me.Controls
            ctl.DataBindings.Clear()
        Next
        For Each ctl In pnlComputerGenerated.Controls
            ctl.DataBindings.Clear()
        Next
        For Each ctl In pnlUserDefined.Controls
            ctl.DataBindings.Clear()
        Next

    End Sub

    ''' <summary>
    ''' Soft warnings that the user can override. Each failed check appends a comma-prefixed
    ''' message. The leading comma is then cut and the remaining commas become a new line plus a
    ''' tab; for example, ",A,B" is shown as two indented lines, A and B. Yes returns True and No
    ''' returns False, which stops the Next handler.
    ''' </summary>
    Private Function CheckFields() As Boolean
        Dim sMsg As String
        Dim Response As MsgBoxResult
        Dim sTitle, sQuestion As String
        Dim dDeviation, dEfficiency As Double
        Dim iCount As Int16
        Dim i As Short

        'Discharge Pressure; Not within 15% of System Supply Pressure
        If txtPumpDischargePressure.Enabled AndAlso txtPumpDischargePressure.Visible Then
            ' 15% band around the site supply pressure. With a supply of 100 psig, 85 to 115
            ' passes without a warning and 120 warns.
            dDeviation = m_SiteInfo.SupplyPressure * 0.15
            If ((m_PumpInfo.PumpDischargePressure < (m_SiteInfo.SupplyPressure - dDeviation)) _
                OrElse (m_PumpInfo.PumpDischargePressure > (m_SiteInfo.SupplyPressure + dDeviation))) Then
                sMsg = sMsg + ",Discharge Pressure; Not within the 15% range of System Supply Pressure"
            End If
        End If

        'Efficiency; Does not match the suggested value
        If txtEfficiency.Enabled AndAlso lblEstimatedAverage.Visible Then
            ' Compares the entry with the same rounded value that the estimate label shows: the
            ' average for existing pumps and the maximum for proposed pumps. The comparison is
            ' exact, so a suggested value of 72.34 rounds to 72.3, an entry of 72.3 passes and
            ' 72.0 warns.
            dEfficiency = m_PumpInfo.PumpEfficiency(IIf(m_IsExisting, PumpEfficiencyTypes.AVERAGE, PumpEfficiencyTypes.MAXIMUM))
            dEfficiency = Math.Round(dEfficiency, 1)
            If m_PumpInfo.Efficiency <> dEfficiency Then
                sMsg = sMsg + ",Efficiency; Does not match the suggested value"
            End If
        End If

        'User Defined Inputs; 4 User Defined values for Flow, Head, and Efficiency are being used.
        If m_PumpInfo.PumpCurveType = PumpCurveTypes.USERDEFINED Then
            iCount = 0
            For i = 0 To 5
                ' Convert.ToInt16(True) is 1, so iCount is the number of points marked Use.
                iCount = iCount + System.Convert.ToInt16(m_PumpInfo.UDUse(i))
            Next
            ' Only exactly four points warns; fewer than four is rejected outright by CheckFatal.
            If iCount = 4 Then
                sMsg = sMsg + ",User Defined Inputs; 4 User Defined values for Flow, Head, and Efficiency are being used."
            End If
        End If

        If sMsg <> "" Then
            sTitle = "The following warning(s) were found:"
            sQuestion = vbCrLf + "Would you like to continue anyway?"
            sMsg = Mid(sMsg, 2)
            sMsg = vbCrLf & vbTab _
                & Replace(sMsg, ",", vbCrLf & vbTab)

            Response = MsgBox(sTitle & sMsg & sQuestion, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "CCT2013")

            If Response = MsgBoxResult.No Then
                CheckFields = False
                Exit Function
            End If
        End If

        CheckFields = True
    End Function

    ''' <summary>
    ''' Hard checks in a fixed order: flow, head, discharge pressure, efficiency, motor HP and the
    ''' user-defined point count. The first failure shows a critical message, focuses the offending
    ''' field where there is one, and returns False so that nothing is saved.
    ''' </summary>
    Private Function CheckFatal() As Boolean
        Dim sMsg As String
        Dim iType, iMin, iMax, iMaxPressure As Integer
        Dim rsFlow As ADODB.Recordset
        Dim strSearch As String

        'FLOW
        If txtFlow.Enabled Then
            ' For non-positive-displacement pumps, the allowed flow range is the minimum and
            ' maximum FlowRate in PumpSystemEfficiency over rows whose Type<n>_Avg column is above
            ' zero. The column name is built from the pump type's numeric value, and multistage
            ' types use the standard centrifugal column.
            If m_PumpInfo.PumpType <> PumpTypes.POSITIVE_DISPLACEMENT Then
                iType = m_PumpInfo.PumpType
                Select Case iType
                    'the MultiStage pumps would be handled by the Centrifugal table
                    Case PumpTypes.MultiStage_STANDARD_EFFICIENCY, PumpTypes.MultiStage_HIGH_EFFICIENCY
                        iType = PumpTypes.CENTRIFUGAL_STANDARD
                End Select

                ' These defaults remain only when a query returns no rows.
                iMin = 0
                iMax = 100000

                strSearch = "SELECT MIN(FlowRate) FROM PumpSystemEfficiency WHERE Type" & iType & "_Avg > 0"
                rsFlow = WorkingDatabase.Execute(strSearch)
                If rsFlow.EOF = False Then
                    iMin = Utils.SafeCInt(rsFlow.Fields(0))
                End If
                rsFlow.Close()

                strSearch = "SELECT MAX(FlowRate) FROM PumpSystemEfficiency WHERE Type" & iType & "_Avg > 0"
                rsFlow = WorkingDatabase.Execute(strSearch)
                If rsFlow.EOF = False Then
                    iMax = Utils.SafeCInt(rsFlow.Fields(0))
                End If
                rsFlow.Close()

                If txtFlow.Enabled Then
                    ' Vertical turbine pumps skip the range check. Other pump types must lie
                    ' within the inclusive range; with a range of 10 to 5000, 5000 passes and 5001
                    ' fails.
                    If iType <> PumpTypes.CENTRIF_VERTICAL_TURBINE Then
                        If m_PumpInfo.Flow < iMin OrElse m_PumpInfo.Flow > iMax Then
                            sMsg = "Invalid Flow value for Pump type. Must be between " _
                                & iMin & " and " & iMax & " (inclusive)."

                            Call MsgBox(sMsg, MsgBoxStyle.Critical, "CCT2013")
                            txtFlow.Focus()
                            CheckFatal = False
                            Exit Function
                        End If
                    End If
                End If

            Else
                ' Positive displacement pumps have no table range; the flow only has to be above
                ' zero.
                If txtFlow.Enabled AndAlso m_PumpInfo.Flow <= 0 Then
                    sMsg = "Flow must be greater than zero."
                    Call MsgBox(sMsg, MsgBoxStyle.Critical, "CCT2013")
                    txtFlow.Focus()
                    CheckFatal = False
                    Exit Function
                End If
            End If
        End If

        'HEAD
        If txtTotalDevelopedHead.Enabled AndAlso txtTotalDevelopedHead.Visible Then
            If m_PumpInfo.TotalDevelopedHead <= 0 Then

                sMsg = "Total Developed Head must be greater than zero."
                Call MsgBox(sMsg, MsgBoxStyle.Critical, "CCT2013")

                txtTotalDevelopedHead.Focus()
                CheckFatal = False
                Exit Function
            End If
        End If

        'PUMP DISCHARGE PRESSURE
        If txtPumpDischargePressure.Enabled AndAlso txtPumpDischargePressure.Visible Then
            ' The limit is 500 psig, raised to 2000 psig for positive displacement sites. The
            ' value must be above 0 and at most the limit.
            iMaxPressure = 500
            If (m_SiteInfo.PumpSystemType = PumpSystemSite.PumpingSystemTypes.POSITIVE_DISPLACEMENT) Then
                iMaxPressure = 2000
            End If

            If m_PumpInfo.PumpDischargePressure <= 0 OrElse m_PumpInfo.PumpDischargePressure > iMaxPressure Then
                sMsg = "Pump Discharge Pressure must be greater than 0 and less than or equal to " & iMaxPressure & " psig."
                Call MsgBox(sMsg, MsgBoxStyle.Critical, "CCT2013")

                txtPumpDischargePressure.Focus()
                CheckFatal = False
                Exit Function
            End If
        End If

        'EFFICIENCY
        If txtEfficiency.Enabled Then
            ' Both ends are excluded, so 0 and 100 are rejected and 99.9 passes.
            If m_PumpInfo.Efficiency <= 0 OrElse m_PumpInfo.Efficiency >= 100 Then
                sMsg = "Pump Efficiency must be between 0% and 100% (exclusive)."
                Call MsgBox(sMsg, MsgBoxStyle.Critical, "CCT2013")

                txtEfficiency.Focus()
                CheckFatal = False
                Exit Function
            End If
        End If


        ' This runs whatever fields are enabled. The motor data is entered on the PumpSystem2
        ' sheet.
        If m_PumpInfo.DriveMotor.HP = 0 Then
            ' No field is focused because the HP is not edited on this form.
            sMsg = "You must enter Pump Drive Motor information before continuing."
            Call MsgBox(sMsg, MsgBoxStyle.Critical, "CCT2013")
            CheckFatal = False
            Exit Function
        End If

        'User Defined Inputs; at least 4 User Defined values for Flow, Head, and Efficiency must be used.
        If m_PumpInfo.PumpCurveType = PumpCurveTypes.USERDEFINED Then
            Dim iCount, i As Int16
            iCount = 0
            For i = 0 To 5
                iCount = iCount + System.Convert.ToInt16(m_PumpInfo.UDUse(i))
            Next
            ' Fewer than four used points is fatal, so four to six points are accepted.
            If iCount <= 3 Then
                sMsg = "You must use a minimum of 4 User Defined Flow, Head, and Efficiency values."
                Call MsgBox(sMsg, MsgBoxStyle.Critical, "CCT2013")
                CheckFatal = False
                Exit Function
            End If
        End If

        CheckFatal = True
    End Function

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HelpClicked
        Call HandleHelpButton(Me, "")
    End Sub

    Private Sub cmdMainPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HomeClicked
        ' Saves and stores the form position before going to the main page.
        SaveData()
        SavePosition(Me, False)
        GotoMainPage(Me)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.SaveClicked
        SaveData()

        ' After SaveData writes to the working database, the working database is copied out and
        ' the measure is reloaded and rebound from it.
        CopyFromWorkingDB(Nothing)
        'Reload the data
        LoadData()

    End Sub


    ''' <summary>
    ''' Despite the handler name, the Back button saves the current data, then unbinds and shows
    ''' PumpSystem2 on the same pump and mode.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.BackClicked
        SaveData()

        'Save the form position in case this form has been moved
        SavePosition(Me, False)

        UnbindControls()

        PumpSystem2.DefInstance.IsExisting = m_IsExisting
        PumpSystem2.DefInstance.PumpNum = Me.PumpNum

        PumpSystem2.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
        Me.Visible = False

    End Sub

    ''' <summary>
    ''' Validation runs first (fatal checks, then warnings) and nothing is saved if either fails. If
    ''' more pumps remain, PumpSystem2 opens for the next pump. Otherwise, for existing pumps,
    ''' missing proposed operating modes are copied from the baseline and the measure is saved again
    ''' before PumpSystem4 opens. For example, with NumPumps = 3, pump 2 moves on to pump 3 and pump
    ''' 3 moves on to PumpSystem4.
    ''' </summary>
    Private Sub cmdNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.NextClicked
        Dim blnControlDown As Boolean
        Dim iPumpNo, i, iNextPumpNo As Integer

        blnControlDown = (Control.ModifierKeys And Keys.Control) = Keys.Control
        If CheckFatal() = False Then
            Exit Sub
        End If

        If CheckFields() = False Then
            Exit Sub
        End If

        SaveData()

        'SAVE THE FORM POSITION FOR THIS MEASURE
        SavePosition(Me, False)

        If m_IsExisting Then
            'EXISTING EQUIPMENT

            iPumpNo = m_PumpNum + 1
            If iPumpNo < m_SiteInfo.NumPumps Then
                ' The setter moves this form to the next pump while m_MeasureInfo is still loaded.
                ' Clearing m_MeasureInfo afterwards makes the Activated handler reload from the
                ' database the next time the form is shown.
                PumpNum = iPumpNo + 1
                UnbindControls()
                m_MeasureInfo = Nothing
                PumpSystem2.DefInstance.IsExisting = m_IsExisting
                ' m_PumpNum has already been advanced by the PumpNum setter, so m_PumpNum + 1 is
                ' the next pump's 1-based number.
                PumpSystem2.DefInstance.PumpNum = m_PumpNum + 1
                PumpSystem2.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
                Me.Visible = False
            Else

                'check to make sure everything was carried over properly
                For i = 1 To m_MeasureInfo.NumOperModes
                    If m_MeasureInfo.ProposedOperModes(i - 1) Is Nothing Then
                        m_MeasureInfo.ProposedOperModes(i - 1) = CType(m_MeasureInfo.BaselineOperModes(i - 1).Clone(), PumpSystemOperMode)
                    End If
                Next

                ' A second save is needed because the loop above may have changed the proposed
                ' operating modes after SaveData ran.
                m_MeasureInfo.SaveToDB(iCurMeasureID, WorkingDatabase)

                UnbindControls()
                m_MeasureInfo = Nothing


                PumpSystem4.DefInstance.IsExisting = m_IsExisting
                PumpSystem4.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
                Me.Visible = False

            End If

        Else
            'PROPOSED EQUIPMENT

            iNextPumpNo = m_PumpNum + 1
            If iNextPumpNo < m_SiteInfo.NumPumps Then
                PumpNum = iNextPumpNo + 1
                UnbindControls()
                m_MeasureInfo = Nothing
                PumpSystem2.DefInstance.IsExisting = m_IsExisting
                PumpSystem2.DefInstance.PumpNum = m_PumpNum + 1
                PumpSystem2.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
                Me.Visible = False
            Else

                UnbindControls()
                m_MeasureInfo = Nothing
                PumpSystem4.DefInstance.IsExisting = m_IsExisting
                PumpSystem4.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
                Me.Visible = False

            End If

        End If
    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.FinishClicked

    End Sub


    ''' <summary>
    ''' Reloads only when m_MeasureInfo was cleared (after Next), so returning from another form
    ''' otherwise keeps the in-memory data.
    ''' </summary>
    Private Sub PumpSystem2a_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        PositionForm(Me, False)
        If m_MeasureInfo Is Nothing Then LoadData()
    End Sub


    Private Sub PumpSystem2a_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        SavePosition(Me, False)
    End Sub

    Private Sub PumpSystem2a_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Applies the shared form colours, saved position and tool tips when the form first loads.
        SetFormColors(Me)
        PositionForm(Me, False)
        SetToolTips(Me)
    End Sub

    ''' <summary>
    ''' Rebuilds the chart so that the coefficients and saved image match the current inputs, then
    ''' passes the live pump object to the charting form. Nothing is written to the database here.
    ''' </summary>
    Private Sub cmdViewPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewPlot.Click
        'Save the form position.
        SavePosition(Me, False)
        BuildChart()
        'Make sure everything is unbound
        UnbindControls()

        'Show the user form 
        PumpSystemCharting.Show()
        PushForm(Me)
        PumpSystemCharting.DoFormDisplayUDPumpCurve(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID, m_PumpInfo)
        Me.Visible = False

    End Sub

    ''' <summary>
    ''' Fires on every keystroke and on leaving the box. The estimate reads the pump object, not the
    ''' text, so it shows whatever the Text binding has pushed into Flow so far.
    ''' </summary>
    Private Sub txtFlow_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFlow.TextChanged, txtFlow.LostFocus
        UpdateEfficiencyEstimatedAverage()
    End Sub

    Private Sub txtTotalDevelopedHead_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalDevelopedHead.TextChanged, txtTotalDevelopedHead.LostFocus
        UpdateEfficiencyEstimatedAverage()
    End Sub

    ''' <summary>
    ''' Existing pumps get every input enabled. Proposed pumps follow the replacement type: pump
    ''' fields are enabled only when the pump is replaced, while the curve type and grid are enabled
    ''' when either the pump or the motor is replaced. For example, a motor-only replacement
    ''' disables flow, head and efficiency but keeps the grid enabled. The discharge pressure box is
    ''' not changed here.
    ''' </summary>
    Private Sub EnableInputs()
        Dim bHasReplChanges, bPumpReplChanges, bMotorReplChanges As Boolean

        If Me.IsExisting Then
            bHasReplChanges = True
            bPumpReplChanges = True
            bMotorReplChanges = True
        Else
            bPumpReplChanges = m_MeasureInfo.ReplacementInfo(m_PumpNum).Replacement = PumpSystemReplacement.ReplacementTypes.PUMP _
                                    Or m_MeasureInfo.ReplacementInfo(m_PumpNum).Replacement = PumpSystemReplacement.ReplacementTypes.PUMP_AND_MOTOR
            bMotorReplChanges = m_MeasureInfo.ReplacementInfo(m_PumpNum).Replacement = PumpSystemReplacement.ReplacementTypes.MOTOR _
                                    Or m_MeasureInfo.ReplacementInfo(m_PumpNum).Replacement = PumpSystemReplacement.ReplacementTypes.PUMP_AND_MOTOR

            bHasReplChanges = Not (bPumpReplChanges = False AndAlso bMotorReplChanges = False)
        End If

        txtFlow.Enabled = bPumpReplChanges
        txtTotalDevelopedHead.Enabled = bPumpReplChanges
        txtEfficiency.Enabled = bPumpReplChanges
        cmbPumpCurveType.Enabled = bHasReplChanges
        DataGrid1.Enabled = bHasReplChanges

    End Sub

    ''' <summary>
    ''' Positive displacement sites show the discharge pressure inputs and hide the head, estimate,
    ''' plot and curve-type controls; other sites get the reverse. Because CheckFields and
    ''' CheckFatal test Visible, hidden fields are also skipped during validation.
    ''' </summary>
    Private Sub UpdateControls()
        If Not m_SiteInfo Is Nothing Then
            Dim bPositiveDisplacement As Boolean = m_SiteInfo.PumpSystemType = PumpSystemSite.PumpingSystemTypes.POSITIVE_DISPLACEMENT
            lblTotalDevelopedHead.Visible = Not bPositiveDisplacement
            txtTotalDevelopedHead.Visible = Not bPositiveDisplacement
            lblHeadMaxFlow.Visible = Not bPositiveDisplacement

            lblPumpDischargePressure.Visible = bPositiveDisplacement
            txtPumpDischargePressure.Visible = bPositiveDisplacement
            lblSupplyPressure.Visible = bPositiveDisplacement

            lblEstimatedAverage.Visible = Not bPositiveDisplacement
            cmdViewPlot.Visible = Not bPositiveDisplacement
            cmbPumpCurveType.Visible = Not bPositiveDisplacement
        End If

    End Sub
    ''' <summary>
    ''' Uses the pump's average efficiency for existing pumps and its maximum for proposed pumps,
    ''' rounded to one decimal, matching the value that CheckFields compares against.
    ''' </summary>
    Private Sub UpdateEfficiencyEstimatedAverage()
        'update the estimated average based on the full load efficiency calculations

        Dim per As Double

        If Not m_PumpInfo Is Nothing Then
            If m_IsExisting Then
                per = m_PumpInfo.PumpEfficiency(PumpEfficiencyTypes.AVERAGE)
                per = Math.Round(per, 1)
                lblEstimatedAverage.Text = Format(per, "0.0") & "% (Estimated Average)"
            Else
                per = m_PumpInfo.PumpEfficiency(PumpEfficiencyTypes.MAXIMUM)
                per = Math.Round(per, 1)
                lblEstimatedAverage.Text = Format(per, "0.0") & "% (Estimated Maximum)"
            End If
        End If

    End Sub

    Private Sub cmbPumpCurveType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPumpCurveType.SelectedIndexChanged
        If Not m_PumpInfo Is Nothing Then
            ' The combo text is parsed back into the pump's curve-type enum, so the combo's
            ' entries must match the formatter's enum names.
            m_PumpInfo.PumpCurveType = PumpSystemFormatter.Parse(m_PumpInfo.PumpCurveType.GetType, cmbPumpCurveType.Text)
            Dim bComputer As Boolean = m_PumpInfo.PumpCurveType = PumpCurveTypes.COMPUTERGENERATED
            ' A computer-generated curve disables the user-defined panel and hides the point grid.
            pnlUserDefined.Enabled = Not bComputer
            DataGrid1.Visible = Not bComputer
        End If
    End Sub

    ''' <summary>
    ''' Resets the pump's chart with a head spline on the primary Y axis and an efficiency spline on
    ''' the secondary axis (0 to 1, shown as percentages). User-defined curves plot the used points
    ''' and fit both polynomials from them. Computer-generated curves evaluate the stored
    ''' polynomials at multiples of the design flow. Either way, the chart is saved as a PNG in the
    ''' site's document folder.
    ''' </summary>
    Private Sub BuildChart()
        Dim dFlow, dDevelopedHead, dEfficiency As Double
        Dim sKey As String
        Dim NoOfSolutionPoints As Short
        Dim EffPoints() As GoalSeek.POINT
        Dim iNumValidPoints As Short
        Dim HeadPoints() As GoalSeek.POINT
        Dim Index As Integer

        'Check if we have a pump 
        If Not m_PumpInfo Is Nothing Then
            With m_PumpInfo.PSChrt
                .ClearAllData()

                .AddChartArea(0)
                'add the secondary axis to the chart area
                .AxisY2Format(0) = "P2"
                .AxisXTitle(0) = "Flow (gpm)"
                .AxisYTitle(0) = "Total Developed Head (ft)"
                .AxisY2Title(0) = "Efficiency (%)"

                .AxisXMinimum(0) = 0
                .AxisYMinimum(0) = 0
                .AxisY2Minimum(0) = 0
                .AxisY2Maximum(0) = 1

                'add the series
                .AddSeries(0)
                .SeriesName(0) = "Pump Curve"
                .AxisXType(0) = AxisType.Primary
                .AxisYType(0) = AxisType.Primary
                .SeriesChartType(0) = SeriesChartType.Spline

                .AddSeries(1)
                .SeriesName(1) = "Eff. Curve"
                .AxisXType(1) = AxisType.Primary
                .AxisYType(1) = AxisType.Secondary
                .SeriesChartType(1) = SeriesChartType.Spline

            End With

            'Check the pump curve type
            If m_PumpInfo.PumpCurveType = PumpCurveTypes.USERDEFINED Then
                'User defined pump curve

                'rebuild the arrays based on how many observations we are going to feed to solver
                iNumValidPoints = 0
                For Index = 0 To 5

                    If (m_PumpInfo.UDUse(Index)) Then
                        'get the observed inputs into the arrays to solve for
                        ReDim Preserve HeadPoints(iNumValidPoints)
                        ReDim Preserve EffPoints(iNumValidPoints)

                        dFlow = m_PumpInfo.UDFlow(Index)
                        dDevelopedHead = m_PumpInfo.UDTotalDevelopedHead(Index)
                        ' Efficiency is held as a percent and converted to a fraction to fit the 0
                        ' to 1 secondary axis; 75 becomes 0.75 and is shown as 75.00%.
                        dEfficiency = m_PumpInfo.UDEfficiency(Index) / 100#

                        'get the coordinates for the coeff. plot
                        m_PumpInfo.PSChrt.AddDataPoint(0, dFlow, dDevelopedHead)
                        m_PumpInfo.PSChrt.AddDataPoint(1, dFlow, dEfficiency)

                        'Populate the solver arrays with index point coordinates
                        HeadPoints(iNumValidPoints).x = dFlow
                        HeadPoints(iNumValidPoints).y = dDevelopedHead
                        EffPoints(iNumValidPoints).x = dFlow
                        EffPoints(iNumValidPoints).y = dEfficiency

                        iNumValidPoints = iNumValidPoints + 1

                    End If

                Next Index

                'set the pump coefficients
                NoOfSolutionPoints = 4
                ' Both coefficient fits receive 4 by default, or 3 when exactly four points are
                ' used.
                If (iNumValidPoints = 4) Then
                    NoOfSolutionPoints = 3
                End If

                'get the polynomial coefficients for the given user defined chart
                m_PumpInfo.SetPumpCoefficients(HeadPoints, NoOfSolutionPoints)
                m_PumpInfo.SetEfficiencyCoefficients(EffPoints, NoOfSolutionPoints)
                m_PumpInfo.SetCoefficients()

            Else
                'Computer generated pump curve

                m_PumpInfo.SetCoefficients()

                'populate coordinates to plot
                Dim Flow(5), PHead(5), PEffect(5) As Double

                'feed pump and efficiency curves with y1, y2 and y3
                Flow(0) = 0
                ' With a design flow of 400 gpm, the sample flows are 0, 200, 400, 500, 600 and
                ' 800.
                Flow(1) = 0.5 * m_PumpInfo.Flow
                Flow(2) = m_PumpInfo.Flow
                Flow(3) = 1.25 * m_PumpInfo.Flow
                Flow(4) = 1.5 * m_PumpInfo.Flow
                Flow(5) = 2 * m_PumpInfo.Flow

                'generate coordinates for the pump and efficiency curve
                For Index = 0 To 5
                    ' Head uses a quartic in flow from coefficients 0 to 4. Efficiency uses
                    ' coefficients 5 to 8 with no constant term, so its curve passes through zero
                    ' at zero flow.
                    PHead(Index) = m_PumpInfo.Coefficients(4) * (Flow(Index) ^ 4) + m_PumpInfo.Coefficients(3) * (Flow(Index) ^ 3) _
                                     + m_PumpInfo.Coefficients(2) * (Flow(Index) ^ 2) + m_PumpInfo.Coefficients(1) * Flow(Index) _
                                     + m_PumpInfo.Coefficients(0)

                    PEffect(Index) = m_PumpInfo.Coefficients(8) * (Flow(Index) ^ 4) + m_PumpInfo.Coefficients(7) * (Flow(Index) ^ 3) _
                                     + m_PumpInfo.Coefficients(6) * (Flow(Index) ^ 2) + m_PumpInfo.Coefficients(5) * Flow(Index)

                    ' A sample is dropped whenever either its head or its efficiency is negative,
                    ' so both series keep the same flows.
                    If (PHead(Index) < 0 Or PEffect(Index) < 0) Then
                        'suppress reporting head and efficiency values less than zero for the 
                        'given flow range
                    Else
                        m_PumpInfo.PSChrt.AddDataPoint(0, Flow(Index), PHead(Index))
                        m_PumpInfo.PSChrt.AddDataPoint(1, Flow(Index), PEffect(Index))
                    End If

                Next

            End If

            'Save the Pump System Curve
            sKey = IIf(IsExisting, "Baseline", "Proposed") & Trim(m_PumpInfo.PumpID) & ".png"
            ' The file is named Baseline or Proposed plus the trimmed PumpID, inside a folder
            ' named after the trimmed site name under sDocDir; for example, proposed pump P1 is
            ' saved as ProposedP1.png.
            m_PumpInfo.PSChrt.SaveChart(sDocDir & Trim(m_SiteInfo.Name) & "\" & sKey, ChartImageFormat.Png)
        End If
    End Sub

End Class
