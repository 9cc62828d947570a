' Shows and stores the comprehensive-bonus summary for one project: how the project's measure
' incentives split across bonus categories and whether the project qualifies for the bonus.
' LoadData computes each category's share of the total incentive, sets the checkboxes and currency
' labels, and counts the categories holding at least 10%. SaveData writes flags from that state to
' the BonusSummary row, then UpdateComprehensiveBonus writes the bonus amount to the Project row.
' LoadData must run before SaveData, because SaveData and the bonus calculation read the
' percentages, numBonusCategories and totalIncentive that LoadData leaves in the fields.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports ADODB
Imports Engage_API_UserControls.EngageControls.Prompt
Partial Friend Class BonusSummary
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Friend WithEvents pnlSDGE As System.Windows.Forms.Panel
	Friend WithEvents pnlPGE As System.Windows.Forms.Panel
	Public WithEvents lblPGEProcessOther As System.Windows.Forms.Label
	Friend WithEvents chkPGEYes As System.Windows.Forms.CheckBox
	Public WithEvents lblPGEControls As System.Windows.Forms.Label
	Public WithEvents lblPGEProcessPumping As System.Windows.Forms.Label
	Public WithEvents lblPGEProcessHeatRecovery As System.Windows.Forms.Label
	Public WithEvents lblPGEProcessedCompAir As System.Windows.Forms.Label
	Public WithEvents lblPGEBuildingEnvelope As System.Windows.Forms.Label
	Public WithEvents lblPGERefrigeration As System.Windows.Forms.Label
	Public WithEvents lblPGELighting As System.Windows.Forms.Label
	Public Sub New()
		MyBase.New()
		' Default-instance bookkeeping: an instance made by DefInstance registers itself;
		' otherwise only the first instance of the start-up form does.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' Any exception from the entry-point lookup is swallowed, so the form is still
				' built but is not registered as the default instance.
				Try 
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Designer components are freed only on an explicit Dispose, not from the finalizer path.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblSheetID As System.Windows.Forms.Label
    Public WithEvents lblSubmitLevel As System.Windows.Forms.Label
    Public WithEvents lblProjSponsor As System.Windows.Forms.Label
    Public WithEvents lblProjName As System.Windows.Forms.Label
    Public WithEvents lblFormTitle As System.Windows.Forms.Label
    Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Friend WithEvents SpcNavBar1 As SPCControls.SPCNavBar
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ckBSmartControls As System.Windows.Forms.CheckBox
    Friend WithEvents ckASmartControls As System.Windows.Forms.CheckBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ckBRefrigeration As System.Windows.Forms.CheckBox
    Friend WithEvents ckBProcess As System.Windows.Forms.CheckBox
    Friend WithEvents ckARefrigeration As System.Windows.Forms.CheckBox
    Friend WithEvents ckAProcess As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ckBHVAC As System.Windows.Forms.CheckBox
    Friend WithEvents ckBLighting As System.Windows.Forms.CheckBox
    Friend WithEvents ckAHVAC As System.Windows.Forms.CheckBox
    Friend WithEvents ckALighting As System.Windows.Forms.CheckBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblInputHeader As System.Windows.Forms.Label
    Public WithEvents Lighting As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
