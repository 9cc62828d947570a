Partial Class PumpSystem1
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmbNumPumps = New System.Windows.Forms.ComboBox
        Me.txtFluidType = New System.Windows.Forms.TextBox
        Me.txtPumpSystemName = New System.Windows.Forms.TextBox
        Me.cmbPumpSystemType = New System.Windows.Forms.ComboBox
        Me.cmbControlType = New System.Windows.Forms.ComboBox
        Me.cmbControlParameter = New System.Windows.Forms.ComboBox
        Me.txtSetpoint = New System.Windows.Forms.TextBox
        Me.cmbPumpConfiguration = New System.Windows.Forms.ComboBox
        Me.txtSetpointCorrection = New System.Windows.Forms.TextBox
        Me.cmbPumpingApplication = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblMeasureName = New System.Windows.Forms.Label
        Me.lblEquipDescp = New System.Windows.Forms.Label
        Me.ScaleLayout1 = New AESC_LayoutEngine.ScaleLayout(Me.components)
        Me.fraHeader = New System.Windows.Forms.GroupBox
        Me.lblSheetID = New System.Windows.Forms.Label
        Me.lblSubmitLevel = New System.Windows.Forms.Label
        Me.lblProjSponsor = New System.Windows.Forms.Label
        Me.lblProjName = New System.Windows.Forms.Label
        Me.lblFormTitle = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblSite = New System.Windows.Forms.Label
        Me.lblMeasure = New System.Windows.Forms.Label
        Me.lblSiteName = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbCity = New System.Windows.Forms.ComboBox
        Me.lblPumpConfiguration = New System.Windows.Forms.Label
        Me.lblControlType = New System.Windows.Forms.Label
        Me.lblControlParameter = New System.Windows.Forms.Label
        Me.lblSetpoint = New System.Windows.Forms.Label
        Me.lblSetpointForce = New System.Windows.Forms.Label
        Me.lblSetpointCorrectionForce = New System.Windows.Forms.Label
        Me.lblSetpointCorrection = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SpcNavBar1 = New SPCControls.SPCNavBar
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'cmbNumPumps
        '
        Me.cmbNumPumps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNumPumps.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbNumPumps.Location = New System.Drawing.Point(186, 269)
        Me.cmbNumPumps.Name = "cmbNumPumps"
        Me.cmbNumPumps.Size = New System.Drawing.Size(55, 22)
        Me.cmbNumPumps.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmbNumPumps, "Number of Pumps")
        '
        'txtFluidType
        '
        Me.txtFluidType.AcceptsReturn = True
        Me.txtFluidType.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFluidType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFluidType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFluidType.Location = New System.Drawing.Point(186, 160)
        Me.txtFluidType.MaxLength = 48
        Me.txtFluidType.Name = "txtFluidType"
        Me.txtFluidType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFluidType.Size = New System.Drawing.Size(329, 20)
        Me.txtFluidType.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtFluidType, "Fluid Type")
        '
        'txtPumpSystemName
        '
        Me.txtPumpSystemName.Location = New System.Drawing.Point(186, 136)
        Me.txtPumpSystemName.Name = "txtPumpSystemName"
        Me.txtPumpSystemName.Size = New System.Drawing.Size(329, 20)
        Me.txtPumpSystemName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtPumpSystemName, "Pump System Name")
        '
        'cmbPumpSystemType
        '
        Me.cmbPumpSystemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPumpSystemType.Items.AddRange(New Object() {"Positive Displacement", "Centrifugal"})
        Me.cmbPumpSystemType.Location = New System.Drawing.Point(186, 242)
        Me.cmbPumpSystemType.Name = "cmbPumpSystemType"
        Me.cmbPumpSystemType.Size = New System.Drawing.Size(173, 22)
        Me.cmbPumpSystemType.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmbPumpSystemType, "Pumping System Type")
        '
        'cmbControlType
        '
        Me.cmbControlType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControlType.Location = New System.Drawing.Point(186, 297)
        Me.cmbControlType.Name = "cmbControlType"
        Me.cmbControlType.Size = New System.Drawing.Size(173, 22)
        Me.cmbControlType.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmbControlType, "Select the pump control type")
        '
        'cmbControlParameter
        '
        Me.cmbControlParameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControlParameter.Location = New System.Drawing.Point(186, 325)
        Me.cmbControlParameter.Name = "cmbControlParameter"
        Me.cmbControlParameter.Size = New System.Drawing.Size(173, 22)
        Me.cmbControlParameter.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmbControlParameter, "Select the controlled parameter")
        '
        'txtSetpoint
        '
        Me.txtSetpoint.AcceptsReturn = True
        Me.txtSetpoint.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSetpoint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetpoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSetpoint.Location = New System.Drawing.Point(186, 353)
        Me.txtSetpoint.MaxLength = 48
        Me.txtSetpoint.Name = "txtSetpoint"
        Me.txtSetpoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSetpoint.Size = New System.Drawing.Size(126, 20)
        Me.txtSetpoint.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtSetpoint, "Specify the pressure control setpoint")
        '
        'cmbPumpConfiguration
        '
        Me.cmbPumpConfiguration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPumpConfiguration.FormattingEnabled = True
        Me.cmbPumpConfiguration.Location = New System.Drawing.Point(405, 267)
        Me.cmbPumpConfiguration.Name = "cmbPumpConfiguration"
        Me.cmbPumpConfiguration.Size = New System.Drawing.Size(110, 22)
        Me.cmbPumpConfiguration.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmbPumpConfiguration, "Select the pump configuration")
        '
        'txtSetpointCorrection
        '
        Me.txtSetpointCorrection.AcceptsReturn = True
        Me.txtSetpointCorrection.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSetpointCorrection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetpointCorrection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSetpointCorrection.Location = New System.Drawing.Point(186, 380)
        Me.txtSetpointCorrection.MaxLength = 48
        Me.txtSetpointCorrection.Name = "txtSetpointCorrection"
        Me.txtSetpointCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSetpointCorrection.Size = New System.Drawing.Size(126, 20)
        Me.txtSetpointCorrection.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtSetpointCorrection, "Specify if any setpoint correction is needed. This is generally used to account f" & _
                "or possible pressure drop between the pump discharge and pressure sensor in larg" & _
                "e systems.")
        '
        'cmbPumpingApplication
        '
        Me.cmbPumpingApplication.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPumpingApplication.Items.AddRange(New Object() {"Agricultural", "Industrial Process", "Space Cooling", "Space Heating", "Other"})
        Me.cmbPumpingApplication.Location = New System.Drawing.Point(186, 213)
        Me.cmbPumpingApplication.Name = "cmbPumpingApplication"
        Me.cmbPumpingApplication.Size = New System.Drawing.Size(173, 22)
        Me.cmbPumpingApplication.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbPumpingApplication, "Pumping System Type")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 272)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(172, 17)
        Me.Label2.TabIndex = 184
        Me.Label2.Text = "# of Pumps"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(385, 17)
        Me.Label5.TabIndex = 181
        Me.Label5.Text = "Site"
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
        Me.lblMeasureName.TabIndex = 177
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
        Me.lblEquipDescp.TabIndex = 176
        Me.lblEquipDescp.Text = "Site Description and System Overview"
        Me.lblEquipDescp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ScaleLayout1
        '
        Me.ScaleLayout1.DefaultScaleMode = CType(3, AESC_LayoutEngine.ItemScaleMode)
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
        Me.fraHeader.TabIndex = 175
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
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(174, 17)
        Me.Label12.TabIndex = 193
        Me.Label12.Text = "Pump System Name"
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
        Me.lblSite.TabIndex = 180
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
        Me.lblMeasure.TabIndex = 179
        Me.lblMeasure.Text = "Measure Name"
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
        Me.lblSiteName.TabIndex = 178
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 160)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(174, 17)
        Me.Label9.TabIndex = 183
        Me.Label9.Text = "Fluid Type"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 242)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(174, 17)
        Me.Label10.TabIndex = 197
        Me.Label10.Text = "Pumping System Type"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(174, 17)
        Me.Label7.TabIndex = 201
        Me.Label7.Text = "Pumping System City"
        '
        'cmbCity
        '
        Me.cmbCity.FormattingEnabled = True
        Me.cmbCity.Location = New System.Drawing.Point(186, 186)
        Me.cmbCity.Name = "cmbCity"
        Me.cmbCity.Size = New System.Drawing.Size(329, 22)
        Me.cmbCity.TabIndex = 2
        '
        'lblPumpConfiguration
        '
        Me.lblPumpConfiguration.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPumpConfiguration.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPumpConfiguration.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPumpConfiguration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPumpConfiguration.Location = New System.Drawing.Point(247, 272)
        Me.lblPumpConfiguration.Name = "lblPumpConfiguration"
        Me.lblPumpConfiguration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPumpConfiguration.Size = New System.Drawing.Size(152, 17)
        Me.lblPumpConfiguration.TabIndex = 203
        Me.lblPumpConfiguration.Text = "Pump Configuration"
        '
        'lblControlType
        '
        Me.lblControlType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblControlType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblControlType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControlType.ForeColor = System.Drawing.Color.Black
        Me.lblControlType.Location = New System.Drawing.Point(6, 299)
        Me.lblControlType.Name = "lblControlType"
        Me.lblControlType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblControlType.Size = New System.Drawing.Size(174, 17)
        Me.lblControlType.TabIndex = 206
        Me.lblControlType.Text = "Control Type"
        '
        'lblControlParameter
        '
        Me.lblControlParameter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblControlParameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblControlParameter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControlParameter.ForeColor = System.Drawing.Color.Black
        Me.lblControlParameter.Location = New System.Drawing.Point(6, 327)
        Me.lblControlParameter.Name = "lblControlParameter"
        Me.lblControlParameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblControlParameter.Size = New System.Drawing.Size(174, 17)
        Me.lblControlParameter.TabIndex = 208
        Me.lblControlParameter.Text = "Control Parameter"
        '
        'lblSetpoint
        '
        Me.lblSetpoint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSetpoint.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSetpoint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetpoint.ForeColor = System.Drawing.Color.Black
        Me.lblSetpoint.Location = New System.Drawing.Point(6, 353)
        Me.lblSetpoint.Name = "lblSetpoint"
        Me.lblSetpoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSetpoint.Size = New System.Drawing.Size(174, 17)
        Me.lblSetpoint.TabIndex = 210
        Me.lblSetpoint.Text = "Setpoint"
        '
        'lblSetpointForce
        '
        Me.lblSetpointForce.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSetpointForce.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSetpointForce.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblSetpointForce.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSetpointForce.Location = New System.Drawing.Point(313, 354)
        Me.lblSetpointForce.Name = "lblSetpointForce"
        Me.lblSetpointForce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSetpointForce.Size = New System.Drawing.Size(46, 17)
        Me.lblSetpointForce.TabIndex = 213
        Me.lblSetpointForce.Text = "PSI"
        '
        'lblSetpointCorrectionForce
        '
        Me.lblSetpointCorrectionForce.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSetpointCorrectionForce.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSetpointCorrectionForce.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblSetpointCorrectionForce.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSetpointCorrectionForce.Location = New System.Drawing.Point(313, 381)
        Me.lblSetpointCorrectionForce.Name = "lblSetpointCorrectionForce"
        Me.lblSetpointCorrectionForce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSetpointCorrectionForce.Size = New System.Drawing.Size(46, 17)
        Me.lblSetpointCorrectionForce.TabIndex = 216
        Me.lblSetpointCorrectionForce.Text = "PSI"
        '
        'lblSetpointCorrection
        '
        Me.lblSetpointCorrection.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSetpointCorrection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSetpointCorrection.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetpointCorrection.ForeColor = System.Drawing.Color.Black
        Me.lblSetpointCorrection.Location = New System.Drawing.Point(6, 380)
        Me.lblSetpointCorrection.Name = "lblSetpointCorrection"
        Me.lblSetpointCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSetpointCorrection.Size = New System.Drawing.Size(174, 17)
        Me.lblSetpointCorrection.TabIndex = 215
        Me.lblSetpointCorrection.Text = "Setpoint Correction"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 213)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(174, 17)
        Me.Label1.TabIndex = 218
        Me.Label1.Text = "Pumping Application"
        '
        'SpcNavBar1
        '
        Me.SpcNavBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SpcNavBar1.Location = New System.Drawing.Point(0, 410)
        Me.SpcNavBar1.Name = "SpcNavBar1"
        Me.SpcNavBar1.Size = New System.Drawing.Size(630, 52)
        Me.SpcNavBar1.TabIndex = 200
        '
        'PumpSystem1
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(630, 462)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbPumpingApplication)
        Me.Controls.Add(Me.lblSetpointCorrectionForce)
        Me.Controls.Add(Me.txtSetpointCorrection)
        Me.Controls.Add(Me.lblSetpointCorrection)
        Me.Controls.Add(Me.lblSetpointForce)
        Me.Controls.Add(Me.txtSetpoint)
        Me.Controls.Add(Me.lblSetpoint)
        Me.Controls.Add(Me.cmbControlParameter)
        Me.Controls.Add(Me.lblControlParameter)
        Me.Controls.Add(Me.cmbControlType)
        Me.Controls.Add(Me.lblControlType)
        Me.Controls.Add(Me.cmbPumpConfiguration)
        Me.Controls.Add(Me.lblPumpConfiguration)
        Me.Controls.Add(Me.cmbCity)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.SpcNavBar1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmbPumpSystemType)
        Me.Controls.Add(Me.txtPumpSystemName)
        Me.Controls.Add(Me.txtFluidType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblMeasureName)
        Me.Controls.Add(Me.lblEquipDescp)
        Me.Controls.Add(Me.cmbNumPumps)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.lblMeasure)
        Me.Controls.Add(Me.lblSiteName)
        Me.Controls.Add(Me.Label9)
        Me.ScaleLayout1.SetEnabled(Me, True)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Name = "PumpSystem1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PumpSystem1"
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Private components As System.ComponentModel.IContainer
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblMeasureName As System.Windows.Forms.Label
    Public WithEvents lblEquipDescp As System.Windows.Forms.Label
    Friend WithEvents ScaleLayout1 As AESC_LayoutEngine.ScaleLayout
    Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Public WithEvents lblSheetID As System.Windows.Forms.Label
    Public WithEvents lblSubmitLevel As System.Windows.Forms.Label
    Public WithEvents lblProjSponsor As System.Windows.Forms.Label
    Public WithEvents lblProjName As System.Windows.Forms.Label
    Public WithEvents lblFormTitle As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents lblSite As System.Windows.Forms.Label
    Public WithEvents lblMeasure As System.Windows.Forms.Label
    Public WithEvents lblSiteName As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbNumPumps As System.Windows.Forms.ComboBox
    Public WithEvents txtFluidType As System.Windows.Forms.TextBox
    Friend WithEvents txtPumpSystemName As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbPumpSystemType As System.Windows.Forms.ComboBox
    Friend WithEvents SpcNavBar1 As SPCControls.SPCNavBar
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbPumpConfiguration As System.Windows.Forms.ComboBox
    Public WithEvents lblPumpConfiguration As System.Windows.Forms.Label
    Friend WithEvents cmbControlType As System.Windows.Forms.ComboBox
    Public WithEvents lblControlType As System.Windows.Forms.Label
    Friend WithEvents cmbControlParameter As System.Windows.Forms.ComboBox
    Public WithEvents lblControlParameter As System.Windows.Forms.Label
    Public WithEvents lblSetpoint As System.Windows.Forms.Label
    Public WithEvents txtSetpoint As System.Windows.Forms.TextBox
    Public WithEvents lblSetpointForce As System.Windows.Forms.Label
    Public WithEvents lblSetpointCorrectionForce As System.Windows.Forms.Label
    Public WithEvents txtSetpointCorrection As System.Windows.Forms.TextBox
    Public WithEvents lblSetpointCorrection As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPumpingApplication As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCity As System.Windows.Forms.ComboBox
#End Region
End Class
