Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class MeasureSavings
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ScaleLayout1 = New AESC_LayoutEngine.ScaleLayout(Me.components)
        Me.fraHeader = New System.Windows.Forms.GroupBox
        Me.lblSheetID = New System.Windows.Forms.Label
        Me.lblFormTitle = New System.Windows.Forms.Label
        Me.lblSubmitLevel = New System.Windows.Forms.Label
        Me.lblProjSponsor = New System.Windows.Forms.Label
        Me.lblProjName = New System.Windows.Forms.Label
        Me.lblPropHours = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSupFanRunTimehrs = New System.Windows.Forms.Label
        Me.lblSysRunTime = New System.Windows.Forms.Label
        Me.lblHoursperYr = New System.Windows.Forms.Label
        Me.lblHours = New System.Windows.Forms.Label
        Me._lblIncentiveTitle_3 = New System.Windows.Forms.Label
        Me.lblIncentive = New System.Windows.Forms.Label
        Me.lblMeasEnerSvgs = New System.Windows.Forms.Label
        Me.lblkW = New System.Windows.Forms.Label
        Me.lblBaseUsage = New System.Windows.Forms.Label
        Me.lblPropDemEner = New System.Windows.Forms.Label
        Me.lblSavingsResults = New System.Windows.Forms.Label
        Me.Line1 = New System.Windows.Forms.Label
        Me.lblDemEnerSvgs = New System.Windows.Forms.Label
        Me.lblkWhperyr = New System.Windows.Forms.Label
        Me.lblSaveKWh = New System.Windows.Forms.Label
        Me.lblSaveKW = New System.Windows.Forms.Label
        Me.lblPropKWh = New System.Windows.Forms.Label
        Me.lblBaseKWh = New System.Windows.Forms.Label
        Me.lblPropKW = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblIncentiveDesc = New System.Windows.Forms.Label
        Me.lblBaseUsage2 = New System.Windows.Forms.Label
        Me.lblPeakDesc = New System.Windows.Forms.Label
        Me.lblBaseKW = New System.Windows.Forms.Label
        Me.lblIncentiveTitle = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.ScaleLayout2 = New AESC_LayoutEngine.ScaleLayout(Me.components)
        Me.lblBaseTherm = New System.Windows.Forms.Label
        Me.lblPropTherm = New System.Windows.Forms.Label
        Me.lblSaveTherm = New System.Windows.Forms.Label
        Me.lblTherm = New System.Windows.Forms.Label
        Me.lblIncentiveTherm = New System.Windows.Forms.Label
        Me.lblIncent = New System.Windows.Forms.Label
        Me.lblIncentiveKWh = New System.Windows.Forms.Label
        Me.SpcNavBar1 = New SPCControls.SPCNavBar
        Me.lblIRR = New System.Windows.Forms.Label
        Me.lblIRRlabel = New System.Windows.Forms.Label
        Me.lblPBP = New System.Windows.Forms.Label
        Me.lblPBPlabel = New System.Windows.Forms.Label
        Me.lblNPV = New System.Windows.Forms.Label
        Me.lblNPVLable = New System.Windows.Forms.Label
        Me.lblSaveTherm2 = New System.Windows.Forms.Label
        Me.lblSavingsResults2 = New System.Windows.Forms.Label
        Me.lblSaveKWh2 = New System.Windows.Forms.Label
        Me.lblSaveKW2 = New System.Windows.Forms.Label
        Me.lblBaseTherm2 = New System.Windows.Forms.Label
        Me.lblBaseKWh2 = New System.Windows.Forms.Label
        Me.lblBaseKW2 = New System.Windows.Forms.Label
        Me.lblPropTherm2 = New System.Windows.Forms.Label
        Me.lblProposedWithIE = New System.Windows.Forms.Label
        Me.lblPropKWh2 = New System.Windows.Forms.Label
        Me.lblPropKW2 = New System.Windows.Forms.Label
        Me.lblIncentiveKW = New System.Windows.Forms.Label
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraHeader.SuspendLayout()
        CType(Me.lblIncentiveTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScaleLayout2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ScaleLayout1
        '
        Me.ScaleLayout1.DefaultScaleMode = AESC_LayoutEngine.ItemScaleMode.ScaleVertically Or AESC_LayoutEngine.ItemScaleMode.ScaleHorizontally
        Me.ScaleLayout1.IsSPCForm = True
        '
        'fraHeader
        '
        Me.fraHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraHeader.Controls.Add(Me.lblSheetID)
        Me.fraHeader.Controls.Add(Me.lblFormTitle)
        Me.fraHeader.Controls.Add(Me.lblSubmitLevel)
        Me.fraHeader.Controls.Add(Me.lblProjSponsor)
        Me.fraHeader.Controls.Add(Me.lblProjName)
        Me.ScaleLayout2.SetEnabled(Me.fraHeader, True)
        Me.fraHeader.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraHeader.Location = New System.Drawing.Point(0, -3)
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHeader.Size = New System.Drawing.Size(630, 42)
        Me.fraHeader.TabIndex = 55
        Me.fraHeader.TabStop = False
        '
        'lblSheetID
        '
        Me.lblSheetID.AutoSize = True
        Me.lblSheetID.BackColor = System.Drawing.Color.Transparent
        Me.lblSheetID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSheetID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSheetID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSheetID.Location = New System.Drawing.Point(311, 24)
        Me.lblSheetID.Name = "lblSheetID"
        Me.lblSheetID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSheetID.Size = New System.Drawing.Size(15, 14)
        Me.lblSheetID.TabIndex = 12
        Me.lblSheetID.Text = "**"
        Me.lblSheetID.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        Me.lblFormTitle.TabIndex = 11
        Me.lblFormTitle.Text = "**"
        Me.lblFormTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        Me.lblSubmitLevel.TabIndex = 10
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
        Me.lblProjSponsor.TabIndex = 9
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
        Me.lblProjName.TabIndex = 8
        Me.lblProjName.Text = "**"
        Me.lblProjName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPropHours
        '
        Me.lblPropHours.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblPropHours.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPropHours.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropHours.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPropHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropHours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPropHours.Location = New System.Drawing.Point(359, 276)
        Me.lblPropHours.Name = "lblPropHours"
        Me.lblPropHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropHours.Size = New System.Drawing.Size(81, 17)
        Me.lblPropHours.TabIndex = 80
        Me.lblPropHours.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(359, 259)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "Proposed"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSupFanRunTimehrs
        '
        Me.lblSupFanRunTimehrs.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSupFanRunTimehrs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSupFanRunTimehrs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupFanRunTimehrs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSupFanRunTimehrs.Location = New System.Drawing.Point(7, 276)
        Me.lblSupFanRunTimehrs.Name = "lblSupFanRunTimehrs"
        Me.lblSupFanRunTimehrs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSupFanRunTimehrs.Size = New System.Drawing.Size(249, 17)
        Me.lblSupFanRunTimehrs.TabIndex = 78
        Me.lblSupFanRunTimehrs.Text = "Annual Operating Hours"
        Me.lblSupFanRunTimehrs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSysRunTime
        '
        Me.lblSysRunTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSysRunTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSysRunTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysRunTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSysRunTime.Location = New System.Drawing.Point(190, 238)
        Me.lblSysRunTime.Name = "lblSysRunTime"
        Me.lblSysRunTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSysRunTime.Size = New System.Drawing.Size(253, 17)
        Me.lblSysRunTime.TabIndex = 77
        Me.lblSysRunTime.Text = "System Runtime Hours"
        Me.lblSysRunTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHoursperYr
        '
        Me.lblHoursperYr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHoursperYr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHoursperYr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoursperYr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHoursperYr.Location = New System.Drawing.Point(271, 259)
        Me.lblHoursperYr.Name = "lblHoursperYr"
        Me.lblHoursperYr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHoursperYr.Size = New System.Drawing.Size(81, 17)
        Me.lblHoursperYr.TabIndex = 76
        Me.lblHoursperYr.Text = "Existing"
        Me.lblHoursperYr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHours
        '
        Me.lblHours.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblHours.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHours.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHours.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHours.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHours.Location = New System.Drawing.Point(271, 276)
        Me.lblHours.Name = "lblHours"
        Me.lblHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHours.Size = New System.Drawing.Size(81, 17)
        Me.lblHours.TabIndex = 75
        Me.lblHours.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblIncentiveTitle_3
        '
        Me._lblIncentiveTitle_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblIncentiveTitle_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIncentiveTitle_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIncentiveTitle_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncentiveTitle.SetIndex(Me._lblIncentiveTitle_3, CType(3, Short))
        Me._lblIncentiveTitle_3.Location = New System.Drawing.Point(186, 299)
        Me._lblIncentiveTitle_3.Name = "_lblIncentiveTitle_3"
        Me._lblIncentiveTitle_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIncentiveTitle_3.Size = New System.Drawing.Size(256, 17)
        Me._lblIncentiveTitle_3.TabIndex = 73
        Me._lblIncentiveTitle_3.Text = "Incentive"
        Me._lblIncentiveTitle_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblIncentive
        '
        Me.lblIncentive.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblIncentive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIncentive.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIncentive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblIncentive.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncentive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncentive.Location = New System.Drawing.Point(272, 364)
        Me.lblIncentive.Name = "lblIncentive"
        Me.lblIncentive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIncentive.Size = New System.Drawing.Size(81, 17)
        Me.lblIncentive.TabIndex = 72
        Me.lblIncentive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMeasEnerSvgs
        '
        Me.lblMeasEnerSvgs.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMeasEnerSvgs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMeasEnerSvgs.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasEnerSvgs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeasEnerSvgs.Location = New System.Drawing.Point(88, 48)
        Me.lblMeasEnerSvgs.Name = "lblMeasEnerSvgs"
        Me.lblMeasEnerSvgs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMeasEnerSvgs.Size = New System.Drawing.Size(465, 25)
        Me.lblMeasEnerSvgs.TabIndex = 68
        Me.lblMeasEnerSvgs.Text = "Measure Energy Savings, Runtime Hours && Incentive "
        Me.lblMeasEnerSvgs.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblkW
        '
        Me.lblkW.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblkW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblkW.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblkW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblkW.Location = New System.Drawing.Point(272, 104)
        Me.lblkW.Name = "lblkW"
        Me.lblkW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblkW.Size = New System.Drawing.Size(81, 17)
        Me.lblkW.TabIndex = 66
        Me.lblkW.Text = "kW"
        Me.lblkW.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBaseUsage
        '
        Me.lblBaseUsage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBaseUsage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseUsage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseUsage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseUsage.Location = New System.Drawing.Point(8, 121)
        Me.lblBaseUsage.Name = "lblBaseUsage"
        Me.lblBaseUsage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseUsage.Size = New System.Drawing.Size(249, 17)
        Me.lblBaseUsage.TabIndex = 67
        Me.lblBaseUsage.Text = "Baseline Energy Usage"
        Me.lblBaseUsage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblBaseUsage, "System Type determines baseline")
        '
        'lblPropDemEner
        '
        Me.lblPropDemEner.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPropDemEner.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropDemEner.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropDemEner.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPropDemEner.Location = New System.Drawing.Point(8, 155)
        Me.lblPropDemEner.Name = "lblPropDemEner"
        Me.lblPropDemEner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropDemEner.Size = New System.Drawing.Size(249, 17)
        Me.lblPropDemEner.TabIndex = 65
        Me.lblPropDemEner.Text = "Proposed Measure Energy Usage"
        Me.lblPropDemEner.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSavingsResults
        '
        Me.lblSavingsResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSavingsResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSavingsResults.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSavingsResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSavingsResults.Location = New System.Drawing.Point(70, 196)
        Me.lblSavingsResults.Name = "lblSavingsResults"
        Me.lblSavingsResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSavingsResults.Size = New System.Drawing.Size(187, 17)
        Me.lblSavingsResults.TabIndex = 64
        Me.lblSavingsResults.Text = "1st Baseline Energy Savings"
        Me.lblSavingsResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Line1.Location = New System.Drawing.Point(272, 193)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(256, 3)
        Me.Line1.TabIndex = 81
        '
        'lblDemEnerSvgs
        '
        Me.lblDemEnerSvgs.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDemEnerSvgs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDemEnerSvgs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDemEnerSvgs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDemEnerSvgs.Location = New System.Drawing.Point(187, 80)
        Me.lblDemEnerSvgs.Name = "lblDemEnerSvgs"
        Me.lblDemEnerSvgs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDemEnerSvgs.Size = New System.Drawing.Size(256, 17)
        Me.lblDemEnerSvgs.TabIndex = 63
        Me.lblDemEnerSvgs.Text = "Demand && Energy Savings Estimate"
        Me.lblDemEnerSvgs.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblkWhperyr
        '
        Me.lblkWhperyr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblkWhperyr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblkWhperyr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblkWhperyr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblkWhperyr.Location = New System.Drawing.Point(360, 104)
        Me.lblkWhperyr.Name = "lblkWhperyr"
        Me.lblkWhperyr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblkWhperyr.Size = New System.Drawing.Size(81, 17)
        Me.lblkWhperyr.TabIndex = 62
        Me.lblkWhperyr.Text = "kWh/yr"
        Me.lblkWhperyr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSaveKWh
        '
        Me.lblSaveKWh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblSaveKWh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveKWh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaveKWh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSaveKWh.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveKWh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSaveKWh.Location = New System.Drawing.Point(360, 196)
        Me.lblSaveKWh.Name = "lblSaveKWh"
        Me.lblSaveKWh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaveKWh.Size = New System.Drawing.Size(81, 17)
        Me.lblSaveKWh.TabIndex = 61
        Me.lblSaveKWh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSaveKW
        '
        Me.lblSaveKW.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblSaveKW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveKW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaveKW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSaveKW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveKW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSaveKW.Location = New System.Drawing.Point(272, 196)
        Me.lblSaveKW.Name = "lblSaveKW"
        Me.lblSaveKW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaveKW.Size = New System.Drawing.Size(81, 17)
        Me.lblSaveKW.TabIndex = 60
        Me.lblSaveKW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPropKWh
        '
        Me.lblPropKWh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblPropKWh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPropKWh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropKWh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPropKWh.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropKWh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPropKWh.Location = New System.Drawing.Point(360, 155)
        Me.lblPropKWh.Name = "lblPropKWh"
        Me.lblPropKWh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropKWh.Size = New System.Drawing.Size(81, 17)
        Me.lblPropKWh.TabIndex = 59
        Me.lblPropKWh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBaseKWh
        '
        Me.lblBaseKWh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblBaseKWh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBaseKWh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseKWh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBaseKWh.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseKWh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseKWh.Location = New System.Drawing.Point(360, 121)
        Me.lblBaseKWh.Name = "lblBaseKWh"
        Me.lblBaseKWh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseKWh.Size = New System.Drawing.Size(81, 17)
        Me.lblBaseKWh.TabIndex = 58
        Me.lblBaseKWh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPropKW
        '
        Me.lblPropKW.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblPropKW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPropKW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropKW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPropKW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropKW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPropKW.Location = New System.Drawing.Point(272, 155)
        Me.lblPropKW.Name = "lblPropKW"
        Me.lblPropKW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropKW.Size = New System.Drawing.Size(81, 17)
        Me.lblPropKW.TabIndex = 57
        Me.lblPropKW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIncentiveDesc
        '
        Me.lblIncentiveDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblIncentiveDesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIncentiveDesc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncentiveDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncentiveDesc.Location = New System.Drawing.Point(8, 319)
        Me.lblIncentiveDesc.Name = "lblIncentiveDesc"
        Me.lblIncentiveDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIncentiveDesc.Size = New System.Drawing.Size(248, 17)
        Me.lblIncentiveDesc.TabIndex = 89
        Me.lblIncentiveDesc.Text = "Incentive (@ $XXXX/kWh and $XXXX/Therm)"
        Me.lblIncentiveDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblIncentiveDesc, "kWh/yr saved ")
        '
        'lblBaseUsage2
        '
        Me.lblBaseUsage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBaseUsage2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseUsage2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseUsage2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseUsage2.Location = New System.Drawing.Point(8, 138)
        Me.lblBaseUsage2.Name = "lblBaseUsage2"
        Me.lblBaseUsage2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseUsage2.Size = New System.Drawing.Size(249, 17)
        Me.lblBaseUsage2.TabIndex = 160
        Me.lblBaseUsage2.Text = "Code/ISP Baseline Energy Usage"
        Me.lblBaseUsage2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblBaseUsage2, "System Type determines baseline")
        '
        'lblPeakDesc
        '
        Me.lblPeakDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPeakDesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPeakDesc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeakDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPeakDesc.Location = New System.Drawing.Point(7, 341)
        Me.lblPeakDesc.Name = "lblPeakDesc"
        Me.lblPeakDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPeakDesc.Size = New System.Drawing.Size(248, 17)
        Me.lblPeakDesc.TabIndex = 167
        Me.lblPeakDesc.Text = "Peak Demand Incentive (@ $XXXX/kW"
        Me.lblPeakDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblPeakDesc, "kW saved")
        '
        'lblBaseKW
        '
        Me.lblBaseKW.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblBaseKW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBaseKW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseKW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBaseKW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseKW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseKW.Location = New System.Drawing.Point(272, 121)
        Me.lblBaseKW.Name = "lblBaseKW"
        Me.lblBaseKW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseKW.Size = New System.Drawing.Size(81, 17)
        Me.lblBaseKW.TabIndex = 56
        Me.lblBaseKW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScaleLayout2
        '
        Me.ScaleLayout2.DefaultScaleMode = AESC_LayoutEngine.ItemScaleMode.ScaleVertically Or AESC_LayoutEngine.ItemScaleMode.ScaleHorizontally
        Me.ScaleLayout2.IsSPCForm = True
        '
        'lblBaseTherm
        '
        Me.lblBaseTherm.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblBaseTherm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBaseTherm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseTherm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBaseTherm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseTherm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseTherm.Location = New System.Drawing.Point(448, 121)
        Me.lblBaseTherm.Name = "lblBaseTherm"
        Me.lblBaseTherm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseTherm.Size = New System.Drawing.Size(81, 17)
        Me.lblBaseTherm.TabIndex = 88
        Me.lblBaseTherm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPropTherm
        '
        Me.lblPropTherm.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblPropTherm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPropTherm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropTherm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPropTherm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropTherm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPropTherm.Location = New System.Drawing.Point(448, 155)
        Me.lblPropTherm.Name = "lblPropTherm"
        Me.lblPropTherm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropTherm.Size = New System.Drawing.Size(81, 17)
        Me.lblPropTherm.TabIndex = 87
        Me.lblPropTherm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSaveTherm
        '
        Me.lblSaveTherm.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblSaveTherm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveTherm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaveTherm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSaveTherm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveTherm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSaveTherm.Location = New System.Drawing.Point(448, 196)
        Me.lblSaveTherm.Name = "lblSaveTherm"
        Me.lblSaveTherm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaveTherm.Size = New System.Drawing.Size(81, 17)
        Me.lblSaveTherm.TabIndex = 86
        Me.lblSaveTherm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTherm
        '
        Me.lblTherm.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTherm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTherm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTherm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTherm.Location = New System.Drawing.Point(448, 104)
        Me.lblTherm.Name = "lblTherm"
        Me.lblTherm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTherm.Size = New System.Drawing.Size(81, 17)
        Me.lblTherm.TabIndex = 85
        Me.lblTherm.Text = "Therm/yr"
        Me.lblTherm.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblIncentiveTherm
        '
        Me.lblIncentiveTherm.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblIncentiveTherm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIncentiveTherm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIncentiveTherm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblIncentiveTherm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncentiveTherm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncentiveTherm.Location = New System.Drawing.Point(359, 319)
        Me.lblIncentiveTherm.Name = "lblIncentiveTherm"
        Me.lblIncentiveTherm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIncentiveTherm.Size = New System.Drawing.Size(81, 17)
        Me.lblIncentiveTherm.TabIndex = 84
        Me.lblIncentiveTherm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIncent
        '
        Me.lblIncent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblIncent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIncent.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblIncent.Location = New System.Drawing.Point(8, 364)
        Me.lblIncent.Name = "lblIncent"
        Me.lblIncent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIncent.Size = New System.Drawing.Size(248, 17)
        Me.lblIncent.TabIndex = 90
        Me.lblIncent.Text = "Estimated Incentive Total"
        Me.lblIncent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIncentiveKWh
        '
        Me.lblIncentiveKWh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblIncentiveKWh.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIncentiveKWh.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIncentiveKWh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblIncentiveKWh.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncentiveKWh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncentiveKWh.Location = New System.Drawing.Point(271, 319)
        Me.lblIncentiveKWh.Name = "lblIncentiveKWh"
        Me.lblIncentiveKWh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIncentiveKWh.Size = New System.Drawing.Size(80, 17)
        Me.lblIncentiveKWh.TabIndex = 91
        Me.lblIncentiveKWh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SpcNavBar1
        '
        Me.SpcNavBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SpcNavBar1.Location = New System.Drawing.Point(0, 389)
        Me.SpcNavBar1.Name = "SpcNavBar1"
        Me.SpcNavBar1.Size = New System.Drawing.Size(630, 61)
        Me.SpcNavBar1.TabIndex = 92
        '
        'lblIRR
        '
        Me.lblIRR.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblIRR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIRR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIRR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblIRR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIRR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIRR.Location = New System.Drawing.Point(514, 381)
        Me.lblIRR.Name = "lblIRR"
        Me.lblIRR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIRR.Size = New System.Drawing.Size(80, 17)
        Me.lblIRR.TabIndex = 153
        Me.lblIRR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIRRlabel
        '
        Me.lblIRRlabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblIRRlabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIRRlabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIRRlabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIRRlabel.Location = New System.Drawing.Point(360, 381)
        Me.lblIRRlabel.Name = "lblIRRlabel"
        Me.lblIRRlabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIRRlabel.Size = New System.Drawing.Size(137, 17)
        Me.lblIRRlabel.TabIndex = 152
        Me.lblIRRlabel.Text = "Internal Rate of Return"
        Me.lblIRRlabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPBP
        '
        Me.lblPBP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblPBP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPBP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPBP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPBP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPBP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPBP.Location = New System.Drawing.Point(514, 364)
        Me.lblPBP.Name = "lblPBP"
        Me.lblPBP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPBP.Size = New System.Drawing.Size(80, 17)
        Me.lblPBP.TabIndex = 151
        Me.lblPBP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPBPlabel
        '
        Me.lblPBPlabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPBPlabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPBPlabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPBPlabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPBPlabel.Location = New System.Drawing.Point(360, 364)
        Me.lblPBPlabel.Name = "lblPBPlabel"
        Me.lblPBPlabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPBPlabel.Size = New System.Drawing.Size(137, 17)
        Me.lblPBPlabel.TabIndex = 150
        Me.lblPBPlabel.Text = "Payback Period"
        Me.lblPBPlabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNPV
        '
        Me.lblNPV.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblNPV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNPV.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNPV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblNPV.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNPV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNPV.Location = New System.Drawing.Point(272, 381)
        Me.lblNPV.Name = "lblNPV"
        Me.lblNPV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNPV.Size = New System.Drawing.Size(81, 17)
        Me.lblNPV.TabIndex = 149
        Me.lblNPV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNPVLable
        '
        Me.lblNPVLable.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNPVLable.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNPVLable.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNPVLable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNPVLable.Location = New System.Drawing.Point(8, 381)
        Me.lblNPVLable.Name = "lblNPVLable"
        Me.lblNPVLable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNPVLable.Size = New System.Drawing.Size(248, 17)
        Me.lblNPVLable.TabIndex = 148
        Me.lblNPVLable.Text = "Net Present Value"
        Me.lblNPVLable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSaveTherm2
        '
        Me.lblSaveTherm2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblSaveTherm2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveTherm2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaveTherm2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSaveTherm2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveTherm2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSaveTherm2.Location = New System.Drawing.Point(448, 213)
        Me.lblSaveTherm2.Name = "lblSaveTherm2"
        Me.lblSaveTherm2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaveTherm2.Size = New System.Drawing.Size(81, 17)
        Me.lblSaveTherm2.TabIndex = 157
        Me.lblSaveTherm2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSavingsResults2
        '
        Me.lblSavingsResults2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSavingsResults2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSavingsResults2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSavingsResults2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSavingsResults2.Location = New System.Drawing.Point(70, 213)
        Me.lblSavingsResults2.Name = "lblSavingsResults2"
        Me.lblSavingsResults2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSavingsResults2.Size = New System.Drawing.Size(187, 17)
        Me.lblSavingsResults2.TabIndex = 156
        Me.lblSavingsResults2.Text = "2nd Baseline Energy Savings"
        Me.lblSavingsResults2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSaveKWh2
        '
        Me.lblSaveKWh2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblSaveKWh2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveKWh2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaveKWh2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSaveKWh2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveKWh2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSaveKWh2.Location = New System.Drawing.Point(360, 213)
        Me.lblSaveKWh2.Name = "lblSaveKWh2"
        Me.lblSaveKWh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaveKWh2.Size = New System.Drawing.Size(81, 17)
        Me.lblSaveKWh2.TabIndex = 155
        Me.lblSaveKWh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSaveKW2
        '
        Me.lblSaveKW2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblSaveKW2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveKW2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaveKW2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSaveKW2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveKW2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSaveKW2.Location = New System.Drawing.Point(272, 213)
        Me.lblSaveKW2.Name = "lblSaveKW2"
        Me.lblSaveKW2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaveKW2.Size = New System.Drawing.Size(81, 17)
        Me.lblSaveKW2.TabIndex = 154
        Me.lblSaveKW2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBaseTherm2
        '
        Me.lblBaseTherm2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblBaseTherm2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBaseTherm2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseTherm2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBaseTherm2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseTherm2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseTherm2.Location = New System.Drawing.Point(448, 138)
        Me.lblBaseTherm2.Name = "lblBaseTherm2"
        Me.lblBaseTherm2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseTherm2.Size = New System.Drawing.Size(81, 17)
        Me.lblBaseTherm2.TabIndex = 161
        Me.lblBaseTherm2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBaseKWh2
        '
        Me.lblBaseKWh2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblBaseKWh2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBaseKWh2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseKWh2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBaseKWh2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseKWh2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseKWh2.Location = New System.Drawing.Point(360, 138)
        Me.lblBaseKWh2.Name = "lblBaseKWh2"
        Me.lblBaseKWh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseKWh2.Size = New System.Drawing.Size(81, 17)
        Me.lblBaseKWh2.TabIndex = 159
        Me.lblBaseKWh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBaseKW2
        '
        Me.lblBaseKW2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblBaseKW2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBaseKW2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBaseKW2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBaseKW2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseKW2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBaseKW2.Location = New System.Drawing.Point(272, 138)
        Me.lblBaseKW2.Name = "lblBaseKW2"
        Me.lblBaseKW2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBaseKW2.Size = New System.Drawing.Size(81, 17)
        Me.lblBaseKW2.TabIndex = 158
        Me.lblBaseKW2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPropTherm2
        '
        Me.lblPropTherm2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblPropTherm2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPropTherm2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropTherm2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPropTherm2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropTherm2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPropTherm2.Location = New System.Drawing.Point(448, 172)
        Me.lblPropTherm2.Name = "lblPropTherm2"
        Me.lblPropTherm2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropTherm2.Size = New System.Drawing.Size(81, 17)
        Me.lblPropTherm2.TabIndex = 165
        Me.lblPropTherm2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProposedWithIE
        '
        Me.lblProposedWithIE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblProposedWithIE.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProposedWithIE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProposedWithIE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProposedWithIE.Location = New System.Drawing.Point(8, 172)
        Me.lblProposedWithIE.Name = "lblProposedWithIE"
        Me.lblProposedWithIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProposedWithIE.Size = New System.Drawing.Size(249, 17)
        Me.lblProposedWithIE.TabIndex = 164
        Me.lblProposedWithIE.Text = "Proposed Measure Energy Usage (with IE)"
        Me.lblProposedWithIE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPropKWh2
        '
        Me.lblPropKWh2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblPropKWh2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPropKWh2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropKWh2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPropKWh2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropKWh2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPropKWh2.Location = New System.Drawing.Point(360, 172)
        Me.lblPropKWh2.Name = "lblPropKWh2"
        Me.lblPropKWh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropKWh2.Size = New System.Drawing.Size(81, 17)
        Me.lblPropKWh2.TabIndex = 163
        Me.lblPropKWh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPropKW2
        '
        Me.lblPropKW2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblPropKW2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPropKW2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropKW2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPropKW2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropKW2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPropKW2.Location = New System.Drawing.Point(272, 172)
        Me.lblPropKW2.Name = "lblPropKW2"
        Me.lblPropKW2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropKW2.Size = New System.Drawing.Size(81, 17)
        Me.lblPropKW2.TabIndex = 162
        Me.lblPropKW2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIncentiveKW
        '
        Me.lblIncentiveKW.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblIncentiveKW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIncentiveKW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIncentiveKW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblIncentiveKW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncentiveKW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncentiveKW.Location = New System.Drawing.Point(271, 341)
        Me.lblIncentiveKW.Name = "lblIncentiveKW"
        Me.lblIncentiveKW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIncentiveKW.Size = New System.Drawing.Size(80, 17)
        Me.lblIncentiveKW.TabIndex = 166
        Me.lblIncentiveKW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MeasureSavings
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(630, 450)
        Me.Controls.Add(Me.lblPeakDesc)
        Me.Controls.Add(Me.lblIncentiveKW)
        Me.Controls.Add(Me.lblPropTherm2)
        Me.Controls.Add(Me.lblProposedWithIE)
        Me.Controls.Add(Me.lblPropKWh2)
        Me.Controls.Add(Me.lblPropKW2)
        Me.Controls.Add(Me.lblBaseTherm2)
        Me.Controls.Add(Me.lblBaseUsage2)
        Me.Controls.Add(Me.lblBaseKWh2)
        Me.Controls.Add(Me.lblBaseKW2)
        Me.Controls.Add(Me.lblSaveTherm2)
        Me.Controls.Add(Me.lblSavingsResults2)
        Me.Controls.Add(Me.lblSaveKWh2)
        Me.Controls.Add(Me.lblSaveKW2)
        Me.Controls.Add(Me.lblIRR)
        Me.Controls.Add(Me.lblIRRlabel)
        Me.Controls.Add(Me.lblPBP)
        Me.Controls.Add(Me.lblPBPlabel)
        Me.Controls.Add(Me.lblNPV)
        Me.Controls.Add(Me.lblNPVLable)
        Me.Controls.Add(Me.SpcNavBar1)
        Me.Controls.Add(Me.lblIncentiveKWh)
        Me.Controls.Add(Me.lblIncent)
        Me.Controls.Add(Me.lblIncentiveDesc)
        Me.Controls.Add(Me.lblBaseTherm)
        Me.Controls.Add(Me.lblPropTherm)
        Me.Controls.Add(Me.lblSaveTherm)
        Me.Controls.Add(Me.lblTherm)
        Me.Controls.Add(Me.lblIncentiveTherm)
        Me.Controls.Add(Me.lblPropHours)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSupFanRunTimehrs)
        Me.Controls.Add(Me.lblSysRunTime)
        Me.Controls.Add(Me.lblHoursperYr)
        Me.Controls.Add(Me.lblHours)
        Me.Controls.Add(Me._lblIncentiveTitle_3)
        Me.Controls.Add(Me.lblIncentive)
        Me.Controls.Add(Me.lblMeasEnerSvgs)
        Me.Controls.Add(Me.lblkW)
        Me.Controls.Add(Me.lblBaseUsage)
        Me.Controls.Add(Me.lblPropDemEner)
        Me.Controls.Add(Me.lblSavingsResults)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.lblDemEnerSvgs)
        Me.Controls.Add(Me.lblkWhperyr)
        Me.Controls.Add(Me.lblSaveKWh)
        Me.Controls.Add(Me.lblSaveKW)
        Me.Controls.Add(Me.lblPropKWh)
        Me.Controls.Add(Me.lblBaseKWh)
        Me.Controls.Add(Me.lblPropKW)
        Me.Controls.Add(Me.lblBaseKW)
        Me.Controls.Add(Me.fraHeader)
        Me.ScaleLayout1.SetEnabled(Me, True)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.MinimumSize = New System.Drawing.Size(638, 454)
        Me.Name = "MeasureSavings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Measure Savings"
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        CType(Me.lblIncentiveTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScaleLayout2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

    Friend WithEvents ScaleLayout1 As AESC_LayoutEngine.ScaleLayout
    Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Public WithEvents lblSheetID As System.Windows.Forms.Label
    Public WithEvents lblFormTitle As System.Windows.Forms.Label
    Public WithEvents lblSubmitLevel As System.Windows.Forms.Label
    Public WithEvents lblProjSponsor As System.Windows.Forms.Label
    Public WithEvents lblProjName As System.Windows.Forms.Label
    Public WithEvents lblPropHours As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblSupFanRunTimehrs As System.Windows.Forms.Label
    Public WithEvents lblSysRunTime As System.Windows.Forms.Label
    Public WithEvents lblHoursperYr As System.Windows.Forms.Label
    Public WithEvents lblHours As System.Windows.Forms.Label
    Public WithEvents _lblIncentiveTitle_3 As System.Windows.Forms.Label
    Public WithEvents lblIncentive As System.Windows.Forms.Label
    Public WithEvents lblMeasEnerSvgs As System.Windows.Forms.Label
    Public WithEvents lblkW As System.Windows.Forms.Label
    Public WithEvents lblBaseUsage As System.Windows.Forms.Label
    Public WithEvents lblPropDemEner As System.Windows.Forms.Label
    Public WithEvents lblSavingsResults As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents lblDemEnerSvgs As System.Windows.Forms.Label
    Public WithEvents lblkWhperyr As System.Windows.Forms.Label
    Public WithEvents lblSaveKWh As System.Windows.Forms.Label
    Public WithEvents lblSaveKW As System.Windows.Forms.Label
    Public WithEvents lblPropKWh As System.Windows.Forms.Label
    Public WithEvents lblBaseKWh As System.Windows.Forms.Label
    Public WithEvents lblPropKW As System.Windows.Forms.Label
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblBaseKW As System.Windows.Forms.Label
    Public WithEvents lblIncentiveTitle As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Friend WithEvents ScaleLayout2 As AESC_LayoutEngine.ScaleLayout
    Public WithEvents lblBaseTherm As System.Windows.Forms.Label
    Public WithEvents lblPropTherm As System.Windows.Forms.Label
    Public WithEvents lblSaveTherm As System.Windows.Forms.Label
    Public WithEvents lblTherm As System.Windows.Forms.Label
    Public WithEvents lblIncentiveTherm As System.Windows.Forms.Label
    Public WithEvents lblIncentiveDesc As System.Windows.Forms.Label
    Public WithEvents lblIncent As System.Windows.Forms.Label
    Friend WithEvents SpcNavBar1 As SPCControls.SPCNavBar
    Public WithEvents lblIRR As System.Windows.Forms.Label
    Public WithEvents lblIRRlabel As System.Windows.Forms.Label
    Public WithEvents lblPBP As System.Windows.Forms.Label
    Public WithEvents lblPBPlabel As System.Windows.Forms.Label
    Public WithEvents lblNPV As System.Windows.Forms.Label
    Public WithEvents lblNPVLable As System.Windows.Forms.Label
    Public WithEvents lblSaveTherm2 As System.Windows.Forms.Label
    Public WithEvents lblSavingsResults2 As System.Windows.Forms.Label
    Public WithEvents lblSaveKWh2 As System.Windows.Forms.Label
    Public WithEvents lblSaveKW2 As System.Windows.Forms.Label
    Public WithEvents lblBaseTherm2 As System.Windows.Forms.Label
    Public WithEvents lblBaseUsage2 As System.Windows.Forms.Label
    Public WithEvents lblBaseKWh2 As System.Windows.Forms.Label
    Public WithEvents lblBaseKW2 As System.Windows.Forms.Label
    Public WithEvents lblPropTherm2 As System.Windows.Forms.Label
    Public WithEvents lblProposedWithIE As System.Windows.Forms.Label
    Public WithEvents lblPropKWh2 As System.Windows.Forms.Label
    Public WithEvents lblPropKW2 As System.Windows.Forms.Label
    Public WithEvents lblIncentiveKW As System.Windows.Forms.Label
    Public WithEvents lblPeakDesc As System.Windows.Forms.Label
    Public WithEvents lblIncentiveKWh As System.Windows.Forms.Label
End Class