#End Region
    ''' <summary>
    ''' Shared default instance handed out by DefInstance, plus a flag that tells the constructor it
    ''' is being built for that property.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As BonusSummary
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Project ID used as the key for both the BonusSummary and Project queries; RecalcSavings and
    ''' DoFormDisplay set it from their arguments.
    ''' </summary>
    Private iCurProjID As Short
    Private iCurSponID As Short
    Private iCurSiteID As Short
    Private iCurMeasureID As Short

    ''' <summary>
    ''' Count of categories whose share is at least 0.1; it is rebuilt by LoadData and read by
    ''' UpdateComprehensiveBonus.
    ''' </summary>
    Private numBonusCategories As Integer = 0
    ''' <summary>
    ''' Share of total incentive per bonus category, indexed 1 to 20 by MeasureBonusCategoryID.
    ''' Element 0 is never read. LoadData replaces the whole array.
    ''' </summary>
    Private percentages(20) As Double

    ''' <summary>
    ''' Sum of all category incentives from the last GetBonusCategoryPercentages call; the bonus is
    ''' figured from it.
    ''' </summary>
    Private totalIncentive As Double = 0.0
    Private bLoading As Boolean
    ''' <summary>
    ''' Measure IDs of the current project, filled by LoadProjMeasures; the loops read them from
    ''' index 1 upward.
    ''' </summary>
    Private iMeasIDs() As Short

	Public Shared Property DefInstance() As BonusSummary
		Get
			' A new form is built lazily, and again after the previous one has been disposed, with
			' the flag set so the constructor stores it.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New BonusSummary()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As BonusSummary)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	''' <summary>
	''' Loads the project's bonus data into the controls and shows the form, with only the panel for
	''' the default utility visible.
	''' </summary>
	Public Sub DoFormDisplay(ByRef iProjID As Short)
		Dim sMsg As String

		iCurProjID = iProjID

		sMsg = "Bonus Summary"
		SetFormHeader(Me, sMsg, "")

		SpcNavBar1.FinishEnabled = False

		iCurProjID = iProjID

		' bLoading is raised around LoadData so that handlers firing from checkbox changes can
		' tell the changes come from code.
		bLoading = True

		LoadData()

		' Only the SDGE and PGE panels are switched here; for any other utility value both keep
		' their designer visibility.
		If iDefaultUtility = Utility.SDGE Then
			pnlSDGE.Visible = True
			pnlPGE.Visible = False
		ElseIf iDefaultUtility = Utility.PGE Then
			pnlSDGE.Visible = False
			pnlPGE.Visible = True
		End If

		bLoading = False

		' Clears the shared modified flag, so the values just loaded are not treated as user
		' edits.
		bModifiedInit = False

		Me.Visible = True

		Me.Refresh()
	End Sub

	''' <summary>
	''' Recomputes and saves the bonus data without showing the form. LoadData runs first so
	''' SaveData writes fresh values. Only the project ID argument is used here.
	''' </summary>
	Public Sub RecalcSavings(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short, ByRef bUnload As Boolean)
		iCurProjID = iProjID
		LoadData()
		SaveData()
		If bUnload = True Then
			Me.Close()
		End If
	End Sub

	''' <summary>
	''' Upserts the project's BonusSummary row. Each "A" flag is set when a category has any
	''' positive share, and each "B" flag when the share is at least 0.1. For example, a share of
	''' 0.05 sets isALighting but not isBLighting.
	''' </summary>
	Private Sub SaveData()
		Dim rs As New ADODB.Recordset
		Dim sSQL As String

		sSQL = "SELECT * FROM BonusSummary WHERE ID =" & iCurProjID
		' The pessimistic dynamic cursor lets the row be edited in place, or added when the query
		' returns nothing.
		rs.Open(sSQL, WorkingDatabase, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
		If rs.EOF Then
			rs.AddNew()
			rs.Fields("ID").Value = iCurProjID
		End If

		rs.Fields("isOneProject").Value = True
		rs.Fields("isALighting").Value = percentages(1) > 0
		rs.Fields("isABldgEnvelope").Value = percentages(2) > 0
		rs.Fields("isAProcess").Value = percentages(3) > 0
		rs.Fields("isARefrigeration").Value = percentages(4) > 0
		rs.Fields("isASmartControls").Value = percentages(5) > 0
		rs.Fields("isAHVAC").Value = percentages(7) > 0
		rs.Fields("isARCx").Value = percentages(8) > 0
		rs.Fields("isADR").Value = percentages(9) > 0
		rs.Fields("isAHotWater").Value = percentages(10) > 0
		rs.Fields("isAHeatRecovery").Value = percentages(11) > 0
		rs.Fields("isAProcessHeating").Value = percentages(12) > 0

		rs.Fields("isAHVACVentilation").Value = percentages(13) > 0
		rs.Fields("isAHVACCooling").Value = percentages(14) > 0
		rs.Fields("isAHVACHeating").Value = percentages(15) > 0
		rs.Fields("isAControls").Value = percentages(16) > 0
		rs.Fields("isAProcessCompressedAir").Value = percentages(17) > 0
		rs.Fields("isAProcessPumping").Value = percentages(18) > 0
		rs.Fields("isAProcessOther").Value = percentages(19) > 0
		rs.Fields("isAProcessHeatRecovery").Value = percentages(20) > 0


		rs.Fields("isBLighting").Value = percentages(1) >= 0.1
		rs.Fields("isBBldgEnvelope").Value = percentages(2) >= 0.1
		rs.Fields("isBProcess").Value = percentages(3) >= 0.1
		rs.Fields("isBRefrigeration").Value = percentages(4) >= 0.1
		rs.Fields("isBSmartControls").Value = percentages(5) >= 0.1
		rs.Fields("isBHVAC").Value = percentages(7) >= 0.1
		rs.Fields("isBRCx").Value = percentages(8) >= 0.1
		rs.Fields("isBDR").Value = percentages(9) >= 0.1
		rs.Fields("isBHotWater").Value = percentages(10) >= 0.1
		rs.Fields("isBHeatRecovery").Value = percentages(11) >= 0.1
		rs.Fields("isBProcessHeating").Value = percentages(12) >= 0.1

		rs.Fields("isBHVACVentilation").Value = percentages(13) >= 0.1
		rs.Fields("isBHVACCooling").Value = percentages(14) >= 0.1
		rs.Fields("isBHVACHeating").Value = percentages(15) >= 0.1
		rs.Fields("isBControls").Value = percentages(16) >= 0.1
		rs.Fields("isBProcessCompressedAir").Value = percentages(17) >= 0.1
		rs.Fields("isBProcessPumping").Value = percentages(18) >= 0.1
		rs.Fields("isBProcessOther").Value = percentages(19) >= 0.1
		rs.Fields("isBProcessHeatRecovery").Value = percentages(20) >= 0.1

		' Takes the qualify checkbox of the panel that matches the utility. LoadData sets both
		' checkboxes to the same computed value, so they differ only if the user changed one.
		rs.Fields("isMeetCriteria").Value = IIf(iDefaultUtility = Utility.PGE, chkPGEYes.Checked, ckYes.Checked)
		rs.Update()
		rs.Close()

		' The bonus amount is refreshed after every save, using the category count from the last
		' LoadData.
		UpdateComprehensiveBonus()


	End Sub

	''' <summary>
	''' Rebuilds every displayed value from the database. GetBonusCategoryPercentages must run
	''' before GetBonusCategoryIncentives, because it assigns each measure's bonus category and sets
	''' totalIncentive.
	''' </summary>
	Private Sub LoadData()
		Dim bonusIncentives() As Double

		DatabaseFuncs.LoadProjMeasures(iCurProjID, iMeasIDs)

		' Example: category incentives of 6000 (lighting, 1), 3000 (HVAC, 7) and 1000 (process
		' heating, 12) give a total of 10000 and shares 0.6, 0.3 and 0.1.
		percentages = GetBonusCategoryPercentages

		ckALighting.Checked = percentages(1) > 0
		ckABldgEnvelope.Checked = percentages(2) > 0
		ckAProcess.Checked = percentages(3) > 0
		ckARefrigeration.Checked = percentages(4) > 0
		ckASmartControls.Checked = percentages(5) > 0
		ckAHVAC.Checked = percentages(7) > 0
		ckARCx.Checked = percentages(8) > 0
		ckADR.Checked = percentages(9) > 0
		ckAHotWater.Checked = percentages(10) > 0
		ckAHeatRecovery.Checked = percentages(11) > 0
		ckAProcessHeating.Checked = percentages(12) > 0

		' The PGE panel shows a different set of categories: 1, 2 and 4 plus 13 to 20, while the
		' SDGE panel shows 1 to 5 and 7 to 12.
		chkPGEALighting.Checked = percentages(1) > 0
		chkPGEABldgEnvelope.Checked = percentages(2) > 0
		chkPGEARefrigeration.Checked = percentages(4) > 0
		chkPGEAHVACVent.Checked = percentages(13) > 0
		chkPGEAHVACCooling.Checked = percentages(14) > 0
		chkPGEAHVACHeating.Checked = percentages(15) > 0
		chkPGEAControls.Checked = percentages(16) > 0
		chkPGEAProcessCompAir.Checked = percentages(17) > 0
		chkPGEAProcessPumping.Checked = percentages(18) > 0
		chkPGEAProcessOther.Checked = percentages(19) > 0
		chkPGEAProcessHeatRecov.Checked = percentages(20) > 0

		ckBLighting.Checked = percentages(1) >= 0.1
		ckBBldgEnvelope.Checked = percentages(2) >= 0.1
		ckBProcess.Checked = percentages(3) >= 0.1
		ckBRefrigeration.Checked = percentages(4) >= 0.1
		ckBSmartControls.Checked = percentages(5) >= 0.1
		ckBHVAC.Checked = percentages(7) >= 0.1
		ckBRCx.Checked = percentages(8) >= 0.1
		ckBDR.Checked = percentages(9) >= 0.1
		ckBHotWater.Checked = percentages(10) >= 0.1
		ckBHeatRecovery.Checked = percentages(11) >= 0.1
		ckBProcessHeating.Checked = percentages(12) >= 0.1

		chkPGEBLighting.Checked = percentages(1) >= 0.1
		chkPGEBBldgEnvelope.Checked = percentages(2) >= 0.1
		chkPGEBRefrigeration.Checked = percentages(4) >= 0.1
		chkPGEBHVACVent.Checked = percentages(13) >= 0.1
		chkPGEBHVACCooling.Checked = percentages(14) >= 0.1
		chkPGEBHVACHeating.Checked = percentages(15) >= 0.1
		chkPGEBControls.Checked = percentages(16) >= 0.1
		chkPGEBProcessCompAir.Checked = percentages(17) >= 0.1
		chkPGEBProcessPumping.Checked = percentages(18) >= 0.1
		chkPGEBProcessOther.Checked = percentages(19) >= 0.1
		chkPGEBProcessHeatRecov.Checked = percentages(20) >= 0.1

		bonusIncentives = GetBonusCategoryIncentives()

		' The labels show absolute dollar amounts per category, formatted with the current
		' culture's currency settings.
		lblLighting.Text = " " & FormatCurrency(bonusIncentives(1))
		lblBldgEnvelope.Text = " " & FormatCurrency(bonusIncentives(2))
		lblProcess.Text = " " & FormatCurrency(bonusIncentives(3))
		lblRefrigeration.Text = " " & FormatCurrency(bonusIncentives(4))
		lblSmartControls.Text = " " & FormatCurrency(bonusIncentives(5))
		lblHVAC.Text = " " & FormatCurrency(bonusIncentives(7))
		lblRCx.Text = " " & FormatCurrency(bonusIncentives(8))
		lblDR.Text = " " & FormatCurrency(bonusIncentives(9))
		lblHotWater.Text = " " & FormatCurrency(bonusIncentives(10))
		lblHeatRecovery.Text = " " & FormatCurrency(bonusIncentives(11))
		lblProcessHeating.Text = " " & FormatCurrency(bonusIncentives(12))

		lblPGELighting.Text = " " & FormatCurrency(bonusIncentives(1))
		lblPGEBuildingEnvelope.Text = " " & FormatCurrency(bonusIncentives(2))
		lblPGERefrigeration.Text = " " & FormatCurrency(bonusIncentives(4))
		lblPGEHVACVentilation.Text = " " & FormatCurrency(bonusIncentives(13))
		lblPGEHVACCooling.Text = " " & FormatCurrency(bonusIncentives(14))
		lblPGEHVACHeating.Text = " " & FormatCurrency(bonusIncentives(15))
		lblPGEControls.Text = " " & FormatCurrency(bonusIncentives(16))
		lblPGEProcessedCompAir.Text = " " & FormatCurrency(bonusIncentives(17))
		lblPGEProcessPumping.Text = " " & FormatCurrency(bonusIncentives(18))
		lblPGEProcessOther.Text = " " & FormatCurrency(bonusIncentives(19))
		lblPGEProcessHeatRecovery.Text = " " & FormatCurrency(bonusIncentives(20))

		' Counts every category from 1 to 20 except 6 whose share is at least 0.1, covering both
		' panels' category sets.
		numBonusCategories = 0
		If percentages(1) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(2) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(3) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(4) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(5) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(7) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(8) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(9) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(10) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(11) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(12) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If

		If percentages(13) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(14) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(15) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(16) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(17) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(18) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(19) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If
		If percentages(20) >= 0.1 Then
			numBonusCategories = numBonusCategories + 1
		End If

		' The project qualifies when three or more categories reach 10%. The shares 0.6, 0.3 and
		' 0.1 in the earlier example give a count of 3, so both Yes boxes are checked.
		ckYes.Checked = numBonusCategories >= 3
		chkPGEYes.Checked = numBonusCategories >= 3

	End Sub

	''' <summary>
	''' Writes the comprehensive bonus to the Project row: 20% of totalIncentive, capped at 25000,
	''' when the project year test passes and at least three categories qualify; otherwise 0.
	''' </summary>
	Private Sub UpdateComprehensiveBonus()
		Dim bonus As Double
		Dim bonusMax As Double
		Dim rs As adodb.Recordset
		Dim sSql As String

		bonus = 0
		bonusMax = 25000

		' When iProjectYear fails this test the bonus stays 0, whatever the category count.
		If iProjectYear >= 2013 Then
			If numBonusCategories >= 3 Then
				' Example: a totalIncentive of 10000 gives 2000, and 200000 gives 40000, which is
				' capped to 25000.
				bonus = totalIncentive * 0.2
				If bonus > bonusMax Then
					bonus = bonusMax
				End If
			Else
				bonus = 0
			End If
		End If

		sSql = "SELECT * FROM Project WHERE ID =" & iCurProjID
		rs = New ADODB.Recordset
		rs.Open(sSql, WorkingDatabase, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
		If Not rs.EOF Then
			rs.Fields("ComprehensiveBonus").Value = bonus
		End If
		'Isn't a new project record so don't neeed to fiil required fields
		rs.Update()
		rs.Close()

	End Sub

	''' <summary>
	''' Sums each measure's Incentive and DEERIncentive per bonus category, stores the grand total
	''' in totalIncentive, and returns each category's fraction of that total.
	''' </summary>
	Private Function GetBonusCategoryPercentages() As Double()
		Dim categoryIncentives(20) As Double
		Dim categoryShares(20) As Double
		Dim bonusIncentive As Double
		Dim j As Short
		Dim i As Integer
		Dim sTable As String
		Dim sField As String
		Dim sCriteria As String

		bonusIncentive = 0
		' totalIncentive is reset here, so it reflects only this call's sums.
		totalIncentive = 0
		For	Each categoryIncentive As Double in categoryIncentives
			categoryIncentive = 0
		Next 

		For i = 1 To categoryIncentives.GetUpperBound(0)
			bonusIncentive = 0
			For j = 1 To UBound(iMeasIDs)
				' The measure's bonus category is assigned before the lookups that filter on
				' MeasureBonusCategoryID. This runs once per category for every measure, so a
				' measure is processed 20 times.
				Call SetMeasureBonusCategory(iMeasIDs(j))
				sTable = "Measure"
				sField = "Incentive"
				sCriteria = "ID = " & iMeasIDs(j) & "And MeasureBonusCategoryID = " & i
				' The Incentive and DEERIncentive of a measure count toward category i only when
				' its MeasureBonusCategoryID equals i.
				bonusIncentive = bonusIncentive + LookupFloatField(sField, sTable, sCriteria, 0, Working2013)
				sTable = "Measure"
				sField = "DEERIncentive"
				sCriteria = "ID = " & iMeasIDs(j) & "And MeasureBonusCategoryID = " & i
				bonusIncentive = bonusIncentive + LookupFloatField(sField, sTable, sCriteria, 0, Working2013)
			Next j
			categoryIncentives(i) = bonusIncentive
			totalIncentive = totalIncentive + bonusIncentive
		Next i

		For i = 1 To categoryShares.GetUpperBound(0)
			' IIf evaluates both branches, so the division runs even for a zero category. With
			' Double that gives NaN rather than an error, and the 0 branch is still returned.
			categoryShares(i) = IIf(categoryIncentives(i) > 0, categoryIncentives(i) / totalIncentive, 0)
		Next i

		GetBonusCategoryPercentages = categoryShares
	End Function

	''' <summary>
	''' Returns the same per-category sums as GetBonusCategoryPercentages, as dollar amounts. It
	''' neither reassigns categories nor touches totalIncentive, so it depends on an earlier
	''' percentages call.
	''' </summary>
	Private Function GetBonusCategoryIncentives() As Double()
		Dim bonusIncentives(20) As Double
		Dim bonusIncentive As Double
		Dim j As Short
		Dim i As Integer
		Dim sTable As String
		Dim sField As String
		Dim sCriteria As String

		bonusIncentive = 0
		For	Each defaultIncentive As Double in bonusIncentives
			defaultIncentive = 0
		Next 

		For i = 1 To bonusIncentives.GetUpperBound(0)
			bonusIncentive = 0
			For j = 1 To UBound(iMeasIDs)
				sTable = "Measure"
				sField = "Incentive"
				sCriteria = "ID = " & iMeasIDs(j) & "And MeasureBonusCategoryID = " & i
				bonusIncentive = bonusIncentive + LookupFloatField(sField, sTable, sCriteria, 0, Working2013)
				sTable = "Measure"
				sField = "DEERIncentive"
				sCriteria = "ID = " & iMeasIDs(j) & "And MeasureBonusCategoryID = " & i
				bonusIncentive = bonusIncentive + LookupFloatField(sField, sTable, sCriteria, 0, Working2013)
			Next j
			bonusIncentives(i) = bonusIncentive
		Next i

		GetBonusCategoryIncentives = bonusIncentives
	End Function

	''' <summary>
	''' The Back button saves the data and the window position before leaving, so the page is
	''' written whenever the user navigates away.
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
		SaveData()
		SavePosition(Me, False)
		GotoMainPage(Me)
	End Sub


	''' <summary>
	''' Next saves the same way and then goes to the previous page, the same target as Back.
	''' </summary>
	Private Sub cmdNextPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.NextClicked
		SaveData()
		SavePosition(Me, False)
		GotoPrevPage(Me)
	End Sub

	''' <summary>
	''' Saves to the working database, copies it with CopyFromWorkingDB, then reloads so the
	''' displayed values match what was stored.
	''' </summary>
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.SaveClicked
		SaveData()
		CopyFromWorkingDB(Nothing)
		LoadData()

	End Sub


	''' <summary>
	''' The form is repositioned on every activation, and its position is saved whenever it loses
	''' focus.
	''' </summary>
	Private Sub Form_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		PositionForm(Me, False)
	End Sub

	Private Sub Form_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
		SavePosition(Me, False)
	End Sub

	Private Sub Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		SetFormColors(Me)

		PositionForm(Me, False)
		SetToolTips(Me)
	End Sub

	''' <summary>
	''' Catches the system-menu or title-bar close command. When HandleQueryUnload returns False,
	''' the message is dropped so the window stays open.
	''' </summary>
	Protected Overrides Sub WndProc(ByRef m As Message)

		Const WM_SYSCOMMAND As Integer = &H112
		Const SC_CLOSE As Integer = &HF060&

		' WM_SYSCOMMAND and SC_CLOSE are the standard Windows message and command values for a
		' close request.
		If m.Msg = WM_SYSCOMMAND And _
		(m.WParam.ToInt32() = SC_CLOSE) Then
			If Not HandleQueryUnload(Me) Then
				Exit Sub
			End If
		End If

		MyBase.WndProc(m)

	End Sub


	''' <summary>
	''' Always returns True; no input on this form is checked.
	''' </summary>
	Protected Function ValidateInputs() As Boolean
		Dim Success As Boolean = True
		ValidateInputs = Success
	End Function

End Class
