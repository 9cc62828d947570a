<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PumpSystem2a
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Me.lblFormTitle = New System.Windows.Forms.Label
Me.lblProjName = New System.Windows.Forms.Label
Me.lblProjSponsor = New System.Windows.Forms.Label
Me.lblMeasureName = New System.Windows.Forms.Label
Me.lblEquipDescp = New System.Windows.Forms.Label
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.cmbPumpCurveType = New System.Windows.Forms.ComboBox
Me.ScaleLayout1 = New AESC_LayoutEngine.ScaleLayout(Me.components)
Me.fraHeader = New System.Windows.Forms.GroupBox
Me.lblSheetID = New System.Windows.Forms.Label
Me.lblSubmitLevel = New System.Windows.Forms.Label
Me.lblMeasure = New System.Windows.Forms.Label
Me.lblSite = New System.Windows.Forms.Label
Me.lblSiteName = New System.Windows.Forms.Label
Me.cmdViewPlot = New System.Windows.Forms.Button
Me.pnlComputerGenerated = New System.Windows.Forms.Panel
Me.Label2 = New System.Windows.Forms.Label
Me.lblTotalDevelopedHead = New System.Windows.Forms.Label
Me.txtTotalDevelopedHead = New System.Windows.Forms.TextBox
Me.Label4 = New System.Windows.Forms.Label
Me.lblSystemMaxFlow = New System.Windows.Forms.Label
Me.txtFlow = New System.Windows.Forms.TextBox
Me.lblHeadMaxFlow = New System.Windows.Forms.Label
Me.lblEstimatedAverage = New System.Windows.Forms.Label
Me.txtEfficiency = New System.Windows.Forms.TextBox
Me.lblPumpDischargePressure = New System.Windows.Forms.Label
Me.txtPumpDischargePressure = New System.Windows.Forms.TextBox
Me.lblSupplyPressure = New System.Windows.Forms.Label
Me.pnlUserDefined = New System.Windows.Forms.Panel
Me.DataGrid1 = New SPCControls.ScrollableGrid
Me.lblPumpCurveType = New System.Windows.Forms.Label
Me.Label10 = New System.Windows.Forms.Label
Me.lblDriveMotorHP = New System.Windows.Forms.Label
Me.SpcNavBar1 = New SPCControls.SPCNavBar
CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.fraHeader.SuspendLayout()
Me.pnlComputerGenerated.SuspendLayout()
Me.pnlUserDefined.SuspendLayout()
CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'lblFormTitle
'
Me.lblFormTitle.AutoSize = True
Me.lblFormTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblFormTitle.Cursor = System.Windows.Forms.Cursors.Default
Me.lblFormTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblFormTitle.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblFormTitle.Location = New System.Drawing.Point(310, 8)
Me.lblFormTitle.Name = "lblFormTitle"
Me.lblFormTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblFormTitle.Size = New System.Drawing.Size(18, 16)
Me.lblFormTitle.TabIndex = 31
Me.lblFormTitle.Text = "**"
Me.lblFormTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'lblProjName
'
Me.lblProjName.AutoSize = True
Me.lblProjName.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblProjName.Cursor = System.Windows.Forms.Cursors.Default
Me.lblProjName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblProjName.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblProjName.Location = New System.Drawing.Point(615, 24)
Me.lblProjName.Name = "lblProjName"
Me.lblProjName.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblProjName.Size = New System.Drawing.Size(15, 14)
Me.lblProjName.TabIndex = 15
Me.lblProjName.Text = "**"
Me.lblProjName.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'lblProjSponsor
'
Me.lblProjSponsor.AutoSize = True
Me.lblProjSponsor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblProjSponsor.Cursor = System.Windows.Forms.Cursors.Default
Me.lblProjSponsor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblProjSponsor.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblProjSponsor.Location = New System.Drawing.Point(615, 8)
Me.lblProjSponsor.Name = "lblProjSponsor"
Me.lblProjSponsor.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblProjSponsor.Size = New System.Drawing.Size(15, 14)
Me.lblProjSponsor.TabIndex = 16
Me.lblProjSponsor.Text = "**"
Me.lblProjSponsor.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'lblMeasureName
'
Me.lblMeasureName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
Me.lblMeasureName.Cursor = System.Windows.Forms.Cursors.Default
Me.lblMeasureName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblMeasureName.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblMeasureName.Location = New System.Drawing.Point(448, 48)
Me.lblMeasureName.Name = "lblMeasureName"
Me.lblMeasureName.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblMeasureName.Size = New System.Drawing.Size(169, 17)
Me.lblMeasureName.TabIndex = 219
'
'lblEquipDescp
'
Me.lblEquipDescp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblEquipDescp.Cursor = System.Windows.Forms.Cursors.Default
Me.lblEquipDescp.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblEquipDescp.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblEquipDescp.Location = New System.Drawing.Point(96, 80)
Me.lblEquipDescp.Name = "lblEquipDescp"
Me.lblEquipDescp.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblEquipDescp.Size = New System.Drawing.Size(465, 25)
Me.lblEquipDescp.TabIndex = 218
Me.lblEquipDescp.Text = "Equipment Description for Savings Estimate"
Me.lblEquipDescp.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'cmbPumpCurveType
'
Me.cmbPumpCurveType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cmbPumpCurveType.Items.AddRange(New Object() {"Computer Generated", "User Defined"})
Me.cmbPumpCurveType.Location = New System.Drawing.Point(131, 137)
Me.cmbPumpCurveType.Name = "cmbPumpCurveType"
Me.cmbPumpCurveType.Size = New System.Drawing.Size(166, 22)
Me.cmbPumpCurveType.TabIndex = 0
Me.ToolTip1.SetToolTip(Me.cmbPumpCurveType, "Select pump curve type")
'
'ScaleLayout1
'
Me.ScaleLayout1.DefaultScaleMode = AESC_LayoutEngine.ItemScaleMode.NoScale
Me.ScaleLayout1.IsSPCForm = True
'
'fraHeader
'
Me.fraHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
Me.fraHeader.Controls.Add(Me.lblSheetID)
Me.fraHeader.Controls.Add(Me.lblSubmitLevel)
Me.fraHeader.Controls.Add(Me.lblProjSponsor)
Me.fraHeader.Controls.Add(Me.lblProjName)
Me.fraHeader.Controls.Add(Me.lblFormTitle)
Me.ScaleLayout1.SetEnabled(Me.fraHeader, True)
Me.fraHeader.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.fraHeader.ForeColor = System.Drawing.SystemColors.ControlText
Me.fraHeader.Location = New System.Drawing.Point(0, 0)
Me.fraHeader.Name = "fraHeader"
Me.fraHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.fraHeader.Size = New System.Drawing.Size(630, 42)
Me.fraHeader.TabIndex = 217
Me.fraHeader.TabStop = False
'
'lblSheetID
'
Me.lblSheetID.AutoSize = True
Me.lblSheetID.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblSheetID.Cursor = System.Windows.Forms.Cursors.Default
Me.lblSheetID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblSheetID.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblSheetID.Location = New System.Drawing.Point(311, 24)
Me.lblSheetID.Name = "lblSheetID"
Me.lblSheetID.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblSheetID.Size = New System.Drawing.Size(15, 14)
Me.lblSheetID.TabIndex = 30
Me.lblSheetID.Text = "**"
Me.lblSheetID.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'lblSubmitLevel
'
Me.lblSubmitLevel.AutoSize = True
Me.lblSubmitLevel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblSubmitLevel.Cursor = System.Windows.Forms.Cursors.Default
Me.lblSubmitLevel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblSubmitLevel.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblSubmitLevel.Location = New System.Drawing.Point(8, 8)
Me.lblSubmitLevel.Name = "lblSubmitLevel"
Me.lblSubmitLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblSubmitLevel.Size = New System.Drawing.Size(15, 14)
Me.lblSubmitLevel.TabIndex = 17
Me.lblSubmitLevel.Text = "**"
'
'lblMeasure
'
Me.lblMeasure.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblMeasure.Cursor = System.Windows.Forms.Cursors.Default
Me.lblMeasure.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblMeasure.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblMeasure.Location = New System.Drawing.Point(312, 48)
Me.lblMeasure.Name = "lblMeasure"
Me.lblMeasure.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblMeasure.Size = New System.Drawing.Size(129, 17)
Me.lblMeasure.TabIndex = 221
Me.lblMeasure.Text = "Measure Name"
'
'lblSite
'
Me.lblSite.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblSite.Cursor = System.Windows.Forms.Cursors.Default
Me.lblSite.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblSite.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblSite.Location = New System.Drawing.Point(8, 48)
Me.lblSite.Name = "lblSite"
Me.lblSite.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblSite.Size = New System.Drawing.Size(113, 17)
Me.lblSite.TabIndex = 222
Me.lblSite.Text = "Site Name"
'
'lblSiteName
'
Me.lblSiteName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
Me.lblSiteName.Cursor = System.Windows.Forms.Cursors.Default
Me.lblSiteName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblSiteName.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblSiteName.Location = New System.Drawing.Point(128, 48)
Me.lblSiteName.Name = "lblSiteName"
Me.lblSiteName.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblSiteName.Size = New System.Drawing.Size(169, 17)
Me.lblSiteName.TabIndex = 220
'
'cmdViewPlot
'
Me.cmdViewPlot.Location = New System.Drawing.Point(506, 373)
Me.cmdViewPlot.Name = "cmdViewPlot"
Me.cmdViewPlot.Size = New System.Drawing.Size(112, 17)
Me.cmdViewPlot.TabIndex = 5
Me.cmdViewPlot.Text = "&Pump Curve"
Me.cmdViewPlot.UseVisualStyleBackColor = True
'
'pnlComputerGenerated
'
Me.pnlComputerGenerated.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.pnlComputerGenerated.Controls.Add(Me.Label2)
Me.pnlComputerGenerated.Controls.Add(Me.lblTotalDevelopedHead)
Me.pnlComputerGenerated.Controls.Add(Me.txtTotalDevelopedHead)
Me.pnlComputerGenerated.Controls.Add(Me.Label4)
Me.pnlComputerGenerated.Controls.Add(Me.lblSystemMaxFlow)
Me.pnlComputerGenerated.Controls.Add(Me.txtFlow)
Me.pnlComputerGenerated.Controls.Add(Me.lblHeadMaxFlow)
Me.pnlComputerGenerated.Controls.Add(Me.lblEstimatedAverage)
Me.pnlComputerGenerated.Controls.Add(Me.txtEfficiency)
Me.pnlComputerGenerated.Controls.Add(Me.lblPumpDischargePressure)
Me.pnlComputerGenerated.Controls.Add(Me.txtPumpDischargePressure)
Me.pnlComputerGenerated.Controls.Add(Me.lblSupplyPressure)
Me.pnlComputerGenerated.Location = New System.Drawing.Point(13, 165)
Me.pnlComputerGenerated.Name = "pnlComputerGenerated"
Me.pnlComputerGenerated.Size = New System.Drawing.Size(604, 82)
Me.pnlComputerGenerated.TabIndex = 1
'
'Label2
'
Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.Color.Black
Me.Label2.Location = New System.Drawing.Point(3, 9)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(264, 17)
Me.Label2.TabIndex = 184
Me.Label2.Text = "Pump Flow (gpm)"
'
'lblTotalDevelopedHead
'
Me.lblTotalDevelopedHead.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblTotalDevelopedHead.Cursor = System.Windows.Forms.Cursors.Default
Me.lblTotalDevelopedHead.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblTotalDevelopedHead.ForeColor = System.Drawing.Color.Black
Me.lblTotalDevelopedHead.Location = New System.Drawing.Point(3, 33)
Me.lblTotalDevelopedHead.Name = "lblTotalDevelopedHead"
Me.lblTotalDevelopedHead.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblTotalDevelopedHead.Size = New System.Drawing.Size(264, 17)
Me.lblTotalDevelopedHead.TabIndex = 185
Me.lblTotalDevelopedHead.Text = "Total Developed Head (ft)"
'
'txtTotalDevelopedHead
'
Me.txtTotalDevelopedHead.AcceptsReturn = True
Me.txtTotalDevelopedHead.BackColor = System.Drawing.SystemColors.Window
Me.txtTotalDevelopedHead.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtTotalDevelopedHead.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtTotalDevelopedHead.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtTotalDevelopedHead.Location = New System.Drawing.Point(276, 33)
Me.txtTotalDevelopedHead.MaxLength = 48
Me.txtTotalDevelopedHead.Name = "txtTotalDevelopedHead"
Me.txtTotalDevelopedHead.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtTotalDevelopedHead.Size = New System.Drawing.Size(81, 20)
Me.txtTotalDevelopedHead.TabIndex = 3
Me.txtTotalDevelopedHead.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.ToolTip1.SetToolTip(Me.txtTotalDevelopedHead, "Total Developed Head")
'
'Label4
'
Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.Color.Black
Me.Label4.Location = New System.Drawing.Point(3, 57)
Me.Label4.Name = "Label4"
Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label4.Size = New System.Drawing.Size(264, 17)
Me.Label4.TabIndex = 186
Me.Label4.Text = "Pump Efficiency (%)"
'
'lblSystemMaxFlow
'
Me.lblSystemMaxFlow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblSystemMaxFlow.Cursor = System.Windows.Forms.Cursors.Default
Me.lblSystemMaxFlow.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblSystemMaxFlow.ForeColor = System.Drawing.Color.Black
Me.lblSystemMaxFlow.Location = New System.Drawing.Point(363, 9)
Me.lblSystemMaxFlow.Name = "lblSystemMaxFlow"
Me.lblSystemMaxFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblSystemMaxFlow.Size = New System.Drawing.Size(234, 17)
Me.lblSystemMaxFlow.TabIndex = 202
Me.lblSystemMaxFlow.Text = "XXXX (System Max Flow)"
'
'txtFlow
'
Me.txtFlow.AcceptsReturn = True
Me.txtFlow.BackColor = System.Drawing.SystemColors.Window
Me.txtFlow.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtFlow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtFlow.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtFlow.Location = New System.Drawing.Point(275, 9)
Me.txtFlow.MaxLength = 48
Me.txtFlow.Name = "txtFlow"
Me.txtFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtFlow.Size = New System.Drawing.Size(81, 20)
Me.txtFlow.TabIndex = 2
Me.txtFlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.ToolTip1.SetToolTip(Me.txtFlow, "Flow")
'
'lblHeadMaxFlow
'
Me.lblHeadMaxFlow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblHeadMaxFlow.Cursor = System.Windows.Forms.Cursors.Default
Me.lblHeadMaxFlow.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblHeadMaxFlow.ForeColor = System.Drawing.Color.Black
Me.lblHeadMaxFlow.Location = New System.Drawing.Point(363, 33)
Me.lblHeadMaxFlow.Name = "lblHeadMaxFlow"
Me.lblHeadMaxFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblHeadMaxFlow.Size = New System.Drawing.Size(234, 17)
Me.lblHeadMaxFlow.TabIndex = 203
Me.lblHeadMaxFlow.Text = "XXXX (Head At Max Flow)"
'
'lblEstimatedAverage
'
Me.lblEstimatedAverage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblEstimatedAverage.Cursor = System.Windows.Forms.Cursors.Default
Me.lblEstimatedAverage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblEstimatedAverage.ForeColor = System.Drawing.Color.Black
Me.lblEstimatedAverage.Location = New System.Drawing.Point(363, 57)
Me.lblEstimatedAverage.Name = "lblEstimatedAverage"
Me.lblEstimatedAverage.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblEstimatedAverage.Size = New System.Drawing.Size(234, 17)
Me.lblEstimatedAverage.TabIndex = 204
Me.lblEstimatedAverage.Text = "XX% (Estimated Average)"
'
'txtEfficiency
'
Me.txtEfficiency.AcceptsReturn = True
Me.txtEfficiency.BackColor = System.Drawing.SystemColors.Window
Me.txtEfficiency.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtEfficiency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtEfficiency.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtEfficiency.Location = New System.Drawing.Point(275, 57)
Me.txtEfficiency.MaxLength = 48
Me.txtEfficiency.Name = "txtEfficiency"
Me.txtEfficiency.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtEfficiency.Size = New System.Drawing.Size(81, 20)
Me.txtEfficiency.TabIndex = 4
Me.txtEfficiency.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.ToolTip1.SetToolTip(Me.txtEfficiency, "Efficiency")
'
'lblPumpDischargePressure
'
Me.lblPumpDischargePressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblPumpDischargePressure.Cursor = System.Windows.Forms.Cursors.Default
Me.lblPumpDischargePressure.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblPumpDischargePressure.ForeColor = System.Drawing.Color.Black
Me.lblPumpDischargePressure.Location = New System.Drawing.Point(3, 33)
Me.lblPumpDischargePressure.Name = "lblPumpDischargePressure"
Me.lblPumpDischargePressure.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblPumpDischargePressure.Size = New System.Drawing.Size(264, 17)
Me.lblPumpDischargePressure.TabIndex = 205
Me.lblPumpDischargePressure.Text = "Pump Discharge Pressure (psig)"
'
'txtPumpDischargePressure
'
Me.txtPumpDischargePressure.AcceptsReturn = True
Me.txtPumpDischargePressure.BackColor = System.Drawing.SystemColors.Window
Me.txtPumpDischargePressure.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtPumpDischargePressure.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtPumpDischargePressure.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtPumpDischargePressure.Location = New System.Drawing.Point(275, 33)
Me.txtPumpDischargePressure.MaxLength = 48
Me.txtPumpDischargePressure.Name = "txtPumpDischargePressure"
Me.txtPumpDischargePressure.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtPumpDischargePressure.Size = New System.Drawing.Size(81, 20)
Me.txtPumpDischargePressure.TabIndex = 3
Me.txtPumpDischargePressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
Me.ToolTip1.SetToolTip(Me.txtPumpDischargePressure, "Discharge Pressure")
'
'lblSupplyPressure
'
Me.lblSupplyPressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblSupplyPressure.Cursor = System.Windows.Forms.Cursors.Default
Me.lblSupplyPressure.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblSupplyPressure.ForeColor = System.Drawing.Color.Black
Me.lblSupplyPressure.Location = New System.Drawing.Point(363, 33)
Me.lblSupplyPressure.Name = "lblSupplyPressure"
Me.lblSupplyPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblSupplyPressure.Size = New System.Drawing.Size(160, 17)
Me.lblSupplyPressure.TabIndex = 207
Me.lblSupplyPressure.Text = "XX (Pressure At Max Flow)"
'
'pnlUserDefined
'
Me.pnlUserDefined.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.pnlUserDefined.Controls.Add(Me.DataGrid1)
Me.pnlUserDefined.Location = New System.Drawing.Point(13, 253)
Me.pnlUserDefined.Name = "pnlUserDefined"
Me.pnlUserDefined.Size = New System.Drawing.Size(604, 114)
Me.pnlUserDefined.TabIndex = 261
'
'DataGrid1
'
Me.DataGrid1.AllowSorting = False
Me.DataGrid1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.DataGrid1.CaptionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.DataGrid1.CaptionFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.DataGrid1.CaptionVisible = False
Me.DataGrid1.DataMember = ""
Me.DataGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
Me.DataGrid1.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.DataGrid1.HeaderFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
Me.DataGrid1.HorizScrollBarX = 0
Me.DataGrid1.Location = New System.Drawing.Point(5, 7)
Me.DataGrid1.Name = "DataGrid1"
Me.DataGrid1.RowHeadersVisible = False
Me.DataGrid1.Size = New System.Drawing.Size(592, 100)
Me.DataGrid1.TabIndex = 1
'
'lblPumpCurveType
'
Me.lblPumpCurveType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.lblPumpCurveType.Cursor = System.Windows.Forms.Cursors.Default
Me.lblPumpCurveType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblPumpCurveType.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblPumpCurveType.Location = New System.Drawing.Point(10, 140)
Me.lblPumpCurveType.Name = "lblPumpCurveType"
Me.lblPumpCurveType.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblPumpCurveType.Size = New System.Drawing.Size(115, 17)
Me.lblPumpCurveType.TabIndex = 263
Me.lblPumpCurveType.Text = "Pump Curve Type"
'
'Label10
'
Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label10.Location = New System.Drawing.Point(18, 373)
Me.Label10.Name = "Label10"
Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label10.Size = New System.Drawing.Size(168, 17)
Me.Label10.TabIndex = 187
Me.Label10.Text = "Pump Drive Motor HP"
Me.Label10.Visible = False
'
'lblDriveMotorHP
'
Me.lblDriveMotorHP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
Me.lblDriveMotorHP.Cursor = System.Windows.Forms.Cursors.Default
Me.lblDriveMotorHP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblDriveMotorHP.ForeColor = System.Drawing.Color.Black
Me.lblDriveMotorHP.Location = New System.Drawing.Point(194, 373)
Me.lblDriveMotorHP.Name = "lblDriveMotorHP"
Me.lblDriveMotorHP.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblDriveMotorHP.Size = New System.Drawing.Size(56, 17)
Me.lblDriveMotorHP.TabIndex = 189
Me.lblDriveMotorHP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
Me.lblDriveMotorHP.Visible = False
'
'SpcNavBar1
'
Me.SpcNavBar1.Dock = System.Windows.Forms.DockStyle.Bottom
Me.SpcNavBar1.Location = New System.Drawing.Point(0, 400)
Me.SpcNavBar1.Name = "SpcNavBar1"
Me.SpcNavBar1.Size = New System.Drawing.Size(630, 44)
Me.SpcNavBar1.TabIndex = 234
'
'PumpSystem2a
'
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.ClientSize = New System.Drawing.Size(630, 444)
Me.Controls.Add(Me.lblPumpCurveType)
Me.Controls.Add(Me.cmbPumpCurveType)
Me.Controls.Add(Me.pnlUserDefined)
Me.Controls.Add(Me.pnlComputerGenerated)
Me.Controls.Add(Me.cmdViewPlot)
Me.Controls.Add(Me.SpcNavBar1)
Me.Controls.Add(Me.lblMeasureName)
Me.Controls.Add(Me.lblEquipDescp)
Me.Controls.Add(Me.fraHeader)
Me.Controls.Add(Me.lblMeasure)
Me.Controls.Add(Me.lblDriveMotorHP)
Me.Controls.Add(Me.lblSite)
Me.Controls.Add(Me.Label10)
Me.Controls.Add(Me.lblSiteName)
Me.ScaleLayout1.SetEnabled(Me, True)
Me.Font = New System.Drawing.Font("Arial", 8.0!)
Me.Name = "PumpSystem2a"
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "PumpSystem2a"
CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).EndInit()
Me.fraHeader.ResumeLayout(False)
Me.fraHeader.PerformLayout()
Me.pnlComputerGenerated.ResumeLayout(False)
Me.pnlComputerGenerated.PerformLayout()
Me.pnlUserDefined.ResumeLayout(False)
CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
	Public WithEvents lblFormTitle As System.Windows.Forms.Label
	Public WithEvents lblProjName As System.Windows.Forms.Label
	Friend WithEvents SpcNavBar1 As SPCControls.SPCNavBar
	Public WithEvents lblProjSponsor As System.Windows.Forms.Label
	Public WithEvents lblMeasureName As System.Windows.Forms.Label
	Public WithEvents lblEquipDescp As System.Windows.Forms.Label
	Friend WithEvents ScaleLayout1 As AESC_LayoutEngine.ScaleLayout
	Public WithEvents fraHeader As System.Windows.Forms.GroupBox
	Public WithEvents lblSheetID As System.Windows.Forms.Label
	Public WithEvents lblSubmitLevel As System.Windows.Forms.Label
	Public WithEvents lblMeasure As System.Windows.Forms.Label
	Public WithEvents lblSite As System.Windows.Forms.Label
	Public WithEvents lblSiteName As System.Windows.Forms.Label
	Friend WithEvents cmdViewPlot As System.Windows.Forms.Button
	Friend WithEvents DataGrid1 As SPCControls.ScrollableGrid
	Friend WithEvents pnlComputerGenerated As System.Windows.Forms.Panel
	Friend WithEvents pnlUserDefined As System.Windows.Forms.Panel
	Public WithEvents lblPumpCurveType As System.Windows.Forms.Label
	Friend WithEvents cmbPumpCurveType As System.Windows.Forms.ComboBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents lblTotalDevelopedHead As System.Windows.Forms.Label
	Friend WithEvents txtTotalDevelopedHead As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents lblSystemMaxFlow As System.Windows.Forms.Label
	Friend WithEvents txtFlow As System.Windows.Forms.TextBox
	Friend WithEvents lblHeadMaxFlow As System.Windows.Forms.Label
	Friend WithEvents lblEstimatedAverage As System.Windows.Forms.Label
	Friend WithEvents txtEfficiency As System.Windows.Forms.TextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents lblDriveMotorHP As System.Windows.Forms.Label
	Friend WithEvents lblPumpDischargePressure As System.Windows.Forms.Label
	Friend WithEvents txtPumpDischargePressure As System.Windows.Forms.TextBox
	Friend WithEvents lblSupplyPressure As System.Windows.Forms.Label
#End Region 
End Class
