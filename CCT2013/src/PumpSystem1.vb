' A Windows form that edits the site-level settings of a pumping-system measure. It loads a
' PumpSystemMeasure from the working database and exposes its Site object through text-box
' bindings and a chain of dependent combo boxes. DoFormDisplay must run first to set the IDs.
' LoadData then builds the measure, and RebindControls fills the controls and calls each combo
' handler in dependency order, so each choice list is rebuilt from the values chosen before it.
' The handlers write selections straight into m_SiteInfo. Next runs CheckFatal, then CheckFields,
' saves, clears the measure and shows PumpSystem1a.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CCT2013.PumpSystemMeasure.PumpOperModes
Imports CCT2013.PumpSystemSite
Imports CCT2013.FormatInfo
Imports CCT2013.GlobalVars

Friend Class PumpSystem1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These IDs are set only by DoFormDisplay and are reused for the lookups, the database load
    ''' and save, and the call that opens the next page.
    ''' </summary>
    Private iCurProjID As Short
    Private iCurSponID As Short
    Private iCurSiteID As Short
    Private iCurMeasureID As Short

    ''' <summary>
    ''' Nothing before the first load and again after Next hands off to the next page, which makes
    ''' the Activated handler reload it from the database.
    ''' </summary>
    Private m_MeasureInfo As PumpSystemMeasure
    ''' <summary>
    ''' Every combo handler exits while this is Nothing, so list changes made before a load never
    ''' write into a site object.
    ''' </summary>
    Private m_SiteInfo As PumpSystemSite
    Private iInstType As InstallType

    ''' <summary>
    ''' Enum values are shown as formatted text, and the handlers turn the combo text back into enum
    ''' values with PumpSystemFormatter.Parse, so both directions must produce matching strings.
    ''' </summary>
    Private fmtr As New PumpSystemFormatter()

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short)

        SpcNavBar1.FinishEnabled = False

        ' Raised for the whole initial load and lowered once LoadData has filled the controls.
        GlobalVars.bModifiedInit = True

        iCurProjID = iProjID
        iCurSponID = iSponID
        iCurSiteID = iSiteID
        iCurMeasureID = iMeasID

        iInstType = LookupMeasureInstallType(iCurMeasureID)

        'Load the combo-box.
        Utils.LoadComboBoxItems(cmbCity, "Name", "WeatherZone", "ORDER BY ID")

        Utils.SetFormHeader(Me, MeasureTypeIDToStr(MeasureType.TYPE_PUMPING_SYSTEM), "Sheet 1")

        lblSiteName.Text = LookupStringField("Name", "Site", "ID=" & iCurSiteID, "", Nothing)
        lblMeasureName.Text = LookupStringField("Name", "Measure", "ID=" & iCurMeasureID, "", Nothing)

        LoadData()

        bModifiedInit = False

        Me.Visible = True

        ' In step-by-step entry mode, a vbOK result from ProcessStepByStep advances at once, as if
        ' Next had been clicked.
        If iEntryMode = DataEntryMode.MODE_STEP Then
            If ProcessStepByStep(Me) = vbOK Then
                cmdNextPage_Click(Me, New System.EventArgs())
            End If
        End If

    End Sub

    ''' <summary>
    ''' Bindings on the old site object are cleared before RebindControls adds new ones, because
    ''' adding a second binding for the same control property throws.
    ''' </summary>
    Private Sub LoadData()
        UnbindControls()
        m_MeasureInfo = New PumpSystemMeasure
        m_MeasureInfo.LoadFromDB(iCurMeasureID, WorkingDatabase)
        m_SiteInfo = m_MeasureInfo.Site
        RebindControls()
    End Sub

    ''' <summary>
    ''' The same unbind/rebind pair surrounds SaveToDB, so the controls are bound again afterwards
    ''' and the combo handlers re-run against the saved values.
    ''' </summary>
    Private Sub SaveData()
        UnbindControls()
        m_MeasureInfo.SaveToDB(iCurMeasureID, WorkingDatabase)
        RebindControls()
    End Sub

    ''' <summary>
    ''' A reload happens only when Next has cleared the measure, so returning to this form reads the
    ''' measure fresh from the database.
    ''' </summary>
    Private Sub PumpSystem1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        PositionForm(Me, False)
        If (m_MeasureInfo Is Nothing) Then
            LoadData()
        End If
    End Sub

    Private Sub PumpSystem1_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Utils.SavePosition(Me, False)

    End Sub

    ''' <summary>
    ''' Failures in these cosmetic setup calls are ignored so that the form still loads.
    ''' </summary>
    Private Sub PumpSystem1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        SetFormColors(Me)
        PositionForm(Me, False)
        SetToolTips(Me)
    End Sub

    ''' <summary>
    ''' Intercepts the close-box command; when HandleQueryUnload returns False the message is
    ''' swallowed and the form stays open.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Const WM_SYSCOMMAND As Int32 = &H112
        Const SC_CLOSE As Int32 = &HF060
        'Check to see if the form is being closed.
        If m.Msg = WM_SYSCOMMAND And m.WParam.ToInt32() = SC_CLOSE Then
            'If it is, check to see if the close should go ahead
            If Not HandleQueryUnload(Me) Then
                'Our handler returned False which indicates that we don't want
                '    To continue with closing this form
                Exit Sub
            End If
        End If

        'Form is not being closed, process the message like normal.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' The order matters: the system type rebuilds the pump-count and control-type lists, the pump
    ''' count rebuilds the configuration list, and the control type rebuilds the parameter list.
    ''' Each handler is called directly because setting Text to an unchanged item does not raise
    ''' SelectedIndexChanged.
    ''' </summary>
    Private Sub RebindControls()
        If m_SiteInfo Is Nothing Then Exit Sub

        txtPumpSystemName.DataBindings.Add("Text", m_SiteInfo, "Name")
        txtFluidType.DataBindings.Add("Text", m_SiteInfo, "FluidType")
        cmbPumpSystemType.Text = fmtr.Format("Enum", m_SiteInfo.PumpSystemType, Nothing)
        cmbPumpSystemType_SelectedIndexChanged(Me, New System.EventArgs())
        ' NumPumps is 1-based and SelectedIndex is 0-based, so NumPumps 3 selects index 2. A
        ' stored 0 gives -1, which clears the selection.
        cmbNumPumps.SelectedIndex = m_SiteInfo.NumPumps - 1
        cmbNumPumps_SelectedIndexChanged(Me, New System.EventArgs())
        cmbCity.SelectedIndex = m_SiteInfo.City - 1
        cmbCity_SelectedIndexChanged(Me, New System.EventArgs())
        cmbPumpConfiguration.Text = fmtr.Format("Enum", m_SiteInfo.PumpConfiguration, Nothing)
        cmbPumpConfiguration_SelectedIndexChanged(Me, New System.EventArgs())
        cmbControlType.Text = fmtr.Format("Enum", m_SiteInfo.ControlType, Nothing)
        cmbControlType_SelectedIndexChanged(Me, New System.EventArgs())
        cmbPumpingApplication.Text = fmtr.Format("Enum", m_SiteInfo.PumpingApplication, Nothing)
        cmbPumpingApplication_SelectedIndexChanged(Me, New System.EventArgs())
        cmbControlParameter.Text = fmtr.Format("Enum", m_SiteInfo.ControlParameter, Nothing)
        cmbControlParameter_SelectedIndexChanged(Me, New System.EventArgs())

        ' The setpoint fields are bound last, after the control-parameter handler has decided
        ' whether they are visible.
        txtSetpoint.DataBindings.Add("Text", m_SiteInfo, "Setpoint")
        txtSetpointCorrection.DataBindings.Add("Text", m_SiteInfo, "SetpointCorrection")
    End Sub

    ''' <summary>
    ''' Only the form's direct children are visited, so controls nested inside containers keep their
    ''' bindings here.
    ''' </summary>
    Private Sub UnbindControls()
        Dim ctrl As Control
        For Each ctrl In Me.Controls
            ctrl.DataBindings.Clear()
        Next ctrl
    End Sub

    ''' <summary>
    ''' Non-blocking check for blank fields. Only controls whose parent is visible and which are
    ''' themselves enabled and visible are tested. The user can continue past the warning, so the
    ''' result is True when nothing is blank or when the user answers Yes. ctrls and sNames are
    ''' parallel arrays.
    ''' </summary>
    Private Function CheckFields() As Boolean
        Dim bReturn As Boolean
        Dim ctrls() As Object
        Dim ctrl As Control
        Dim sNames() As String
        Dim i As Integer, bContinue As Boolean
        Dim ans As MsgBoxResult
        Dim msg1 As String, msg3 As String, warning As String

        ' declare fields to check here....(Add all fields to this array EXCEPT frac values and comment field...
        ' also, fieldnames must be in same order as in ctrls...
        ctrls = New Object() {txtPumpSystemName, txtFluidType, cmbPumpSystemType, cmbCity, cmbNumPumps, _
                              cmbControlType, cmbPumpingApplication}
        sNames = New String() {"Pump System Name", "Fluid Type", "Pump System Type", "Pump System City", "Number of Pumps", _
         "Control Type", "Pumping Application"}
        ' don't add anything after this line, unless you're not going to use the sNames or ctrls variable...

        warning = ""

        For i = LBound(ctrls) To UBound(ctrls)
            ctrl = ctrls(i)
            bContinue = (ctrl.Parent.Visible And ctrl.Enabled And ctrl.Visible)
            If bContinue And IsControlEmpty(ctrl) Then
                ' this field is empty...add it to warning text list...
                warning = warning & "," & sNames(i) & "; Blank Field"
            End If
        Next i

        If warning <> "" Then

            msg1 = "The following warning(s) were found:"
            msg3 = vbCrLf & "Would you like to continue anyway?"
            ' Mid drops the leading comma, and each remaining comma becomes a newline plus a tab,
            ' so each warning sits on its own indented line under the heading.
            warning = Mid(warning, 2)
            warning = vbCrLf & vbTab & Replace(warning, ",", vbCrLf & vbTab)

            ans = MsgBox(msg1 & warning & msg3, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "CCT2013")
            bReturn = (ans = MsgBoxResult.Yes)
        Else
            bReturn = True
        End If

        Return bReturn

    End Function

    ''' <summary>
    ''' Returns True only when every required choice is present. The control parameter is required
    ''' only while its combo is enabled, and the setpoint only while its box is shown.
    ''' </summary>
    Private Function CheckFatal() As Boolean
        Dim bReturn As Boolean

        Dim msg1 As String

        ' The pumping application is mandatory only for the PGE utility. Checks run in this
        ' order and only the first failure is reported, with focus moved to that control.
        If cmbPumpingApplication.SelectedIndex = -1 And iDefaultUtility = Utility.PGE Then
            msg1 = "You must select a Pumping Application before continuing."
            MsgBox(msg1, MsgBoxStyle.Critical, "CCT2013")
            cmbPumpingApplication.Focus()
            bReturn = False
        ElseIf cmbPumpSystemType.SelectedIndex = -1 Then
            msg1 = "You must select a Pump System Type before continuing."
            MsgBox(msg1, MsgBoxStyle.Critical, "CCT2013")
            cmbPumpSystemType.Focus()
            bReturn = False
        ElseIf cmbNumPumps.SelectedIndex = -1 Then
            msg1 = "You must select Number of Pumps before continuing."
            MsgBox(msg1, MsgBoxStyle.Critical, "CCT2013")
            cmbNumPumps.Focus()
            bReturn = False
        ElseIf cmbCity.SelectedIndex = -1 Then
            msg1 = "You must select a city before continuing."
            MsgBox(msg1, MsgBoxStyle.Critical, "CCT2013")
            cmbCity.Focus()
            bReturn = False
        ElseIf cmbControlParameter.Enabled AndAlso _
            cmbControlParameter.SelectedIndex = -1 Then
            msg1 = "You must select a Control Parameter before continuing."
            MsgBox(msg1, MsgBoxStyle.Critical, "CCT2013")
            cmbControlParameter.Focus()
            bReturn = False
        ElseIf txtSetpoint.Enabled AndAlso txtSetpoint.Visible AndAlso txtSetpoint.Text = String.Empty Then
            msg1 = "You must enter a Setpoint value before continuing."
            MsgBox(msg1, MsgBoxStyle.Critical, "CCT2013")
            txtSetpoint.Focus()
            bReturn = False
        Else
            bReturn = True
        End If

        Return bReturn

    End Function

    ''' <summary>
    ''' Stores SelectedIndex + 1 as NumPumps, then rebuilds the configuration choices: 1 pump
    ''' disables the combo, 2 pumps offers Parallel and Series, and 3 pumps offers only Parallel. A
    ''' selection of -1 gives NumPumps 0, which adds no items and leaves Enabled unchanged.
    ''' </summary>
    Private Sub cmbNumPumps_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNumPumps.SelectedIndexChanged
        If m_SiteInfo Is Nothing Then Exit Sub
        m_SiteInfo.NumPumps = cmbNumPumps.SelectedIndex + 1

        'Now only load the applicable pump configurations based on NumPumps.
        cmbPumpConfiguration.Items.Clear()

        ' The list is empty at this point, so this only sets the displayed text; the stored
        ' configuration is reselected below once items exist.
        cmbPumpConfiguration.Text = fmtr.Format("Enum", m_SiteInfo.PumpConfiguration, Nothing)

        If m_SiteInfo.NumPumps = 1 Then
            'There are not multiple pumps so we don't have a configuration.
            cmbPumpConfiguration.Enabled = False
        ElseIf m_SiteInfo.NumPumps = 2 Then
            cmbPumpConfiguration.Enabled = True
            cmbPumpConfiguration.Items.Add(fmtr.Format("Enum", PumpConfigurations.PARALLEL, Nothing))
            cmbPumpConfiguration.Items.Add(fmtr.Format("Enum", PumpConfigurations.SERIES, Nothing))
        ElseIf m_SiteInfo.NumPumps = 3 Then
            cmbPumpConfiguration.Enabled = True
            cmbPumpConfiguration.Items.Add(fmtr.Format("Enum", PumpConfigurations.PARALLEL, Nothing))
        End If

        ' In VB string comparison an empty formatted value equals Nothing, so an unformattable
        ' configuration falls through to the second branch.
        If fmtr.Format("Enum", m_SiteInfo.PumpConfiguration, Nothing) <> Nothing _
            AndAlso cmbPumpConfiguration.Items.Contains(fmtr.Format("Enum", m_SiteInfo.PumpConfiguration, Nothing)) Then
            cmbPumpConfiguration.SelectedIndex = cmbPumpConfiguration.Items.IndexOf(fmtr.Format("Enum", m_SiteInfo.PumpConfiguration, Nothing))
        ElseIf cmbPumpConfiguration.Enabled Then
            ' After Clear the index is -1, so selecting 0 raises the configuration handler and
            ' overwrites the site value. For example, a stored Series with 3 pumps becomes
            ' Parallel. With 1 pump nothing is selected and the old configuration is kept.
            cmbPumpConfiguration.SelectedIndex = 0
        End If


    End Sub

    ''' <summary>
    ''' Parses the chosen configuration into the site. For Series, it sets the ON and STAGE2_STATUS
    ''' flags on every non-Nothing baseline and proposed operating mode. Choosing another
    ''' configuration later does not reset those flags.
    ''' </summary>
    Private Sub cmbPumpConfiguration_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPumpConfiguration.SelectedIndexChanged
        If m_SiteInfo Is Nothing Then Exit Sub

        m_SiteInfo.PumpConfiguration = PumpSystemFormatter.Parse(GetType(PumpSystemSite.PumpConfigurations), cmbPumpConfiguration.Text)

        If m_SiteInfo.PumpConfiguration = PumpConfigurations.SERIES Then
            'Series pump systems are treated slightly differently in terms of measurement and operating mode.
            For opermode As Integer = 0 To m_MeasureInfo.NumOperModes - 1
                If m_MeasureInfo.BaselineOperModes(opermode) IsNot Nothing Then
                    m_MeasureInfo.BaselineOperModes(opermode)(OperStatus.ON) = True
                    m_MeasureInfo.BaselineOperModes(opermode)(OperStatus.STAGE2_STATUS) = True
                End If
                If m_MeasureInfo.ProposedOperModes(opermode) IsNot Nothing Then
                    m_MeasureInfo.ProposedOperModes(opermode)(OperStatus.ON) = True
                    m_MeasureInfo.ProposedOperModes(opermode)(OperStatus.STAGE2_STATUS) = True
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the control-type and pump-count lists from the system type. Positive displacement
    ''' offers only Recirc and one pump. Setting cmbNumPumps.SelectedIndex raises its handler, which
    ''' in turn rebuilds the configuration list.
    ''' </summary>
    Private Sub cmbPumpSystemType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPumpSystemType.SelectedIndexChanged
        If m_SiteInfo Is Nothing Then Exit Sub

        m_SiteInfo.PumpSystemType = PumpSystemFormatter.Parse(GetType(PumpSystemSite.PumpingSystemTypes), cmbPumpSystemType.Text)


        Dim bPositiveDisp As Boolean
        bPositiveDisp = m_SiteInfo.PumpSystemType = PumpingSystemTypes.POSITIVE_DISPLACEMENT

        cmbControlType.Items.Clear()
        If bPositiveDisp Then
            'Positive displacement systems only allow a single control type and a single pump.
            cmbControlType.Items.Add(fmtr.Format("Enum", ControlTypes.RECIRC, Nothing))
            cmbNumPumps.Items.Clear()
            cmbNumPumps.Items.Add("1")
            cmbNumPumps.SelectedIndex = 0
        Else
            cmbControlType.Items.Add(fmtr.Format("Enum", ControlTypes.ON_OFF, Nothing))
            cmbControlType.Items.Add(fmtr.Format("Enum", ControlTypes.RECIRC, Nothing))
            cmbControlType.Items.Add(fmtr.Format("Enum", ControlTypes.THROTTLING, Nothing))
            cmbNumPumps.Items.Clear()
            cmbNumPumps.Items.Add("1")
            cmbNumPumps.Items.Add("2")
            cmbNumPumps.Items.Add("3")
            ' Restores the stored pump count; for example, NumPumps 2 selects the item "2".
            cmbNumPumps.SelectedIndex = m_SiteInfo.NumPumps - 1
        End If

        ' The stored control type is reselected only if the new list contains it. Otherwise the
        ' combo is left without a selection, e.g. Throttling after a switch to positive
        ' displacement.
        If fmtr.Format("Enum", m_SiteInfo.ControlType, Nothing) <> Nothing _
            AndAlso cmbControlType.Items.Contains(fmtr.Format("Enum", m_SiteInfo.ControlType, Nothing)) Then
            cmbControlType.SelectedIndex = cmbControlType.Items.IndexOf(fmtr.Format("Enum", m_SiteInfo.ControlType, Nothing))
        End If

    End Sub

    ''' <summary>
    ''' Recirc or Throttling enables the control-parameter combo. Pressure is always offered for
    ''' these, and Flow only for types other than positive displacement. Any other control type
    ''' leaves the list empty and disabled.
    ''' </summary>
    Private Sub cmbControlType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControlType.SelectedIndexChanged
        If m_SiteInfo Is Nothing Then Exit Sub

        m_SiteInfo.ControlType = PumpSystemFormatter.Parse(GetType(PumpSystemSite.ControlTypes), cmbControlType.Text)

        Dim bControlled As Boolean
        bControlled = m_SiteInfo.ControlType = PumpSystemSite.ControlTypes.RECIRC Or _
                m_SiteInfo.ControlType = PumpSystemSite.ControlTypes.THROTTLING

        cmbControlParameter.Enabled = bControlled
        cmbControlParameter.Items.Clear()
        If bControlled Then
            If m_SiteInfo.PumpSystemType <> PumpingSystemTypes.POSITIVE_DISPLACEMENT Then
                cmbControlParameter.Items.Add(fmtr.Format("Enum", ControlParameters.FLOW, Nothing))
            End If
            cmbControlParameter.Items.Add(fmtr.Format("Enum", ControlParameters.PRESSURE, Nothing))

        End If

        If fmtr.Format("Enum", m_SiteInfo.ControlParameter, Nothing) <> Nothing _
            AndAlso cmbControlParameter.Items.Contains(fmtr.Format("Enum", m_SiteInfo.ControlParameter, Nothing)) Then
            cmbControlParameter.SelectedIndex = cmbControlParameter.Items.IndexOf(fmtr.Format("Enum", m_SiteInfo.ControlParameter, Nothing))
        Else
            ' When the stored parameter is not in the new list, no selection change occurs. The
            ' parameter handler is therefore queued to run after the current event, which
            ' re-parses the combo text and resets the setpoint visibility. BeginInvoke passes the
            ' form and EventArgs.Empty to an EventHandler delegate.
            Me.BeginInvoke(New EventHandler(AddressOf cmbControlParameter_SelectedIndexChanged))
        End If


    End Sub

    ''' <summary>
    ''' Each change, including the call made by RebindControls, also runs SetMeasureBonusCategory
    ''' for the current measure ID.
    ''' </summary>
    Private Sub cmbPumpingApplication_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPumpingApplication.SelectedIndexChanged
        If m_SiteInfo Is Nothing Then Exit Sub

        m_SiteInfo.PumpingApplication = PumpSystemFormatter.Parse(GetType(PumpSystemSite.PumpingApplications), cmbPumpingApplication.Text)
        DatabaseFuncs.SetMeasureBonusCategory(iCurMeasureID)
    End Sub

    ''' <summary>
    ''' Shows the setpoint and correction fields only for Pressure control on a centrifugal system;
    ''' for example, positive displacement with Pressure hides them. The unit label is always set to
    ''' PSI.
    ''' </summary>
    Private Sub cmbControlParameter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbControlParameter.SelectedIndexChanged
        If m_SiteInfo Is Nothing Then Exit Sub

        m_SiteInfo.ControlParameter = PumpSystemFormatter.Parse(GetType(PumpSystemSite.ControlParameters), cmbControlParameter.Text)
        Dim bPressure As Boolean
        bPressure = m_SiteInfo.ControlParameter = ControlParameters.PRESSURE AndAlso _
            m_SiteInfo.PumpSystemType = PumpingSystemTypes.CENTRIFUGAL

        lblSetpoint.Visible = bPressure
        txtSetpoint.Visible = bPressure
        lblSetpointForce.Visible = bPressure
        lblSetpointCorrection.Visible = bPressure
        txtSetpointCorrection.Visible = bPressure
        lblSetpointCorrectionForce.Visible = bPressure

        lblSetpointForce.Text = "PSI"
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HelpClicked
        Utils.HandleHelpButton(Me, "")
    End Sub

    ''' <summary>
    ''' Saves without running CheckFatal or CheckFields before returning to the main page.
    ''' </summary>
    Private Sub cmdMainPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HomeClicked
        SaveData()
        SavePosition(Me, False)
        GotoMainPage(Me)
    End Sub

    ''' <summary>
    ''' Writes the site to the working database, calls CopyFromWorkingDB, then reloads so the form
    ''' shows the stored values.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.SaveClicked
        SaveData()
        CopyFromWorkingDB(Nothing)
        LoadData()
    End Sub

    ''' <summary>
    ''' ExitMeasure can cancel the back navigation. At the preliminary and application submittal
    ''' levels, the measure data form is redisplayed for this measure after the previous page is
    ''' shown.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.BackClicked
        If Not FormStack.ExitMeasure(Me) Then Exit Sub
        SavePosition(Me, False)

        GotoPrevPage(Me)

        Select Case GlobalVars.iSubmitLevel
            Case SubmittalLevel.SUBMIT_1YEAR
                'Do nothing.
            Case SubmittalLevel.SUBMIT_PRELIM
                frmMeasureData1.DefInstance.DoFormDisplayID(iCurMeasureID)
            Case SubmittalLevel.SUBMIT_APP
                frmMeasureData1.DefInstance.DoFormDisplayID(iCurMeasureID)
            Case SubmittalLevel.SUBMIT_INSTALL
                'Do nothing.
        End Select

    End Sub

    ''' <summary>
    ''' Fatal checks run before blank-field warnings, and either one stops navigation. The measure
    ''' is cleared after saving, so Activated reloads it when the user comes back.
    ''' </summary>
    Private Sub cmdNextPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.NextClicked
        bModified = True
        If Not CheckFatal() Then Exit Sub
        If Not CheckFields() Then Exit Sub

        SaveData()
        SavePosition(Me, False)
        UnbindControls()
        PushForm(Me)
        m_MeasureInfo = Nothing

        'Load up the next form.
        My.Forms.PumpSystem1a.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)

        'Hide this form.
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Finish is disabled in DoFormDisplay, and this handler does nothing.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.FinishClicked

    End Sub

    ''' <summary>
    ''' bModified is raised before the null check, so the call made by RebindControls also marks the
    ''' form modified. The city is stored as a 1-based position in the list.
    ''' </summary>
    Private Sub cmbCity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCity.SelectedIndexChanged
        bModified = True
        If m_SiteInfo Is Nothing Then Exit Sub
        m_SiteInfo.City = cmbCity.SelectedIndex + 1
    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As PumpSystem1
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Returns a shared form, creating a new one whenever none exists or the previous one has been
    ''' disposed. The setter replaces the shared form directly.
    ''' </summary>
    Public Shared Property DefInstance() As PumpSystem1
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New PumpSystem1
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As PumpSystem1)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region
End Class
