' Provides the data-entry form for sheet 1A of a pumping-system measure. It binds the site's
' fluid, flow, head and pressure fields, and a six-row flow/suction-lift grid, to controls. It
' validates those values, draws a system curve chart, saves, and hands control to the next form.
' LoadData creates the measure through the PumpSysMeasure setter, which unbinds the controls,
' rebuilds the grid table and rebinds them. Next and View Plot save, unbind and set m_MeasureInfo
' to Nothing, so the Activated handler reloads from the database when the form is shown again.
Imports SPCApp.TextFormatting
Imports SPCControls
Imports Engage_API_DataControls.ResultsSupportControls
Imports System.Windows.Forms.DataVisualization.Charting
Imports Engage_API.GenDefinitions
Imports System.IO
Imports System.Drawing.printing
Imports SPCArrayDecl.SPC_MeasureArrayDecl

Public Class PumpSystem1a

#Region "Member Variables"

  ''' <summary>
  ''' These IDs are set once in DoFormDisplay and reused for every reload, save and hand-off to the
  ''' following forms.
  ''' </summary>
  Private iCurProjID As Short
  Private iCurSponID As Short
  Private iCurSiteID As Short
  Private iCurMeasureID As Short

  ''' <summary>
  ''' Becomes Nothing after leaving through Next or View Plot; PumpSystem1a_Activated treats Nothing
  ''' as the signal to reload.
  ''' </summary>
  Private m_MeasureInfo As PumpSystemMeasure
  ''' <summary>
  ''' Site of the current measure; bindings, grid edits, validation and the chart all read and write
  ''' this one object.
  ''' </summary>
  Private m_SiteInfo As PumpSystemSite

  ''' <summary>
  ''' Rebuilt whenever a measure is assigned, so the grid always reflects the current site object.
  ''' </summary>
  Private m_SuctionLiftTable As PSSuctionLiftTable
  Private iInstType As GlobalVars.InstallType

#End Region

#Region "Properties, I/O Procedures, and Validation Procedures"

  Private Property PumpSysMeasure() As PumpSystemMeasure
    Get
      Return m_MeasureInfo
    End Get
    Set(ByVal Value As PumpSystemMeasure)
      ' Assigning Nothing only stores it and leaves existing bindings in place.
      m_MeasureInfo = Value
      If m_MeasureInfo IsNot Nothing Then
        m_SiteInfo = m_MeasureInfo.Site
        ' Unbinding before rebinding is required because WinForms throws when a second binding is
        ' added for the same control property.
        UnbindControls()
        m_SuctionLiftTable = New PSSuctionLiftTable(m_SiteInfo)
        RebindControls()
      End If
    End Set
  End Property

  ''' <summary>
  ''' The parameters are ByRef but only read.
  ''' </summary>
  Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short)
    SpcNavBar1.FinishEnabled = False

    ' The flag stays True while LoadData and UpdateControls fill the controls, and is reset once
    ' loading is done.
    GlobalVars.bModifiedInit = True

    iCurProjID = iProjID
    iCurSponID = iSponID
    iCurSiteID = iSiteID
    iCurMeasureID = iMeasID
    iInstType = DatabaseFuncs.LookupMeasureInstallType(iCurMeasureID)

    Utils.SetFormHeader(Me, DatabaseFuncs.MeasureTypeIDToStr(MeasureType.TYPE_PUMPING_SYSTEM), "Sheet 1A")
    lblSiteName.Text = DatabaseFuncs.LookupStringField("Name", "Site", "ID=" & iCurSiteID, "", Nothing)
    lblMeasureName.Text = DatabaseFuncs.LookupStringField("Name", "Measure", "ID=" & iCurMeasureID, "", Nothing)

    Me.Visible = True

    LoadData()
    UpdateControls()

    GlobalVars.bModifiedInit = False


    ' The style's MappingName must equal the table's TableName (PSVariableSuctionLift), or the
    ' DataGrid ignores the style.
    Dim G As DataGridTableStyle, c As DataGridColoredTextBoxColumn

    G = New DataGridTableStyle
    G.MappingName = "PSVariableSuctionLift"
    G.HeaderBackColor = DataGrid1.HeaderBackColor
    G.HeaderFont = DataGrid1.HeaderFont
    G.HeaderForeColor = DataGrid1.HeaderForeColor

    ' Width 0 hides the row key that OnColumnChanged uses. ReadOnly also makes
    ' DataGridColoredTextBoxColumn paint it without the gradient.
    c = New DataGridColoredTextBoxColumn
    c.MappingName = "Index"
    c.HeaderText = "Index"
    c.Width = 0
    c.ReadOnly = True
    G.GridColumnStyles.Add(c)

    c = New DataGridColoredTextBoxColumn
    c.MappingName = "Flow"
    c.HeaderText = "Flow"
    c.Width = 80
    G.GridColumnStyles.Add(c)

    c = New DataGridColoredTextBoxColumn
    c.MappingName = "SuctionLift"
    c.HeaderText = "Suction Lift"
    c.Width = 100
    G.GridColumnStyles.Add(c)

    DataGrid1.TableStyles.Clear()
    DataGrid1.TableStyles.Add(G)

    ' Setting Checked to its existing value raises no CheckedChanged. This deferred call therefore
    ' syncs the panel, the grid and IsVariableSuctionLift with the checkbox after the form has
    ' finished showing.
    Me.BeginInvoke(New EventHandler(AddressOf ChkSuctionLiftVaries_CheckedChanged))

    ' In step-by-step mode an OK result advances as if Next were clicked, so the same validation
    ' runs.
    If GlobalVars.iEntryMode = GlobalVars.DataEntryMode.MODE_STEP Then
      If InputBoxFuncs.ProcessStepByStep(Me) = MsgBoxResult.Ok Then
        Me.cmdNextPage_Click(Me, New System.EventArgs())
      End If
    End If
  End Sub

  ''' <summary>
  ''' Positive-displacement systems show only supply pressure; other types show the head fields,
  ''' variable lift and the plot button. Validation follows this visibility.
  ''' </summary>
  Private Sub UpdateControls()
    Dim bIsPSPD As Boolean = (m_SiteInfo.PumpSystemType = PumpSystemSite.PumpingSystemTypes.POSITIVE_DISPLACEMENT)

    lblSupplyPressure.Visible = bIsPSPD
    txtSupplyPressure.Visible = bIsPSPD
    lblTotalDevelopedHead.Visible = Not bIsPSPD
    txtTotalDevHead.Visible = Not bIsPSPD
    lblStaticHead.Visible = Not bIsPSPD
    txtStaticHead.Visible = Not bIsPSPD
    ChkSuctionLiftVaries.Enabled = Not bIsPSPD
    cmdViewPlot.Visible = Not bIsPSPD

    ' If this changes the value, CheckedChanged fires and writes the same value back to the site.
    ChkSuctionLiftVaries.Checked = m_SiteInfo.IsVariableSuctionLift
  End Sub

  Private Sub RebindControls(Optional ByVal CurDayType As Integer = -1)
    If m_MeasureInfo IsNot Nothing Then
      txtFluidTemp.DataBindings.Add(New FormattedBinding("Text", m_SiteInfo, "FluidTemp", "0.0"))
      txtFluidSpecificGravity.DataBindings.Add("Text", m_SiteInfo, "FluidSpecificGravity")
      txtFlow.DataBindings.Add("Text", m_SiteInfo, "Flow")
      txtTotalDevHead.DataBindings.Add("Text", m_SiteInfo, "TotalDevelopedHead")
      txtStaticHead.DataBindings.Add("Text", m_SiteInfo, "StaticHead")
      txtSupplyPressure.DataBindings.Add("Text", m_SiteInfo, "SupplyPressure")

      DataGrid1.DataSource = m_SuctionLiftTable
      ' For a DataTable source, the CurrencyManager's list is a DataView. Turning off AllowNew and
      ' AllowDelete keeps the grid at exactly six rows.
      Dim CurrencyManager1 As CurrencyManager = CType(BindingContext(DataGrid1.DataSource, DataGrid1.DataMember), CurrencyManager)
      Dim T As DataView = CType(CurrencyManager1.List, DataView)

      T.AllowNew = False
      T.AllowDelete = False

      ChkSuctionLiftVaries.Checked = m_SiteInfo.IsVariableSuctionLift
    End If
  End Sub

  Private Sub UnbindControls()
    ' Only direct children and pnlVariableLift's children are cleared; controls nested in other
    ' containers keep their bindings.
    For Each aControl As Control In Me.Controls
      aControl.DataBindings.Clear()
    Next
    For Each aControl As Control In pnlVariableLift.Controls
      aControl.DataBindings.Clear()
    Next

  End Sub

  ''' <summary>
  ''' Collects non-blocking warnings as comma-prefixed entries and lets the user continue. Returns
  ''' True when there are none or the user answers Yes.
  ''' </summary>
  Private Function CheckFields() As Boolean
    Dim bHasControl As Boolean, bSuccess As Boolean

    Dim aControls() As Object = New Object() {Me.txtFluidTemp, Me.txtFluidSpecificGravity, Me.txtFlow, Me.txtTotalDevHead, Me.txtStaticHead, Me.txtSupplyPressure}
    Dim aControlNames() As String = New String() {"Fluid Temperature", "Fluid Specific Gravity", "Flow (gpm)", "Total Developed Head (ft.)", "Static Head (ft.)", "Pump Discharge Pressure (psig)"}
    Dim iIndex As Integer, msgTot As String
    Dim Msg As String
    Dim MsgEnd As String
    Dim bFound As Boolean
    Dim Count As Integer, i As Integer

    msgTot = ""

    For iIndex = LBound(aControls) To UBound(aControls)
      Dim Ctrl As Control = CType(aControls(iIndex), Control)
      ' A field is checked only if it, and its parent, are visible and it is enabled, so the
      ' hidden head or pressure fields are skipped.
      bHasControl = Ctrl.Parent.Visible And Ctrl.Enabled And Ctrl.Visible
      If bHasControl And Utils.IsControlEmpty(Ctrl) Then
        msgTot = msgTot & "," & aControlNames(iIndex) & "; Blank Field"
      End If
    Next iIndex

    If m_SiteInfo.FluidTemp < 32 OrElse m_SiteInfo.FluidTemp > 200 Then
      msgTot = msgTot & ",Fluid Temperature; " & "Range from 32°F to 200°F."
    End If

    If m_SiteInfo.FluidSpecificGravity < 0.5 OrElse m_SiteInfo.FluidSpecificGravity > 1.5 Then
        msgTot = msgTot & ",Fluid Specific Gravity; " & "Range from 0.5 to 1.5."
    End If

    If ChkSuctionLiftVaries.Checked Then

      bFound = False
      Count = 0

      ' Counts the rows out of six where both flow and suction lift are zero. CheckFatal runs
      ' first and rejects a count of 5 or more, so this warning appears only when exactly two rows
      ' are filled (count 4).
      For i = 0 To 5
        If m_SiteInfo(i) = 0 And m_SiteInfo.VariableSuctionLift(i) = 0 Then
          Count = Count + 1
        End If
      Next

      If Count >= 4 Then
        msgTot = msgTot & ", Variable Suction Lift; Has two sets of Flow and Suction Lift values."
      End If

    End If

    If msgTot <> "" Then
      Msg = "The following warning(s) were found:"
      MsgEnd = vbNewLine & "Would you like to continue anyway?"
      ' Mid drops the leading comma, and Replace puts each entry on its own tab-indented line.
      msgTot = Mid(msgTot, 2)
      msgTot = vbNewLine & vbTab & Replace(msgTot, ",", vbNewLine & vbTab)
      Dim ret As MsgBoxResult = MsgBox(Msg & msgTot & MsgEnd, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "CCT2013")
      bSuccess = (ret = MsgBoxResult.Yes)
    Else
      bSuccess = True
    End If
    Return bSuccess

  End Function

  ''' <summary>
  ''' Shows the first blocking error, focuses a field and returns False. The order is flow,
  ''' developed head, supply pressure, static head, developed head against static head, then
  ''' suction-lift rows.
  ''' </summary>
  Private Function CheckFatal() As Boolean
    Dim bSuccess As Boolean
    Dim Msg As String

    If m_SiteInfo.Flow <= 0 Then
      Msg = "Flow must be greater than zero."
      MsgBox(Msg, MsgBoxStyle.Critical, "CCT2013")
      txtFlow.Focus()
      bSuccess = False
    ElseIf txtTotalDevHead.Visible AndAlso m_SiteInfo.TotalDevelopedHead <= 0 Then
      Msg = "Total Developed Head must be greater than zero."
      MsgBox(Msg, MsgBoxStyle.Critical, "CCT2013")
      txtTotalDevHead.Focus()
      bSuccess = False
    Else
      If txtSupplyPressure.Visible Then
        Dim MaxSupplyPressure As Integer

        ' UpdateControls shows supply pressure only for positive displacement, so whenever this
        ' check runs the 2000 psig limit applies. For example, 1500 passes and 0 fails.
        MaxSupplyPressure = 500
        If m_SiteInfo.PumpSystemType = PumpSystemSite.PumpingSystemTypes.POSITIVE_DISPLACEMENT Then
          MaxSupplyPressure = 2000
        End If

        If m_SiteInfo.SupplyPressure <= 0 OrElse m_SiteInfo.SupplyPressure > MaxSupplyPressure Then
          Msg = "Supply Pressure must be greater than 0 and less than or equal to " & MaxSupplyPressure & " psig."
          MsgBox(Msg, MsgBoxStyle.Critical, "CCT2013")
          txtSupplyPressure.Focus()
          bSuccess = False
          Return bSuccess
        End If
      End If

      If txtStaticHead.Visible AndAlso m_SiteInfo.StaticHead < 0 Then
        Msg = "Static Head must be equal or greater than zero."
        MsgBox(Msg, MsgBoxStyle.Critical, "CCT2013")
        txtStaticHead.Focus()
        bSuccess = False
      ElseIf txtTotalDevHead.Visible AndAlso m_SiteInfo.TotalDevelopedHead <= m_SiteInfo.StaticHead Then
        Msg = "Total Developed Head must be greater than Static Head."
        MsgBox(Msg, MsgBoxStyle.Critical, "CCT2013")
        txtStaticHead.Focus()
        bSuccess = False
      Else
        Dim bFound As Boolean
        Dim Count As Integer
        Dim i As Integer

        If ChkSuctionLiftVaries.Checked Then
          bFound = False
          Count = 0

          For i = 0 To 5
            If m_SiteInfo(i) = 0 And m_SiteInfo.VariableSuctionLift(i) = 0 Then
              Count = Count + 1
            End If
          Next

          ' Fewer than two filled rows blocks. One filled row gives a count of 5.
          If Count >= 5 Then
            Msg = "A minimum two sets of Flow and Suction Lift values are required when checking Suction Lift Varies."
            MsgBox(Msg, MsgBoxStyle.Critical, "CCT2013")
            txtStaticHead.Focus()
            bSuccess = False
            Return bSuccess
          End If
        End If
        bSuccess = True
      End If
    End If

    Return bSuccess
  End Function

  ''' <summary>
  ''' The setter sets m_SiteInfo as well; the later assignment repeats it.
  ''' </summary>
  Private Sub LoadData()
    Dim T As New PumpSystemMeasure

    UnbindControls()

    T.LoadFromDB(iCurMeasureID, GlobalVars.WorkingDatabase)
    PumpSysMeasure = T
    m_SiteInfo = PumpSysMeasure.Site

  End Sub

  ''' <summary>
  ''' Needs m_MeasureInfo set; every caller saves before clearing it.
  ''' </summary>
  Private Sub SaveData()
    m_MeasureInfo.SaveToDB(iCurMeasureID, GlobalVars.WorkingDatabase)

  End Sub

#End Region

#Region "Nav Bar Event Handlers"

  Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HelpClicked
    Utils.HandleHelpButton(Me, "")
  End Sub

  Private Sub cmdMainPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.HomeClicked
    SaveData()
    Utils.SavePosition(Me, False)
    FormStack.GotoMainPage(Me)
  End Sub

  Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.SaveClicked
    ' Saves to the working database, copies it over, then reloads so the controls bind to freshly
    ' loaded objects.
    SaveData()
    DatabaseFuncs.CopyFromWorkingDB(Nothing)
    LoadData()
  End Sub

  Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.BackClicked
    ' Going back saves without running any validation.
    SaveData()
    Utils.SavePosition(Me, False)
    UnbindControls()
    FormStack.GotoPrevPage(Me)
  End Sub

  Private Sub cmdNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.NextClicked
    ' Set before validation, so it stays True even if validation stops the move.
    GlobalVars.bModified = True

    If Not CheckFatal() Then
      Exit Sub
    End If

    If Not CheckFields() Then
      Exit Sub
    End If

    BuildChart()

    SaveData()
    Utils.SavePosition(Me, False)
    UnbindControls()

    ' Nothing here makes Activated reload the measure when this form is shown again.
    m_MeasureInfo = Nothing
    FormStack.PushForm(Me)
    Me.Visible = False

    ' Opens the next sheet for pump 1 of the same measure.
    PumpSystem2.DefInstance.IsExisting = True
    PumpSystem2.DefInstance.PumpNum = 1
    PumpSystem2.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)

  End Sub

  Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpcNavBar1.FinishClicked

  End Sub

#End Region

#Region "Form Level Event Handlers"

  Private Sub PumpSystem1a_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    Utils.PositionForm(Me, False)

    ' Reloads only after the measure was released by Next or View Plot.
    If m_MeasureInfo Is Nothing Then
      LoadData()
    End If
  End Sub

  Private Sub PumpSystem1a_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
    Utils.SavePosition(Me, False)
  End Sub

  Private Sub PumpSystem1a_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Utils2.SetFormColors(Me)
    Utils.PositionForm(Me, False)
    FormStack.SetToolTips(Me)
  End Sub

  ''' <summary>
  ''' Unlike Next, this skips validation before saving and charting.
  ''' </summary>
  Private Sub cmdViewPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewPlot.Click
    Utils.SavePosition(Me, False)

    BuildChart()

    SaveData()
    UnbindControls()
    m_MeasureInfo = Nothing
    My.Forms.PumpSystemCharting.Show()
    FormStack.PushForm(Me)

    ' m_SiteInfo still refers to the site after m_MeasureInfo is cleared, so the chart form
    ' receives the same object.
    My.Forms.PumpSystemCharting.DoFormDisplayVarSuctionLift(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID, m_SiteInfo)

    Me.Visible = False
  End Sub

  ''' <summary>
  ''' LostFocus also runs it, and DoFormDisplay invokes it, so the panel, the grid and the site flag
  ''' keep matching the checkbox.
  ''' </summary>
  Private Sub ChkSuctionLiftVaries_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSuctionLiftVaries.CheckedChanged, ChkSuctionLiftVaries.LostFocus
    pnlVariableLift.Enabled = Me.ChkSuctionLiftVaries.Checked
    DataGrid1.Visible = Me.ChkSuctionLiftVaries.Checked
    m_SiteInfo.IsVariableSuctionLift = Me.ChkSuctionLiftVaries.Checked
  End Sub

  ''' <summary>
  ''' Recursively deletes an existing folder, ignoring delete errors, then creates it. Create does
  ''' nothing if the folder still exists. Always returns True.
  ''' </summary>
  Private Function CreateImageDirectory(ByRef ProjectName As String) As Boolean
    Dim DirInf As DirectoryInfo = New DirectoryInfo(GlobalVars.sDocDir & "\" & ProjectName)

    If DirInf.Exists Then
      Try
        DirInf.Delete(True)
      Catch ex As Exception

      End Try
    End If

    DirInf.Create()

    Return True
  End Function

  ''' <summary>
  ''' Plots head = K·Q² + C·Q + static head at 11 points from Q = 0 to Flow in tenths. With Flow
  ''' 100, K 0.001, C 0 and static 20, Q = 50 gives 22.5 and Q = 100 gives 30.
  ''' </summary>
  Private Sub BuildChart()
    Dim SiteData(5) As Double, LiftData(5) As Double


    If Not m_SiteInfo Is Nothing Then
      Dim iIndex As Integer

      With m_SiteInfo.PSChrt
        .ClearAllData()
        .AddChartArea(0)
        .AxisXMinimum(0) = 0
        .AxisYMinimum(0) = 0

        .AddSeries(0)
        .AxisXType(0) = DataVisualization.Charting.AxisType.Primary
        .AxisYType(0) = DataVisualization.Charting.AxisType.Primary
        .SeriesChartType(0) = DataVisualization.Charting.SeriesChartType.Line
      End With


      Dim m As Integer
      Dim n As Integer
      Dim dx As Double
      Dim y As Double
      Dim StacticHead As Double
      Dim SystemFrictionalLossCoefficient As Double
      Dim SuctionLiftCoefficient As Double

      ' Must run before SystemFrictionalLossCoefficient is read.
      Call m_SiteInfo.SetSystemFrictionalLossCoefficient()

      ' The site's default indexer holds the six flow values. When lift does not vary, all-zero
      ' arrays are passed instead.
      If m_SiteInfo.IsVariableSuctionLift Then
        For iIndex = 0 To 5
          SiteData(iIndex) = m_SiteInfo(iIndex)
          LiftData(iIndex) = m_SiteInfo.VariableSuctionLift(iIndex)
        Next
        m_SiteInfo.SetSuctionLiftCoefficient(SiteData, LiftData)
      Else
        m_SiteInfo.SetSuctionLiftCoefficient(SiteData, LiftData)
      End If

      m = 10
      SuctionLiftCoefficient = m_SiteInfo.SuctionLiftCoefficient
      SystemFrictionalLossCoefficient = m_SiteInfo.SystemFrictionalLossCoefficient
      StacticHead = m_SiteInfo.StaticHead
      dx = 0
      y = 0
      y = StacticHead

      With m_SiteInfo.PSChrt
        .AxisXTitle(0) = "Flow"
        .AxisYTitle(0) = "Head"

        m_SiteInfo.PSChrt(0) = "System Curve Fit"

        m_SiteInfo.PSChrt.AddDataPoint(0, dx, y)
      End With

      For n = 1 To m
        dx = dx + (m_SiteInfo.Flow / m)
        y = SystemFrictionalLossCoefficient * dx ^ 2 + SuctionLiftCoefficient * dx + StacticHead

        m_SiteInfo.PSChrt.AddDataPoint(0, dx, y)
      Next

      CreateImageDirectory(Trim(m_SiteInfo.Name))

      ' Lets pending messages run before the chart image is written as System.png.
      Application.DoEvents()
      m_SiteInfo.PSChrt.SaveChart(GlobalVars.sDocDir & Trim(m_SiteInfo.Name) & "\System.png", DataVisualization.Charting.ChartImageFormat.Png)
    End If

  End Sub

#End Region

#Region "DataTable Classes and Functions"

  ''' <summary>
  ''' Holds six rows with Index 1 to 6. Cell edits go straight to the site in OnColumnChanged, so
  ''' the table itself is never saved.
  ''' </summary>
  Private Class PSSuctionLiftTable
    Inherits DataTable

    Private m_SiteInfo As PumpSystemSite

    Private m_BoundHandlers As Boolean     'Do not bind event handlers if I'm not the "official" data source


    Public Sub New(ByVal SiteInfo As PumpSystemSite)
      m_SiteInfo = SiteInfo
      Dim x As PumpSystemFormatter = New PumpSystemFormatter

      Columns.Add("Index", GetType(Integer))
      Columns.Add("Flow", GetType(Double))
      Columns.Add("SuctionLift", GetType(Double))

      TableName = "PSVariableSuctionLift"
      Clear()
      Dim r As DataRow
      Dim i As Integer

      BeginLoadData()
      For i = 1 To 6
        r = NewRow()
        r(0) = i
        r(1) = m_SiteInfo(i - 1)
        r(2) = m_SiteInfo.VariableSuctionLift(i - 1)
        Rows.Add(r)
      Next
      EndLoadData()

    End Sub

    Protected Overrides Sub OnColumnChanged(ByVal e As System.Data.DataColumnChangeEventArgs)
      Dim iIndex As Integer

      ' Index is 1-based, so editing the Flow cell of the row with Index 3 writes site flow entry
      ' 2. Edits to column 0 change nothing on the site.
      iIndex = CInt(e.Row(0))

      If e.Column.Ordinal = 1 Then
        m_SiteInfo(iIndex - 1) = Utils.SafeCDbl(e.ProposedValue)
      ElseIf e.Column.Ordinal = 2 Then
        m_SiteInfo.VariableSuctionLift(iIndex - 1) = Utils.SafeCDbl(e.ProposedValue)
      End If

      MyBase.OnColumnChanged(e)
    End Sub

  End Class

  Private Class DataGridColoredTextBoxColumn
    Inherits DataGridTextBoxColumn

    ''' <summary>
    ''' Editable columns get a light-to-dark red gradient with white text; read-only ones keep the
    ''' grid's brushes. Finally makes sure the cell is always painted, and only brushes created here
    ''' are disposed.
    ''' </summary>
    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
      Dim origBack As Drawing.Brush = backBrush, origFore As Drawing.Brush = foreBrush
      Try
        If Not Me.ReadOnly Then
          backBrush = New Drawing.Drawing2D.LinearGradientBrush(bounds, Color.FromArgb(255, 200, 200), Color.FromArgb(128, 20, 20), Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
          foreBrush = New SolidBrush(Color.White)
        End If
      Finally
        MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
        If backBrush IsNot origBack Then backBrush.Dispose()
        If foreBrush IsNot origFore Then foreBrush.Dispose()
      End Try
    End Sub
  End Class

#End Region
End Class
