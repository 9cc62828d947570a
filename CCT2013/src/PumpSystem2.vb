''' <summary>
''' A Windows form for entering nameplate data for one pump and its drive motor within a
''' pumping-system measure, for either the existing (baseline) or the proposed set of pumps.
''' DoFormDisplay stores the project, sponsor, site and measure IDs. LoadData then reads the measure
''' from the working database and assigns it to PumpSysMeasure, whose setter picks the pump from
''' IsExisting and the zero-based pump index, binds the text boxes and pushes combo values into the
''' shared pump and motor objects. Combo handlers write edits back into those objects and refresh
''' the EPACT label. Callers set IsExisting and PumpNum before DoFormDisplay, and the navigation
''' handlers save the measure before moving to another pump page or form.
''' </summary>
Public Class PumpSystem2

    ''' <summary>
    ''' Shared default instance, created on first use and again whenever the previous one is missing
    ''' or has been disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As PumpSystem2
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As PumpSystem2
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while the constructor runs.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New PumpSystem2()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As PumpSystem2)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' IDs captured by DoFormDisplay and passed on unchanged to whichever form is shown next.
    ''' </summary>
    Private iCurProjID As Short
    Private iCurSponID As Short
    Private iCurSiteID As Short
    Private iCurMeasureID As Short

    ''' <summary>
    ''' m_PumpInfo and m_PumpMotor point into m_MeasureInfo, so edits made through bindings and
    ''' handlers change the measure that SaveData writes.
    ''' </summary>
    Private m_MeasureInfo As PumpSystemMeasure
    Private m_SiteInfo As PumpSystemSite
    Private m_PumpInfo As PumpSystem
    Private m_PumpMotor As PumpSystemMotor
    Private m_IsExisting As Boolean
    ''' <summary>
    ''' Zero-based index into the measure's pump lists; PumpNum exposes it one-based.
    ''' </summary>
    Private m_PumpNum As Integer

    ''' <summary>
    ''' Used by UpdateControls to turn pump-type enum values into combo item text.
    ''' </summary>
    Private fmtr As New PumpSystemFormatter
    Private iInstType As GlobalVars.InstallType

    ''' <summary>
    ''' This setter is the main load path. Old bindings are cleared before new ones are added,
    ''' because adding a second Text binding to the same control raises an error. UpdateControls
    ''' fills the pump-type list before RebindControls sets the combo text.
    ''' </summary>
    Private Property PumpSysMeasure() As PumpSystemMeasure
        Get
            PumpSysMeasure = m_MeasureInfo
        End Get
        Set(ByVal oMeasure As PumpSystemMeasure)
            m_MeasureInfo = oMeasure
            ' Assigning Nothing only clears the field and leaves the controls as they are.
            If Not m_MeasureInfo Is Nothing Then
                UnbindControls()
                m_SiteInfo = m_MeasureInfo.Site
                If m_IsExisting Then
                    ' Only this path calls EnableInputs; the IsExisting and PumpNum setters
                    ' reselect the pump without recomputing which inputs are enabled.
                    m_PumpInfo = m_MeasureInfo.BaselinePumps(m_PumpNum)
                    EnableInputs()
                Else
                    m_PumpInfo = m_MeasureInfo.ProposedPumps(m_PumpNum)
                    EnableInputs()
                End If
                ' If the list has no pump at this index, m_PumpMotor keeps its previous object and
                ' RebindControls binds nothing.
                If Not m_PumpInfo Is Nothing Then
                    m_PumpMotor = m_PumpInfo.DriveMotor
                End If
                UpdateControls()
                RebindControls()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Switching between existing and proposed reselects the pump from the other list when a
    ''' measure is loaded, and relabels the headers.
    ''' </summary>
    Public Property IsExisting() As Boolean
        Get
            IsExisting = m_IsExisting
        End Get
        Set(ByVal Value As Boolean)
            m_IsExisting = Value
            If Not m_MeasureInfo Is Nothing Then
                UnbindControls()
                If m_IsExisting Then
                    m_PumpInfo = m_MeasureInfo.BaselinePumps(m_PumpNum)
                Else
                    m_PumpInfo = m_MeasureInfo.ProposedPumps(m_PumpNum)
                End If
                If Not m_PumpInfo Is Nothing Then
                    m_PumpMotor = m_PumpInfo.DriveMotor
                End If
                RebindControls()
            End If
            ' Labels use the one-based PumpNum, so m_PumpNum 0 shows "Pump 1". Finish is offered
            ' only for proposed pumps.
            If m_IsExisting Then
                lblEquipDescp.Text = "Existing Pump Details - Pump " & PumpNum
                lblInputHeader.Text = "Pump " & PumpNum & " Nameplate Data"
                lblMotorHeader.Text = "Pump " & PumpNum & " Drive Motor"
                SpcNavBar1.FinishEnabled = False
            Else
                lblEquipDescp.Text = "Proposed Pump Details - Pump " & PumpNum
                lblInputHeader.Text = "Pump " & PumpNum & " Nameplate Data"
                lblMotorHeader.Text = "Pump " & PumpNum & " Drive Motor"
                SpcNavBar1.FinishEnabled = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' One-based view of m_PumpNum: setting 3 stores 2 and selects the third element of the
    ''' baseline or proposed list.
    ''' </summary>
    Public Property PumpNum() As Integer
        Get
            PumpNum = m_PumpNum + 1
        End Get
        Set(ByVal Value As Integer)
            m_PumpNum = Value - 1
            If Not m_MeasureInfo Is Nothing Then
                UnbindControls()
                If m_IsExisting Then
                    m_PumpInfo = m_MeasureInfo.BaselinePumps(m_PumpNum)
                Else
                    m_PumpInfo = m_MeasureInfo.ProposedPumps(m_PumpNum)
                End If
                If Not m_PumpInfo Is Nothing Then
                    m_PumpMotor = m_PumpInfo.DriveMotor
                End If
                RebindControls()
            End If
            ' Unlike the IsExisting setter, this one leaves FinishEnabled as it is.
            If m_IsExisting Then
                lblEquipDescp.Text = "Existing Pump Details - Pump " & PumpNum
                lblInputHeader.Text = "Pump " & PumpNum & " Nameplate Data"
                lblMotorHeader.Text = "Pump " & PumpNum & " Drive Motor"
            Else
                lblEquipDescp.Text = "Proposed Pump Details - Pump " & PumpNum
                lblInputHeader.Text = "Pump " & PumpNum & " Nameplate Data"
                lblMotorHeader.Text = "Pump " & PumpNum & " Drive Motor"
            End If
        End Set
    End Property

    ' Inputs:
    '    iProjID is the ID of the current Project.
    '    iSponID is the ID of the current Program Sponsor.
    '    iSiteID is the ID of the current Site.
    '    iMeasID is the ID of the current Measure.
    Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short)
        ' Finish starts disabled on every display. bModifiedInit stays True for the whole load, so
        ' the control updates made by LoadData happen while it is set.
        SpcNavBar1.FinishEnabled = False
        bModifiedInit = True

        ' Copy form information
        iCurProjID = iProjID
        iCurSponID = iSponID
        iCurSiteID = iSiteID
        iCurMeasureID = iMeasID
        ' The install type is looked up from the measure ID and kept in iInstType.
        iInstType = LookupMeasureInstallType(iCurMeasureID)

        Dim SheetNo As Short
        ' The header shows "Sheet 2" for existing pumps and "Sheet 7" for proposed ones, so
        ' IsExisting must be set before this call.
        If m_IsExisting Then
            SheetNo = 2
        Else
            SheetNo = 7
        End If
        ' Set header text
        SetFormHeader(Me, MeasureTypeIDToStr(MeasureType.TYPE_PUMPING_SYSTEM), "Sheet " & SheetNo)

        ' Look up Site & Measure Names and IDs and enter in header
        lblSiteName.Text = LookupStringField("Name", "Site", "ID=" & iCurSiteID, "", Nothing)
        lblMeasureName.Text = LookupStringField("Name", "Measure", "ID=" & iCurMeasureID, "", Nothing)

        '   Load values from the database into the form
        LoadData()

        '  Initialize change tracking variable
        bModifiedInit = False

        ' Display the form
        Visible = True

        ' In step-by-step mode, OK advances straight through cmdNextPage_Click, which runs the
        ' same validation as the Next button.
        If iEntryMode = DataEntryMode.MODE_STEP Then
            If ProcessStepByStep(Me) = MsgBoxResult.Ok Then
                Call cmdNextPage_Click(Me, New System.EventArgs())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Always builds a fresh measure object from the working database, so any unsaved edits in the
    ''' previous object are dropped.
    ''' </summary>
    Private Sub LoadData()
        Dim oMeasure As New PumpSystemMeasure

        UnbindControls()
        oMeasure.LoadFromDB(iCurMeasureID, WorkingDatabase)
        ' This executes the property sub PumpSysMeasure() Set which handles binding controls
        PumpSysMeasure = oMeasure
    End Sub

    ''' <summary>
    ''' Writes the whole measure, including the other pumps, and requires m_MeasureInfo to be
    ''' loaded.
    ''' </summary>
    Private Sub SaveData()
        m_MeasureInfo.SaveToDB(iCurMeasureID, WorkingDatabase)
    End Sub

    ''' <summary>
    ''' m_MeasureInfo is Nothing after cmdNextPage_Click clears it, so when this form is activated
    ''' again it rereads the saved data.
    ''' </summary>
    Private Sub PumpSystem2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        PositionForm(Me, False)
        ' If the current structure is nothing, it's time to load
        ' since it wasn't done in the Load section.
        If m_MeasureInfo Is Nothing Then
            LoadData()
        End If
    End Sub

    Private Sub PumpSystem2_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        SavePosition(Me, False)
    End Sub

    ''' <summary>
    ''' Load only sets appearance and position; data comes from DoFormDisplay or the Activated
    ''' handler.
    ''' </summary>
    Private Sub PumpSystem2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormColors(Me)
        PositionForm(Me, False)
        SetToolTips(Me)
    End Sub

    ''' <summary>
    ''' A click on the window's close box (WM_SYSCOMMAND with SC_CLOSE) first goes to
    ''' HandleQueryUnload. If that returns False the message is swallowed and the form stays open.
    ''' All other messages pass straight through.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Const WM_SYSCOMMAND As Integer = &H112
        Const SC_CLOSE As Integer = &HF060

        If (m.Msg = WM_SYSCOMMAND) And _
            (m.WParam.ToInt32() = SC_CLOSE) Then
            If Not (HandleQueryUnload(Me)) Then
                Exit Sub
            End If
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Text boxes get two-way bindings. Combos get their text set, and then their handler is called
    ''' directly, so the model and the EPACT label are updated whether or not setting Text raised
    ''' the event.
    ''' </summary>
    Private Sub RebindControls()
        Dim oFormatter As New PumpSystemFormatter
        If Not m_PumpInfo Is Nothing Then
            txtNPPumpID.DataBindings.Add("Text", m_PumpInfo, "PumpID")
            txtNPManufacturer.DataBindings.Add("Text", m_PumpInfo, "Manufacturer")
            txtNPModel.DataBindings.Add("Text", m_PumpInfo, "Model")
            txtNPSerialNum.DataBindings.Add("Text", m_PumpInfo, "SerialNum")
            cmbNPPumpType.Text = oFormatter.Format("Enum", m_PumpInfo.PumpType, Nothing)
            cmbPumpType_SelectedIndexChanged(Me, New System.EventArgs)
            cmbNPNumOfStages.Text = m_PumpInfo.NumOfStages
            cmbNumOfStages_SelectedIndexChanged(Me, New System.EventArgs)
            UpdateEfficiencyEstimatedAverage()

            txtMotorManufacturer.DataBindings.Add("Text", m_PumpMotor, "Manufacturer")
            txtMotorModel.DataBindings.Add("Text", m_PumpMotor, "Model")
            ' Shows the motor efficiency with one decimal place.
            txtMotorEfficiency.DataBindings.Add(New FormattedBinding("Text", m_PumpMotor, "Efficiency", "0.0"))
            cmbMotorHP.Text = m_PumpMotor.HP
            cmbPumpHP_SelectedIndexChanged(Me, New System.EventArgs)
            cmbMotorSpeed.Text = m_PumpMotor.Speed
            cmbPumpSpeed_SelectedIndexChanged(Me, New System.EventArgs)
            cmbMotorServiceFactor.Text = m_PumpMotor.ServiceFactor
            cmbPumpServiceFactor_SelectedIndexChanged(Me, New System.EventArgs)
            ' EnclosureType is used directly as the list index, so its values must follow the
            ' order of the combo items.
            cmbMotorEnclosureType.SelectedIndex = m_PumpMotor.EnclosureType
            cmbPumpEnclosureType_SelectedIndexChanged(Me, New System.EventArgs)
            SetEpactEff()
        End If
    End Sub

    ''' <summary>
    ''' Needed before every rebind, since Add fails if a Text binding already exists on the control.
    ''' </summary>
    Private Sub UnbindControls()
        Dim ctl As Control
        For Each ctl In Me.Controls
            ctl.DataBindings.Clear()
        Next
    End Sub

    ''' <summary>
    ''' Each motor combo handler converts the text with SafeCDbl and stores it on the motor. HP,
    ''' speed and enclosure also refresh the EPACT label; service factor does not.
    ''' </summary>
    Private Sub cmbPumpHP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMotorHP.SelectedIndexChanged
        m_PumpMotor.HP = SafeCDbl(cmbMotorHP.Text)
        SetEpactEff()
    End Sub

    Private Sub cmbPumpSpeed_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMotorSpeed.SelectedIndexChanged
        m_PumpMotor.Speed = SafeCDbl(cmbMotorSpeed.Text)
        SetEpactEff()
    End Sub

    Private Sub cmbPumpServiceFactor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMotorServiceFactor.SelectedIndexChanged
        m_PumpMotor.ServiceFactor = SafeCDbl(cmbMotorServiceFactor.Text)
    End Sub

    Private Sub cmbPumpEnclosureType_SelectedIndexChanged(ByVal sender As Object, ByVal eventArgs As System.EventArgs) Handles cmbMotorEnclosureType.SelectedIndexChanged
        m_PumpMotor.EnclosureType = cmbMotorEnclosureType.SelectedIndex
        SetEpactEff()
    End Sub

    ''' <summary>
    ''' Looks up the EPACT efficiency from the motor's HP, enclosure and speed. A result of 93.6 is
    ''' shown as "93.6", and any negative result leaves the label blank. CheckFields reads this
    ''' label back.
    ''' </summary>
    Private Sub SetEpactEff()
        Dim eff As Double

        eff = GetEpactEff(m_PumpMotor.HP, m_PumpMotor.EnclosureType, m_PumpMotor.Speed, -1, 0)
        If (eff >= 0) Then
            lblMotorEPACT.Text = Format(eff, "0.0")
        Else
            lblMotorEPACT.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Parses the combo text back into the enum, using the type of the current value, then
    ''' refreshes the efficiency estimate.
    ''' </summary>
    Private Sub cmbPumpType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNPPumpType.SelectedIndexChanged
        If Not m_PumpInfo Is Nothing Then
            m_PumpInfo.PumpType = PumpSystemFormatter.Parse(m_PumpInfo.PumpType.GetType(), Me.cmbNPPumpType.Text)
        End If
        UpdateEfficiencyEstimatedAverage()
    End Sub

    Private Sub cmbNumOfStages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNPNumOfStages.SelectedIndexChanged
        If Not m_PumpInfo Is Nothing Then
            m_PumpInfo.NumOfStages = SafeCDbl(cmbNPNumOfStages.Text)
        End If
        UpdateEfficiencyEstimatedAverage()
    End Sub

    Private Sub txtFlow_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateEfficiencyEstimatedAverage()
    End Sub

    Private Sub txtTotalDevelopedHead_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateEfficiencyEstimatedAverage()
    End Sub

    ''' <summary>
    ''' Existing pumps have every input enabled. For proposed pumps, the nameplate fields are
    ''' enabled only for a PUMP or PUMP_AND_MOTOR replacement, and the motor fields only for MOTOR
    ''' or PUMP_AND_MOTOR. For example, a MOTOR replacement disables the nameplate fields and
    ''' enables the motor fields.
    ''' </summary>
    Private Sub EnableInputs()
        Dim bEnableExisting As Boolean
        Dim bEnableProposed As Boolean

        If IsExisting Then
            bEnableExisting = True
            bEnableProposed = True
        Else
            ' ReplacementInfo is indexed by the same zero-based m_PumpNum as the pump lists.
            bEnableExisting = (m_MeasureInfo.ReplacementInfo(m_PumpNum).Replacement = PumpSystemReplacement.ReplacementTypes.PUMP) Or _
                        (m_MeasureInfo.ReplacementInfo(m_PumpNum).Replacement = PumpSystemReplacement.ReplacementTypes.PUMP_AND_MOTOR)
            bEnableProposed = (m_MeasureInfo.ReplacementInfo(m_PumpNum).Replacement = PumpSystemReplacement.ReplacementTypes.MOTOR) Or _
                        (m_MeasureInfo.ReplacementInfo(m_PumpNum).Replacement = PumpSystemReplacement.ReplacementTypes.PUMP_AND_MOTOR)
        End If

        ' Pump Info group
        txtNPPumpID.Enabled = bEnableExisting
        txtNPManufacturer.Enabled = bEnableExisting
        txtNPModel.Enabled = bEnableExisting
        txtNPSerialNum.Enabled = bEnableExisting
        cmbNPPumpType.Enabled = bEnableExisting
        cmbNPNumOfStages.Enabled = bEnableExisting

        ' Pump Drive Unit group
        txtMotorManufacturer.Enabled = bEnableProposed
        txtMotorModel.Enabled = bEnableProposed
        txtMotorEfficiency.Enabled = bEnableProposed
        cmbMotorHP.Enabled = bEnableProposed
        cmbMotorSpeed.Enabled = bEnableProposed
        cmbMotorServiceFactor.Enabled = bEnableProposed
        cmbMotorEnclosureType.Enabled = bEnableProposed
        lblMotorEPACT.Enabled = bEnableProposed

    End Sub

    ''' <summary>
    ''' Rebuilds the pump-type choices from the site's system type. A positive-displacement site
    ''' gets a single option; any other site gets the ten centrifugal types. This needs m_PumpInfo
    ''' whenever a site is present.
    ''' </summary>
    Private Sub UpdateControls()
        If Not m_SiteInfo Is Nothing Then
            Dim bIsPositiveDisplacement As Boolean = _
                m_SiteInfo.PumpSystemType = PumpSystemSite.PumpingSystemTypes.POSITIVE_DISPLACEMENT

            ' Cleared first so the choices don't pile up across repeated loads.
            cmbNPPumpType.Items.Clear()
            If bIsPositiveDisplacement Then
                cmbNPPumpType.Items.Add(fmtr.Format("Enum", PumpSystem.PumpTypes.POSITIVE_DISPLACEMENT, Nothing))
            Else
                cmbNPPumpType.Items.Add(fmtr.Format("Enum", PumpSystem.PumpTypes.CENTRIF_END_SUCTION_SLURRY, Nothing))
                cmbNPPumpType.Items.Add(fmtr.Format("Enum", PumpSystem.PumpTypes.CENTRIF_END_SUCTION_SEWAGE, Nothing))
                cmbNPPumpType.Items.Add(fmtr.Format("Enum", PumpSystem.PumpTypes.CENTRIF_END_SUCTION_STOCK, Nothing))
                cmbNPPumpType.Items.Add(fmtr.Format("Enum", PumpSystem.PumpTypes.CENTRIF_API_DOUBLE_SUCTION, Nothing))
                cmbNPPumpType.Items.Add(fmtr.Format("Enum", PumpSystem.PumpTypes.CENTRIF_MULTISTAGE_BOILER_FEED, Nothing))
                cmbNPPumpType.Items.Add(fmtr.Format("Enum", PumpSystem.PumpTypes.CENTRIF_END_SUCTION_ANSI_API, Nothing))
                cmbNPPumpType.Items.Add(fmtr.Format("Enum", PumpSystem.PumpTypes.CENTRIF_AXIAL_FLOW, Nothing))
                cmbNPPumpType.Items.Add(fmtr.Format("Enum", PumpSystem.PumpTypes.CENTRIF_DOUBLE_SUCTION, Nothing))
                cmbNPPumpType.Items.Add(fmtr.Format("Enum", PumpSystem.PumpTypes.CENTRIF_VERTICAL_TURBINE, Nothing))
                cmbNPPumpType.Items.Add(fmtr.Format("Enum", PumpSystem.PumpTypes.CENTRIF_LARGE_END_SUCTION, Nothing))
            End If

            cmbNPPumpType.Text = fmtr.Format("Enum", m_PumpInfo.PumpType, Nothing)
            cmbNPNumOfStages.Text = m_PumpInfo.NumOfStages
        End If
    End Sub

    ''' <summary>
    ''' Existing pumps use the AVERAGE efficiency and proposed pumps use the MAXIMUM, rounded to one
    ''' decimal; 72.46 becomes 72.5.
    ''' </summary>
    Private Sub UpdateEfficiencyEstimatedAverage()
        Dim dblEffAvg As Double = 0
        If m_PumpInfo IsNot Nothing Then
            If m_IsExisting Then
                dblEffAvg = m_PumpInfo.PumpEfficiency(PumpSystem.PumpEfficiencyTypes.AVERAGE)
                dblEffAvg = Math.Round(dblEffAvg, 1)
            Else
                dblEffAvg = m_PumpInfo.PumpEfficiency(PumpSystem.PumpEfficiencyTypes.MAXIMUM)
                dblEffAvg = Math.Round(dblEffAvg, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blocking checks run in a fixed order. The first failure shows a message, moves focus to that
    ''' control and returns False, so only one problem is reported per click. A combo counts as
    ''' unset when SelectedIndex is -1, which is also the case when its text matches no list item.
    ''' Efficiency must lie strictly between 0 and 100, so 0 and 100 fail and 95.4 passes.
    ''' </summary>
    Private Function CheckFatal() As Boolean
        Dim msg As String
        If cmbNPPumpType.SelectedIndex = -1 Then
            msg = "You must select a Pump Type before continuing."
            MsgBox(msg, MsgBoxStyle.Critical, "CCT2013")
            cmbNPPumpType.Focus()
            CheckFatal = False
        ElseIf cmbNPNumOfStages.SelectedIndex = -1 Then
            msg = "You must select Number of Stages before continuing."
            MsgBox(msg, MsgBoxStyle.Critical, "CCT2013")
            cmbNPNumOfStages.Focus()
            CheckFatal = False
        ElseIf cmbMotorHP.SelectedIndex = -1 Then
            msg = "You must select Pump Motor Size (HP)."
            MsgBox(msg, MsgBoxStyle.Critical, "CCT2013")
            cmbMotorHP.Focus()
            CheckFatal = False
        ElseIf cmbMotorSpeed.SelectedIndex = -1 Then
            msg = "You must select Pump Motor Speed (RPM)."
            MsgBox(msg, MsgBoxStyle.Critical, "CCT2013")
            cmbMotorSpeed.Focus()
            CheckFatal = False
        ElseIf cmbMotorServiceFactor.SelectedIndex = -1 Then
            msg = "You must select Pump Motor Service Factor."
            MsgBox(msg, MsgBoxStyle.Critical, "CCT2013")
            cmbMotorServiceFactor.Focus()
            CheckFatal = False
        ElseIf cmbMotorEnclosureType.SelectedIndex = -1 Then
            msg = "You must select Pump Motor Enclosure Type."
            MsgBox(msg, MsgBoxStyle.Critical, "CCT2013")
            cmbMotorEnclosureType.Focus()
            CheckFatal = False
        ElseIf (m_PumpMotor.Efficiency <= 0) OrElse (m_PumpMotor.Efficiency >= 100) Then
            msg = "Pump Motor efficiency should be between 0 and 100."
            MsgBox(msg, MsgBoxStyle.Critical, "CCT2013")
            txtMotorEfficiency.Focus()
            CheckFatal = False
        Else
            CheckFatal = True
        End If

    End Function

    ''' <summary>
    ''' Non-blocking warnings: problems are collected as comma-separated entries and shown together,
    ''' and the user may choose to continue.
    ''' </summary>
    Private Function CheckFields() As Boolean
        Dim ctl As Control
        Dim requiredControls(5) As Object
        requiredControls(0) = txtNPPumpID
        requiredControls(1) = txtNPManufacturer
        requiredControls(2) = txtNPModel
        requiredControls(3) = txtNPSerialNum
        requiredControls(4) = txtMotorManufacturer
        requiredControls(5) = txtMotorModel
        Dim bEnabled As Boolean
        Dim bVisible As Boolean
        Dim bParentVisible As Boolean
        Dim i As Integer

        Dim msg As String
        msg = ""

        Dim strLabels(5) As String
        strLabels(0) = "Nameplate Pump ID"
        strLabels(1) = "Nameplate Manufacturer"
        strLabels(2) = "Nameplate Model"
        strLabels(3) = "Nameplate Serial #"
        strLabels(4) = "Pump Manufacturer"
        strLabels(5) = "Pump Model"

        ' Check all the required fields.
        For i = LBound(requiredControls) To UBound(requiredControls)
            ctl = requiredControls(i)
            bParentVisible = ctl.Parent.Visible
            bEnabled = ctl.Enabled
            bVisible = ctl.Visible
            ' An empty field is reported only if it and its parent are visible and it is enabled,
            ' so fields disabled by EnableInputs never warn.
            If bParentVisible And bEnabled And bVisible And IsControlEmpty(ctl) Then
                msg = msg & "," & strLabels(i) & "; Blank Field"
            End If
        Next

        ' Check that the Nominal effy and the EPACT values match, if appropriate.
        If SafeCDbl(lblMotorEPACT.Text) > 0 Then
            If m_PumpMotor.Efficiency <> SafeCDbl(lblMotorEPACT.Text) Then
                msg = msg & ",NEMA Nominal Efficiency; Does not match the suggested value"
            End If
        End If

        Dim msg1 As String
        Dim msg2 As String
        If msg <> "" Then
            msg1 = "The following warning(s) were found:"
            msg2 = vbNewLine & "Would you like to continue anyway?"
            ' Mid drops the leading comma, and each remaining comma becomes a new line plus a tab.
            ' ",A; Blank Field,B; Blank Field" becomes two indented lines, so the labels
            ' themselves must not contain commas.
            msg = Mid(msg, 2)
            msg = vbNewLine & vbTab & Replace(msg, ",", vbNewLine & vbTab)
            ' No returns False and keeps the user on the page; Yes falls through to True.
            If MsgBox(msg1 & msg & msg2, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "CCT2013") = MsgBoxResult.No Then
                CheckFields = False
                Exit Function
            End If
        End If

        CheckFields = True


    End Function

    '*********************************************************************************************
    'The following handlers handle the NavBar events.
    '*********************************************************************************************
    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HelpClicked
        HandleHelpButton(Me, "")
    End Sub

    ''' <summary>
    ''' Home saves without running CheckFatal or CheckFields.
    ''' </summary>
    Private Sub cmdMainPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HomeClicked
        SaveData()
        SavePosition(Me, False)
        GotoMainPage(Me)
    End Sub

    ''' <summary>
    ''' Saves to the working database, copies it out, then reloads so the form shows the stored
    ''' values.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.SaveClicked
        SaveData()
        CopyFromWorkingDB(Nothing)
        LoadData()
    End Sub

    ''' <summary>
    ''' Back also saves without validation. Pump 1 goes to the previous page when existing, or to
    ''' PumpSystem6 when proposed. Any later pump goes to PumpSystem2a for the previous pump in the
    ''' same existing/proposed mode, so Back on pump 3 opens pump 2.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.BackClicked
        SaveData()
        SavePosition(Me, False)
        UnbindControls()
        If PumpNum = 1 Then
            If m_IsExisting Then
                GotoPrevPage(Me)
            Else
                PumpSystem6.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
                Visible = False
            End If
        Else
            PumpSystem2a.IsExisting = m_IsExisting
            PumpSystem2a.PumpNum = PumpNum - 1
            PumpSystem2a.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
            Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Next saves only after both CheckFatal and CheckFields pass. m_PumpNum + 1 is this page's
    ''' one-based pump number, so PumpSystem2a opens for the same pump: m_PumpNum 0 gives PumpNum 1.
    ''' </summary>
    Private Sub cmdNextPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.NextClicked
        Dim shiftdown As Boolean = (System.Windows.Forms.Control.ModifierKeys And Keys.Control) = Keys.Control
        If Not CheckFatal() Then
            Exit Sub
        End If
        If Not CheckFields() Then
            Exit Sub
        End If

        SaveData()
        SavePosition(Me, False)
        UnbindControls()
        ' Cleared so the Activated handler reloads from the database if this form is shown again.
        m_MeasureInfo = Nothing
        PumpSystem2a.IsExisting = m_IsExisting
        PumpSystem2a.PumpNum = m_PumpNum + 1
        PumpSystem2a.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
        Visible = False
        Me.Close()

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.FinishClicked
    End Sub

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Public Sub New()
        ' Builds the designer controls; DefInstance creates forms through this constructor.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

End Class
