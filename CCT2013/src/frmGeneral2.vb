' Runs the second sheet of a general measure's data entry, where the user edits proposed load,
' proposed hours, their descriptions, an incentive rate and a bonus category. DoFormDisplay is the
' entry point: it stores the project, sponsor, site and measure IDs, sets the header, fills both
' combo boxes and then calls LoadData to copy the stored record into the controls. Every edit
' handler sets bModified and writes its value back into the shared CurInfo record, which SaveData
' passes to SaveGenMeasure. The Back, Home, Next and Save buttons all save CurInfo before acting,
' and Next first requires CheckRequired to pass.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmGeneral2
	Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
	''' <summary>
	''' Cached single instance handed out by DefInstance; it is replaced whenever it is Nothing or
	''' disposed.
	''' </summary>
	Private Shared m_vb6FormDefInstance As frmGeneral2
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' The getter builds a new form when needed, with m_InitializingDefInstance held True only
	''' while the constructor runs.
	''' </summary>
	Public Shared Property DefInstance() As frmGeneral2
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmGeneral2()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmGeneral2)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	
	'Current IDs.
	Private iCurProjID As Short ' ID of current project.
	Private iCurSponID As Short ' ID of current sponsor.
	Private iCurSiteID As Short ' ID of the current site.
	Private iCurMeasureID As Short ' ID of current measure.
	
	
	''' <summary>
	''' Working copy of the measure's sheet data: LoadGenMeasure fills it, each change handler
	''' updates one field, and SaveGenMeasure writes it out.
	''' </summary>
	Private CurInfo As GeneralMeasure
	
	''' <summary>
	''' Back saves data and position before leaving, but unlike Next it does not check required
	''' fields, so incomplete data is saved and flagged missing.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.BackClicked
        SaveData()
        SavePosition(Me, False)
		
		GotoPrevPage(Me)
	End Sub
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.HelpClicked
        HandleHelpButton(Me, "")
	End Sub
	Private Sub cmdMainPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.HomeClicked
		Call SaveData()
        SavePosition(Me, False)
		GotoMainPage(Me)
	End Sub
	Private Sub cmdNextPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.NextClicked
		
		
		' When required fields fail, the handler returns before anything is saved and the form
		' stays open.
		If Not CheckRequired(Me) Then Exit Sub
		
		Call SaveData()
        SavePosition(Me, False)
		EndMeasure(Me, iCurMeasureID, False)
	End Sub
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.FinishClicked
	End Sub
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.SaveClicked
        Dim CurDB As ADODB.Connection

		' The order matters: CurInfo is saved first, then CopyFromWorkingDB is called with a
		' connection variable set to Nothing, then LoadData refreshes the controls from the stored
		' record.
		Call SaveData()
        CurDB = Nothing
        CopyFromWorkingDB(CurDB)
		Call LoadData()
	End Sub
	
	''' <summary>
	''' The ID arguments are ByRef but are only read and copied into the form's fields.
	''' </summary>
	Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short)
        Dim iMeasureType As GlobalVars.MeasureType
        Dim CalcMethod As GlobalVars.CalcMethod
        Dim iNumSheets As Short
        Dim rsMeasure As ADODB.Recordset

        SpcNavBar1.FinishEnabled = False

        'Set to true upon entry into form so that default incentive rate is updated
        'when the measure or site endusage changes
        bModifiedInit = True

        'Set the values into the form.
        iCurProjID = iProjID
        iCurSponID = iSponID
        iCurSiteID = iSiteID
        iCurMeasureID = iMeasID

        iMeasureType = MeasureType.TYPE_GENERAL
        CalcMethod = CalcMethod.METHOD_MEASURED_SAVINGS
        ' The sheet count comes from the general measure type with the measured-savings method, so
        ' the header reads "Sheet 2 of N".
        iNumSheets = SheetsPerMeasure(iMeasureType, CalcMethod)

        ' When the measure-type lookup returns no row, the header falls back to the
        ' calculation-method name alone.
        rsMeasure = WorkingDatabase.Execute("SELECT Name FROM MeasureType WHERE ID = " & LookupMeasureType(iMeasID))
        If rsMeasure.EOF Then
            'error.
            SetFormHeader(Me, CalcMethodID2Name(CalcMethod.METHOD_GENERAL), "Sheet 2 of " & iNumSheets)
        Else
            SetFormHeader(Me, CalcMethodID2Name(CalcMethod.METHOD_GENERAL) & " - " & rsMeasure.Fields("Name").Value, "Sheet 2 of " & iNumSheets)
        End If

        ' Both combo boxes are filled before LoadData, because LoadData picks their entries by
        ' matching text and the zero-index selections made here would otherwise overwrite the
        ' loaded values in CurInfo.
        LoadBonusCategoryBox()

        'Now load the incentiverate box
        LoadIncentiveRateBox()

        'Load the data from the record set.
        LoadData()

        'Set to false upon exit from form so that default incentive rate is updated
        'when the measure or site endusage changes
        bModifiedInit = False

        'Show the form.
        Visible = True
        Refresh()
        ' In step-by-step mode, a result of OK from ProcessStepByStep advances to the next sheet at
        ' once, with the same required-field check.
        If iEntryMode = DataEntryMode.MODE_STEP Then
            Select Case ProcessStepByStep(Me)
                Case MsgBoxResult.Ok
                    Call cmdNextPage_Click(Me, New System.EventArgs())
            End Select
        End If
	End Sub
	
	Private Sub frmGeneral2_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        PositionForm(Me, False)
	End Sub
    Private Sub Form_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        SavePosition(Me, False)
    End Sub
	
	Private Sub frmGeneral2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        SetFormColors(Me)
        PositionForm(Me, False)
        SetToolTips(Me)
	End Sub
	
	Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
		
		' Only a system close command is intercepted; if HandleQueryUnload returns False, the base
		' WndProc is skipped and the form stays open.
		If m.Msg = WM_SYSCOMMAND And m.WParam.ToInt32 = SC_CLOSE Then ' If this is a system message and the user is closing the form
			If Not CCT2013.HandleQueryUnload(Me) Then ' Don't close form, it's not allowed yet.
				Return
			End If
		End If
		
		MyBase.WndProc(m)
	End Sub
	
	Private Sub LoadData()
        LoadGenMeasure(iCurMeasureID, CurInfo)

        If (CurInfo.LoadType = LoadTypeEnum.CONSTANT) Then
            txtPropLoad.Enabled = True
        Else
            txtPropLoad.Text = "0.0"
            txtPropLoad.Enabled = False
        End If

        ' The units label reads kW for KW loads and therms/hour for every other unit.
        If CurInfo.LoadUnits = LoadUnitEnum.KW Then
            lblPropLoadUnits.Text = "kW"
        Else
            lblPropLoadUnits.Text = "therms/hour"
        End If

        ' Setting these texts fires the TextChanged handlers, so bModified becomes True during
        ' loading as well.
        txtPropLoadDescription.Text = CurInfo.PropLoadDescription
        txtPropLoad.Text = VB6.Format(CurInfo.PropLoadValue, "0.0")

        txtPropHourDescription.Text = CurInfo.PropHourDescription
        txtPropHour.Text = VB6.Format(CurInfo.PropHourValue, "0.0")

        'Incentive Rate Load
        cmbIncentiveRate.SelectedItem = FormatCurrency(CurInfo.IncentiveRate)

        'Measure Bonus Category Load
        cmbBonusCategory.SelectedItem = MeasureBonusCategoryIDToStr(CurInfo.MeasureBonusCategoryID)
	End Sub
	
	Private Sub SaveData()
		' The 2 passed to SaveGenMeasure is this sheet's number.
		SaveGenMeasure(iCurMeasureID, CurInfo, 2)
		
        ' The measure is flagged as missing data whenever GetMissingFields returns any text, and
        ' the flag is cleared otherwise.
        If GetMissingFields(Me) <> "" Then
            SetMissingData(Me.Name, iCurMeasureID, FormType.FORM_MEASURE, True)
        Else
            SetMissingData(Me.Name, iCurMeasureID, FormType.FORM_MEASURE, False)
        End If
	End Sub
	
	Private Sub txtPropHour_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPropHour.TextChanged
		bModified = True
		' Example: clearing the box to "" leaves CurInfo.PropHourValue at its last value rather
		' than setting it to 0.
		If txtPropHour.Text <> "" Then
			' Empty text leaves the last stored hours unchanged. Text that fails SafeMaxDateTime
			' stores 0 and returns focus to the box. Hours and load both go through
			' SafeCDbl.
			If SafeMaxDateTime(DateTimeType.DATETIME_HOUR, txtPropHour.Text) Then
				CurInfo.PropHourValue = SafeCDbl((txtPropHour.Text))
			Else
				CurInfo.PropHourValue = 0
				txtPropHour.Focus()
			End If
		End If
	End Sub
	
    Private Sub txtPropHour_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPropHour.KeyPress
        ' TBDoubleOnly may set KeyAscii to 0, and a zero marks the key handled so it never reaches
        ' the box. The text is passed in parentheses, which gives TBDoubleOnly a copy.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        TBDoubleOnly((txtPropHour.Text), KeyAscii)
        If KeyAscii = 0I Then eventArgs.Handled = True
    End Sub
	
	Private Sub txtPropHourDescription_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPropHourDescription.TextChanged
		bModified = True
		CurInfo.PropHourDescription = SafeCStr((txtPropHourDescription.Text))
	End Sub
	
	Private Sub txtPropLoad_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPropLoad.TextChanged
		bModified = True
		' Unlike the hours box, load text gets no range check; it is converted straight through
		' SafeCDbl.
		CurInfo.PropLoadValue = SafeCDbl((txtPropLoad.Text))
	End Sub
	
    Private Sub txtPropLoad_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPropLoad.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        TBDoubleOnly((txtPropLoad.Text), KeyAscii)
        If KeyAscii = 0I Then eventArgs.Handled = True
    End Sub

	Private Sub txtPropLoadDescription_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPropLoadDescription.TextChanged
		bModified = True
		CurInfo.PropLoadDescription = SafeCStr((txtPropLoadDescription.Text))
	End Sub

    Private Sub LoadIncentiveRateBox()
        Dim dCapRate() As Double
        Dim iMeasCategory As GlobalVars.EndUseType

        'Get a list of the incentive rates for this measure and its end use category.
        'Load the combo box with them.
        Dim tempCapRate As New ArrayList

        ' Gas and new-gas end uses list one rate (the False variant), while every other end use
        ' lists both the False and True variants.
        iMeasCategory = GetEndUseID(iCurMeasureID)
        Select Case iMeasCategory
            Case EndUseType.GAS, EndUseType.GAS_NEW
                tempCapRate.Add(CCT2013.getGenMeasureIncentiveRate(iCurMeasureID, CurInfo.EndUseId, False))
            Case Else
                tempCapRate.Add(CCT2013.getGenMeasureIncentiveRate(iCurMeasureID, CurInfo.EndUseId, False))
                tempCapRate.Add(CCT2013.getGenMeasureIncentiveRate(iCurMeasureID, CurInfo.EndUseId, True))
        End Select
        ' Example: for a non-gas measure the box then holds three entries: the placeholder, the
        ' False rate and the True rate.
        dCapRate = CType(tempCapRate.ToArray(GetType(Double)), Double())

        cmbIncentiveRate.Items.Clear()
        cmbIncentiveRate.Items.Add("---- Select Incentive Category ----")
        'update combo box with the values
        For Each rate As Double In dCapRate
            cmbIncentiveRate.Items.Add(FormatCurrency(rate))
        Next

        'select the zeroeth entry
        Me.cmbIncentiveRate.SelectedIndex = 0

        ' Always show incentive rates
        Me.lblIncentiveRate.Visible = True
        Me.cmbIncentiveRate.Visible = True
    End Sub

    Private Sub LoadBonusCategoryBox()
        ' Load the active bonus categories of the default utility, except category 6.
        Dim iBonusCategories() As Integer
        Dim tmpBonusCategory As New ArrayList
        Dim sTmp As String
        Dim rsBonusCategory As ADODB.Recordset

        Me.cmbBonusCategory.Visible = True
        rsBonusCategory = New ADODB.Recordset
        ' Lists the distinct bonus category IDs marked active for the default utility.
        rsBonusCategory.Open("SELECT DISTINCT MeasureBonusCategory.ID " _
                            & "FROM MeasureBonusCategory, MeasureTypeBonusCategory " _
                            & "WHERE MeasureBonusCategory.ID = MeasureTypeBonusCategory.MeasureBonusCategoryID " _
                            & "AND MeasureTypeBonusCategory.Active=True " _
                            & "AND MeasureTypeBonusCategory.UtilityID=" & SafeCStr(iDefaultUtility), _
                            WorkingDatabase, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        Do Until rsBonusCategory.EOF()
            ' Category 6 is never offered.
            If rsBonusCategory.Fields("ID").Value <> 6 Then
                tmpBonusCategory.Add(rsBonusCategory.Fields("ID").Value)
            End If
            rsBonusCategory.MoveNext()
        Loop
        rsBonusCategory.Close()
        iBonusCategories = CType(tmpBonusCategory.ToArray(GetType(Integer)), Integer())

        cmbBonusCategory.Items.Clear()
        cmbBonusCategory.Items.Add("---- Select Bonus Category ----")
        'update combo box with the values
        For Each sTmp In iBonusCategories
            cmbBonusCategory.Items.Add(MeasureBonusCategoryIDToStr(sTmp))
        Next
        'select the zeroeth entry
        Me.cmbBonusCategory.SelectedIndex = 0

        ' Only show bonus categories for Utility.SDGE.
        Me.lblBonusCategory.Visible = (iDefaultUtility = Utility.SDGE)
        ' The box is filled for every utility, so CurInfo's category is still loaded and saved
        ' when the box is hidden.
        Me.cmbBonusCategory.Visible = (iDefaultUtility = Utility.SDGE)
    End Sub


    Private Sub cmbIncentiveRate_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbIncentiveRate.SelectedIndexChanged
        bModified = True
        ' The rate is parsed back from the currency text shown in the box, so it round-trips
        ' through FormatCurrency.
        CurInfo.IncentiveRate = SafeCDbl(Me.cmbIncentiveRate.Text)
    End Sub

    Private Sub cmbBonusCategory_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbBonusCategory.SelectedIndexChanged
        bModified = True
        ' The shown name is mapped back to an ID with MeasureBonusCategoryStrToID, the reverse of
        ' the mapping used to fill the list.
        CurInfo.MeasureBonusCategoryID = SafeCInt(MeasureBonusCategoryStrToID(Me.cmbBonusCategory.Text))
    End Sub
End Class
