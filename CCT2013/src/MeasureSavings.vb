' Shows the energy savings and incentive figures for one measure and routes the user to the next
' data-entry page. DoFormDisplay stores the project, sponsor, site and measure IDs, recalculates
' savings, picks the kWh and therm incentive rates, and then calls LoadData. LoadData loads the
' stored results and has DisplaySavingsResults2 derive the savings, the incentives and the
' visibility of each row. The Finish and Next buttons share cmdOK_Click, which picks the next form
' from the application state and the submittal level. The form is normally reached through the
' shared DefInstance, so its fields and hidden labels can carry over from one measure to the next.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports ADODB

Public Class MeasureSavings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' IDs stored by DoFormDisplay; the later lookups, the payback flag query and the navigation
    ''' all key off them.
    ''' </summary>
    Private iCurProjID As Short
    Private iCurSponID As Short
    Private iCurSiteID As Short
    Private iCurMeasureID As Short
    ''' <summary>
    ''' Per-unit incentive rates set in DoFormDisplay before LoadData, then multiplied by the
    ''' savings in DisplaySavingsResults2 and shown in the incentive description label.
    ''' </summary>
    Private fKWhIncentRate As Double
    Private fThermIncentRate As Double
    ''' <summary>
    ''' Demand incentive rate read in LoadData; it stays 0 when the measure has no end use ID.
    ''' </summary>
    Private PeakIncentive As Single
    ''' <summary>
    ''' Results loaded by LoadData; DisplaySavingsResults2 reads it and may zero its therm fields.
    ''' </summary>
    Private SavingsRes2 As CalcResults.CALC_RESULTS2
    Private SavingsRes As CalcResults.CALC_RESULTS
    Private iInstType As GlobalVars.InstallType
    Private fCurRate As Double
    Private fCurAnnHrs As Double
    Private iCurQty As Short
    Private iCurType As Short
    Private fElectricRate As Double
    ''' <summary>
    ''' Set in LoadData from the project's IncludePaybackCalc field for project years from 2005 on,
    ''' and False for earlier years.
    ''' </summary>
    Private bSimplePayback As Boolean
    Private mLife As Integer
    Private mSalValE As Double
    Private mSalValP As Double
    Private pCustomerType As Boolean
    Private pUtilityRate As Double
    Private pDiscRate As Double
    Private MeasType As Short
    ''' <summary>
    ''' From the MeasureType record: whether this measure type can carry a second, standard
    ''' baseline.
    ''' </summary>
    Private isPossibleDualBaseline As Boolean
    ''' <summary>
    ''' Copied from the loaded results: whether this measure actually has that second baseline.
    ''' </summary>
    Private HasDualBaseline As Boolean
    ''' <summary>
    ''' True only for the two HVAC air-conditioning measure types; it decides whether the
    ''' proposed-with-IE rows stay visible.
    ''' </summary>
    Private measureHasIE As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As MeasureSavings
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Creates a new form when none exists or the previous one was disposed, so a closed form is
    ''' replaced rather than reused.
    ''' </summary>
    Public Shared Property DefInstance() As MeasureSavings
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New MeasureSavings()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As MeasureSavings)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Entry point called before the form is shown; its order of steps matters because LoadData
    ''' uses the rates and the dual-baseline flag set here.
    ''' </summary>
    Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short, ByRef iSheet As Short)
        Dim tstring As String

        iCurProjID = iProjID
        iCurSponID = iSponID
        iCurSiteID = iSiteID
        iCurMeasureID = iMeasID

        'Populate header
        tstring = DatabaseFuncs.LookupMeasureTypeStr(iMeasID)
        Utils.SetFormHeader(Me, tstring, "")

        MeasType = DatabaseFuncs.MeasureTypeStrToID(tstring)

        If (GlobalVars.iAppState = GlobalVars.ApplicationState.APP_CALC) Then
            'Can't continue beyond this form if only doing reports
            SpcNavBar1.NextEnabled = False
        End If

        'Redo calculations before displaying
        Dim savingsRecalc As New MeasureSavingsCalc
        ' Runs before LoadData, which reads this measure's stored results from the working
        ' database.
        savingsRecalc.RecalcSavings(iProjID, iSponID, iSiteID, iMeasID, False)

        iInstType = DatabaseFuncs.LookupMeasureInstallType(iCurMeasureID)

        Dim iCalcMethod As GlobalVars.CalcMethod
        iCalcMethod = DatabaseFuncs.LookupMeasureCalcMethod(iCurMeasureID)

        ' General-method measures store one incentive rate, and the end use decides whether it is
        ' the therm rate or the kWh rate; the other rate field is not assigned in this branch.
        If iCalcMethod = GlobalVars.CalcMethod.METHOD_GENERAL Then
            'If general algorithm, get incentive rate directly from record
            Dim gmsr As GenMeasureFuncs.GeneralMeasure
            Call GenMeasureFuncs.LoadGenMeasure(iCurMeasureID, gmsr)
            Select Case Utils.MeasureTypeToEndUseType(MeasType)
                Case GlobalVars.EndUseType.GAS
                    fThermIncentRate = gmsr.IncentiveRate
                Case Else
                    fKWhIncentRate = gmsr.IncentiveRate
            End Select
        Else
            ' Other measures take their own rate for their main fuel and a fixed measure type's
            ' rate for the other fuel: the OTHER_OTHER type for kWh on gas measures, and the
            ' BOILER type for therms on everything else.
            Select Case Utils.MeasureTypeToEndUseType(MeasType)
                Case GlobalVars.EndUseType.GAS
                    fKWhIncentRate = IncentiveFuncs.getMeasureTypeIncentiveRate(MeasureType.TYPE_OTHER_OTHER)
                    fThermIncentRate = IncentiveFuncs.getMeasureIncentiveRate(iCurMeasureID)
                Case Else
                    fKWhIncentRate = IncentiveFuncs.getMeasureIncentiveRate(iCurMeasureID)
                    fThermIncentRate = IncentiveFuncs.getMeasureTypeIncentiveRate(MeasureType.TYPE_BOILER)
            End Select
        End If

        'Need to find if we have IE or 2ndBaseline
        isPossibleDualBaseline = DatabaseFuncs.LookupBooleanField("IsPossibleDualBaseline", "MeasureType", "ID=" & MeasType, False, Nothing)

        ' Must come after the rates and isPossibleDualBaseline are set, because the display math
        ' and the row hiding read them.
        Call LoadData()

        ' The payback, NPV and IRR rows are hidden whatever LoadData sets bSimplePayback to.
        lblPBPlabel.Visible = False
        lblNPVLable.Visible = False
        lblIRRlabel.Visible = False

        lblPBP.Visible = False
        lblNPV.Visible = False
        lblIRR.Visible = False

        ' The form is made visible and repainted before the step-mode message box, so the figures
        ' can be seen behind it.
        Me.Visible = True
        Me.Refresh()

        If (GlobalVars.iEntryMode = GlobalVars.DataEntryMode.MODE_STEP) Then

            Dim strMsg As String

            strMsg = "Your total estimated savings and incentive are:"

            ' The message quotes the already formatted label text, so it matches the form exactly;
            ' it shows the first-baseline kW and kWh savings and the total incentive the form
            ' chose.
            strMsg = strMsg & vbCrLf & vbTab & lblSaveKW.Text & " kW"
            strMsg = strMsg & vbCrLf & vbTab & lblSaveKWh.Text & " kWh/year"
            strMsg = strMsg & vbCrLf & vbTab & lblIncentive.Text

            strMsg = strMsg & vbCrLf & vbCrLf & "Press OK to continue."

            MsgBox(strMsg, MsgBoxStyle.Information Or MsgBoxStyle.OKOnly, "CCT2013")

            ' In step-by-step mode, closing the message moves straight on as if Finish had been
            ' clicked, including the CheckRequired check.
            cmdOK_Click(Me, New System.EventArgs())

        End If

    End Sub

    Private Sub LoadData()

        'Load the current results from working database
        Dim mr As New CalcResults.CALC_RESULTS2
        mr.LoadMeasureResults(iCurMeasureID, GlobalVars.WorkingDatabase)
        ' Stored in the field for DisplaySavingsResults2, which reads SavingsRes2 rather than the
        ' local variable.
        SavingsRes2 = mr

        'Calculate and display results
        DisplaySavingsResults2()

        'Max Demand Charge
        PeakIncentive = 0
        Dim iEndUseID As Short = Utils.GetEndUseID(iCurMeasureID)
        ' A negative end use ID means none was found, so PeakIncentive keeps the 0 set above.
        If iEndUseID >= 0 Then
            PeakIncentive = IncentiveFuncs.getDemandIncentive(iEndUseID)
        End If

        'Calculate Payback and ROI
        If GlobalVars.iProjectYear >= 2005 Then
            Dim iPaybackFlag As Short
            ' A missing project record or field gives the default 0, which counts as no payback
            ' calculation.
            iPaybackFlag = DatabaseFuncs.LookupIntegerField("IncludePaybackCalc", "Project", "ID=" & iCurProjID, 0, Nothing)
            bSimplePayback = iPaybackFlag > 0
            fElectricRate = IncentiveFuncs.getElectricRate(iCurProjID)
        Else
            'Backwards compatability
            Me.bSimplePayback = False
        End If

    End Sub

    ''' <summary>
    ''' Works out two sets of savings: the first against the baseline (for kW, the DEER savings
    ''' value), the second against the standard baseline. Each set adds the interactive effects
    ''' (IE). The incentive and the row layout shown follow the dual-baseline flags. It always
    ''' returns True.
    ''' </summary>
    Private Function DisplaySavingsResults2() As Boolean

        ' The therms are zeroed in SavingsRes2 itself before any therm figure is derived, so the
        ' therm savings come from the IE therms alone.
        If GlobalVars.iDefaultUtility = GlobalVars.Utility.SCE Then
            'Zero out therms for SCE
            SavingsRes2.BaselineTherms = 0
            SavingsRes2.ProposedTherms = 0
        End If

        Dim fBLKW As Double
        Dim fStBLKW As Double
        Dim fBLKWH As Double
        Dim fStBLKWH As Double
        Dim fBLTherm As Double
        Dim fStBLTherms As Double

        Dim fKWSavings As Double
        Dim fKWSavings2 As Double
        Dim fKWHSavings As Double
        Dim fKWHSavings2 As Double
        Dim fThermSavings As Double
        Dim fPostKW As Double
        Dim fPostKWH As Double
        Dim fPostTherm As Double

        Dim fPeakIncentive As Double
        Dim fKWHIncentive As Double
        Dim fKWHIncentive2 As Double
        Dim fThermIncentive2 As Double
        Dim fTotalIncentive As Double

        Dim fThermIncentive As Double
        Dim fTotalIncentive2 As Double

        Dim fThermSavings2 As Double
        Dim fPostKW2 As Double
        Dim fPostKWH2 As Double
        Dim fPostTherm2 As Double

        'Retrieve the relevant results

        fBLKW = SavingsRes2.BaselineKW
        fStBLKW = SavingsRes2.StandardKW
        fPostKW = SavingsRes2.ProposedKW

        ' Proposed-with-IE subtracts the IE, while the savings lines below add it. Example:
        ' proposed 12 kW with IE -2 shows 14 kW.
        fPostKW2 = SavingsRes2.ProposedKW - SavingsRes2.InteractiveEffectsKw

        ' First-baseline kW savings use the DEER value directly, not baseline minus proposed, and
        ' are floored at zero.
        fKWSavings = Math.Max(SavingsRes2.DEERKWSavings, 0)

        fKWSavings2 = Math.Max((fStBLKW - fPostKW + SavingsRes2.InteractiveEffectsKw), 0)

        fBLKWH = SavingsRes2.BaselineKWH
        fStBLKWH = SavingsRes2.StandardKWH
        fPostKWH = SavingsRes2.ProposedKWH

        fPostKWH2 = SavingsRes2.ProposedKWH - SavingsRes2.InteractiveEffectsKwh

        ' Example: baseline 10,000, proposed 7,000, IE -500 gives 2,500 kWh; any negative result
        ' is shown as 0.
        fKWHSavings = Math.Max((fBLKWH - fPostKWH + SavingsRes2.InteractiveEffectsKwh), 0)

        fKWHSavings2 = Math.Max((fStBLKWH - fPostKWH + SavingsRes2.InteractiveEffectsKwh), 0)

        fBLTherm = SavingsRes2.BaselineTherms
        fStBLTherms = SavingsRes2.StandardTherms
        fPostTherm = SavingsRes2.ProposedTherms

        fPostTherm2 = SavingsRes2.ProposedTherms - SavingsRes2.InteractiveEffectsTherms

        ' With negative IE therms, savings may go below zero but no lower than the IE. Example:
        ' baseline 100, proposed 120, IE -50 gives max(-70, -50) = -50. With non-negative IE the
        ' floor is 0.
        If (SavingsRes2.InteractiveEffectsTherms < 0) Then
            fThermSavings = Math.Max((fBLTherm - fPostTherm + SavingsRes2.InteractiveEffectsTherms), SavingsRes2.InteractiveEffectsTherms)
        Else
            fThermSavings = Math.Max(0, (fBLTherm - fPostTherm + SavingsRes2.InteractiveEffectsTherms))
        End If

        fThermSavings2 = Math.Max((0), (fStBLTherms - fPostTherm + SavingsRes2.InteractiveEffectsTherms))

        Dim fPeakIncentRate As Double

        'Calculate incentives for electric and gas separately
        'This is because many gas measures get no incentive

        Dim iEndUseID As Short = Utils.GetEndUseID(iCurMeasureID)
        fPeakIncentRate = IncentiveFuncs.getDemandIncentive(iEndUseID)

        ' Demand incentive uses only the first kW savings; the second-baseline total below is kWh
        ' plus therm and has no demand part.
        fPeakIncentive = fKWSavings * fPeakIncentRate

        fKWHIncentive = fKWHSavings * fKWhIncentRate

        ' A negative therm saving is clamped again here, so the therm incentive is never below
        ' zero even when the savings row shows a negative value.
        fThermIncentive = Math.Max(fThermSavings, 0) * fThermIncentRate

        fTotalIncentive = fPeakIncentive + fKWHIncentive + fThermIncentive

        fKWHIncentive2 = fKWHSavings2 * fKWhIncentRate

        fThermIncentive2 = fThermSavings2 * fThermIncentRate

        fTotalIncentive2 = fKWHIncentive2 + fThermIncentive2


        'Display on form all units on single number formats no currency

        lblBaseKW.Text = VB6.Format(fBLKW, "###,###,##0.0")
        lblBaseKW2.Text = VB6.Format(fStBLKW, "###,###,##0.0")
        lblPropKW.Text = VB6.Format(fPostKW, "###,###,##0.0")
        lblPropKW2.Text = VB6.Format(fPostKW2, "###,###,##0.0")

        lblSaveKW.Text = VB6.Format(fKWSavings, "###,###,##0.0")
        lblSaveKW2.Text = VB6.Format(fKWSavings2, "###,###,##0.0")

        lblBaseKWh.Text = VB6.Format(fBLKWH, "###,###,##0")
        lblBaseKWh2.Text = VB6.Format(fStBLKWH, "###,###,##0")
        lblPropKWh.Text = VB6.Format(fPostKWH, "###,###,##0")
        lblPropKWh2.Text = VB6.Format(fPostKWH2, "###,###,##0")

        lblSaveKWh.Text = VB6.Format(fKWHSavings, "###,###,##0")
        lblSaveKWh2.Text = VB6.Format(fKWHSavings2, "###,###,##0")

        lblBaseTherm.Text = VB6.Format(fBLTherm, "#,##0")
        lblPropTherm.Text = VB6.Format(fPostTherm, "#,##0")

        lblSaveTherm.Text = VB6.Format(fThermSavings, "#,##0")

        lblBaseTherm2.Text = VB6.Format(fStBLTherms, "#,##0")
        lblPropTherm2.Text = VB6.Format(fPostTherm2, "#,##0")
        lblSaveTherm2.Text = VB6.Format(fThermSavings2, "#,##0")

        ' C2 formats as currency in the current culture.
        lblIncentiveKW.Text = String.Format("{0:C2}", fPeakIncentive)
        ' Second-baseline incentives are shown only when the measure type allows a dual baseline
        ' but these results have none. In every other case the first-baseline incentives are
        ' shown, which matches the rows HideUnneededResults leaves visible.
        lblIncentiveKWh.Text = String.Format("{0:C2}", IIf(isPossibleDualBaseline AndAlso Not SavingsRes2.BaseResults.hasDualBaseline, fKWHIncentive2, fKWHIncentive))
        lblIncentiveTherm.Text = String.Format("{0:C2}", IIf(isPossibleDualBaseline AndAlso Not SavingsRes2.BaseResults.hasDualBaseline, fThermIncentive2, fThermIncentive))

        lblIncentive.Text = String.Format("{0:C2}", IIf(isPossibleDualBaseline AndAlso Not SavingsRes2.BaseResults.hasDualBaseline, fTotalIncentive2, fTotalIncentive))

        ' The rates are concatenated unformatted, so they appear with however many decimals the
        ' Double holds.
        lblIncentiveDesc.Text = "Incentive (@ $" & fKWhIncentRate & "/kWh, $" & fThermIncentRate & "/Therm)"

        lblPeakDesc.Text = "Peak Demand Incentive (@ $" & fPeakIncentRate & "/kW)"

        'Hours
        Select Case iInstType
            ' Install types not listed here leave lblHours with its previous text.
            Case GlobalVars.InstallType.RETROFIT
                lblHours.Text = VB6.Format(SavingsRes2.BaselineHourMod, "#,##0")
            Case GlobalVars.InstallType.RETROFIT_INCREASED_LOAD
                lblHours.Text = VB6.Format(SavingsRes2.BaselineHourMod, "#,##0")
            Case GlobalVars.InstallType.NEW_INSTALL
                lblHours.Text = "N/A"
        End Select

        ' Proposed hours are shown for every install type.
        lblPropHours.Text = VB6.Format(SavingsRes2.ProposedHourMod, "#,##0")

        ' measureHasIE is set for each measure shown, so a reused instance does not carry it
        ' over.
        If MeasType = GlobalVars.MeasureType.ELECSYS_HVAC_AIRCON _
            Or MeasType = GlobalVars.MeasureType.ELECSYS_HVAC_LGCOMPAIRCONROOMAC _
        Then
            measureHasIE = True
        Else
            measureHasIE = False
        End If

        ' Saved for HideUnneededResults, which is called next and reads it.
        HasDualBaseline = SavingsRes2.BaseResults.hasDualBaseline

        HideUnneededResults()

        DisplaySavingsResults2 = True

    End Function

    ''' <summary>
    ''' Only ever sets Visible to False, so labels hidden for one measure stay hidden if the same
    ''' form instance later shows another measure.
    ''' </summary>
    Private Sub HideUnneededResults()
        'Hide lines of output depending on whether or not we have IE and/or 2nd baseline
        If (measureHasIE = False) Or (DatabaseFuncs.LookupMeasureCalcMethod(iCurMeasureID) = GlobalVars.CalcMethod.METHOD_GENERAL) Then
            'Then Hide IE lines
            lblProposedWithIE.Visible = False
            lblPropKW2.Visible = False
            lblPropKWh2.Visible = False
            lblPropTherm2.Visible = False
        End If

        ' Measure types that cannot have a second baseline lose the standard-baseline rows. Types
        ' that can but have none lose the first-baseline rows instead, matching the incentive
        ' choice in DisplaySavingsResults2.
        If (isPossibleDualBaseline = False) Then
            'If isPossibleDualBaseline = False then hide 2nd baseline lines
            lblBaseUsage2.Visible = False
            lblBaseKW2.Visible = False
            lblBaseKWh2.Visible = False
            lblBaseTherm2.Visible = False
            lblSavingsResults2.Visible = False
            lblSaveKW2.Visible = False
            lblSaveKWh2.Visible = False
            lblSaveTherm2.Visible = False
        ElseIf (HasDualBaseline = False) Then
            'Else if HasDualBaseline = False then Hide 1st Baseline lines
            lblBaseUsage.Visible = False
            lblBaseKW.Visible = False
            lblBaseKWh.Visible = False
            lblBaseTherm.Visible = False
            lblSavingsResults.Visible = False
            lblSaveKW.Visible = False
            lblSaveKWh.Visible = False
            lblSaveTherm.Visible = False
        ElseIf ((HasDualBaseline = True) And (isPossibleDualBaseline = False)) Then
            lblSavingsResults2.Visible = False
            lblSaveKW2.Visible = False
            lblSaveKWh2.Visible = False
            lblSaveTherm2.Visible = False
        End If
    End Sub


    Private Sub MeasureSavings_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' The saved position is reapplied each time the form gains focus and stored again when it
        ' loses focus.
        Utils.PositionForm(Me, False)
    End Sub


    Private Sub MeasureSavings_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Deactivate
        Utils.SavePosition(Me, False)
    End Sub


    ''' <summary>
    ''' Sets colors, position and tooltips once, when the form loads.
    ''' </summary>
    Private Sub MeasureSavings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Utils2.SetFormColors(Me)
        Utils.PositionForm(Me, False)
        SetToolTips(Me)
    End Sub


    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.HelpClicked
        Utils.HandleHelpButton(Me, "")
    End Sub


    Private Sub cmdMainPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.HomeClicked
        ' The position is saved before the form stack switches pages, because the Deactivate
        ' handler may not run first.
        Utils.SavePosition(Me, False)
        FormStack.GotoMainPage((Me))
    End Sub


    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.SaveClicked
        ' Save copies the working database out; it does not recalculate or leave the page.
        DatabaseFuncs.CopyFromWorkingDB(Nothing)
    End Sub


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.BackClicked
        Utils.SavePosition(Me, False)
        FormStack.GotoPrevPage((Me))

    End Sub


    ''' <summary>
    ''' Shared by the Finish and Next buttons and by step mode. It does nothing until CheckRequired
    ''' passes, and in calc-only mode it ends there through EndAppCalc.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.FinishClicked

        If CheckRequired(Me) = False Then Exit Sub
        Utils.SavePosition(Me, False)

        If GlobalVars.iAppState = GlobalVars.ApplicationState.APP_CALC Then
            EndAppCalc(Me)
            Exit Sub
        End If


        Dim iCurApproach As GlobalVars.Approach
        iCurApproach = DatabaseFuncs.MeasureID2ApproachID(iCurMeasureID)
        ' The approach message is shown before navigating, so it appears while this form is still
        ' current.
        Call DoApproachMsg(iCurApproach)

        ' Preliminary and application submittals both go back to measure data entry. Install goes
        ' to the install form, and both reload the same measure ID. The one-year level only
        ' navigates and loads no measure; any other level does nothing.
        Select Case GlobalVars.iSubmitLevel
            Case GlobalVars.SubmittalLevel.SUBMIT_PRELIM
                FormStack.GotoNamedPage(Me, "frmMeasureData1")
                Call frmMeasureData1.DefInstance.DoFormDisplayID(iCurMeasureID)
            Case GlobalVars.SubmittalLevel.SUBMIT_APP
                FormStack.GotoNamedPage(Me, "frmMeasureData1")
                Call frmMeasureData1.DefInstance.DoFormDisplayID(iCurMeasureID)
            Case GlobalVars.SubmittalLevel.SUBMIT_INSTALL
                FormStack.GotoNamedPage(Me, "frmInstallMeasure")
                frmInstallMeasure.DefInstance.DoFormDisplayID(iCurMeasureID)
            Case GlobalVars.SubmittalLevel.SUBMIT_1YEAR
                FormStack.GotoNamedPage(Me, "frmYear1Measure")
        End Select

    End Sub


    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Closing from the title bar goes through HandleQueryUnload, and returning without calling
        ' the base swallows the close.
        If m.Msg = WM_SYSCOMMAND And m.WParam.ToInt32() = SC_CLOSE Then
            If HandleQueryUnload(Me) = False Then
                Exit Sub
            End If
        End If
        ' Every other message, and a close that HandleQueryUnload allows, reaches the base
        ' handler.
        MyBase.WndProc(m)
    End Sub

    Private Sub SpcNavBar1_NextClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpcNavBar1.NextClicked
        ' Next and Finish take the same path, so the checks and routing in cmdOK_Click apply to
        ' both.
        Call cmdOK_Click(sender, e)
    End Sub
End Class
