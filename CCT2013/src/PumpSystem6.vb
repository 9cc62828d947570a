Imports AESC_LayoutEngine
Imports ADODB
''' <summary>
''' Sheet 6 of the pumping-system measure. It edits the pump replacement types and VSD settings on a
''' PumpSystemMeasure, checks them, saves them and hands off to PumpSystem2, PumpSystem4 or the end
''' of the measure.
''' </summary>
Friend Class PumpSystem6
    Inherits System.Windows.Forms.Form
    '**************************************************************************************************
    ' Form: PumpSystem6.frm
    ' Description: Pumping System Detailed form #6 - pump replacement/modfication/flow controller
    '**************************************************************************************************

    '########################################################################################
    ' Form-Scope Variables
    '########################################################################################

    Private Shared m_vb6FormDefInstance As PumpSystem6
    Private Shared m_InitializingDefInstance As Boolean

    ' Variables to hold formatting information
    Dim iCurProjID As Short
    Dim iCurSponID As Short
    Dim iCurSiteID As Short
    Dim iCurMeasureID As Short

    Private m_MeasureInfo As PumpSystemMeasure

    'Variables to hold original measure settings
    Private bLoading As Boolean
    Private fmtr As New PumpSystemFormatter
    Private iInstType As GlobalVars.InstallType

    Private curHasReplacement As Boolean
    Private curReplacement As PumpSystemReplacement.ReplacementTypes  'Single value that SSTs don'T have

    ''' <summary>
    ''' Builds a new form when none exists or the last one was disposed, so callers always get a
    ''' live instance after this form closes itself.
    ''' </summary>
    Public Shared Property DefInstance() As PumpSystem6
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New PumpSystem6()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As PumpSystem6)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    '########################################################################################
    ' Public Interface Procedures
    '########################################################################################

    ' Routine to show the form and load current parameters as needed
    Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short)

        'Disable Finish button
        SpcNavBar1.FinishEnabled = False

        ' Set the form-modified flag to true during init
        GlobalVars.bModifiedInit = True

        ' Save ID's for later
        iCurProjID = iProjID
        iCurSponID = iSponID
        iCurSiteID = iSiteID
        iCurMeasureID = iMeasID

        'Look up install type
        iInstType = LookupMeasureInstallType(iCurMeasureID)

        ' Setup default format
        SetFormHeader(Me, MeasureTypeIDToStr(MeasureType.TYPE_PUMPING_SYSTEM), "Sheet 6")

        ' Display sites and measure
        lblSiteName.Text = LookupStringField("Name", "Site", "ID=" & iCurSiteID, "", Nothing)
        lblMeasureName.Text = LookupStringField("Name", "Measure", "ID=" & iCurMeasureID, "", Nothing)

        ' Put up current data (if there is any)
        LoadData()

        ' Set the form-modified flag to false so we won't get unnecc. warnings
        GlobalVars.bModifiedInit = False

        ' Finally, show the form
        Me.Visible = True

        ' If in step-by-step entry mode, then display the current location
        If iEntryMode = DataEntryMode.MODE_STEP Then
            ' In step-by-step mode an OK answer runs the Next handler directly, with all its fatal
            ' and warning checks.
            If ProcessStepByStep(Me) = MsgBoxResult.Ok Then
                Call cmdNextPage_Click(Me, New System.EventArgs())
            End If
        End If

        ' Otherwise, leave the form wherever it already is...

    End Sub

    ''' <summary>
    ''' Bindings must be cleared before the new object is assigned. The property setter rebinds, and
    ''' adding a second binding to the same property of a control throws.
    ''' </summary>
    Private Sub LoadData()

        ' Dimension a new object
        Dim tmp As New PumpSystemMeasure

        UnbindControls()

        ' Try to find the object in the DB
        tmp.LoadFromDB(iCurMeasureID, GlobalVars.WorkingDatabase)

        ' Set the global object - setting this property rebinds the
        ' controls automatically
        PumpSysMeasure = tmp

    End Sub

    ' Save specified data to the database
    Private Sub SaveData()

        m_MeasureInfo.SaveToDB(iCurMeasureID, GlobalVars.WorkingDatabase)

    End Sub

    Private Sub PumpSystem6_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated

        'Position the form on the screen
        PositionForm(Me, False)

        ' m_MeasureInfo is cleared when leaving through Next, so activation reloads from the
        ' database only in that case.
        If m_MeasureInfo Is Nothing Then LoadData()

    End Sub

    Private Sub PumpSystem6_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Deactivate

        'Save form position
        SavePosition(Me, False)

    End Sub

    Private Sub PumpSystem6_Load(ByVal sender As Object, ByVal eventSender As System.EventArgs) Handles MyBase.Load

        ' Set generic form colors
        Call SetFormColors(Me)

        'Handle events for changes in hasReplacement and hasFlowCntroller
        AddHandler chkHasReplacement.CheckedChanged, AddressOf TopLevelCheckedChanged
        AddHandler chkHasFlowController.CheckedChanged, AddressOf TopLevelCheckedChanged

        'Position the form on the screen
        PositionForm(Me, False)

        'Set tooltips
        SetToolTips(Me)

    End Sub

    ''' <summary>
    ''' A close from the control menu is dropped unless HandleQueryUnload allows it. Every other
    ''' message passes through unchanged.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' Constants from system headers
        Const WM_SYSCOMMAND As Integer = &H112
        Const SC_CLOSE As Integer = &HF060

        ' Intercept the control-menu close event
        If m.Msg = WM_SYSCOMMAND And m.WParam.ToInt32() = SC_CLOSE Then

            ' Pass it on through only if the close-handler agrees
            If HandleQueryUnload(Me) = False Then
                Return
            End If

        End If

        ' If we get here then no termination is intended...
        MyBase.WndProc(m)

    End Sub

    ''' <summary>
    ''' Fills and binds every control from m_MeasureInfo. Nothing is shown or bound when no measure
    ''' is loaded.
    ''' </summary>
    Private Sub RebindControls(Optional ByVal CurDayType As Integer = -1)

        'Rebinds bindable controls to member objects

        ' The two functions to configure per-pump data are identical except for
        ' the control array in which each one resides.  So by maintaining arrays
        ' with the control references we can just have a generic loop

        Dim i As Integer

        ' Object arrays let one loop set the label and combo for each pump slot through late
        ' binding.
        Dim lbl() As Object
        Dim cmbBoxes() As Object

        ReDim lbl(2)
        lbl(0) = lblCompressor0
        lbl(1) = lblCompressor1
        lbl(2) = lblCompressor2

        ReDim cmbBoxes(2)
        cmbBoxes(0) = cmbCompressorChange0
        cmbBoxes(1) = cmbCompressorChange1
        cmbBoxes(2) = cmbCompressorChange2

        ' Stops TopLevelCheckedChanged from writing back while the check boxes are set below. The
        ' replacement combo handlers do not test this flag, so setting their Text still writes
        ' through.
        bLoading = True
        ' Rebuilt on every bind so it lists only the pumps present in the measure, before its Text
        ' is bound to VSDPumpID.
        cmbVSDPump.Items.Clear()

        ' Are we currently linked to a measure?  If so, then act on it
        'to modify the labels, show/hide the drop-downs, and set values for the drop-downs
        If Not m_MeasureInfo Is Nothing Then

            chkHasReplacement.Checked = m_MeasureInfo.HasReplacement
            chkHasFlowController.Checked = m_MeasureInfo.HasVSD
            pnlCompressorReplacement.Enabled = m_MeasureInfo.HasReplacement
            pnlFlowController.Enabled = m_MeasureInfo.HasVSD

            ' There are three fixed slots. Slots at or beyond Site.NumPumps, or without a pump
            ' object, are hidden.
            For i = 0 To 2

                ''Cause the associated label and drop-down to be shown/hidden and loaded or not as applicable
                If i < m_MeasureInfo.Site.NumPumps Then
                    If Not m_MeasureInfo(i) Is Nothing Then
                        cmbVSDPump.Items.Add(m_MeasureInfo(i).PumpID)
                        lbl(i).visible = True
                        lbl(i).text = m_MeasureInfo(i).PumpID

                        With cmbBoxes(i)
                            .visible = True
                            'Remove the existing list.
                            .Items.Clear()

                            ' Make sure the combo populates with the appropriate options
                            .Items.Add(fmtr.Format("Enum", PumpSystemReplacement.ReplacementTypes.PUMP, Nothing))
                            .Items.Add(fmtr.Format("Enum", PumpSystemReplacement.ReplacementTypes.MOTOR, Nothing))
                            .Items.Add(fmtr.Format("Enum", PumpSystemReplacement.ReplacementTypes.PUMP_AND_MOTOR, Nothing))
                            .Items.Add(fmtr.Format("Enum", PumpSystemReplacement.ReplacementTypes.LEAVE_ALONE, Nothing))
                            ' Remove is offered only when the pumps are not in series.
                            If m_MeasureInfo.Site.PumpConfiguration <> PumpSystemSite.PumpConfigurations.SERIES Then .Items.Add(fmtr.Format("Enum", PumpSystemReplacement.ReplacementTypes.REMOVE, Nothing))
                            ' Setting Text on a drop-down list selects the matching item. This
                            ' raises SelectedIndexChanged, which parses the text back into
                            ' ReplacementInfo(i).
                            .Text = fmtr.Format("Enum", m_MeasureInfo.ReplacementInfo(i).Replacement, Nothing)
                        End With
                    Else
                        lbl(i).visible = False
                        cmbBoxes(i).visible = False
                    End If
                Else
                    lbl(i).visible = False
                    cmbBoxes(i).visible = False
                End If
            Next

            '3. Set VSD panel controls
            lblFullLoadEfficiency.Text = LookupFloatField("VSDEfficiency", "PumpSystemVSDPerformance", "SpeedFraction=100", 0, Nothing) & "% (Typical)"
            txtFullLoadEfficiency.DataBindings.Add("Text", m_MeasureInfo.VSDInfo, "FullLoadEfficiency")
            txtMinOperatingSpeed.DataBindings.Add("Text", m_MeasureInfo.VSDInfo, "MinOperatingSpeed")
            txtEfficiencyMinSpeed.DataBindings.Add("Text", m_MeasureInfo.VSDInfo, "EfficiencyMinSpeed")

            cmbVSDPump.DataBindings.Add("Text", m_MeasureInfo.VSDInfo, "VSDPumpID")

            ' The control parameter choice exists only when the site's control type is ON_OFF.
            ' Otherwise the list stays empty and the combo is hidden.
            Dim bUseControlParameters As Boolean = (m_MeasureInfo.Site.ControlType = PumpSystemSite.ControlTypes.ON_OFF)

            'Set visibility of controller-only controls
            cmbControlParameter.Visible = bUseControlParameters
            cmbControlParameter.Enabled = bUseControlParameters
            lblControlParameter.Visible = bUseControlParameters

            'Added a safety so that Setpoint and Setpoint correction run correctly if unit start/stop (on/off) controls the pump
            '-------------------------------------------------------------------------------------------------------------------------------------
            'If bUseConrolParameters is true, the show the control parameter options, else, skip this so that it does not get tripped up
            cmbControlParameter.Items.Clear()
            If bUseControlParameters Then
                cmbControlParameter.Items.Add(fmtr.Format("Enum", PumpSystemSite.ControlParameters.FLOW, Nothing))
                cmbControlParameter.Items.Add(fmtr.Format("Enum", PumpSystemSite.ControlParameters.PRESSURE, Nothing))
            End If

            'Force a reload of selectedindex and controlparameter if necessary
            If fmtr.Format("Enum", m_MeasureInfo.VSDInfo.ControlParameter, Nothing) <> Nothing AndAlso cmbControlParameter.Items.Contains(fmtr.Format("Enum", m_MeasureInfo.VSDInfo.ControlParameter, Nothing)) Then
                cmbControlParameter.SelectedIndex = cmbControlParameter.Items.IndexOf(fmtr.Format("Enum", m_MeasureInfo.VSDInfo.ControlParameter, Nothing))
            End If

            cmbControlParameter.Text = fmtr.Format("Enum", m_MeasureInfo.VSDInfo.ControlParameter, Nothing)
            ' Called directly so the setpoint fields get the right visibility even when the
            ' selected index did not change and no event fired.
            Call cmbControlParameter_SelectedIndexChanged(Me, New System.EventArgs)

            txtSetpoint.DataBindings.Add("Text", m_MeasureInfo.VSDInfo, "Setpoint")
            txtSetpointCorrection.DataBindings.Add("Text", m_MeasureInfo.VSDInfo, "SetpointCorrection")

        End If

        'Set loading flag equal to false
        bLoading = False

    End Sub

    ''' <summary>
    ''' Clears bindings only on top-level controls without children and on the direct children of
    ''' the others. A bound control nested two levels deep would keep its binding.
    ''' </summary>
    Private Sub UnbindControls()

        Dim ctrl, subCtrl As Windows.Forms.Control

        For Each ctrl In Me.Controls
            If ctrl.Controls.Count > 0 Then
                For Each subCtrl In ctrl.Controls
                    subCtrl.DataBindings.Clear()
                Next
            Else
                ctrl.DataBindings.Clear()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Validate commits a pending edit in the focused bound box before its panel may be disabled.
    ''' </summary>
    Private Sub TopLevelCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Event handler for changes to top-level checkboxes (hasReplacement and hasFlowController)

        'Abort if loading
        If bLoading Then Exit Sub

        'Validate fields
        Me.Validate()

        'Load values into PumpSystemMeasure object
        m_MeasureInfo.HasReplacement = chkHasReplacement.Checked
        m_MeasureInfo.HasVSD = chkHasFlowController.Checked

        ' Disabling a panel makes its child controls report Enabled = False. CheckFatal relies on
        ' this to skip the VSD fields.
        pnlCompressorReplacement.Enabled = m_MeasureInfo.HasReplacement
        pnlFlowController.Enabled = m_MeasureInfo.HasVSD

    End Sub

    Private Sub cmbCompressorChange0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCompressorChange0.SelectedIndexChanged

        ' The text is parsed into the enum type of the current value. These handlers also fire
        ' while RebindControls sets Text.
        m_MeasureInfo.ReplacementInfo(0).Replacement = PumpSystemFormatter.Parse(m_MeasureInfo.ReplacementInfo(0).Replacement.GetType, cmbCompressorChange0.Text)

    End Sub

    Private Sub cmbCompressorChange1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCompressorChange1.SelectedIndexChanged

        m_MeasureInfo.ReplacementInfo(1).Replacement = PumpSystemFormatter.Parse(m_MeasureInfo.ReplacementInfo(1).Replacement.GetType, cmbCompressorChange1.Text)

    End Sub

    Private Sub cmbCompressorChange2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCompressorChange2.SelectedIndexChanged

        m_MeasureInfo.ReplacementInfo(2).Replacement = PumpSystemFormatter.Parse(m_MeasureInfo.ReplacementInfo(2).Replacement.GetType, cmbCompressorChange2.Text)

    End Sub

    Private Sub cmbVSDPump_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVSDPump.SelectedIndexChanged

        m_MeasureInfo.VSDInfo.VSDPumpID = cmbVSDPump.Text

    End Sub

    ''' <summary>
    ''' The checks run in order, and the first failure shows its message and returns False: VSD pump
    ''' chosen, a replacement type for each existing pump, at least one measure checked, then the
    ''' VSD values when their panel is enabled.
    ''' </summary>
    Private Function CheckFatal() As Boolean

        Dim strText As String

        'VSD installation requires a specified VSD Pump
        If m_MeasureInfo.HasVSD And m_MeasureInfo.VSDInfo.VSDPumpID = "" Then

            strText = "Select a pump for VSD installation."
            MsgBox(strText, MsgBoxStyle.Critical, "CCT2013")
            cmbVSDPump.Focus()

            Return False

            'Replacement requires a specified pump replacement type
        ElseIf m_MeasureInfo.HasReplacement And (cmbCompressorChange0.Text = String.Empty Or (m_MeasureInfo.Site.NumPumps >= 2 And cmbCompressorChange1.Text = String.Empty) Or (m_MeasureInfo.Site.NumPumps = 3 And cmbCompressorChange2.Text = String.Empty)) Then

            strText = "Please select a pump replacement/modification type."
            MsgBox(strText, MsgBoxStyle.Critical, "CCT2013")
            Return False

            'no measure selected
        ElseIf Not (m_MeasureInfo.HasReplacement Or m_MeasureInfo.HasVSD) Then

            strText = "Please select one or more energy efficiency measure(s)."
            MsgBox(strText, MsgBoxStyle.Critical, "CCT2013")
            Return False

            'VSD or Flow Controller selected but no model is specified
        Else

            If txtFullLoadEfficiency.Enabled Then

                ' Both bounds are exclusive, so 0 and 100 are rejected and 99.5 passes.
                If m_MeasureInfo.VSDInfo.FullLoadEfficiency <= 0.0 OrElse m_MeasureInfo.VSDInfo.FullLoadEfficiency >= 100 Then

                    strText = "Full Load Efficiency must be between 0% and 100%."
                    MsgBox(strText, MsgBoxStyle.Critical, "CCT2013")
                    txtFullLoadEfficiency.Focus()
                    Return False

                End If

            End If

            If txtMinOperatingSpeed.Enabled Then

                ' Only a lower bound applies here. CheckFields warns when the value differs from
                ' 50.
                If m_MeasureInfo.VSDInfo.MinOperatingSpeed <= 0.0 Then

                    strText = "Minimum Operating Speed must be greater than 0%."
                    MsgBox(strText, MsgBoxStyle.Critical, "CCT2013")
                    txtMinOperatingSpeed.Focus()
                    Return False

                End If

            End If

            'Added control for VSD on DA part
            If cmbControlParameter.Visible = True AndAlso cmbControlParameter.Enabled = True AndAlso cmbControlParameter.SelectedIndex = -1 Then

                strText = "You must select a Control Parameter before continuing."
                MsgBox(strText, MsgBoxStyle.Critical, "CCT2013")
                cmbControlParameter.Focus()
                Return False

            ElseIf txtSetpoint.Enabled AndAlso txtSetpoint.Visible AndAlso txtSetpoint.Text = String.Empty Then

                strText = "You must enter a Setpoint value before continuing."
                MsgBox(strText, MsgBoxStyle.Critical, "CCT2013")
                txtSetpoint.Focus()
                Return False

                'Removed the illogical requirement that Design Setpoint too be less than setpoint.
            ElseIf txtSetpointCorrection.Enabled AndAlso txtSetpointCorrection.Visible AndAlso (Not IsNumeric(txtSetpointCorrection.Text) OrElse CDbl(txtSetpointCorrection.Text) <= 0.0 OrElse CDbl(txtSetpointCorrection.Text) >= CDbl(txtSetpoint.Text)) Then
                strText = "Setpoint Correction must be greater than zero and less than Setpoint before continuing."
                MsgBox(strText, MsgBoxStyle.Critical, "CCT2013")
                txtSetpointCorrection.Focus()
                Return False
            End If

            'If we get here then validations passed
            Return True

        End If

    End Function

    ''' <summary>
    ''' Warnings only. Values that differ from the suggested ones are listed, and False is returned
    ''' only when the user answers No.
    ''' </summary>
    Private Function CheckFields() As Boolean

        Dim strMsg As String = Nothing
        Dim msgTitle, msgResp As String
        Dim ans As MsgBoxResult

        If m_MeasureInfo.HasVSD Then

            ' The suggested efficiency is the table row at SpeedFraction=100, or 0 when there is
            ' no row. The values are compared for exact equality.
            Dim vsdEff As Double = LookupFloatField("VSDEfficiency", "PumpSystemVSDPerformance", "SpeedFraction=100", 0, Nothing)
            Dim minSpeed As Double = 50.0

            If m_MeasureInfo.VSDInfo.FullLoadEfficiency <> vsdEff Then strMsg = strMsg & ",Full Load Efficiency; Does not match the suggested value"
            If m_MeasureInfo.VSDInfo.MinOperatingSpeed <> minSpeed Then strMsg = strMsg & ",Minimum Operating Speed; Does not match the suggested value"

        End If

        If strMsg <> "" Then

            msgTitle = "The following warning(s) were found:"
            msgResp = vbCrLf & "Would you like to continue anyway?"

            ' Each entry starts with a comma and has no comma inside. ",A,B" becomes "A,B" and
            ' then a newline and tab before each of A and B.
            strMsg = Mid(strMsg, 2)
            strMsg = vbCrLf & vbTab & Replace(strMsg, ",", vbCrLf & vbTab, 1, -1)

            ans = MsgBox(msgTitle & strMsg & msgResp, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "CCT2013")

            If ans = MsgBoxResult.No Then
                Return False
            End If

        End If

        Return True

    End Function

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpcNavBar1.HelpClicked

        HandleHelpButton(Me, "")

    End Sub

    Private Sub cmdMainPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpcNavBar1.HomeClicked

        ' Save all data
        SaveData()

        ' Save form position
        SavePosition(Me, False)

        ' Show the main page
        GotoMainPage(Me)

    End Sub

    ''' <summary>
    ''' The working database is copied after saving, then the data is reloaded so the controls bind
    ''' to the stored state.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpcNavBar1.SaveClicked

        ' Just do a regular save
        SaveData()

        'Do a db copy because we're moving within the sst/vsd set of forms
        CopyFromWorkingDB(Nothing)

        LoadData()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpcNavBar1.BackClicked

        'Save
        SaveData()

        ' Save form position
        SavePosition(Me, False)

        'Disconnect the data-bound textboxes, etc.
        UnbindControls()

        'Show SST list page
        PumpSystem4.DefInstance.IsExisting = True
        PumpSystem4.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)

        'Hide form
        Me.Visible = False

    End Sub

    ''' <summary>
    ''' Saves and moves on only after CheckFatal and CheckFields pass. Replacement goes to
    ''' PumpSystem2 and takes priority over the VSD path to PumpSystem4.
    ''' </summary>
    Private Sub cmdNextPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpcNavBar1.NextClicked

        Dim bShowReport As Boolean
        Dim i As Integer
        Dim pmp As Short

        bShowReport = ((Control.ModifierKeys And Keys.Control) = Keys.Control)

        'Check fatal errors
        If CheckFatal() = False Then
            Exit Sub
        Else

            'Check warning fields
            If CheckFields() = False Then
                Exit Sub

            Else

                '******************************************
                ' Replacement/Modification Adjustments
                '******************************************

                Dim bModifyPump, bModifyMotor As Boolean

                'Set Booleans according to user selection
                bModifyPump = False
                bModifyMotor = False

                For i = 0 To m_MeasureInfo.Site.NumPumps - 1

                    bModifyPump = False
                    bModifyMotor = False

                    'Cache replacement types
                    Dim compReplacement As PumpSystemReplacement.ReplacementTypes = m_MeasureInfo.ReplacementInfo(i).Replacement

                    'If no existing changes exist for this pump, copy existing parameters to proposed object
                    If m_MeasureInfo.ProposedPumps(i) Is Nothing Or m_MeasureInfo.HasReplacement = False Then

                        'New Change
                        bModifyMotor = True
                        bModifyPump = True

                    ElseIf curReplacement = PumpSystemReplacement.ReplacementTypes.PUMP And compReplacement = PumpSystemReplacement.ReplacementTypes.PUMP Then

                        bModifyPump = True

                    ElseIf curReplacement = PumpSystemReplacement.ReplacementTypes.PUMP And compReplacement = PumpSystemReplacement.ReplacementTypes.MOTOR Then

                        bModifyMotor = True
                        bModifyPump = True

                    ElseIf curReplacement = PumpSystemReplacement.ReplacementTypes.PUMP And compReplacement = PumpSystemReplacement.ReplacementTypes.PUMP_AND_MOTOR Then

                        bModifyPump = True

                    ElseIf curReplacement = PumpSystemReplacement.ReplacementTypes.MOTOR And compReplacement = PumpSystemReplacement.ReplacementTypes.PUMP Then

                        bModifyMotor = True
                        bModifyPump = True

                    ElseIf curReplacement = PumpSystemReplacement.ReplacementTypes.MOTOR And compReplacement = PumpSystemReplacement.ReplacementTypes.MOTOR Then

                        bModifyMotor = True

                    ElseIf curReplacement = PumpSystemReplacement.ReplacementTypes.MOTOR And compReplacement = PumpSystemReplacement.ReplacementTypes.PUMP_AND_MOTOR Then

                        bModifyMotor = True

                    ElseIf curReplacement = PumpSystemReplacement.ReplacementTypes.PUMP_AND_MOTOR And compReplacement = PumpSystemReplacement.ReplacementTypes.PUMP Then

                        bModifyPump = True

                    ElseIf curReplacement = PumpSystemReplacement.ReplacementTypes.PUMP_AND_MOTOR And compReplacement = PumpSystemReplacement.ReplacementTypes.MOTOR Then

                        bModifyMotor = True

                    End If

                    'Set proposed pump settings based on new replacement
                    If bModifyMotor And bModifyPump Then

                        'Adjust composite pump
                        m_MeasureInfo.ProposedPumps(i) = m_MeasureInfo(i).Clone

                    ElseIf bModifyMotor Then

                        ' Motor case: the proposed motor is copied before the proposed pump is
                        ' overwritten with the baseline clone, then put back. Reversing these
                        ' steps would lose it.
                        Dim newMotor As PumpSystemMotor = m_MeasureInfo.ProposedPumps(i).DriveMotor.Clone

                        'Adjust composite pump
                        m_MeasureInfo.ProposedPumps(i) = m_MeasureInfo(i).Clone

                        'SPLIT THE MOTOR STUFF TO AVOID WIPING-OUT UPDATES
                        m_MeasureInfo.ProposedPumps(i).DriveMotor = newMotor.Clone

                    ElseIf bModifyPump Then

                        ' Pump case: the proposed pump stays and only its motor is reset from the
                        ' baseline.
                        m_MeasureInfo.ProposedPumps(i).DriveMotor = m_MeasureInfo(i).DriveMotor.Clone

                    End If

                Next

                SaveData()

                Call SavePosition(Me, False)

                If m_MeasureInfo.HasReplacement Then

                    For i = 0 To m_MeasureInfo.NumOperModes - 1

                        'Copy current mode to calculated mode
                        If m_MeasureInfo.ProposedOperModes(i) Is Nothing Then
                            ' A proposed mode is cloned from the baseline only when missing, so
                            ' earlier edits to proposed modes are kept.
                            m_MeasureInfo.ProposedOperModes(i) = m_MeasureInfo.BaselineOperModes(i).Clone
                        End If

                        ' Make sure that proposed pumps being removed have in use
                        ' flags set to false in all day modes to avoid PO's
                        For pmp = 0 To m_MeasureInfo.Site.NumPumps - 1
                            ' Removed pumps are marked not in use in every proposed mode.
                            If m_MeasureInfo.ReplacementInfo(pmp).Replacement = PumpSystemReplacement.ReplacementTypes.REMOVE Then
                                m_MeasureInfo.ProposedOperModes(i)(pmp) = False
                            End If
                        Next

                    Next

                    'Save
                    m_MeasureInfo.SaveToDB(iCurMeasureID, GlobalVars.WorkingDatabase)

                    'Disconnect the data-bound textboxes, etc.
                    UnbindControls()

                    'NOTE THAT THIS IS GOING TO DUMP US BACK...
                    PumpSystem2.DefInstance.IsExisting = False
                    ' The replacement sheets start at the first pump.
                    PumpSystem2.DefInstance.PumpNum = 1
                    Me.Visible = False

                    ' Cleared so a later Activated on this form reloads from the database.
                    m_MeasureInfo = Nothing

                    PumpSystem2.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)

                    Me.Close()

                ElseIf m_MeasureInfo.HasVSD Then

                    For i = 0 To m_MeasureInfo.NumOperModes - 1

                        'Copy current mode to calculated mode
                        If m_MeasureInfo.ProposedOperModes(i) Is Nothing Then
                            m_MeasureInfo.ProposedOperModes(i) = m_MeasureInfo.BaselineOperModes(i).Clone
                        End If

                    Next

                    'Save
                    m_MeasureInfo.SaveToDB(iCurMeasureID, GlobalVars.WorkingDatabase)

                    'Disconnect the data-bound textboxes, etc.
                    UnbindControls()

                    m_MeasureInfo = Nothing

                    PumpSystem4.DefInstance.IsExisting = False
                    PumpSystem4.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)

                    'Hide form
                    Me.Visible = False
                    Me.Close()

                Else

                    ' Calculate savings
                    m_MeasureInfo.CalcSavings()
                    If bShowReport Then m_MeasureInfo.SaveDebugMessages("PumpSystemOutput.txt")

                    Dim strWarningMsg As String

                    If m_MeasureInfo.ABORT_GOALSEEK Then

                        MsgBox("The specified pump does not appear suited to this application - please modify the pump or system specifications.", MsgBoxStyle.Critical, Nothing)
                        Exit Sub

                    ElseIf m_MeasureInfo.ABORT_VSD AndAlso m_MeasureInfo.ReportMessages <> "" Then

                        MsgBox(m_MeasureInfo.ReportMessages, MsgBoxStyle.Critical, Nothing)
                        Exit Sub

                    Else

                        If m_MeasureInfo.ReportMessages <> "" Then

                            strWarningMsg = "The following warnings were encountered while calculating measure results:" & vbCrLf & vbCrLf
                            strWarningMsg = strWarningMsg & m_MeasureInfo.ReportMessages & vbCrLf & vbCrLf
                            strWarningMsg = strWarningMsg & "Would you like to continue?"

                            If MsgBox(strWarningMsg, MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.No Then
                                Exit Sub
                            End If

                        End If

                        EndMeasure(Me, iCurMeasureID, False)

                    End If

                End If

            End If

        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpcNavBar1.FinishClicked
    End Sub

#Region " Properties"

    ''' <summary>
    ''' Assigning a measure unbinds, stores it, records pump 0's replacement type and rebinds. The
    ''' value must not be Nothing, because ReplacementInfo(0) is read before the Nothing test.
    ''' </summary>
    Private Property PumpSysMeasure() As PumpSystemMeasure

        Get
            Return m_MeasureInfo

        End Get

        Set(ByVal Value As PumpSystemMeasure)

            'Disconnect existing data-bound controls
            UnbindControls()
            m_MeasureInfo = Value

            'Set up replacement type original settings
            curHasReplacement = m_MeasureInfo.HasReplacement
            curReplacement = m_MeasureInfo.ReplacementInfo(0).Replacement

            'Reconnect data-bound controls
            If Not m_MeasureInfo Is Nothing Then
                Call RebindControls()
            End If

        End Set

    End Property

#End Region

    ''' <summary>
    ''' Also called directly from RebindControls. The setpoint and correction fields appear only for
    ''' the PRESSURE parameter, and CheckFatal tests them only while they are visible.
    ''' </summary>
    Private Sub cmbControlParameter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbControlParameter.SelectedIndexChanged

        If m_MeasureInfo.VSDInfo Is Nothing = False Then

            m_MeasureInfo.VSDInfo.ControlParameter = PumpSystemFormatter.Parse(m_MeasureInfo.VSDInfo.ControlParameter.GetType, cmbControlParameter.Text)

            Dim bUsePIDFields As Boolean = (m_MeasureInfo.VSDInfo.ControlParameter = PumpSystemVSD.ControlParameters.PRESSURE)
            lblSetpoint.Visible = bUsePIDFields
            txtSetpoint.Visible = bUsePIDFields
            lblSetpointForce.Visible = bUsePIDFields

            lblSetpointCorrection.Visible = bUsePIDFields
            txtSetpointCorrection.Visible = bUsePIDFields
            lblSetpointCorrectionForce.Visible = bUsePIDFields

            'Changed 4/6/2010 from PSIG to PSI
            lblSetpointForce.Text = "PSI"

        End If

    End Sub

End Class
