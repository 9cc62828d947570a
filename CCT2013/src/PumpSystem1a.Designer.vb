<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class PumpSystem1a
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.lblFormTitle = New System.Windows.Forms.Label
    Me.lblProjName = New System.Windows.Forms.Label
    Me.lblProjSponsor = New System.Windows.Forms.Label
    Me.lblMeasureName = New System.Windows.Forms.Label
    Me.lblEquipDescp = New System.Windows.Forms.Label
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.txtTotalDevHead = New System.Windows.Forms.TextBox
    Me.txtFluidTemp = New System.Windows.Forms.TextBox
    Me.txtFluidSpecificGravity = New System.Windows.Forms.TextBox
    Me.txtStaticHead = New System.Windows.Forms.TextBox
    Me.txtFlow = New System.Windows.Forms.TextBox
    Me.txtSupplyPressure = New System.Windows.Forms.TextBox
    Me.ScaleLayout1 = New AESC_LayoutEngine.ScaleLayout(Me.components)
    Me.fraHeader = New System.Windows.Forms.GroupBox
    Me.lblSheetID = New System.Windows.Forms.Label
    Me.lblSubmitLevel = New System.Windows.Forms.Label
    Me.lblMeasure = New System.Windows.Forms.Label
    Me.lblSite = New System.Windows.Forms.Label
    Me.lblSiteName = New System.Windows.Forms.Label
    Me.ChkSuctionLiftVaries = New System.Windows.Forms.CheckBox
    Me.cmdViewPlot = New System.Windows.Forms.Button
    Me.pnlVariableLift = New System.Windows.Forms.Panel
    Me.DataGrid1 = New SPCControls.ScrollableGrid
    Me.SpcNavBar1 = New SPCControls.SPCNavBar
    Me.lblFlow = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.lblTotalDevelopedHead = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.lblStaticHead = New System.Windows.Forms.Label
    Me.lblSupplyPressure = New System.Windows.Forms.Label
    CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraHeader.SuspendLayout()
    Me.pnlVariableLift.SuspendLayout()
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
    Me.lblEquipDescp.Text = "System Design Conditions at Maximum Flow"
    Me.lblEquipDescp.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'txtTotalDevHead
    '
    Me.txtTotalDevHead.AcceptsReturn = True
    Me.txtTotalDevHead.BackColor = System.Drawing.SystemColors.Window
    Me.txtTotalDevHead.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtTotalDevHead.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotalDevHead.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtTotalDevHead.Location = New System.Drawing.Point(236, 230)
    Me.txtTotalDevHead.MaxLength = 48
    Me.txtTotalDevHead.Name = "txtTotalDevHead"
    Me.txtTotalDevHead.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtTotalDevHead.Size = New System.Drawing.Size(72, 20)
    Me.txtTotalDevHead.TabIndex = 3
    Me.txtTotalDevHead.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ToolTip1.SetToolTip(Me.txtTotalDevHead, "Total system head requirements (dynamic and static) at maximum " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "flow -- used to establis" & _
            "h system head requirements")
    '
    'txtFluidTemp
    '
    Me.txtFluidTemp.AcceptsReturn = True
    Me.txtFluidTemp.BackColor = System.Drawing.SystemColors.Window
    Me.txtFluidTemp.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtFluidTemp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFluidTemp.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtFluidTemp.Location = New System.Drawing.Point(236, 158)
    Me.txtFluidTemp.MaxLength = 48
    Me.txtFluidTemp.Name = "txtFluidTemp"
    Me.txtFluidTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtFluidTemp.Size = New System.Drawing.Size(72, 20)
    Me.txtFluidTemp.TabIndex = 0
    Me.txtFluidTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ToolTip1.SetToolTip(Me.txtFluidTemp, "Fluid Temperature in ºF")
    '
    'txtFluidSpecificGravity
    '
    Me.txtFluidSpecificGravity.AcceptsReturn = True
    Me.txtFluidSpecificGravity.BackColor = System.Drawing.SystemColors.Window
    Me.txtFluidSpecificGravity.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtFluidSpecificGravity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFluidSpecificGravity.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtFluidSpecificGravity.Location = New System.Drawing.Point(236, 182)
    Me.txtFluidSpecificGravity.MaxLength = 48
    Me.txtFluidSpecificGravity.Name = "txtFluidSpecificGravity"
    Me.txtFluidSpecificGravity.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtFluidSpecificGravity.Size = New System.Drawing.Size(72, 20)
    Me.txtFluidSpecificGravity.TabIndex = 1
    Me.txtFluidSpecificGravity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ToolTip1.SetToolTip(Me.txtFluidSpecificGravity, "Fluid Specific Gravity")
    '
    'txtStaticHead
    '
    Me.txtStaticHead.AcceptsReturn = True
    Me.txtStaticHead.BackColor = System.Drawing.SystemColors.Window
    Me.txtStaticHead.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtStaticHead.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtStaticHead.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtStaticHead.Location = New System.Drawing.Point(236, 254)
    Me.txtStaticHead.MaxLength = 48
    Me.txtStaticHead.Name = "txtStaticHead"
    Me.txtStaticHead.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtStaticHead.Size = New System.Drawing.Size(72, 20)
    Me.txtStaticHead.TabIndex = 4
    Me.txtStaticHead.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ToolTip1.SetToolTip(Me.txtStaticHead, "System static head (fluid elevation rise, if applicable); closed " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "systems typically have zero st" & _
            "atic head")
    '
    'txtFlow
    '
    Me.txtFlow.AcceptsReturn = True
    Me.txtFlow.BackColor = System.Drawing.SystemColors.Window
    Me.txtFlow.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtFlow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFlow.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtFlow.Location = New System.Drawing.Point(236, 206)
    Me.txtFlow.MaxLength = 48
    Me.txtFlow.Name = "txtFlow"
    Me.txtFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtFlow.Size = New System.Drawing.Size(72, 20)
    Me.txtFlow.TabIndex = 2
    Me.txtFlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ToolTip1.SetToolTip(Me.txtFlow, "Total system flow at maximum conditions; " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pos. Displ -- value may be equal or less tha" & _
            "n pump flow; " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Centrifugal - value may exceed pump design flow")
    '
    'txtSupplyPressure
    '
    Me.txtSupplyPressure.AcceptsReturn = True
    Me.txtSupplyPressure.BackColor = System.Drawing.SystemColors.Window
    Me.txtSupplyPressure.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtSupplyPressure.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtSupplyPressure.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtSupplyPressure.Location = New System.Drawing.Point(236, 230)
    Me.txtSupplyPressure.MaxLength = 48
    Me.txtSupplyPressure.Name = "txtSupplyPressure"
    Me.txtSupplyPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtSupplyPressure.Size = New System.Drawing.Size(72, 20)
    Me.txtSupplyPressure.TabIndex = 3
    Me.txtSupplyPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ToolTip1.SetToolTip(Me.txtSupplyPressure, "Pump discharge pressure at max system flow")
    '
    'ScaleLayout1
    '
    Me.ScaleLayout1.DefaultScaleMode = AESC_LayoutEngine.ItemScaleMode.WidthAndHeight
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
    'ChkSuctionLiftVaries
    '
    Me.ChkSuctionLiftVaries.AutoSize = True
    Me.ChkSuctionLiftVaries.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.ChkSuctionLiftVaries.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
    Me.ChkSuctionLiftVaries.Location = New System.Drawing.Point(330, 134)
    Me.ChkSuctionLiftVaries.Name = "ChkSuctionLiftVaries"
    Me.ChkSuctionLiftVaries.Size = New System.Drawing.Size(126, 18)
    Me.ChkSuctionLiftVaries.TabIndex = 5
    Me.ChkSuctionLiftVaries.Text = "Suction Lift Varies"
    Me.ToolTip1.SetToolTip(Me.ChkSuctionLiftVaries, "Suction Lift Varies")
    Me.ChkSuctionLiftVaries.UseVisualStyleBackColor = False
    '
    'cmdViewPlot
    '
    Me.cmdViewPlot.Location = New System.Drawing.Point(506, 311)
    Me.cmdViewPlot.Name = "cmdViewPlot"
    Me.cmdViewPlot.Size = New System.Drawing.Size(112, 17)
    Me.cmdViewPlot.TabIndex = 8
    Me.cmdViewPlot.Text = "&System Curve"
    Me.cmdViewPlot.UseVisualStyleBackColor = True
    '
    'pnlVariableLift
    '
    Me.pnlVariableLift.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pnlVariableLift.Controls.Add(Me.DataGrid1)
    Me.pnlVariableLift.Location = New System.Drawing.Point(329, 158)
    Me.pnlVariableLift.Name = "pnlVariableLift"
    Me.pnlVariableLift.Size = New System.Drawing.Size(250, 136)
    Me.pnlVariableLift.TabIndex = 6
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
    Me.DataGrid1.Size = New System.Drawing.Size(233, 119)
    Me.DataGrid1.TabIndex = 7
    '
    'SpcNavBar1
    '
    Me.SpcNavBar1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.SpcNavBar1.Location = New System.Drawing.Point(0, 357)
    Me.SpcNavBar1.Name = "SpcNavBar1"
    Me.SpcNavBar1.Size = New System.Drawing.Size(630, 44)
    Me.SpcNavBar1.TabIndex = 234
    '
    'lblFlow
    '
    Me.lblFlow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblFlow.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblFlow.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFlow.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblFlow.Location = New System.Drawing.Point(12, 206)
    Me.lblFlow.Name = "lblFlow"
    Me.lblFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblFlow.Size = New System.Drawing.Size(216, 17)
    Me.lblFlow.TabIndex = 250
    Me.lblFlow.Text = "Flow (gpm)"
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(12, 158)
    Me.Label3.Name = "Label3"
    Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label3.Size = New System.Drawing.Size(216, 17)
    Me.Label3.TabIndex = 249
    Me.Label3.Text = "Fluid Temperature (ºF)"
    '
    'lblTotalDevelopedHead
    '
    Me.lblTotalDevelopedHead.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblTotalDevelopedHead.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblTotalDevelopedHead.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTotalDevelopedHead.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblTotalDevelopedHead.Location = New System.Drawing.Point(12, 233)
    Me.lblTotalDevelopedHead.Name = "lblTotalDevelopedHead"
    Me.lblTotalDevelopedHead.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblTotalDevelopedHead.Size = New System.Drawing.Size(216, 17)
    Me.lblTotalDevelopedHead.TabIndex = 252
    Me.lblTotalDevelopedHead.Text = "Total Developed Head (feet)"
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(12, 182)
    Me.Label6.Name = "Label6"
    Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label6.Size = New System.Drawing.Size(216, 17)
    Me.Label6.TabIndex = 251
    Me.Label6.Text = "Fluid Specific Gravity"
    '
    'lblStaticHead
    '
    Me.lblStaticHead.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblStaticHead.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblStaticHead.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblStaticHead.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblStaticHead.Location = New System.Drawing.Point(12, 254)
    Me.lblStaticHead.Name = "lblStaticHead"
    Me.lblStaticHead.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblStaticHead.Size = New System.Drawing.Size(216, 17)
    Me.lblStaticHead.TabIndex = 248
    Me.lblStaticHead.Text = "Static Head (feet)"
    '
    'lblSupplyPressure
    '
    Me.lblSupplyPressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblSupplyPressure.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblSupplyPressure.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSupplyPressure.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblSupplyPressure.Location = New System.Drawing.Point(12, 233)
    Me.lblSupplyPressure.Name = "lblSupplyPressure"
    Me.lblSupplyPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblSupplyPressure.Size = New System.Drawing.Size(216, 17)
    Me.lblSupplyPressure.TabIndex = 254
    Me.lblSupplyPressure.Text = "Supply Pressure (psig)"
    '
    'PumpSystem1a
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(630, 401)
    Me.Controls.Add(Me.lblStaticHead)
    Me.Controls.Add(Me.pnlVariableLift)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.txtFlow)
    Me.Controls.Add(Me.cmdViewPlot)
    Me.Controls.Add(Me.txtStaticHead)
    Me.Controls.Add(Me.ChkSuctionLiftVaries)
    Me.Controls.Add(Me.txtFluidSpecificGravity)
    Me.Controls.Add(Me.txtFluidTemp)
    Me.Controls.Add(Me.txtTotalDevHead)
    Me.Controls.Add(Me.SpcNavBar1)
    Me.Controls.Add(Me.lblTotalDevelopedHead)
    Me.Controls.Add(Me.lblMeasureName)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.lblEquipDescp)
    Me.Controls.Add(Me.fraHeader)
    Me.Controls.Add(Me.lblFlow)
    Me.Controls.Add(Me.lblMeasure)
    Me.Controls.Add(Me.lblSite)
    Me.Controls.Add(Me.lblSiteName)
    Me.Controls.Add(Me.lblSupplyPressure)
    Me.Controls.Add(Me.txtSupplyPressure)
    Me.ScaleLayout1.SetEnabled(Me, True)
    Me.Font = New System.Drawing.Font("Arial", 8.0!)
    Me.Name = "PumpSystem1a"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "PumpSystem1a"
    CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraHeader.ResumeLayout(False)
    Me.fraHeader.PerformLayout()
    Me.pnlVariableLift.ResumeLayout(False)
    CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Public WithEvents lblFormTitle As System.Windows.Forms.Label
  Public WithEvents lblProjName As System.Windows.Forms.Label
  Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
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
  Friend WithEvents ChkSuctionLiftVaries As System.Windows.Forms.CheckBox
  Friend WithEvents cmdViewPlot As System.Windows.Forms.Button
  Friend WithEvents DataGrid1 As SPCControls.ScrollableGrid
  Friend WithEvents pnlVariableLift As System.Windows.Forms.Panel
  Public WithEvents lblFlow As System.Windows.Forms.Label
  Public WithEvents Label3 As System.Windows.Forms.Label
  Public WithEvents lblTotalDevelopedHead As System.Windows.Forms.Label
  Public WithEvents txtTotalDevHead As System.Windows.Forms.TextBox
  Public WithEvents txtFluidTemp As System.Windows.Forms.TextBox
  Public WithEvents txtFluidSpecificGravity As System.Windows.Forms.TextBox
  Public WithEvents txtStaticHead As System.Windows.Forms.TextBox
  Public WithEvents txtFlow As System.Windows.Forms.TextBox
  Public WithEvents Label6 As System.Windows.Forms.Label
  Public WithEvents lblStaticHead As System.Windows.Forms.Label
  Public WithEvents lblSupplyPressure As System.Windows.Forms.Label
  Public WithEvents txtSupplyPressure As System.Windows.Forms.TextBox
End Class
