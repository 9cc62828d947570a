Option Strict Off
Option Explicit On
Friend Class MeasureBaseline
	Inherits System.Windows.Forms.Form
    Private Shared m_vb6FormDefInstance As MeasureBaseline
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Creates a new default instance whenever none exists or the last one was disposed, so callers
    ''' always get a usable form.
    ''' </summary>
    Public Shared Property DefInstance() As MeasureBaseline
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' This flag tells the constructor to store itself as the default instance; it must
                ' be reset after construction.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New MeasureBaseline()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As MeasureBaseline)
            m_vb6FormDefInstance = Value
        End Set
    End Property
	'######
	'VARIABLES
	'######
	' *** Declare variables needed to track CCTSYS.MDB fields
	Dim iCurProjID As Short
	Dim iCurSponID As Short
	Dim iCurSiteID As Short
	Dim iCurMeasureID As Short
	Dim bLoading As Boolean
    Dim SavingsRes As New CalcResults.CALC_RESULTS2
    Dim installType As GlobalVars.InstallType   'Install Type (1=ROB, 2=NEW, 3=RET)
    Dim iMeasTypeID As GlobalVars.MeasureType   'Measure type ID
    Dim isPossibleDualBaseline As Boolean   'indicates if measure type can have dual baseline
	
    ''' <summary>
    ''' The values are 1, 2 and 3, matching the ControlType numbers read in DEERUsefulLife.
    ''' </summary>
    Enum LightingControlType
        EMS = 1
        TIMECLOCK
        OCC_SENSOR
    End Enum
	
	'******************
	'*** DoFormDisplay
	'*** Display the form with associated Sponsor, Project,
	'*** measure variables filled in. Code is in-line since
	'*** it is only called once.
	'******************
	
    Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short)
        Dim strFormTitle As String
        strFormTitle = "Equipment Useful Life"
        Call SetFormHeader(Me, strFormTitle, "")
        SpcNavBar1.FinishEnabled = False

        bModifiedInit = True

        ' *** Initialize variables
        iCurProjID = iProjID
        iCurSponID = iSponID
        iCurSiteID = iSiteID
        iCurMeasureID = iMeasID

        bLoading = True
        ' *** Call routine to load data entry controls
        Call LoadData()
        bLoading = False

        bModifiedInit = False

        ' *** Show the screen
        Me.Visible = True
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Derives project and sponsor from the measure, then passes -1 as the site ID.
    ''' </summary>
    Public Sub DoFormDisplay(ByRef iMeasID As Short)
        'this is an overloaded version of the FromDisplay method, it was altered
        ' to handle the single baseline situation (when a new measure is added to the project it just calls DoFromDisplay(iMeasID)
        ' and doesn't pass ProjectID and sponsor ID to this fuction

        ' GET Project ID
        iCurProjID = MeasureID2ProjectID(iMeasID)
        ' GET Sponsor ID
        iCurSponID = ProjectID2SponsorID(iCurProjID)
        ' GET Measure ID
        iCurMeasureID = iMeasID

        ' Hide the definedEUL control (always checked in this situation - since there are no calcResults yet)
        pnlDefEUL.Visible = False

        ' The useful-life panel must be hidden before the main overload runs, because LoadData
        ' only makes it visible again through the check box.
        DoFormDisplay(iCurProjID, iCurSponID, -1, iCurMeasureID)
    End Sub
	'******************
	'*** LoadData
	'******************
	Private Sub LoadData()
		
		Dim iTempAdo As ADODB.Recordset
		Dim sSQL As String
		Dim iYearMade As Integer
		Dim iCurYear As Integer
        Dim iDeerEUL, iEUL, irul, iRemLife As Integer
        Dim defEUL As Boolean
		
		
		iYearMade = 0
		iCurYear = DatePart(Microsoft.VisualBasic.DateInterval.Year, Now)
		
        iMeasTypeID = LookupMeasureType(iCurMeasureID)

        'Get the DEER useful life
        iDeerEUL = DEERUsefulLife()

        installType = LookupMeasureInstallType(iCurMeasureID)

        ' is a possible dual baseline measure
        isPossibleDualBaseline = LookupBooleanField("IsPossibleDualBaseline", "MeasureType", "ID=" & iMeasTypeID, False, Nothing)
		
        'year of installation data entry visibility
        If (installType = GlobalVars.InstallType.NEW_INSTALL Or isPossibleDualBaseline = False) Then
            txtYear.Visible = False
            txtDefActualRUL.Visible = False
            lblYear_NA.Visible = True
            lblDefRUL_NA.Visible = True
            lblDefRUL.Text = "N/A"
        Else
            txtYear.Visible = True
            txtDefActualRUL.Visible = True
            lblYear_NA.Visible = False
            lblDefRUL_NA.Visible = False
        End If

        sSQL = "SELECT * FROM MeasureBaseline WHERE ID =" & iCurMeasureID
		iTempAdo = New ADODB.Recordset
		iTempAdo.Open(sSQL, WorkingDatabase, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        If (Not iTempAdo.EOF) Then
            iYearMade = SafeCInt(iTempAdo.Fields("YearMade").Value)
            ' Setting the year fires TextChanged, so CalcRemLife and CalcRemLife2 run here with
            ' whatever the other controls hold at this point.
            If (installType <> GlobalVars.InstallType.NEW_INSTALL) Then txtYear.Text = IIf(iYearMade > 0, iYearMade, "")
            defEUL = iTempAdo.Fields("IsDefined").Value

            'if the useful life is user defined or there is no DEER EUL, show the defined useful life part
            If (defEUL Or iDeerEUL = 0) Then

                iEUL = iTempAdo.Fields("EffectiveLife").Value
                iRemLife = LookupIntegerField("RemainingLife", "Measure", "ID=" & iCurMeasureID, 0, Nothing)
                ckDefineEUL.Checked = True
                ckDefineEUL.Enabled = (iDeerEUL > 0)
                txtDefEUL.Text = IIf(iEUL = 0, String.Empty, iEUL)
                ' For example, an EUL of 15 and equipment 10 years old gives 5 years. Equipment 20
                ' years old gives 0, never a negative number.
                If (iYearMade > 0 And iYearMade <= iCurYear) Then lblDefRUL.Text = Math.Max(0, iEUL - (iCurYear - iYearMade)) & " years"
                txtDefActualRUL.Text = IIf((iYearMade = 0) Or (iEUL = 0), String.Empty, iRemLife)
                txtNotes.Text = SafeCStr(iTempAdo.Fields("QualEvidence").Value)
            Else
                pnlDefEUL.Visible = False
            End If

        End If

        If (iDeerEUL > 0) Then
            pnlDEEREUL.Visible = True
            lblStdEUL.Text = iDeerEUL
            ' Shown as one third of the standard EUL, rounded with no decimals. An EUL of 10 shows
            ' 3, and an EUL of 8 shows 3.
            lblStdRUL.Text = String.Format("{0:N0}", (iDeerEUL / 3))
            ' This is computed directly because lblStdEUL was still empty when the year text was
            ' set, so CalcRemLife showed nothing then.
            If (iYearMade > 0) Then
                irul = Math.Max(0, iDeerEUL - (iCurYear - iYearMade))
                lblStdActualRUL.Text = String.Format("{0} years", irul)
            Else
                lblStdActualRUL.Text = ""
            End If
        Else
            pnlDEEREUL.Visible = False

        End If
		
		' *** Release recordset now that were are done with it
		iTempAdo.Close()
		iTempAdo = Nothing
		
	End Sub
	'******************
	'*** SaveData
	'******************
	Private Sub SaveData()
        ' SaveData relies on installType, iMeasTypeID and isPossibleDualBaseline, which are set
        ' only by LoadData. LoadData must therefore run first.
        Dim defEUL As Boolean = False
		Dim iCPUCType As GlobalVars.CPUCProgramTypes  'CPUC program type
		Dim iAdo As ADODB.Recordset
		Dim sSQL As String
		Dim iEUL As Integer
		Dim iRemLife As Integer = 0
		Dim iStdEUL, iCurYear, iActualRemLife As Integer
        Dim dtNow As Date

        dtNow = Now
		iCurYear = dtNow.Year
        iActualRemLife = SafeCInt(txtDefActualRUL.Text)
		iStdEUL = DEERUsefulLife
        ' This reads the HasDualBaseline flag as stored when this line runs, not the value
        ' computed further down.
        iCPUCType = LookupCPUCProgramType(installType)
        iEUL = IIf(ckDefineEUL.Checked, SafeCInt(txtDefEUL.Text), iStdEUL)


		'create sql statement & new adodb recordset
		sSQL = "SELECT * FROM MeasureBaseline WHERE ID =" & iCurMeasureID
		iAdo = New ADODB.Recordset
		iAdo.Open(sSQL, WorkingDatabase, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
		
		' If the measure has no baseline row yet, one is added and keyed by the measure ID.
		If (iAdo.EOF = True) Then
			iAdo.AddNew()
			iAdo.Fields("ID").Value = iCurMeasureID
		End If
		
        If ((installType <> GlobalVars.InstallType.NEW_INSTALL) And (iCPUCType <> GlobalVars.CPUCProgramTypes.REA)) Then
            iAdo.Fields("YearMade").Value = SafeCInt(txtYear.Text)
        Else
            ' -1 marks that no installation year applies to new installs or REA programs.
            iAdo.Fields("YearMade").Value = CInt(-1)
        End If

        If (ckDefineEUL.Checked) Then
            iAdo.Fields("isDefined").Value = True
            iAdo.Fields("EffectiveLife").Value = SafeCInt(txtDefEUL.Text)
            iAdo.Fields("QualEvidence").Value = SafeCStr(txtNotes.Text)
        Else
            iAdo.Fields("isDefined").Value = False
            iAdo.Fields("EffectiveLife").Value = SafeCInt(iStdEUL)
            iAdo.Fields("QualEvidence").Value = ""
        End If

        If (installType <> GlobalVars.InstallType.NEW_INSTALL And iCPUCType <> GlobalVars.CPUCProgramTypes.REA) Then
            ' This uses the chosen EUL, user-defined or standard. For example, an EUL of 12 and
            ' equipment 4 years old gives 8.
            iRemLife = Math.Max(0, iEUL - (iCurYear - SafeCInt(txtYear.Text)))
        Else
            ' -1 marks that no remaining life applies.
            iRemLife = -1
        End If
        '++++++++++++++++++++++++++
        'Save the data to the measureResults table
        SavingsRes.LoadMeasureResults(iCurMeasureID, WorkingDatabase)

        If ckDefineEUL.Checked Then
            SavingsRes.RemainingLife = SafeCInt(txtDefActualRUL.Text)
            ' When the two values are equal both branches test the same number. The flag therefore
            ' follows the user's actual remaining life: at least 1 year, on a measure type that
            ' allows a dual baseline.
            SavingsRes.HasDualBaseline = (IIf((iRemLife = iActualRemLife), (iRemLife >= 1), (iActualRemLife >= 1)) And isPossibleDualBaseline)
        Else
            SavingsRes.RemainingLife = iRemLife
            SavingsRes.HasDualBaseline = IIf((installType <> GlobalVars.InstallType.NEW_INSTALL), (iRemLife >= 1 And isPossibleDualBaseline), False)
        End If

        SavingsRes.SaveMeasureResults(iCurMeasureID, WorkingDatabase)

        ' ---------------------------
        '--------> Save the changes

        iAdo.Update()

        iAdo.Close()

    End Sub
    ''' <summary>
    ''' Returns 0 when there is no standard life. Callers treat 0 as "hide the standard panel and
    ''' require a defined EUL". It needs iMeasTypeID to be set first.
    ''' </summary>
    Private Function DEERUsefulLife() As Integer
        'function will lookup the DEER table for the given measure
        ' returns 0 if not DEER, nnn DEER EUL for studied baseline

        ' *** Lighting controls use a fixed useful life per control type
        If (iMeasTypeID = GlobalVars.MeasureType.TYPE_LIGHTING_CONTROL) Then
            ' Only the first line item's control type decides the life.
            Select Case LookupIntegerField("ControlType", "LightingControlDetail", "ID=" & iCurMeasureID & " AND LineItem = 1", 0, Nothing)
                Case LightingControlType.EMS
                    DEERUsefulLife = 10
                Case LightingControlType.TIMECLOCK
                    DEERUsefulLife = 0
                Case LightingControlType.OCC_SENSOR
                    DEERUsefulLife = 8
                Case Else
                    DEERUsefulLife = 0
            End Select
        Else
            ' *** Get the DEER info for this measure
            Dim isDeer As Boolean
            isDeer = LookupBooleanField("IsDeerEUL", "MeasureType", "ID=" & iMeasTypeID, False, Nothing)

            ' *** If it is DEER, lookup standard useful life
            If isDeer Then
                DEERUsefulLife = LookupIntegerField("StandardEUL", "MeasureType", "ID=" & iMeasTypeID, 0, Nothing)
            Else ' *** If not DEER, set standard useful life to 0
                DEERUsefulLife = 0
            End If
        End If
    End Function
	
    ''' <summary>
    ''' Needs isPossibleDualBaseline to be loaded already. Without it, every non-new install would
    ''' be classed as REA.
    ''' </summary>
    Private Function LookupCPUCProgramType(ByRef iInstallType As Short) As GlobalVars.CPUCProgramTypes
        ' iInstallType = (1=ROB, 2=NEW, 3=RET)
        ' will return NEW, RET (dual baseline), ROB or REA (no dual baseline possible)

        Dim dualBaseline As Boolean

        If iInstallType = GlobalVars.InstallType.NEW_INSTALL Then
            LookupCPUCProgramType = GlobalVars.CPUCProgramTypes.NEW
        Else
            dualBaseline = LookupBooleanField("HasDualBaseline", "Measure", "ID=" & iCurMeasureID, False, Nothing)
            If (isPossibleDualBaseline) Then
                If dualBaseline Then
                    LookupCPUCProgramType = GlobalVars.CPUCProgramTypes.RET
                Else
                    LookupCPUCProgramType = GlobalVars.CPUCProgramTypes.ROB
                End If
            Else
                LookupCPUCProgramType = GlobalVars.CPUCProgramTypes.REA
            End If
        End If

    End Function
	
	'******************
	'*** Navigation buttons
	'******************
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.BackClicked

        ' *** Save data to database
        SaveData()

        SavePosition(Me, False)

        GoToPrevPage(Me)
    End Sub
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.HelpClicked
        HandleHelpButton(Me, "")
    End Sub
    Private Sub cmdMainPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.HomeClicked

        ' *** Save data to database
        SaveData()

        SavePosition(Me, False)

        GoToMainPage(Me)

    End Sub
	''' <summary>
	''' Only Next validates the inputs. Back, Home and Save write whatever is entered.
	''' </summary>
	Private Sub cmdNextPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.NextClicked
        'Validate user input

        If Not ValidateInputs() Then Exit Sub
        'Make sure all required fields are there
        If CheckRequired(Me) Then

            'Save data to database
            SaveData()

            SavePosition(Me, False)

            ' Save data to measure table and go to home page
            EndMeasure(Me, iCurMeasureID, True)
        End If

    End Sub
	
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.SaveClicked
		' *** Copy data from database
        SaveData()
        ' LoadData runs after the copy so the screen shows the values as stored.
        CopyFromWorkingDB(Nothing)
		LoadData()
	End Sub

    'UPGRADE_WARNING: Event Form.Activate has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
    Private Sub Form_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        PositionForm(Me, False)
    End Sub
    Private Sub Form_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        SavePosition(Me, False)
    End Sub
	Private Sub Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' *** Set standard colors
		SetFormColors(Me)
		
        ' *** Position form
		PositionForm(Me, False)
		
        SetToolTips(Me)
		
        ' *** Only allow numeric characters
        AddHandler txtYear.Enter, AddressOf TextBox_Enter
        AddHandler txtYear.KeyPress, AddressOf TextBox_Integer
		
    End Sub
    'UPGRADE_WARNING: Event txtYear.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtYear_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYear.TextChanged
        CalcRemLife()
        CalcRemLife2()
    End Sub

    'UPGRADE_WARNING: Event txtDefEUL.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub txtDefEUL_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDefEUL.TextChanged
        CalcRemLife2()
    End Sub
    Private Sub CalcRemLife()
        Dim iYearMade, iCurrentYear, iStdEUL As Integer
        iCurrentYear = DatePart(Microsoft.VisualBasic.DateInterval.Year, Now)
        iYearMade = SafeCInt(txtYear.Text)

        iStdEUL = SafeCInt(IIf(lblStdEUL.Text <> String.Empty, lblStdEUL.Text, 0))

        If iCurrentYear > 0 And iYearMade > 0 And iStdEUL > 0 Then
            ' An installation year after the current year leaves the field blank rather than
            ' showing more life than the EUL.
            If iCurrentYear >= iYearMade Then
                Dim rul As Integer
                rul = iStdEUL - (iCurrentYear - iYearMade)
                If rul < 0 Then rul = 0
                lblStdActualRUL.Text = String.Format("{0} years", rul)
            Else
                lblStdActualRUL.Text = ""
            End If
        Else
            lblStdActualRUL.Text = ""
        End If
    End Sub
    Private Sub CalcRemLife2()
        Dim iYearMade, iCurrentYear, iEUL As Integer
        iCurrentYear = DatePart(Microsoft.VisualBasic.DateInterval.Year, Now)
        iYearMade = SafeCInt(txtYear.Text)
        iEUL = SafeCInt(txtDefEUL.Text)

        ' An empty label means no EUL was entered. "N/A" means the year is missing or in the
        ' future.
        If iEUL > 0 Then      'user defined Useful Life
            If iCurrentYear > 0 And iYearMade > 0 Then
                If iCurrentYear >= iYearMade Then
                    Dim rul As Integer
                    rul = iEUL - (iCurrentYear - iYearMade)
                    If rul < 0 Then rul = 0
                    lblDefRUL.Text = String.Format("{0} years", rul)
                    'setting the deafult remaining measure life in user input
                    If (txtDefActualRUL.Text = "") Then txtDefActualRUL.Text = SafeCStr(rul)
                Else
                    lblDefRUL.Text = "N/A"
                End If
            Else
                lblDefRUL.Text = "N/A"
            End If
        Else
            lblDefRUL.Text = ""
        End If
    End Sub

	
    Protected Overrides Sub WndProc(ByRef m As Message)
        Const WM_SYSCOMMAND As Integer = &H112
        Const SC_CLOSE As Integer = &HF060

        ' The close box goes through HandleQueryUnload. Returning without calling the base handler
        ' cancels the close.
        If m.Msg = WM_SYSCOMMAND And m.WParam.ToInt32 = SC_CLOSE Then
            ' Detected the user hitting the X button
            If Not HandleQueryUnload(Me) Then
                Exit Sub
            End If
        End If

        MyBase.WndProc(m)
    End Sub

    Private Sub ckDefineEUL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDefineEUL.CheckedChanged
        ' Hiding the panel does not clear its fields. When the box is unchecked, SaveData ignores
        ' them and writes the standard EUL and empty notes.
        pnlDefEUL.Visible = ckDefineEUL.Checked
    End Sub
    Protected Function ValidateInputs() As Boolean
        'returns True if inputs are valid

        Dim iYearMade As Integer
        ' Checks do not stop at the first failure, so both messages can appear in one call.
        ValidateInputs = True

        Dim CurrentYear As Integer

        CurrentYear = DatePart(Microsoft.VisualBasic.DateInterval.Year, Now)

        If (Not installType = GlobalVars.InstallType.NEW_INSTALL And isPossibleDualBaseline) Then
            iYearMade = SafeCInt(txtYear.Text)
            ' The year must be non-blank and earlier than the current year.
            If iYearMade >= CurrentYear Or txtYear.Text = "" Then
                MsgBox("Year of installation is required and must be prior to " & CurrentYear, MsgBoxStyle.Information, "CCT2013")
                txtYear.Focus()
                ValidateInputs = False
            End If
        End If

        If ckDefineEUL.Checked Then
            Dim iDefEUL As Integer
            Dim actualRUL As Integer

            iDefEUL = SafeCInt(txtDefEUL.Text)
            actualRUL = SafeCInt(txtDefActualRUL.Text)

            ' The actual remaining life may equal the user's EUL but not exceed it.
            If actualRUL > iDefEUL Then
                MsgBox("Actual Remaining Useful Life must be less than or equal to " & iDefEUL & " years", MsgBoxStyle.Information, "CCT2013")
                ValidateInputs = False
            End If
        End If


    End Function
End Class
