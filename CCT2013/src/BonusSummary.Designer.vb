Partial Class BonusSummary
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BonusSummary))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraHeader = New System.Windows.Forms.GroupBox
        Me.lblSheetID = New System.Windows.Forms.Label
        Me.lblSubmitLevel = New System.Windows.Forms.Label
        Me.lblProjSponsor = New System.Windows.Forms.Label
        Me.lblProjName = New System.Windows.Forms.Label
        Me.lblFormTitle = New System.Windows.Forms.Label
        Me.ScaleLayout1 = New AESC_LayoutEngine.ScaleLayout(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.pnlSDGE = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckYes = New System.Windows.Forms.CheckBox
        Me.lblDR = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ckBDR = New System.Windows.Forms.CheckBox
        Me.ckADR = New System.Windows.Forms.CheckBox
        Me.lblProcessHeating = New System.Windows.Forms.Label
        Me.lblHeatRecovery = New System.Windows.Forms.Label
        Me.lblHotWater = New System.Windows.Forms.Label
        Me.lblRCx = New System.Windows.Forms.Label
        Me.ckBProcessHeating = New System.Windows.Forms.CheckBox
        Me.ckAProcessHeating = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.ckBHeatRecovery = New System.Windows.Forms.CheckBox
        Me.ckBHotWater = New System.Windows.Forms.CheckBox
        Me.ckAHeatRecovery = New System.Windows.Forms.CheckBox
        Me.ckAHotWater = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.ckBRCx = New System.Windows.Forms.CheckBox
        Me.ckARCx = New System.Windows.Forms.CheckBox
        Me.lblBldgEnvelope = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ckBBldgEnvelope = New System.Windows.Forms.CheckBox
        Me.ckABldgEnvelope = New System.Windows.Forms.CheckBox
        Me.lblSmartControls = New System.Windows.Forms.Label
        Me.lblRefrigeration = New System.Windows.Forms.Label
        Me.lblProcess = New System.Windows.Forms.Label
        Me.lblHVAC = New System.Windows.Forms.Label
        Me.lblLighting = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ckBSmartControls = New System.Windows.Forms.CheckBox
        Me.ckASmartControls = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ckBRefrigeration = New System.Windows.Forms.CheckBox
        Me.ckBProcess = New System.Windows.Forms.CheckBox
        Me.ckARefrigeration = New System.Windows.Forms.CheckBox
        Me.ckAProcess = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ckBHVAC = New System.Windows.Forms.CheckBox
        Me.ckBLighting = New System.Windows.Forms.CheckBox
        Me.ckAHVAC = New System.Windows.Forms.CheckBox
        Me.ckALighting = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Lighting = New System.Windows.Forms.Label
        Me.lblInputHeader = New System.Windows.Forms.Label
        Me.cmbYesNo = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.SpcNavBar1 = New SPCControls.SPCNavBar
        Me.pnlPGE = New System.Windows.Forms.Panel
        Me.lblPGEProcessOther = New System.Windows.Forms.Label
        Me.chkPGEBProcessOther = New System.Windows.Forms.CheckBox
        Me.chkPGEAProcessOther = New System.Windows.Forms.CheckBox
        Me.lPGEProcessOther = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkPGEYes = New System.Windows.Forms.CheckBox
        Me.lblPGEControls = New System.Windows.Forms.Label
        Me.lPGEControls = New System.Windows.Forms.Label
        Me.chkPGEBControls = New System.Windows.Forms.CheckBox
        Me.chkPGEAControls = New System.Windows.Forms.CheckBox
        Me.lblPGEProcessPumping = New System.Windows.Forms.Label
        Me.lblPGEProcessHeatRecovery = New System.Windows.Forms.Label
        Me.lblPGEProcessedCompAir = New System.Windows.Forms.Label
        Me.lblPGELighting = New System.Windows.Forms.Label
        Me.lPGELighting = New System.Windows.Forms.Label
        Me.lblPGEHVACHeating = New System.Windows.Forms.Label
        Me.chkPGEALighting = New System.Windows.Forms.CheckBox
        Me.chkPGEBProcessPumping = New System.Windows.Forms.CheckBox
        Me.chkPGEBLighting = New System.Windows.Forms.CheckBox
        Me.chkPGEAProcessPumping = New System.Windows.Forms.CheckBox
        Me.lPGEProcessPumping = New System.Windows.Forms.Label
        Me.lPGEProcessHeatRecovery = New System.Windows.Forms.Label
        Me.chkPGEBProcessHeatRecov = New System.Windows.Forms.CheckBox
        Me.chkPGEBProcessCompAir = New System.Windows.Forms.CheckBox
        Me.chkPGEAProcessHeatRecov = New System.Windows.Forms.CheckBox
        Me.chkPGEAProcessCompAir = New System.Windows.Forms.CheckBox
        Me.lPGEProcessedCompAir = New System.Windows.Forms.Label
        Me.lPGEHVACHeating = New System.Windows.Forms.Label
        Me.chkPGEBHVACHeating = New System.Windows.Forms.CheckBox
        Me.chkPGEAHVACHeating = New System.Windows.Forms.CheckBox
        Me.lblPGEBuildingEnvelope = New System.Windows.Forms.Label
        Me.lPGEBuildingEnvelope = New System.Windows.Forms.Label
        Me.chkPGEBBldgEnvelope = New System.Windows.Forms.CheckBox
        Me.chkPGEABldgEnvelope = New System.Windows.Forms.CheckBox
        Me.lblPGEHVACVentilation = New System.Windows.Forms.Label
        Me.lblPGEProcessHeating = New System.Windows.Forms.Label
        Me.lblPGERefrigeration = New System.Windows.Forms.Label
        Me.lblPGEHVACCooling = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.chkPGEBHVACVent = New System.Windows.Forms.CheckBox
        Me.chkPGEAHVACVent = New System.Windows.Forms.CheckBox
        Me.lPGEHVACVentilation = New System.Windows.Forms.Label
        Me.lPGEProcessHeating = New System.Windows.Forms.Label
        Me.chkPGEBProcHeating = New System.Windows.Forms.CheckBox
        Me.chkPGEBRefrigeration = New System.Windows.Forms.CheckBox
        Me.chkPGEAProcHeating = New System.Windows.Forms.CheckBox
        Me.chkPGEARefrigeration = New System.Windows.Forms.CheckBox
        Me.lPGERefrigeration = New System.Windows.Forms.Label
        Me.lPGEHVACCooling = New System.Windows.Forms.Label
        Me.chkPGEBHVACCooling = New System.Windows.Forms.CheckBox
        Me.chkPGEAHVACCooling = New System.Windows.Forms.CheckBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.fraHeader.SuspendLayout()
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSDGE.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlPGE.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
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
        Me.fraHeader.TabIndex = 14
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
        'ScaleLayout1
        '
        Me.ScaleLayout1.DefaultScaleMode = AESC_LayoutEngine.ItemScaleMode.MoveAndScale
        Me.ScaleLayout1.IsSPCForm = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScaleLayout1.SetScaleMode(Me.Label4, AESC_LayoutEngine.ItemScaleMode.MoveAndScale)
        Me.Label4.Size = New System.Drawing.Size(622, 45)
        Me.Label4.TabIndex = 245
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 134)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScaleLayout1.SetScaleMode(Me.Label13, AESC_LayoutEngine.ItemScaleMode.MoveAndScale)
        Me.Label13.Size = New System.Drawing.Size(609, 14)
        Me.Label13.TabIndex = 244
        Me.Label13.Text = "Part A - Technologies/programs included in your project application. Must check 3" & _
            " or more to be eligible."
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 148)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScaleLayout1.SetScaleMode(Me.Label14, AESC_LayoutEngine.ItemScaleMode.MoveAndScale)
        Me.Label14.Size = New System.Drawing.Size(609, 14)
        Me.Label14.TabIndex = 245
        Me.Label14.Text = "Part B - Technologies with estimated incentives >=10% of the project’s total esti" & _
            "mated incentives . "
        '
        'pnlSDGE
        '
        Me.pnlSDGE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSDGE.Controls.Add(Me.GroupBox1)
        Me.pnlSDGE.Controls.Add(Me.lblDR)
        Me.pnlSDGE.Controls.Add(Me.Label9)
        Me.pnlSDGE.Controls.Add(Me.ckBDR)
        Me.pnlSDGE.Controls.Add(Me.ckADR)
        Me.pnlSDGE.Controls.Add(Me.lblProcessHeating)
        Me.pnlSDGE.Controls.Add(Me.lblHeatRecovery)
        Me.pnlSDGE.Controls.Add(Me.lblHotWater)
        Me.pnlSDGE.Controls.Add(Me.lblRCx)
        Me.pnlSDGE.Controls.Add(Me.ckBProcessHeating)
        Me.pnlSDGE.Controls.Add(Me.ckAProcessHeating)
        Me.pnlSDGE.Controls.Add(Me.Label21)
        Me.pnlSDGE.Controls.Add(Me.Label22)
        Me.pnlSDGE.Controls.Add(Me.ckBHeatRecovery)
        Me.pnlSDGE.Controls.Add(Me.ckBHotWater)
        Me.pnlSDGE.Controls.Add(Me.ckAHeatRecovery)
        Me.pnlSDGE.Controls.Add(Me.ckAHotWater)
        Me.pnlSDGE.Controls.Add(Me.Label23)
        Me.pnlSDGE.Controls.Add(Me.Label24)
        Me.pnlSDGE.Controls.Add(Me.ckBRCx)
        Me.pnlSDGE.Controls.Add(Me.ckARCx)
        Me.pnlSDGE.Controls.Add(Me.lblBldgEnvelope)
        Me.pnlSDGE.Controls.Add(Me.Label11)
        Me.pnlSDGE.Controls.Add(Me.ckBBldgEnvelope)
        Me.pnlSDGE.Controls.Add(Me.ckABldgEnvelope)
        Me.pnlSDGE.Controls.Add(Me.lblSmartControls)
        Me.pnlSDGE.Controls.Add(Me.lblRefrigeration)
        Me.pnlSDGE.Controls.Add(Me.lblProcess)
        Me.pnlSDGE.Controls.Add(Me.lblHVAC)
        Me.pnlSDGE.Controls.Add(Me.lblLighting)
        Me.pnlSDGE.Controls.Add(Me.Label15)
        Me.pnlSDGE.Controls.Add(Me.Label16)
        Me.pnlSDGE.Controls.Add(Me.Label6)
        Me.pnlSDGE.Controls.Add(Me.ckBSmartControls)
        Me.pnlSDGE.Controls.Add(Me.ckASmartControls)
        Me.pnlSDGE.Controls.Add(Me.Label10)
        Me.pnlSDGE.Controls.Add(Me.Label2)
        Me.pnlSDGE.Controls.Add(Me.ckBRefrigeration)
        Me.pnlSDGE.Controls.Add(Me.ckBProcess)
        Me.pnlSDGE.Controls.Add(Me.ckARefrigeration)
        Me.pnlSDGE.Controls.Add(Me.ckAProcess)
        Me.pnlSDGE.Controls.Add(Me.Label5)
        Me.pnlSDGE.Controls.Add(Me.Label1)
        Me.pnlSDGE.Controls.Add(Me.ckBHVAC)
        Me.pnlSDGE.Controls.Add(Me.ckBLighting)
        Me.pnlSDGE.Controls.Add(Me.ckAHVAC)
        Me.pnlSDGE.Controls.Add(Me.ckALighting)
        Me.pnlSDGE.Controls.Add(Me.Label3)
        Me.pnlSDGE.Controls.Add(Me.Label7)
        Me.pnlSDGE.Controls.Add(Me.Lighting)
        Me.pnlSDGE.Location = New System.Drawing.Point(7, 165)
        Me.pnlSDGE.Name = "pnlSDGE"
        Me.pnlSDGE.Size = New System.Drawing.Size(616, 237)
        Me.pnlSDGE.TabIndex = 246
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckYes)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Location = New System.Drawing.Point(201, 202)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 30)
        Me.GroupBox1.TabIndex = 281
        Me.GroupBox1.TabStop = False
        '
        'ckYes
        '
        Me.ckYes.Enabled = False
        Me.ckYes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckYes.Location = New System.Drawing.Point(173, 11)
        Me.ckYes.Name = "ckYes"
        Me.ckYes.Size = New System.Drawing.Size(98, 18)
        Me.ckYes.TabIndex = 218
        Me.ckYes.Text = "Yes"
        Me.ckYes.UseVisualStyleBackColor = True
        '
        'lblDR
        '
        Me.lblDR.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDR.ForeColor = System.Drawing.Color.Black
        Me.lblDR.Location = New System.Drawing.Point(482, 134)
        Me.lblDR.Name = "lblDR"
        Me.lblDR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDR.Size = New System.Drawing.Size(106, 13)
        Me.lblDR.TabIndex = 280
        Me.lblDR.Text = "$0.00"
        Me.lblDR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDR.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(38, 133)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(157, 13)
        Me.Label9.TabIndex = 279
        Me.Label9.Text = "New Enrollment in DR"
        '
        'ckBDR
        '
        Me.ckBDR.AutoSize = True
        Me.ckBDR.Enabled = False
        Me.ckBDR.Location = New System.Drawing.Point(461, 134)
        Me.ckBDR.Name = "ckBDR"
        Me.ckBDR.Size = New System.Drawing.Size(15, 14)
        Me.ckBDR.TabIndex = 278
        Me.ckBDR.UseVisualStyleBackColor = True
        '
        'ckADR
        '
        Me.ckADR.AutoSize = True
        Me.ckADR.Enabled = False
        Me.ckADR.Location = New System.Drawing.Point(270, 133)
        Me.ckADR.Name = "ckADR"
        Me.ckADR.Size = New System.Drawing.Size(15, 14)
        Me.ckADR.TabIndex = 277
        Me.ckADR.UseVisualStyleBackColor = True
        '
        'lblProcessHeating
        '
        Me.lblProcessHeating.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProcessHeating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProcessHeating.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProcessHeating.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcessHeating.ForeColor = System.Drawing.Color.Black
        Me.lblProcessHeating.Location = New System.Drawing.Point(482, 176)
        Me.lblProcessHeating.Name = "lblProcessHeating"
        Me.lblProcessHeating.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProcessHeating.Size = New System.Drawing.Size(106, 13)
        Me.lblProcessHeating.TabIndex = 276
        Me.lblProcessHeating.Text = "$0.00"
        Me.lblProcessHeating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblProcessHeating.Visible = False
        '
        'lblHeatRecovery
        '
        Me.lblHeatRecovery.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeatRecovery.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHeatRecovery.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeatRecovery.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeatRecovery.ForeColor = System.Drawing.Color.Black
        Me.lblHeatRecovery.Location = New System.Drawing.Point(482, 162)
        Me.lblHeatRecovery.Name = "lblHeatRecovery"
        Me.lblHeatRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeatRecovery.Size = New System.Drawing.Size(106, 13)
        Me.lblHeatRecovery.TabIndex = 275
        Me.lblHeatRecovery.Text = "$0.00"
        Me.lblHeatRecovery.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHeatRecovery.Visible = False
        '
        'lblHotWater
        '
        Me.lblHotWater.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHotWater.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHotWater.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHotWater.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHotWater.ForeColor = System.Drawing.Color.Black
        Me.lblHotWater.Location = New System.Drawing.Point(482, 148)
        Me.lblHotWater.Name = "lblHotWater"
        Me.lblHotWater.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHotWater.Size = New System.Drawing.Size(106, 13)
        Me.lblHotWater.TabIndex = 274
        Me.lblHotWater.Text = "$0.00"
        Me.lblHotWater.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHotWater.Visible = False
        '
        'lblRCx
        '
        Me.lblRCx.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRCx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRCx.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRCx.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRCx.ForeColor = System.Drawing.Color.Black
        Me.lblRCx.Location = New System.Drawing.Point(482, 120)
        Me.lblRCx.Name = "lblRCx"
        Me.lblRCx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRCx.Size = New System.Drawing.Size(106, 13)
        Me.lblRCx.TabIndex = 273
        Me.lblRCx.Text = "$0.00"
        Me.lblRCx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRCx.Visible = False
        '
        'ckBProcessHeating
        '
        Me.ckBProcessHeating.AutoSize = True
        Me.ckBProcessHeating.Enabled = False
        Me.ckBProcessHeating.Location = New System.Drawing.Point(461, 176)
        Me.ckBProcessHeating.Name = "ckBProcessHeating"
        Me.ckBProcessHeating.Size = New System.Drawing.Size(15, 14)
        Me.ckBProcessHeating.TabIndex = 271
        Me.ckBProcessHeating.UseVisualStyleBackColor = True
        '
        'ckAProcessHeating
        '
        Me.ckAProcessHeating.AutoSize = True
        Me.ckAProcessHeating.Enabled = False
        Me.ckAProcessHeating.Location = New System.Drawing.Point(270, 175)
        Me.ckAProcessHeating.Name = "ckAProcessHeating"
        Me.ckAProcessHeating.Size = New System.Drawing.Size(15, 14)
        Me.ckAProcessHeating.TabIndex = 270
        Me.ckAProcessHeating.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(38, 175)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(157, 13)
        Me.Label21.TabIndex = 269
        Me.Label21.Text = "Process Heating"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(38, 161)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(157, 13)
        Me.Label22.TabIndex = 268
        Me.Label22.Text = "Heat Recovery"
        '
        'ckBHeatRecovery
        '
        Me.ckBHeatRecovery.AutoSize = True
        Me.ckBHeatRecovery.Enabled = False
        Me.ckBHeatRecovery.Location = New System.Drawing.Point(461, 162)
        Me.ckBHeatRecovery.Name = "ckBHeatRecovery"
        Me.ckBHeatRecovery.Size = New System.Drawing.Size(15, 14)
        Me.ckBHeatRecovery.TabIndex = 267
        Me.ckBHeatRecovery.UseVisualStyleBackColor = True
        '
        'ckBHotWater
        '
        Me.ckBHotWater.AutoSize = True
        Me.ckBHotWater.Enabled = False
        Me.ckBHotWater.Location = New System.Drawing.Point(461, 148)
        Me.ckBHotWater.Name = "ckBHotWater"
        Me.ckBHotWater.Size = New System.Drawing.Size(15, 14)
        Me.ckBHotWater.TabIndex = 266
        Me.ckBHotWater.UseVisualStyleBackColor = True
        '
        'ckAHeatRecovery
        '
        Me.ckAHeatRecovery.AutoSize = True
        Me.ckAHeatRecovery.Enabled = False
        Me.ckAHeatRecovery.Location = New System.Drawing.Point(270, 161)
        Me.ckAHeatRecovery.Name = "ckAHeatRecovery"
        Me.ckAHeatRecovery.Size = New System.Drawing.Size(15, 14)
        Me.ckAHeatRecovery.TabIndex = 265
        Me.ckAHeatRecovery.UseVisualStyleBackColor = True
        '
        'ckAHotWater
        '
        Me.ckAHotWater.AutoSize = True
        Me.ckAHotWater.Enabled = False
        Me.ckAHotWater.Location = New System.Drawing.Point(270, 147)
        Me.ckAHotWater.Name = "ckAHotWater"
        Me.ckAHotWater.Size = New System.Drawing.Size(15, 14)
        Me.ckAHotWater.TabIndex = 264
        Me.ckAHotWater.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(38, 147)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(157, 13)
        Me.Label23.TabIndex = 263
        Me.Label23.Text = "Hot Water/Steam"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(38, 119)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(157, 13)
        Me.Label24.TabIndex = 262
        Me.Label24.Text = "New Participation in RCx"
        '
        'ckBRCx
        '
        Me.ckBRCx.AutoSize = True
        Me.ckBRCx.Enabled = False
        Me.ckBRCx.Location = New System.Drawing.Point(461, 120)
        Me.ckBRCx.Name = "ckBRCx"
        Me.ckBRCx.Size = New System.Drawing.Size(15, 14)
        Me.ckBRCx.TabIndex = 261
        Me.ckBRCx.UseVisualStyleBackColor = True
        '
        'ckARCx
        '
        Me.ckARCx.AutoSize = True
        Me.ckARCx.Enabled = False
        Me.ckARCx.Location = New System.Drawing.Point(270, 119)
        Me.ckARCx.Name = "ckARCx"
        Me.ckARCx.Size = New System.Drawing.Size(15, 14)
        Me.ckARCx.TabIndex = 259
        Me.ckARCx.UseVisualStyleBackColor = True
        '
        'lblBldgEnvelope
        '
        Me.lblBldgEnvelope.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBldgEnvelope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBldgEnvelope.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBldgEnvelope.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBldgEnvelope.ForeColor = System.Drawing.Color.Black
        Me.lblBldgEnvelope.Location = New System.Drawing.Point(482, 50)
        Me.lblBldgEnvelope.Name = "lblBldgEnvelope"
        Me.lblBldgEnvelope.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBldgEnvelope.Size = New System.Drawing.Size(106, 13)
        Me.lblBldgEnvelope.TabIndex = 256
        Me.lblBldgEnvelope.Text = "$0.00"
        Me.lblBldgEnvelope.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBldgEnvelope.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(38, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(157, 13)
        Me.Label11.TabIndex = 255
        Me.Label11.Text = "Building Envelope"
        '
        'ckBBldgEnvelope
        '
        Me.ckBBldgEnvelope.AutoSize = True
        Me.ckBBldgEnvelope.Enabled = False
        Me.ckBBldgEnvelope.Location = New System.Drawing.Point(461, 50)
        Me.ckBBldgEnvelope.Name = "ckBBldgEnvelope"
        Me.ckBBldgEnvelope.Size = New System.Drawing.Size(15, 14)
        Me.ckBBldgEnvelope.TabIndex = 254
        Me.ckBBldgEnvelope.UseVisualStyleBackColor = True
        '
        'ckABldgEnvelope
        '
        Me.ckABldgEnvelope.AutoSize = True
        Me.ckABldgEnvelope.Enabled = False
        Me.ckABldgEnvelope.Location = New System.Drawing.Point(270, 49)
        Me.ckABldgEnvelope.Name = "ckABldgEnvelope"
        Me.ckABldgEnvelope.Size = New System.Drawing.Size(15, 14)
        Me.ckABldgEnvelope.TabIndex = 253
        Me.ckABldgEnvelope.UseVisualStyleBackColor = True
        '
        'lblSmartControls
        '
        Me.lblSmartControls.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSmartControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSmartControls.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSmartControls.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSmartControls.ForeColor = System.Drawing.Color.Black
        Me.lblSmartControls.Location = New System.Drawing.Point(482, 92)
        Me.lblSmartControls.Name = "lblSmartControls"
        Me.lblSmartControls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSmartControls.Size = New System.Drawing.Size(106, 13)
        Me.lblSmartControls.TabIndex = 252
        Me.lblSmartControls.Text = "$0.00"
        Me.lblSmartControls.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSmartControls.Visible = False
        '
        'lblRefrigeration
        '
        Me.lblRefrigeration.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRefrigeration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRefrigeration.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefrigeration.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRefrigeration.ForeColor = System.Drawing.Color.Black
        Me.lblRefrigeration.Location = New System.Drawing.Point(482, 78)
        Me.lblRefrigeration.Name = "lblRefrigeration"
        Me.lblRefrigeration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefrigeration.Size = New System.Drawing.Size(106, 13)
        Me.lblRefrigeration.TabIndex = 251
        Me.lblRefrigeration.Text = "$0.00"
        Me.lblRefrigeration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRefrigeration.Visible = False
        '
        'lblProcess
        '
        Me.lblProcess.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProcess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProcess.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProcess.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcess.ForeColor = System.Drawing.Color.Black
        Me.lblProcess.Location = New System.Drawing.Point(482, 64)
        Me.lblProcess.Name = "lblProcess"
        Me.lblProcess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProcess.Size = New System.Drawing.Size(106, 13)
        Me.lblProcess.TabIndex = 250
        Me.lblProcess.Text = "$0.00"
        Me.lblProcess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblProcess.Visible = False
        '
        'lblHVAC
        '
        Me.lblHVAC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHVAC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHVAC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHVAC.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHVAC.ForeColor = System.Drawing.Color.Black
        Me.lblHVAC.Location = New System.Drawing.Point(482, 106)
        Me.lblHVAC.Name = "lblHVAC"
        Me.lblHVAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHVAC.Size = New System.Drawing.Size(106, 13)
        Me.lblHVAC.TabIndex = 249
        Me.lblHVAC.Text = "$0.00"
        Me.lblHVAC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHVAC.Visible = False
        '
        'lblLighting
        '
        Me.lblLighting.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLighting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLighting.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLighting.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLighting.ForeColor = System.Drawing.Color.Black
        Me.lblLighting.Location = New System.Drawing.Point(482, 36)
        Me.lblLighting.Name = "lblLighting"
        Me.lblLighting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLighting.Size = New System.Drawing.Size(106, 13)
        Me.lblLighting.TabIndex = 248
        Me.lblLighting.Text = "$0.00"
        Me.lblLighting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLighting.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(389, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(176, 17)
        Me.Label15.TabIndex = 247
        Me.Label15.Text = "Technology Incentive >= 10%"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(200, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(176, 17)
        Me.Label16.TabIndex = 246
        Me.Label16.Text = "Technologies/Programs"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(4, 214)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(191, 17)
        Me.Label6.TabIndex = 218
        Me.Label6.Text = "Meet all Eligibility Criteria?"
        '
        'ckBSmartControls
        '
        Me.ckBSmartControls.AutoSize = True
        Me.ckBSmartControls.Enabled = False
        Me.ckBSmartControls.Location = New System.Drawing.Point(461, 92)
        Me.ckBSmartControls.Name = "ckBSmartControls"
        Me.ckBSmartControls.Size = New System.Drawing.Size(15, 14)
        Me.ckBSmartControls.TabIndex = 210
        Me.ckBSmartControls.UseVisualStyleBackColor = True
        '
        'ckASmartControls
        '
        Me.ckASmartControls.AutoSize = True
        Me.ckASmartControls.Enabled = False
        Me.ckASmartControls.Location = New System.Drawing.Point(270, 91)
        Me.ckASmartControls.Name = "ckASmartControls"
        Me.ckASmartControls.Size = New System.Drawing.Size(15, 14)
        Me.ckASmartControls.TabIndex = 208
        Me.ckASmartControls.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(38, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(157, 13)
        Me.Label10.TabIndex = 207
        Me.Label10.Text = "Smart Controls"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(38, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(157, 13)
        Me.Label2.TabIndex = 206
        Me.Label2.Text = "Refrigeration"
        '
        'ckBRefrigeration
        '
        Me.ckBRefrigeration.AutoSize = True
        Me.ckBRefrigeration.Enabled = False
        Me.ckBRefrigeration.Location = New System.Drawing.Point(461, 78)
        Me.ckBRefrigeration.Name = "ckBRefrigeration"
        Me.ckBRefrigeration.Size = New System.Drawing.Size(15, 14)
        Me.ckBRefrigeration.TabIndex = 205
        Me.ckBRefrigeration.UseVisualStyleBackColor = True
        '
        'ckBProcess
        '
        Me.ckBProcess.AutoSize = True
        Me.ckBProcess.Enabled = False
        Me.ckBProcess.Location = New System.Drawing.Point(461, 64)
        Me.ckBProcess.Name = "ckBProcess"
        Me.ckBProcess.Size = New System.Drawing.Size(15, 14)
        Me.ckBProcess.TabIndex = 204
        Me.ckBProcess.UseVisualStyleBackColor = True
        '
        'ckARefrigeration
        '
        Me.ckARefrigeration.AutoSize = True
        Me.ckARefrigeration.Enabled = False
        Me.ckARefrigeration.Location = New System.Drawing.Point(270, 77)
        Me.ckARefrigeration.Name = "ckARefrigeration"
        Me.ckARefrigeration.Size = New System.Drawing.Size(15, 14)
        Me.ckARefrigeration.TabIndex = 203
        Me.ckARefrigeration.UseVisualStyleBackColor = True
        '
        'ckAProcess
        '
        Me.ckAProcess.AutoSize = True
        Me.ckAProcess.Enabled = False
        Me.ckAProcess.Location = New System.Drawing.Point(270, 63)
        Me.ckAProcess.Name = "ckAProcess"
        Me.ckAProcess.Size = New System.Drawing.Size(15, 14)
        Me.ckAProcess.TabIndex = 202
        Me.ckAProcess.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(38, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(157, 13)
        Me.Label5.TabIndex = 201
        Me.Label5.Text = "Process"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(38, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(157, 13)
        Me.Label1.TabIndex = 200
        Me.Label1.Text = "HVAC"
        '
        'ckBHVAC
        '
        Me.ckBHVAC.AutoSize = True
        Me.ckBHVAC.Enabled = False
        Me.ckBHVAC.Location = New System.Drawing.Point(461, 106)
        Me.ckBHVAC.Name = "ckBHVAC"
        Me.ckBHVAC.Size = New System.Drawing.Size(15, 14)
        Me.ckBHVAC.TabIndex = 199
        Me.ckBHVAC.UseVisualStyleBackColor = True
        '
        'ckBLighting
        '
        Me.ckBLighting.AutoSize = True
        Me.ckBLighting.Enabled = False
        Me.ckBLighting.Location = New System.Drawing.Point(461, 36)
        Me.ckBLighting.Name = "ckBLighting"
        Me.ckBLighting.Size = New System.Drawing.Size(15, 14)
        Me.ckBLighting.TabIndex = 198
        Me.ckBLighting.UseVisualStyleBackColor = True
        '
        'ckAHVAC
        '
        Me.ckAHVAC.AutoSize = True
        Me.ckAHVAC.Enabled = False
        Me.ckAHVAC.Location = New System.Drawing.Point(270, 105)
        Me.ckAHVAC.Name = "ckAHVAC"
        Me.ckAHVAC.Size = New System.Drawing.Size(15, 14)
        Me.ckAHVAC.TabIndex = 197
        Me.ckAHVAC.UseVisualStyleBackColor = True
        '
        'ckALighting
        '
        Me.ckALighting.AutoSize = True
        Me.ckALighting.Enabled = False
        Me.ckALighting.Location = New System.Drawing.Point(270, 35)
        Me.ckALighting.Name = "ckALighting"
        Me.ckALighting.Size = New System.Drawing.Size(15, 14)
        Me.ckALighting.TabIndex = 196
        Me.ckALighting.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(390, -1)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(175, 17)
        Me.Label3.TabIndex = 195
        Me.Label3.Text = "Part B"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(201, -1)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(175, 17)
        Me.Label7.TabIndex = 194
        Me.Label7.Text = "Part A"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lighting
        '
        Me.Lighting.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lighting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lighting.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lighting.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lighting.ForeColor = System.Drawing.Color.Black
        Me.Lighting.Location = New System.Drawing.Point(38, 35)
        Me.Lighting.Name = "Lighting"
        Me.Lighting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lighting.Size = New System.Drawing.Size(157, 13)
        Me.Lighting.TabIndex = 169
        Me.Lighting.Text = "Lighting"
        '
        'lblInputHeader
        '
        Me.lblInputHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblInputHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInputHeader.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInputHeader.Location = New System.Drawing.Point(8, 117)
        Me.lblInputHeader.Name = "lblInputHeader"
        Me.lblInputHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInputHeader.Size = New System.Drawing.Size(195, 17)
        Me.lblInputHeader.TabIndex = 193
        Me.lblInputHeader.Text = "Complete both parts A and B"
        Me.lblInputHeader.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'cmbYesNo
        '
        Me.cmbYesNo.BackColor = System.Drawing.SystemColors.Window
        Me.cmbYesNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbYesNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYesNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbYesNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbYesNo.Items.AddRange(New Object() {"No", "Yes"})
        Me.cmbYesNo.Location = New System.Drawing.Point(571, 97)
        Me.cmbYesNo.Name = "cmbYesNo"
        Me.cmbYesNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbYesNo.Size = New System.Drawing.Size(59, 22)
        Me.cmbYesNo.TabIndex = 247
        Me.cmbYesNo.Visible = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(8, 100)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(472, 17)
        Me.Label35.TabIndex = 248
        Me.Label35.Text = "Are all technologies and programs you are applying for in one project applicatio" & _
            "n?"
        Me.Label35.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(533, 100)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(52, 18)
        Me.CheckBox1.TabIndex = 250
        Me.CheckBox1.Text = "No"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(475, 100)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(52, 18)
        Me.CheckBox2.TabIndex = 249
        Me.CheckBox2.Text = "Yes"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'SpcNavBar1
        '
        Me.SpcNavBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SpcNavBar1.Location = New System.Drawing.Point(0, 407)
        Me.SpcNavBar1.Name = "SpcNavBar1"
        Me.SpcNavBar1.Size = New System.Drawing.Size(631, 65)
        Me.SpcNavBar1.TabIndex = 142
        '
        'pnlPGE
        '
        Me.pnlPGE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPGE.Controls.Add(Me.lblPGEProcessOther)
        Me.pnlPGE.Controls.Add(Me.chkPGEBProcessOther)
        Me.pnlPGE.Controls.Add(Me.chkPGEAProcessOther)
        Me.pnlPGE.Controls.Add(Me.lPGEProcessOther)
        Me.pnlPGE.Controls.Add(Me.GroupBox2)
        Me.pnlPGE.Controls.Add(Me.lblPGEControls)
        Me.pnlPGE.Controls.Add(Me.lPGEControls)
        Me.pnlPGE.Controls.Add(Me.chkPGEBControls)
        Me.pnlPGE.Controls.Add(Me.chkPGEAControls)
        Me.pnlPGE.Controls.Add(Me.lblPGEProcessPumping)
        Me.pnlPGE.Controls.Add(Me.lblPGEProcessHeatRecovery)
        Me.pnlPGE.Controls.Add(Me.lblPGEProcessedCompAir)
        Me.pnlPGE.Controls.Add(Me.lblPGELighting)
        Me.pnlPGE.Controls.Add(Me.lPGELighting)
        Me.pnlPGE.Controls.Add(Me.lblPGEHVACHeating)
        Me.pnlPGE.Controls.Add(Me.chkPGEALighting)
        Me.pnlPGE.Controls.Add(Me.chkPGEBProcessPumping)
        Me.pnlPGE.Controls.Add(Me.chkPGEBLighting)
        Me.pnlPGE.Controls.Add(Me.chkPGEAProcessPumping)
        Me.pnlPGE.Controls.Add(Me.lPGEProcessPumping)
        Me.pnlPGE.Controls.Add(Me.lPGEProcessHeatRecovery)
        Me.pnlPGE.Controls.Add(Me.chkPGEBProcessHeatRecov)
        Me.pnlPGE.Controls.Add(Me.chkPGEBProcessCompAir)
        Me.pnlPGE.Controls.Add(Me.chkPGEAProcessHeatRecov)
        Me.pnlPGE.Controls.Add(Me.chkPGEAProcessCompAir)
        Me.pnlPGE.Controls.Add(Me.lPGEProcessedCompAir)
        Me.pnlPGE.Controls.Add(Me.lPGEHVACHeating)
        Me.pnlPGE.Controls.Add(Me.chkPGEBHVACHeating)
        Me.pnlPGE.Controls.Add(Me.chkPGEAHVACHeating)
        Me.pnlPGE.Controls.Add(Me.lblPGEBuildingEnvelope)
        Me.pnlPGE.Controls.Add(Me.lPGEBuildingEnvelope)
        Me.pnlPGE.Controls.Add(Me.chkPGEBBldgEnvelope)
        Me.pnlPGE.Controls.Add(Me.chkPGEABldgEnvelope)
        Me.pnlPGE.Controls.Add(Me.lblPGEHVACVentilation)
        Me.pnlPGE.Controls.Add(Me.lblPGEProcessHeating)
        Me.pnlPGE.Controls.Add(Me.lblPGERefrigeration)
        Me.pnlPGE.Controls.Add(Me.lblPGEHVACCooling)
        Me.pnlPGE.Controls.Add(Me.Label37)
        Me.pnlPGE.Controls.Add(Me.Label38)
        Me.pnlPGE.Controls.Add(Me.Label39)
        Me.pnlPGE.Controls.Add(Me.chkPGEBHVACVent)
        Me.pnlPGE.Controls.Add(Me.chkPGEAHVACVent)
        Me.pnlPGE.Controls.Add(Me.lPGEHVACVentilation)
        Me.pnlPGE.Controls.Add(Me.lPGEProcessHeating)
        Me.pnlPGE.Controls.Add(Me.chkPGEBProcHeating)
        Me.pnlPGE.Controls.Add(Me.chkPGEBRefrigeration)
        Me.pnlPGE.Controls.Add(Me.chkPGEAProcHeating)
        Me.pnlPGE.Controls.Add(Me.chkPGEARefrigeration)
        Me.pnlPGE.Controls.Add(Me.lPGERefrigeration)
        Me.pnlPGE.Controls.Add(Me.lPGEHVACCooling)
        Me.pnlPGE.Controls.Add(Me.chkPGEBHVACCooling)
        Me.pnlPGE.Controls.Add(Me.chkPGEAHVACCooling)
        Me.pnlPGE.Controls.Add(Me.Label44)
        Me.pnlPGE.Controls.Add(Me.Label45)
        Me.pnlPGE.Location = New System.Drawing.Point(7, 165)
        Me.pnlPGE.Name = "pnlPGE"
        Me.pnlPGE.Size = New System.Drawing.Size(616, 237)
        Me.pnlPGE.TabIndex = 251
        '
        'lblPGEProcessOther
        '
        Me.lblPGEProcessOther.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGEProcessOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGEProcessOther.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGEProcessOther.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGEProcessOther.ForeColor = System.Drawing.Color.Black
        Me.lblPGEProcessOther.Location = New System.Drawing.Point(482, 188)
        Me.lblPGEProcessOther.Name = "lblPGEProcessOther"
        Me.lblPGEProcessOther.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGEProcessOther.Size = New System.Drawing.Size(106, 13)
        Me.lblPGEProcessOther.TabIndex = 285
        Me.lblPGEProcessOther.Text = "$0.00"
        Me.lblPGEProcessOther.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGEProcessOther.Visible = False
        '
        'chkPGEBProcessOther
        '
        Me.chkPGEBProcessOther.AutoSize = True
        Me.chkPGEBProcessOther.Enabled = False
        Me.chkPGEBProcessOther.Location = New System.Drawing.Point(461, 188)
        Me.chkPGEBProcessOther.Name = "chkPGEBProcessOther"
        Me.chkPGEBProcessOther.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBProcessOther.TabIndex = 284
        Me.chkPGEBProcessOther.UseVisualStyleBackColor = True
        '
        'chkPGEAProcessOther
        '
        Me.chkPGEAProcessOther.AutoSize = True
        Me.chkPGEAProcessOther.Enabled = False
        Me.chkPGEAProcessOther.Location = New System.Drawing.Point(270, 187)
        Me.chkPGEAProcessOther.Name = "chkPGEAProcessOther"
        Me.chkPGEAProcessOther.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEAProcessOther.TabIndex = 283
        Me.chkPGEAProcessOther.UseVisualStyleBackColor = True
        '
        'lPGEProcessOther
        '
        Me.lPGEProcessOther.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGEProcessOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGEProcessOther.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGEProcessOther.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGEProcessOther.ForeColor = System.Drawing.Color.Black
        Me.lPGEProcessOther.Location = New System.Drawing.Point(38, 187)
        Me.lPGEProcessOther.Name = "lPGEProcessOther"
        Me.lPGEProcessOther.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGEProcessOther.Size = New System.Drawing.Size(157, 13)
        Me.lPGEProcessOther.TabIndex = 282
        Me.lPGEProcessOther.Text = "Process Other"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkPGEYes)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox2.Location = New System.Drawing.Point(201, 202)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 30)
        Me.GroupBox2.TabIndex = 281
        Me.GroupBox2.TabStop = False
        '
        'chkPGEYes
        '
        Me.chkPGEYes.Enabled = False
        Me.chkPGEYes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPGEYes.Location = New System.Drawing.Point(173, 11)
        Me.chkPGEYes.Name = "chkPGEYes"
        Me.chkPGEYes.Size = New System.Drawing.Size(98, 18)
        Me.chkPGEYes.TabIndex = 218
        Me.chkPGEYes.Text = "Yes"
        Me.chkPGEYes.UseVisualStyleBackColor = True
        '
        'lblPGEControls
        '
        Me.lblPGEControls.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGEControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGEControls.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGEControls.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGEControls.ForeColor = System.Drawing.Color.Black
        Me.lblPGEControls.Location = New System.Drawing.Point(482, 48)
        Me.lblPGEControls.Name = "lblPGEControls"
        Me.lblPGEControls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGEControls.Size = New System.Drawing.Size(106, 13)
        Me.lblPGEControls.TabIndex = 280
        Me.lblPGEControls.Text = "$0.00"
        Me.lblPGEControls.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGEControls.Visible = False
        '
        'lPGEControls
        '
        Me.lPGEControls.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGEControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGEControls.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGEControls.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGEControls.ForeColor = System.Drawing.Color.Black
        Me.lPGEControls.Location = New System.Drawing.Point(38, 47)
        Me.lPGEControls.Name = "lPGEControls"
        Me.lPGEControls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGEControls.Size = New System.Drawing.Size(157, 13)
        Me.lPGEControls.TabIndex = 279
        Me.lPGEControls.Text = "Controls"
        '
        'chkPGEBControls
        '
        Me.chkPGEBControls.AutoSize = True
        Me.chkPGEBControls.Enabled = False
        Me.chkPGEBControls.Location = New System.Drawing.Point(461, 48)
        Me.chkPGEBControls.Name = "chkPGEBControls"
        Me.chkPGEBControls.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBControls.TabIndex = 278
        Me.chkPGEBControls.UseVisualStyleBackColor = True
        '
        'chkPGEAControls
        '
        Me.chkPGEAControls.AutoSize = True
        Me.chkPGEAControls.Enabled = False
        Me.chkPGEAControls.Location = New System.Drawing.Point(270, 47)
        Me.chkPGEAControls.Name = "chkPGEAControls"
        Me.chkPGEAControls.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEAControls.TabIndex = 277
        Me.chkPGEAControls.UseVisualStyleBackColor = True
        '
        'lblPGEProcessPumping
        '
        Me.lblPGEProcessPumping.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGEProcessPumping.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGEProcessPumping.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGEProcessPumping.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGEProcessPumping.ForeColor = System.Drawing.Color.Black
        Me.lblPGEProcessPumping.Location = New System.Drawing.Point(482, 174)
        Me.lblPGEProcessPumping.Name = "lblPGEProcessPumping"
        Me.lblPGEProcessPumping.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGEProcessPumping.Size = New System.Drawing.Size(106, 13)
        Me.lblPGEProcessPumping.TabIndex = 276
        Me.lblPGEProcessPumping.Text = "$0.00"
        Me.lblPGEProcessPumping.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGEProcessPumping.Visible = False
        '
        'lblPGEProcessHeatRecovery
        '
        Me.lblPGEProcessHeatRecovery.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGEProcessHeatRecovery.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGEProcessHeatRecovery.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGEProcessHeatRecovery.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGEProcessHeatRecovery.ForeColor = System.Drawing.Color.Black
        Me.lblPGEProcessHeatRecovery.Location = New System.Drawing.Point(482, 160)
        Me.lblPGEProcessHeatRecovery.Name = "lblPGEProcessHeatRecovery"
        Me.lblPGEProcessHeatRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGEProcessHeatRecovery.Size = New System.Drawing.Size(106, 13)
        Me.lblPGEProcessHeatRecovery.TabIndex = 275
        Me.lblPGEProcessHeatRecovery.Text = "$0.00"
        Me.lblPGEProcessHeatRecovery.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGEProcessHeatRecovery.Visible = False
        '
        'lblPGEProcessedCompAir
        '
        Me.lblPGEProcessedCompAir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGEProcessedCompAir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGEProcessedCompAir.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGEProcessedCompAir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGEProcessedCompAir.ForeColor = System.Drawing.Color.Black
        Me.lblPGEProcessedCompAir.Location = New System.Drawing.Point(482, 132)
        Me.lblPGEProcessedCompAir.Name = "lblPGEProcessedCompAir"
        Me.lblPGEProcessedCompAir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGEProcessedCompAir.Size = New System.Drawing.Size(106, 13)
        Me.lblPGEProcessedCompAir.TabIndex = 274
        Me.lblPGEProcessedCompAir.Text = "$0.00"
        Me.lblPGEProcessedCompAir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGEProcessedCompAir.Visible = False
        '
        'lblPGELighting
        '
        Me.lblPGELighting.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGELighting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGELighting.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGELighting.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGELighting.ForeColor = System.Drawing.Color.Black
        Me.lblPGELighting.Location = New System.Drawing.Point(482, 118)
        Me.lblPGELighting.Name = "lblPGELighting"
        Me.lblPGELighting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGELighting.Size = New System.Drawing.Size(106, 13)
        Me.lblPGELighting.TabIndex = 248
        Me.lblPGELighting.Text = "$0.00"
        Me.lblPGELighting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGELighting.Visible = False
        '
        'lPGELighting
        '
        Me.lPGELighting.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGELighting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGELighting.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGELighting.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGELighting.ForeColor = System.Drawing.Color.Black
        Me.lPGELighting.Location = New System.Drawing.Point(38, 117)
        Me.lPGELighting.Name = "lPGELighting"
        Me.lPGELighting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGELighting.Size = New System.Drawing.Size(157, 13)
        Me.lPGELighting.TabIndex = 169
        Me.lPGELighting.Text = "Lighting"
        '
        'lblPGEHVACHeating
        '
        Me.lblPGEHVACHeating.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGEHVACHeating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGEHVACHeating.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGEHVACHeating.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGEHVACHeating.ForeColor = System.Drawing.Color.Black
        Me.lblPGEHVACHeating.Location = New System.Drawing.Point(482, 76)
        Me.lblPGEHVACHeating.Name = "lblPGEHVACHeating"
        Me.lblPGEHVACHeating.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGEHVACHeating.Size = New System.Drawing.Size(106, 13)
        Me.lblPGEHVACHeating.TabIndex = 273
        Me.lblPGEHVACHeating.Text = "$0.00"
        Me.lblPGEHVACHeating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGEHVACHeating.Visible = False
        '
        'chkPGEALighting
        '
        Me.chkPGEALighting.AutoSize = True
        Me.chkPGEALighting.Enabled = False
        Me.chkPGEALighting.Location = New System.Drawing.Point(270, 117)
        Me.chkPGEALighting.Name = "chkPGEALighting"
        Me.chkPGEALighting.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEALighting.TabIndex = 196
        Me.chkPGEALighting.UseVisualStyleBackColor = True
        '
        'chkPGEBProcessPumping
        '
        Me.chkPGEBProcessPumping.AutoSize = True
        Me.chkPGEBProcessPumping.Enabled = False
        Me.chkPGEBProcessPumping.Location = New System.Drawing.Point(461, 174)
        Me.chkPGEBProcessPumping.Name = "chkPGEBProcessPumping"
        Me.chkPGEBProcessPumping.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBProcessPumping.TabIndex = 271
        Me.chkPGEBProcessPumping.UseVisualStyleBackColor = True
        '
        'chkPGEBLighting
        '
        Me.chkPGEBLighting.AutoSize = True
        Me.chkPGEBLighting.Enabled = False
        Me.chkPGEBLighting.Location = New System.Drawing.Point(461, 118)
        Me.chkPGEBLighting.Name = "chkPGEBLighting"
        Me.chkPGEBLighting.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBLighting.TabIndex = 198
        Me.chkPGEBLighting.UseVisualStyleBackColor = True
        '
        'chkPGEAProcessPumping
        '
        Me.chkPGEAProcessPumping.AutoSize = True
        Me.chkPGEAProcessPumping.Enabled = False
        Me.chkPGEAProcessPumping.Location = New System.Drawing.Point(270, 173)
        Me.chkPGEAProcessPumping.Name = "chkPGEAProcessPumping"
        Me.chkPGEAProcessPumping.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEAProcessPumping.TabIndex = 270
        Me.chkPGEAProcessPumping.UseVisualStyleBackColor = True
        '
        'lPGEProcessPumping
        '
        Me.lPGEProcessPumping.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGEProcessPumping.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGEProcessPumping.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGEProcessPumping.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGEProcessPumping.ForeColor = System.Drawing.Color.Black
        Me.lPGEProcessPumping.Location = New System.Drawing.Point(38, 173)
        Me.lPGEProcessPumping.Name = "lPGEProcessPumping"
        Me.lPGEProcessPumping.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGEProcessPumping.Size = New System.Drawing.Size(157, 13)
        Me.lPGEProcessPumping.TabIndex = 269
        Me.lPGEProcessPumping.Text = "Process Pumping"
        '
        'lPGEProcessHeatRecovery
        '
        Me.lPGEProcessHeatRecovery.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGEProcessHeatRecovery.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGEProcessHeatRecovery.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGEProcessHeatRecovery.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGEProcessHeatRecovery.ForeColor = System.Drawing.Color.Black
        Me.lPGEProcessHeatRecovery.Location = New System.Drawing.Point(38, 159)
        Me.lPGEProcessHeatRecovery.Name = "lPGEProcessHeatRecovery"
        Me.lPGEProcessHeatRecovery.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGEProcessHeatRecovery.Size = New System.Drawing.Size(157, 13)
        Me.lPGEProcessHeatRecovery.TabIndex = 268
        Me.lPGEProcessHeatRecovery.Text = "Process Heat Recovery"
        '
        'chkPGEBProcessHeatRecov
        '
        Me.chkPGEBProcessHeatRecov.AutoSize = True
        Me.chkPGEBProcessHeatRecov.Enabled = False
        Me.chkPGEBProcessHeatRecov.Location = New System.Drawing.Point(461, 160)
        Me.chkPGEBProcessHeatRecov.Name = "chkPGEBProcessHeatRecov"
        Me.chkPGEBProcessHeatRecov.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBProcessHeatRecov.TabIndex = 267
        Me.chkPGEBProcessHeatRecov.UseVisualStyleBackColor = True
        '
        'chkPGEBProcessCompAir
        '
        Me.chkPGEBProcessCompAir.AutoSize = True
        Me.chkPGEBProcessCompAir.Enabled = False
        Me.chkPGEBProcessCompAir.Location = New System.Drawing.Point(461, 132)
        Me.chkPGEBProcessCompAir.Name = "chkPGEBProcessCompAir"
        Me.chkPGEBProcessCompAir.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBProcessCompAir.TabIndex = 266
        Me.chkPGEBProcessCompAir.UseVisualStyleBackColor = True
        '
        'chkPGEAProcessHeatRecov
        '
        Me.chkPGEAProcessHeatRecov.AutoSize = True
        Me.chkPGEAProcessHeatRecov.Enabled = False
        Me.chkPGEAProcessHeatRecov.Location = New System.Drawing.Point(270, 159)
        Me.chkPGEAProcessHeatRecov.Name = "chkPGEAProcessHeatRecov"
        Me.chkPGEAProcessHeatRecov.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEAProcessHeatRecov.TabIndex = 265
        Me.chkPGEAProcessHeatRecov.UseVisualStyleBackColor = True
        '
        'chkPGEAProcessCompAir
        '
        Me.chkPGEAProcessCompAir.AutoSize = True
        Me.chkPGEAProcessCompAir.Enabled = False
        Me.chkPGEAProcessCompAir.Location = New System.Drawing.Point(270, 131)
        Me.chkPGEAProcessCompAir.Name = "chkPGEAProcessCompAir"
        Me.chkPGEAProcessCompAir.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEAProcessCompAir.TabIndex = 264
        Me.chkPGEAProcessCompAir.UseVisualStyleBackColor = True
        '
        'lPGEProcessedCompAir
        '
        Me.lPGEProcessedCompAir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGEProcessedCompAir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGEProcessedCompAir.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGEProcessedCompAir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGEProcessedCompAir.ForeColor = System.Drawing.Color.Black
        Me.lPGEProcessedCompAir.Location = New System.Drawing.Point(38, 131)
        Me.lPGEProcessedCompAir.Name = "lPGEProcessedCompAir"
        Me.lPGEProcessedCompAir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGEProcessedCompAir.Size = New System.Drawing.Size(157, 13)
        Me.lPGEProcessedCompAir.TabIndex = 263
        Me.lPGEProcessedCompAir.Text = "Process Compressed Air"
        '
        'lPGEHVACHeating
        '
        Me.lPGEHVACHeating.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGEHVACHeating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGEHVACHeating.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGEHVACHeating.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGEHVACHeating.ForeColor = System.Drawing.Color.Black
        Me.lPGEHVACHeating.Location = New System.Drawing.Point(38, 75)
        Me.lPGEHVACHeating.Name = "lPGEHVACHeating"
        Me.lPGEHVACHeating.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGEHVACHeating.Size = New System.Drawing.Size(157, 13)
        Me.lPGEHVACHeating.TabIndex = 262
        Me.lPGEHVACHeating.Text = "HVAC Heating"
        '
        'chkPGEBHVACHeating
        '
        Me.chkPGEBHVACHeating.AutoSize = True
        Me.chkPGEBHVACHeating.Enabled = False
        Me.chkPGEBHVACHeating.Location = New System.Drawing.Point(461, 76)
        Me.chkPGEBHVACHeating.Name = "chkPGEBHVACHeating"
        Me.chkPGEBHVACHeating.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBHVACHeating.TabIndex = 261
        Me.chkPGEBHVACHeating.UseVisualStyleBackColor = True
        '
        'chkPGEAHVACHeating
        '
        Me.chkPGEAHVACHeating.AutoSize = True
        Me.chkPGEAHVACHeating.Enabled = False
        Me.chkPGEAHVACHeating.Location = New System.Drawing.Point(270, 75)
        Me.chkPGEAHVACHeating.Name = "chkPGEAHVACHeating"
        Me.chkPGEAHVACHeating.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEAHVACHeating.TabIndex = 259
        Me.chkPGEAHVACHeating.UseVisualStyleBackColor = True
        '
        'lblPGEBuildingEnvelope
        '
        Me.lblPGEBuildingEnvelope.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGEBuildingEnvelope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGEBuildingEnvelope.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGEBuildingEnvelope.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGEBuildingEnvelope.ForeColor = System.Drawing.Color.Black
        Me.lblPGEBuildingEnvelope.Location = New System.Drawing.Point(482, 34)
        Me.lblPGEBuildingEnvelope.Name = "lblPGEBuildingEnvelope"
        Me.lblPGEBuildingEnvelope.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGEBuildingEnvelope.Size = New System.Drawing.Size(106, 13)
        Me.lblPGEBuildingEnvelope.TabIndex = 256
        Me.lblPGEBuildingEnvelope.Text = "$0.00"
        Me.lblPGEBuildingEnvelope.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGEBuildingEnvelope.Visible = False
        '
        'lPGEBuildingEnvelope
        '
        Me.lPGEBuildingEnvelope.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGEBuildingEnvelope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGEBuildingEnvelope.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGEBuildingEnvelope.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGEBuildingEnvelope.ForeColor = System.Drawing.Color.Black
        Me.lPGEBuildingEnvelope.Location = New System.Drawing.Point(38, 33)
        Me.lPGEBuildingEnvelope.Name = "lPGEBuildingEnvelope"
        Me.lPGEBuildingEnvelope.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGEBuildingEnvelope.Size = New System.Drawing.Size(157, 13)
        Me.lPGEBuildingEnvelope.TabIndex = 255
        Me.lPGEBuildingEnvelope.Text = "Building Envelope"
        '
        'chkPGEBBldgEnvelope
        '
        Me.chkPGEBBldgEnvelope.AutoSize = True
        Me.chkPGEBBldgEnvelope.Enabled = False
        Me.chkPGEBBldgEnvelope.Location = New System.Drawing.Point(461, 34)
        Me.chkPGEBBldgEnvelope.Name = "chkPGEBBldgEnvelope"
        Me.chkPGEBBldgEnvelope.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBBldgEnvelope.TabIndex = 254
        Me.chkPGEBBldgEnvelope.UseVisualStyleBackColor = True
        '
        'chkPGEABldgEnvelope
        '
        Me.chkPGEABldgEnvelope.AutoSize = True
        Me.chkPGEABldgEnvelope.Enabled = False
        Me.chkPGEABldgEnvelope.Location = New System.Drawing.Point(270, 33)
        Me.chkPGEABldgEnvelope.Name = "chkPGEABldgEnvelope"
        Me.chkPGEABldgEnvelope.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEABldgEnvelope.TabIndex = 253
        Me.chkPGEABldgEnvelope.UseVisualStyleBackColor = True
        '
        'lblPGEHVACVentilation
        '
        Me.lblPGEHVACVentilation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGEHVACVentilation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGEHVACVentilation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGEHVACVentilation.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGEHVACVentilation.ForeColor = System.Drawing.Color.Black
        Me.lblPGEHVACVentilation.Location = New System.Drawing.Point(482, 90)
        Me.lblPGEHVACVentilation.Name = "lblPGEHVACVentilation"
        Me.lblPGEHVACVentilation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGEHVACVentilation.Size = New System.Drawing.Size(106, 13)
        Me.lblPGEHVACVentilation.TabIndex = 252
        Me.lblPGEHVACVentilation.Text = "$0.00"
        Me.lblPGEHVACVentilation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGEHVACVentilation.Visible = False
        '
        'lblPGEProcessHeating
        '
        Me.lblPGEProcessHeating.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGEProcessHeating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGEProcessHeating.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGEProcessHeating.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGEProcessHeating.ForeColor = System.Drawing.Color.Black
        Me.lblPGEProcessHeating.Location = New System.Drawing.Point(482, 146)
        Me.lblPGEProcessHeating.Name = "lblPGEProcessHeating"
        Me.lblPGEProcessHeating.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGEProcessHeating.Size = New System.Drawing.Size(106, 13)
        Me.lblPGEProcessHeating.TabIndex = 251
        Me.lblPGEProcessHeating.Text = "$0.00"
        Me.lblPGEProcessHeating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGEProcessHeating.Visible = False
        '
        'lblPGERefrigeration
        '
        Me.lblPGERefrigeration.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGERefrigeration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGERefrigeration.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGERefrigeration.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGERefrigeration.ForeColor = System.Drawing.Color.Black
        Me.lblPGERefrigeration.Location = New System.Drawing.Point(482, 104)
        Me.lblPGERefrigeration.Name = "lblPGERefrigeration"
        Me.lblPGERefrigeration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGERefrigeration.Size = New System.Drawing.Size(106, 13)
        Me.lblPGERefrigeration.TabIndex = 250
        Me.lblPGERefrigeration.Text = "$0.00"
        Me.lblPGERefrigeration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGERefrigeration.Visible = False
        '
        'lblPGEHVACCooling
        '
        Me.lblPGEHVACCooling.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPGEHVACCooling.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPGEHVACCooling.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPGEHVACCooling.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGEHVACCooling.ForeColor = System.Drawing.Color.Black
        Me.lblPGEHVACCooling.Location = New System.Drawing.Point(482, 62)
        Me.lblPGEHVACCooling.Name = "lblPGEHVACCooling"
        Me.lblPGEHVACCooling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPGEHVACCooling.Size = New System.Drawing.Size(106, 13)
        Me.lblPGEHVACCooling.TabIndex = 249
        Me.lblPGEHVACCooling.Text = "$0.00"
        Me.lblPGEHVACCooling.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPGEHVACCooling.Visible = False
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(389, 17)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(176, 17)
        Me.Label37.TabIndex = 247
        Me.Label37.Text = "Technology Incentive >= 10%"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label38.Location = New System.Drawing.Point(200, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(176, 17)
        Me.Label38.TabIndex = 246
        Me.Label38.Text = "Technologies/Programs"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(4, 214)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(191, 17)
        Me.Label39.TabIndex = 218
        Me.Label39.Text = "Meet all Eligibility Criteria?"
        '
        'chkPGEBHVACVent
        '
        Me.chkPGEBHVACVent.AutoSize = True
        Me.chkPGEBHVACVent.Enabled = False
        Me.chkPGEBHVACVent.Location = New System.Drawing.Point(461, 90)
        Me.chkPGEBHVACVent.Name = "chkPGEBHVACVent"
        Me.chkPGEBHVACVent.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBHVACVent.TabIndex = 210
        Me.chkPGEBHVACVent.UseVisualStyleBackColor = True
        '
        'chkPGEAHVACVent
        '
        Me.chkPGEAHVACVent.AutoSize = True
        Me.chkPGEAHVACVent.Enabled = False
        Me.chkPGEAHVACVent.Location = New System.Drawing.Point(270, 89)
        Me.chkPGEAHVACVent.Name = "chkPGEAHVACVent"
        Me.chkPGEAHVACVent.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEAHVACVent.TabIndex = 208
        Me.chkPGEAHVACVent.UseVisualStyleBackColor = True
        '
        'lPGEHVACVentilation
        '
        Me.lPGEHVACVentilation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGEHVACVentilation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGEHVACVentilation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGEHVACVentilation.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGEHVACVentilation.ForeColor = System.Drawing.Color.Black
        Me.lPGEHVACVentilation.Location = New System.Drawing.Point(38, 89)
        Me.lPGEHVACVentilation.Name = "lPGEHVACVentilation"
        Me.lPGEHVACVentilation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGEHVACVentilation.Size = New System.Drawing.Size(157, 13)
        Me.lPGEHVACVentilation.TabIndex = 207
        Me.lPGEHVACVentilation.Text = "HVAC Ventilation"
        '
        'lPGEProcessHeating
        '
        Me.lPGEProcessHeating.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGEProcessHeating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGEProcessHeating.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGEProcessHeating.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGEProcessHeating.ForeColor = System.Drawing.Color.Black
        Me.lPGEProcessHeating.Location = New System.Drawing.Point(38, 145)
        Me.lPGEProcessHeating.Name = "lPGEProcessHeating"
        Me.lPGEProcessHeating.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGEProcessHeating.Size = New System.Drawing.Size(157, 13)
        Me.lPGEProcessHeating.TabIndex = 206
        Me.lPGEProcessHeating.Text = "Process Heating"
        '
        'chkPGEBProcHeating
        '
        Me.chkPGEBProcHeating.AutoSize = True
        Me.chkPGEBProcHeating.Enabled = False
        Me.chkPGEBProcHeating.Location = New System.Drawing.Point(461, 146)
        Me.chkPGEBProcHeating.Name = "chkPGEBProcHeating"
        Me.chkPGEBProcHeating.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBProcHeating.TabIndex = 205
        Me.chkPGEBProcHeating.UseVisualStyleBackColor = True
        '
        'chkPGEBRefrigeration
        '
        Me.chkPGEBRefrigeration.AutoSize = True
        Me.chkPGEBRefrigeration.Enabled = False
        Me.chkPGEBRefrigeration.Location = New System.Drawing.Point(461, 104)
        Me.chkPGEBRefrigeration.Name = "chkPGEBRefrigeration"
        Me.chkPGEBRefrigeration.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBRefrigeration.TabIndex = 204
        Me.chkPGEBRefrigeration.UseVisualStyleBackColor = True
        '
        'chkPGEAProcHeating
        '
        Me.chkPGEAProcHeating.AutoSize = True
        Me.chkPGEAProcHeating.Enabled = False
        Me.chkPGEAProcHeating.Location = New System.Drawing.Point(270, 145)
        Me.chkPGEAProcHeating.Name = "chkPGEAProcHeating"
        Me.chkPGEAProcHeating.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEAProcHeating.TabIndex = 203
        Me.chkPGEAProcHeating.UseVisualStyleBackColor = True
        '
        'chkPGEARefrigeration
        '
        Me.chkPGEARefrigeration.AutoSize = True
        Me.chkPGEARefrigeration.Enabled = False
        Me.chkPGEARefrigeration.Location = New System.Drawing.Point(270, 103)
        Me.chkPGEARefrigeration.Name = "chkPGEARefrigeration"
        Me.chkPGEARefrigeration.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEARefrigeration.TabIndex = 202
        Me.chkPGEARefrigeration.UseVisualStyleBackColor = True
        '
        'lPGERefrigeration
        '
        Me.lPGERefrigeration.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGERefrigeration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGERefrigeration.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGERefrigeration.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGERefrigeration.ForeColor = System.Drawing.Color.Black
        Me.lPGERefrigeration.Location = New System.Drawing.Point(38, 103)
        Me.lPGERefrigeration.Name = "lPGERefrigeration"
        Me.lPGERefrigeration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGERefrigeration.Size = New System.Drawing.Size(157, 13)
        Me.lPGERefrigeration.TabIndex = 201
        Me.lPGERefrigeration.Text = "Refrigeration"
        '
        'lPGEHVACCooling
        '
        Me.lPGEHVACCooling.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lPGEHVACCooling.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lPGEHVACCooling.Cursor = System.Windows.Forms.Cursors.Default
        Me.lPGEHVACCooling.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPGEHVACCooling.ForeColor = System.Drawing.Color.Black
        Me.lPGEHVACCooling.Location = New System.Drawing.Point(38, 61)
        Me.lPGEHVACCooling.Name = "lPGEHVACCooling"
        Me.lPGEHVACCooling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lPGEHVACCooling.Size = New System.Drawing.Size(157, 13)
        Me.lPGEHVACCooling.TabIndex = 200
        Me.lPGEHVACCooling.Text = "HVAC Cooling"
        '
        'chkPGEBHVACCooling
        '
        Me.chkPGEBHVACCooling.AutoSize = True
        Me.chkPGEBHVACCooling.Enabled = False
        Me.chkPGEBHVACCooling.Location = New System.Drawing.Point(461, 62)
        Me.chkPGEBHVACCooling.Name = "chkPGEBHVACCooling"
        Me.chkPGEBHVACCooling.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEBHVACCooling.TabIndex = 199
        Me.chkPGEBHVACCooling.UseVisualStyleBackColor = True
        '
        'chkPGEAHVACCooling
        '
        Me.chkPGEAHVACCooling.AutoSize = True
        Me.chkPGEAHVACCooling.Enabled = False
        Me.chkPGEAHVACCooling.Location = New System.Drawing.Point(270, 61)
        Me.chkPGEAHVACCooling.Name = "chkPGEAHVACCooling"
        Me.chkPGEAHVACCooling.Size = New System.Drawing.Size(15, 14)
        Me.chkPGEAHVACCooling.TabIndex = 197
        Me.chkPGEAHVACCooling.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(390, -1)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(175, 17)
        Me.Label44.TabIndex = 195
        Me.Label44.Text = "Part B"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label45.Location = New System.Drawing.Point(201, -1)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(175, 17)
        Me.Label45.TabIndex = 194
        Me.Label45.Text = "Part A"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BonusSummary
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(631, 472)
        Me.Controls.Add(Me.pnlPGE)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.cmbYesNo)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.pnlSDGE)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.SpcNavBar1)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblInputHeader)
        Me.Controls.Add(Me.Label13)
        Me.ScaleLayout1.SetEnabled(Me, True)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MinimumSize = New System.Drawing.Size(638, 454)
        Me.Name = "BonusSummary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bonus Summary"
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSDGE.ResumeLayout(False)
        Me.pnlSDGE.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlPGE.ResumeLayout(False)
        Me.pnlPGE.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents cmbYesNo As System.Windows.Forms.ComboBox
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents lblSmartControls As System.Windows.Forms.Label
    Public WithEvents lblRefrigeration As System.Windows.Forms.Label
    Public WithEvents lblProcess As System.Windows.Forms.Label
    Public WithEvents lblHVAC As System.Windows.Forms.Label
    Public WithEvents lblLighting As System.Windows.Forms.Label
    Public WithEvents lblBldgEnvelope As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ckBBldgEnvelope As System.Windows.Forms.CheckBox
    Friend WithEvents ckABldgEnvelope As System.Windows.Forms.CheckBox
    Public WithEvents lblDR As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ckBDR As System.Windows.Forms.CheckBox
    Friend WithEvents ckADR As System.Windows.Forms.CheckBox
    Public WithEvents lblProcessHeating As System.Windows.Forms.Label
    Public WithEvents lblHeatRecovery As System.Windows.Forms.Label
    Public WithEvents lblHotWater As System.Windows.Forms.Label
    Public WithEvents lblRCx As System.Windows.Forms.Label
    Friend WithEvents ckBProcessHeating As System.Windows.Forms.CheckBox
    Friend WithEvents ckAProcessHeating As System.Windows.Forms.CheckBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ckBHeatRecovery As System.Windows.Forms.CheckBox
    Friend WithEvents ckBHotWater As System.Windows.Forms.CheckBox
    Friend WithEvents ckAHeatRecovery As System.Windows.Forms.CheckBox
    Friend WithEvents ckAHotWater As System.Windows.Forms.CheckBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ckBRCx As System.Windows.Forms.CheckBox
    Friend WithEvents ckARCx As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ckYes As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEBProcessOther As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEAProcessOther As System.Windows.Forms.CheckBox
    Public WithEvents lPGEProcessOther As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents lPGEControls As System.Windows.Forms.Label
    Friend WithEvents chkPGEBControls As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEAControls As System.Windows.Forms.CheckBox
    Public WithEvents lblPGEHVACHeating As System.Windows.Forms.Label
    Friend WithEvents chkPGEBProcessPumping As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEAProcessPumping As System.Windows.Forms.CheckBox
    Public WithEvents lPGEProcessPumping As System.Windows.Forms.Label
    Public WithEvents lPGEProcessHeatRecovery As System.Windows.Forms.Label
    Friend WithEvents chkPGEBProcessHeatRecov As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEBProcessCompAir As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEAProcessHeatRecov As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEAProcessCompAir As System.Windows.Forms.CheckBox
    Public WithEvents lPGEProcessedCompAir As System.Windows.Forms.Label
    Public WithEvents lPGEHVACHeating As System.Windows.Forms.Label
    Friend WithEvents chkPGEBHVACHeating As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEAHVACHeating As System.Windows.Forms.CheckBox
    Public WithEvents lPGEBuildingEnvelope As System.Windows.Forms.Label
    Friend WithEvents chkPGEBBldgEnvelope As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEABldgEnvelope As System.Windows.Forms.CheckBox
    Public WithEvents lblPGEHVACVentilation As System.Windows.Forms.Label
    Public WithEvents lblPGEProcessHeating As System.Windows.Forms.Label
    Public WithEvents lblPGEHVACCooling As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents chkPGEBHVACVent As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEAHVACVent As System.Windows.Forms.CheckBox
    Public WithEvents lPGEHVACVentilation As System.Windows.Forms.Label
    Public WithEvents lPGEProcessHeating As System.Windows.Forms.Label
    Friend WithEvents chkPGEBProcHeating As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEBRefrigeration As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEAProcHeating As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEARefrigeration As System.Windows.Forms.CheckBox
    Public WithEvents lPGERefrigeration As System.Windows.Forms.Label
    Public WithEvents lPGEHVACCooling As System.Windows.Forms.Label
    Friend WithEvents chkPGEBHVACCooling As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEBLighting As System.Windows.Forms.CheckBox

    Friend WithEvents chkPGEAHVACCooling As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEALighting As System.Windows.Forms.CheckBox
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents lPGELighting As System.Windows.Forms.Label
    Friend WithEvents ScaleLayout1 As AESC_LayoutEngine.ScaleLayout
End Class
