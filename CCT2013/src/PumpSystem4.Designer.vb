<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PumpSystem4
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.cmbUnits = New System.Windows.Forms.ComboBox
		Me.cmbNumDayTypes = New System.Windows.Forms.ComboBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.lblSiteName = New System.Windows.Forms.Label
		Me.lblMeasureName = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.fraHeader = New System.Windows.Forms.GroupBox
		Me.lblSheetID = New System.Windows.Forms.Label
		Me.lblSubmitLevel = New System.Windows.Forms.Label
		Me.lblProjSponsor = New System.Windows.Forms.Label
		Me.lblProjName = New System.Windows.Forms.Label
		Me.lblFormTitle = New System.Windows.Forms.Label
		Me.lblEquipDescp = New System.Windows.Forms.Label
		Me.txtModeName = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.cmbCurDay = New System.Windows.Forms.ComboBox
		Me.DataGrid1 = New System.Windows.Forms.DataGrid
		Me.Label1 = New System.Windows.Forms.Label
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.txtAvgFlowRate = New System.Windows.Forms.TextBox
		Me.chkHasWeekdayOps = New System.Windows.Forms.CheckBox
		Me.lblSite = New System.Windows.Forms.Label
		Me.lblMeasure = New System.Windows.Forms.Label
		Me.ScaleLayout1 = New AESC_LayoutEngine.ScaleLayout(Me.components)
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.cmdOperModeEdit = New System.Windows.Forms.Button
		Me.SpcNavBar1 = New SPCControls.SPCNavBar
		Me.fraHeader.SuspendLayout()
		CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmbUnits
		'
		Me.cmbUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbUnits.Location = New System.Drawing.Point(464, 128)
		Me.cmbUnits.Name = "cmbUnits"
		Me.cmbUnits.Size = New System.Drawing.Size(128, 21)
		Me.cmbUnits.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.cmbUnits, "Operating Hour Input")
		'
		'cmbNumDayTypes
		'
		Me.cmbNumDayTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbNumDayTypes.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
		Me.cmbNumDayTypes.Location = New System.Drawing.Point(176, 128)
		Me.cmbNumDayTypes.Name = "cmbNumDayTypes"
		Me.cmbNumDayTypes.Size = New System.Drawing.Size(72, 21)
		Me.cmbNumDayTypes.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.cmbNumDayTypes, "Number of Operating Modes")
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.Color.Black
		Me.Label6.Location = New System.Drawing.Point(8, 128)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(160, 17)
		Me.Label6.TabIndex = 175
		Me.Label6.Text = "Number of Operating Modes"
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.Color.Black
		Me.Label18.Location = New System.Drawing.Point(8, 200)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(160, 17)
		Me.Label18.TabIndex = 172
		Me.Label18.Text = "On-Peak Operation?"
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
		Me.lblSiteName.TabIndex = 167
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
		Me.lblMeasureName.TabIndex = 166
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(8, 176)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(160, 17)
		Me.Label9.TabIndex = 171
		Me.Label9.Text = "Operating Mode Number"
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
		Me.fraHeader.TabIndex = 164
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
		'lblEquipDescp
		'
		Me.lblEquipDescp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblEquipDescp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEquipDescp.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEquipDescp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEquipDescp.Location = New System.Drawing.Point(96, 72)
		Me.lblEquipDescp.Name = "lblEquipDescp"
		Me.lblEquipDescp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEquipDescp.Size = New System.Drawing.Size(465, 25)
		Me.lblEquipDescp.TabIndex = 165
		Me.lblEquipDescp.Text = "System Operating Info"
		Me.lblEquipDescp.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'txtModeName
		'
		Me.txtModeName.AcceptsReturn = True
		Me.txtModeName.BackColor = System.Drawing.SystemColors.Window
		Me.txtModeName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtModeName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtModeName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtModeName.Location = New System.Drawing.Point(464, 176)
		Me.txtModeName.MaxLength = 48
		Me.txtModeName.Name = "txtModeName"
		Me.txtModeName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtModeName.Size = New System.Drawing.Size(152, 20)
		Me.txtModeName.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.txtModeName, "Description")
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Black
		Me.Label2.Location = New System.Drawing.Point(256, 176)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(202, 17)
		Me.Label2.TabIndex = 177
		Me.Label2.Text = "Description"
		'
		'cmbCurDay
		'
		Me.cmbCurDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbCurDay.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
		Me.cmbCurDay.Location = New System.Drawing.Point(176, 176)
		Me.cmbCurDay.Name = "cmbCurDay"
		Me.cmbCurDay.Size = New System.Drawing.Size(72, 21)
		Me.cmbCurDay.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.cmbCurDay, "Operating Mode Number")
		'
		'DataGrid1
		'
		Me.DataGrid1.AllowSorting = False
		Me.DataGrid1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.DataGrid1.CaptionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.DataGrid1.CaptionFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DataGrid1.CaptionVisible = False
		Me.DataGrid1.DataMember = ""
		Me.ScaleLayout1.SetEnabled(Me.DataGrid1, True)
		Me.DataGrid1.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.DataGrid1.HeaderFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.DataGrid1.Location = New System.Drawing.Point(8, 224)
		Me.DataGrid1.Name = "DataGrid1"
		Me.DataGrid1.ReadOnly = True
		Me.DataGrid1.RowHeadersVisible = False
		Me.DataGrid1.Size = New System.Drawing.Size(608, 136)
		Me.DataGrid1.TabIndex = 6
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(256, 128)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(180, 17)
		Me.Label1.TabIndex = 176
		Me.Label1.Text = "Operating Hour Input"
		'
		'txtAvgFlowRate
		'
		Me.txtAvgFlowRate.AcceptsReturn = True
		Me.txtAvgFlowRate.BackColor = System.Drawing.SystemColors.Window
		Me.txtAvgFlowRate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAvgFlowRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAvgFlowRate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAvgFlowRate.Location = New System.Drawing.Point(464, 200)
		Me.txtAvgFlowRate.MaxLength = 48
		Me.txtAvgFlowRate.Name = "txtAvgFlowRate"
		Me.txtAvgFlowRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAvgFlowRate.Size = New System.Drawing.Size(152, 20)
		Me.txtAvgFlowRate.TabIndex = 5
		Me.ToolTip1.SetToolTip(Me.txtAvgFlowRate, "Average Flow Rate")
		'
		'chkHasWeekdayOps
		'
		Me.chkHasWeekdayOps.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.chkHasWeekdayOps.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkHasWeekdayOps.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
		Me.chkHasWeekdayOps.Location = New System.Drawing.Point(8, 199)
		Me.chkHasWeekdayOps.Name = "chkHasWeekdayOps"
		Me.chkHasWeekdayOps.Size = New System.Drawing.Size(183, 18)
		Me.chkHasWeekdayOps.TabIndex = 185
		Me.chkHasWeekdayOps.Text = "On-Peak Operation?"
		Me.ToolTip1.SetToolTip(Me.chkHasWeekdayOps, "Check if this operating mode includes any operation during the utility's designat" & _
		        "ed on-peak period?")
		Me.chkHasWeekdayOps.UseVisualStyleBackColor = False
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
		Me.lblSite.TabIndex = 169
		Me.lblSite.Text = "Site Name"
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
		Me.lblMeasure.TabIndex = 168
		Me.lblMeasure.Text = "Measure Name"
		'
		'ScaleLayout1
		'
		Me.ScaleLayout1.DefaultScaleMode = AESC_LayoutEngine.ItemScaleMode.ScaleMode_PctOfFormHeight_Top
		Me.ScaleLayout1.IsSPCForm = True
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 152)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(385, 17)
		Me.Label3.TabIndex = 181
		Me.Label3.Text = "Operating Mode Details"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Black
		Me.Label4.Location = New System.Drawing.Point(256, 200)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(202, 17)
		Me.Label4.TabIndex = 183
		Me.Label4.Text = "Average System Flow Rate (gpm)"
		'
		'cmdOperModeEdit
		'
		Me.cmdOperModeEdit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOperModeEdit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOperModeEdit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOperModeEdit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOperModeEdit.Location = New System.Drawing.Point(512, 363)
		Me.cmdOperModeEdit.Name = "cmdOperModeEdit"
		Me.cmdOperModeEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOperModeEdit.Size = New System.Drawing.Size(104, 19)
		Me.cmdOperModeEdit.TabIndex = 7
		Me.cmdOperModeEdit.Text = "Edit Oper. Modes"
		Me.cmdOperModeEdit.UseVisualStyleBackColor = False
		'
		'SpcNavBar1
		'
		Me.SpcNavBar1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.SpcNavBar1.Location = New System.Drawing.Point(0, 381)
		Me.SpcNavBar1.Name = "SpcNavBar1"
		Me.SpcNavBar1.Size = New System.Drawing.Size(630, 44)
		Me.SpcNavBar1.TabIndex = 184
		'
		'PumpSystem4
		'
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(630, 425)
		Me.Controls.Add(Me.chkHasWeekdayOps)
		Me.Controls.Add(Me.SpcNavBar1)
		Me.Controls.Add(Me.cmdOperModeEdit)
		Me.Controls.Add(Me.txtAvgFlowRate)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.lblSiteName)
		Me.Controls.Add(Me.lblMeasureName)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.fraHeader)
		Me.Controls.Add(Me.lblEquipDescp)
		Me.Controls.Add(Me.txtModeName)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.cmbCurDay)
		Me.Controls.Add(Me.DataGrid1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblSite)
		Me.Controls.Add(Me.lblMeasure)
		Me.Controls.Add(Me.cmbUnits)
		Me.Controls.Add(Me.cmbNumDayTypes)
		Me.ScaleLayout1.SetEnabled(Me, True)
		Me.MinimumSize = New System.Drawing.Size(638, 452)
		Me.Name = "PumpSystem4"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "PumpSystem4"
		Me.fraHeader.ResumeLayout(False)
		Me.fraHeader.PerformLayout()
		CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Friend WithEvents cmbUnits As System.Windows.Forms.ComboBox
	Friend WithEvents cmbNumDayTypes As System.Windows.Forms.ComboBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents lblSiteName As System.Windows.Forms.Label
	Public WithEvents lblMeasureName As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents fraHeader As System.Windows.Forms.GroupBox
	Public WithEvents lblSheetID As System.Windows.Forms.Label
	Public WithEvents lblSubmitLevel As System.Windows.Forms.Label
	Public WithEvents lblProjSponsor As System.Windows.Forms.Label
	Public WithEvents lblProjName As System.Windows.Forms.Label
	Public WithEvents lblFormTitle As System.Windows.Forms.Label
	Public WithEvents lblEquipDescp As System.Windows.Forms.Label
	Public WithEvents txtModeName As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cmbCurDay As System.Windows.Forms.ComboBox
	Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents lblSite As System.Windows.Forms.Label
	Public WithEvents lblMeasure As System.Windows.Forms.Label
	Friend WithEvents ScaleLayout1 As AESC_LayoutEngine.ScaleLayout
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents txtAvgFlowRate As System.Windows.Forms.TextBox
	Friend WithEvents SpcNavBar1 As SPCControls.SPCNavBar
	Friend WithEvents chkHasWeekdayOps As System.Windows.Forms.CheckBox
	Public WithEvents cmdOperModeEdit As System.Windows.Forms.Button
#End Region 
End Class
