<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PumpSystem6
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlFlowController As System.Windows.Forms.Panel
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ScaleLayout1 As AESC_LayoutEngine.ScaleLayout
    Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Public WithEvents lblSheetID As System.Windows.Forms.Label
    Public WithEvents lblSubmitLevel As System.Windows.Forms.Label
    Public WithEvents lblProjSponsor As System.Windows.Forms.Label
    Public WithEvents lblProjName As System.Windows.Forms.Label
    Public WithEvents lblFormTitle As System.Windows.Forms.Label
    Friend WithEvents pnlCompressorReplacement As System.Windows.Forms.Panel
    Friend WithEvents cmbCompressorChange2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCompressorChange1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCompressorChange0 As System.Windows.Forms.ComboBox
    Public WithEvents lblCompressor1 As System.Windows.Forms.Label
    Public WithEvents lblCompressor2 As System.Windows.Forms.Label
    Public WithEvents lblCompressor0 As System.Windows.Forms.Label
    Public WithEvents lblSite As System.Windows.Forms.Label
    Public WithEvents lblMeasure As System.Windows.Forms.Label
    Public WithEvents lblSiteName As System.Windows.Forms.Label
    Public WithEvents lblMeasureName As System.Windows.Forms.Label
    Public WithEvents lblEquipDescp As System.Windows.Forms.Label
    Public WithEvents txtFullLoadEfficiency As System.Windows.Forms.TextBox
    Public WithEvents txtMinOperatingSpeed As System.Windows.Forms.TextBox
    Public WithEvents lblEfficiencyMinSpeed As System.Windows.Forms.Label
    Public WithEvents lblMinOperatingSpeed As System.Windows.Forms.Label
    Public WithEvents lblFullLoadEfficiency As System.Windows.Forms.Label
    Friend WithEvents SpcNavBar1 As SPCControls.SPCNavBar
    Friend WithEvents chkHasReplacement As System.Windows.Forms.CheckBox
    Friend WithEvents chkHasFlowController As System.Windows.Forms.CheckBox
    Friend WithEvents cmbVSDPump As System.Windows.Forms.ComboBox
    Public WithEvents lblVSDPump As System.Windows.Forms.Label
    Public WithEvents lblSetpointCorrectionForce As System.Windows.Forms.Label
    Public WithEvents txtSetpointCorrection As System.Windows.Forms.TextBox
    Public WithEvents lblSetpointCorrection As System.Windows.Forms.Label
    Public WithEvents lblSetpointForce As System.Windows.Forms.Label
    Public WithEvents txtSetpoint As System.Windows.Forms.TextBox
    Public WithEvents lblSetpoint As System.Windows.Forms.Label
    Friend WithEvents cmbControlParameter As System.Windows.Forms.ComboBox
    Public WithEvents lblControlParameter As System.Windows.Forms.Label
    Public WithEvents txtEfficiencyMinSpeed As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlFlowController = New System.Windows.Forms.Panel
        Me.lblSetpointCorrectionForce = New System.Windows.Forms.Label
        Me.txtSetpointCorrection = New System.Windows.Forms.TextBox
        Me.lblSetpointCorrection = New System.Windows.Forms.Label
        Me.lblSetpointForce = New System.Windows.Forms.Label
        Me.txtSetpoint = New System.Windows.Forms.TextBox
        Me.lblSetpoint = New System.Windows.Forms.Label
        Me.cmbControlParameter = New System.Windows.Forms.ComboBox
        Me.lblControlParameter = New System.Windows.Forms.Label
        Me.lblVSDPump = New System.Windows.Forms.Label
        Me.cmbVSDPump = New System.Windows.Forms.ComboBox
        Me.lblMinOperatingSpeed = New System.Windows.Forms.Label
        Me.lblFullLoadEfficiency = New System.Windows.Forms.Label
        Me.txtMinOperatingSpeed = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtFullLoadEfficiency = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblEfficiencyMinSpeed = New System.Windows.Forms.Label
        Me.txtEfficiencyMinSpeed = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkHasReplacement = New System.Windows.Forms.CheckBox
        Me.chkHasFlowController = New System.Windows.Forms.CheckBox
        Me.cmbCompressorChange2 = New System.Windows.Forms.ComboBox
        Me.cmbCompressorChange1 = New System.Windows.Forms.ComboBox
        Me.cmbCompressorChange0 = New System.Windows.Forms.ComboBox
        Me.ScaleLayout1 = New AESC_LayoutEngine.ScaleLayout(Me.components)
        Me.fraHeader = New System.Windows.Forms.GroupBox
        Me.lblSheetID = New System.Windows.Forms.Label
        Me.lblSubmitLevel = New System.Windows.Forms.Label
        Me.lblProjSponsor = New System.Windows.Forms.Label
        Me.lblProjName = New System.Windows.Forms.Label
        Me.lblFormTitle = New System.Windows.Forms.Label
        Me.pnlCompressorReplacement = New System.Windows.Forms.Panel
        Me.lblCompressor1 = New System.Windows.Forms.Label
        Me.lblCompressor2 = New System.Windows.Forms.Label
        Me.lblCompressor0 = New System.Windows.Forms.Label
        Me.lblSite = New System.Windows.Forms.Label
        Me.lblMeasure = New System.Windows.Forms.Label
        Me.lblSiteName = New System.Windows.Forms.Label
        Me.lblMeasureName = New System.Windows.Forms.Label
        Me.lblEquipDescp = New System.Windows.Forms.Label
        Me.SpcNavBar1 = New SPCControls.SPCNavBar
        Me.pnlFlowController.SuspendLayout()
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraHeader.SuspendLayout()
        Me.pnlCompressorReplacement.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFlowController
        '
        Me.pnlFlowController.Controls.Add(Me.lblSetpointCorrectionForce)
        Me.pnlFlowController.Controls.Add(Me.txtSetpointCorrection)
        Me.pnlFlowController.Controls.Add(Me.lblSetpointCorrection)
        Me.pnlFlowController.Controls.Add(Me.lblSetpointForce)
        Me.pnlFlowController.Controls.Add(Me.txtSetpoint)
        Me.pnlFlowController.Controls.Add(Me.lblSetpoint)
        Me.pnlFlowController.Controls.Add(Me.cmbControlParameter)
        Me.pnlFlowController.Controls.Add(Me.lblControlParameter)
        Me.pnlFlowController.Controls.Add(Me.lblVSDPump)
        Me.pnlFlowController.Controls.Add(Me.cmbVSDPump)
        Me.pnlFlowController.Controls.Add(Me.lblMinOperatingSpeed)
        Me.pnlFlowController.Controls.Add(Me.lblFullLoadEfficiency)
        Me.pnlFlowController.Controls.Add(Me.txtMinOperatingSpeed)
        Me.pnlFlowController.Controls.Add(Me.Label2)
        Me.pnlFlowController.Controls.Add(Me.txtFullLoadEfficiency)
        Me.pnlFlowController.Controls.Add(Me.Label19)
        Me.pnlFlowController.Controls.Add(Me.lblEfficiencyMinSpeed)
        Me.pnlFlowController.Controls.Add(Me.txtEfficiencyMinSpeed)
        Me.pnlFlowController.Controls.Add(Me.Label10)
        Me.ScaleLayout1.SetEnabled(Me.pnlFlowController, True)
        Me.pnlFlowController.Location = New System.Drawing.Point(8, 225)
        Me.pnlFlowController.Name = "pnlFlowController"
        Me.pnlFlowController.Size = New System.Drawing.Size(616, 173)
        Me.pnlFlowController.TabIndex = 164
        '
        'lblSetpointCorrectionForce
        '
        Me.lblSetpointCorrectionForce.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSetpointCorrectionForce.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSetpointCorrectionForce.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblSetpointCorrectionForce.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSetpointCorrectionForce.Location = New System.Drawing.Point(302, 145)
        Me.lblSetpointCorrectionForce.Name = "lblSetpointCorrectionForce"
        Me.lblSetpointCorrectionForce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSetpointCorrectionForce.Size = New System.Drawing.Size(88, 17)
        Me.lblSetpointCorrectionForce.TabIndex = 224
        Me.lblSetpointCorrectionForce.Text = "PSI"
        '
        'txtSetpointCorrection
        '
        Me.txtSetpointCorrection.AcceptsReturn = True
        Me.txtSetpointCorrection.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSetpointCorrection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetpointCorrection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSetpointCorrection.Location = New System.Drawing.Point(230, 142)
        Me.txtSetpointCorrection.MaxLength = 48
        Me.txtSetpointCorrection.Name = "txtSetpointCorrection"
        Me.txtSetpointCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSetpointCorrection.Size = New System.Drawing.Size(65, 20)
        Me.txtSetpointCorrection.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.txtSetpointCorrection, "Specify if any setpoint correction is needed. This is generally used to account f" & _
                "or possible pressure drop between the pump discharge and pressure sensor in large" & _
                " systems.")
        '
        'lblSetpointCorrection
        '
        Me.lblSetpointCorrection.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSetpointCorrection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSetpointCorrection.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetpointCorrection.ForeColor = System.Drawing.Color.Black
        Me.lblSetpointCorrection.Location = New System.Drawing.Point(8, 142)
        Me.lblSetpointCorrection.Name = "lblSetpointCorrection"
        Me.lblSetpointCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSetpointCorrection.Size = New System.Drawing.Size(214, 17)
        Me.lblSetpointCorrection.TabIndex = 223
        Me.lblSetpointCorrection.Text = "VSD Setpoint Correction"
        '
        'lblSetpointForce
        '
        Me.lblSetpointForce.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSetpointForce.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSetpointForce.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblSetpointForce.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSetpointForce.Location = New System.Drawing.Point(302, 117)
        Me.lblSetpointForce.Name = "lblSetpointForce"
        Me.lblSetpointForce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSetpointForce.Size = New System.Drawing.Size(88, 17)
        Me.lblSetpointForce.TabIndex = 222
        Me.lblSetpointForce.Text = "PSI"
        '
        'txtSetpoint
        '
        Me.txtSetpoint.AcceptsReturn = True
        Me.txtSetpoint.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSetpoint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetpoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSetpoint.Location = New System.Drawing.Point(230, 114)
        Me.txtSetpoint.MaxLength = 48
        Me.txtSetpoint.Name = "txtSetpoint"
        Me.txtSetpoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSetpoint.Size = New System.Drawing.Size(65, 20)
        Me.txtSetpoint.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtSetpoint, "Specify the pressure control setpoint")
        '
        'lblSetpoint
        '
        Me.lblSetpoint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSetpoint.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSetpoint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetpoint.ForeColor = System.Drawing.Color.Black
        Me.lblSetpoint.Location = New System.Drawing.Point(8, 115)
        Me.lblSetpoint.Name = "lblSetpoint"
        Me.lblSetpoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSetpoint.Size = New System.Drawing.Size(214, 17)
        Me.lblSetpoint.TabIndex = 221
        Me.lblSetpoint.Text = "VSD Setpoint"
        '
        'cmbControlParameter
        '
        Me.cmbControlParameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControlParameter.Location = New System.Drawing.Point(230, 86)
        Me.cmbControlParameter.Name = "cmbControlParameter"
        Me.cmbControlParameter.Size = New System.Drawing.Size(329, 22)
        Me.cmbControlParameter.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmbControlParameter, "Select the controlled parameter")
        '
        'lblControlParameter
        '
        Me.lblControlParameter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblControlParameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblControlParameter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblControlParameter.ForeColor = System.Drawing.Color.Black
        Me.lblControlParameter.Location = New System.Drawing.Point(8, 89)
        Me.lblControlParameter.Name = "lblControlParameter"
        Me.lblControlParameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblControlParameter.Size = New System.Drawing.Size(214, 17)
        Me.lblControlParameter.TabIndex = 220
        Me.lblControlParameter.Text = "VSD Control Parameter"
        '
        'lblVSDPump
        '
        Me.lblVSDPump.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVSDPump.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVSDPump.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVSDPump.ForeColor = System.Drawing.Color.Black
        Me.lblVSDPump.Location = New System.Drawing.Point(8, 11)
        Me.lblVSDPump.Name = "lblVSDPump"
        Me.lblVSDPump.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVSDPump.Size = New System.Drawing.Size(216, 17)
        Me.lblVSDPump.TabIndex = 171
        Me.lblVSDPump.Text = "Pump Receiving VSD"
        '
        'cmbVSDPump
        '
        Me.cmbVSDPump.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVSDPump.Location = New System.Drawing.Point(232, 8)
        Me.cmbVSDPump.Name = "cmbVSDPump"
        Me.cmbVSDPump.Size = New System.Drawing.Size(152, 22)
        Me.cmbVSDPump.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmbVSDPump, "Select Pump receiving variable speed drive")
        '
        'lblMinOperatingSpeed
        '
        Me.lblMinOperatingSpeed.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMinOperatingSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMinOperatingSpeed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinOperatingSpeed.ForeColor = System.Drawing.Color.Black
        Me.lblMinOperatingSpeed.Location = New System.Drawing.Point(304, 61)
        Me.lblMinOperatingSpeed.Name = "lblMinOperatingSpeed"
        Me.lblMinOperatingSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinOperatingSpeed.Size = New System.Drawing.Size(88, 17)
        Me.lblMinOperatingSpeed.TabIndex = 131
        Me.lblMinOperatingSpeed.Text = "50% (Typical)"
        '
        'lblFullLoadEfficiency
        '
        Me.lblFullLoadEfficiency.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFullLoadEfficiency.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFullLoadEfficiency.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFullLoadEfficiency.ForeColor = System.Drawing.Color.Black
        Me.lblFullLoadEfficiency.Location = New System.Drawing.Point(304, 36)
        Me.lblFullLoadEfficiency.Name = "lblFullLoadEfficiency"
        Me.lblFullLoadEfficiency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFullLoadEfficiency.Size = New System.Drawing.Size(88, 17)
        Me.lblFullLoadEfficiency.TabIndex = 130
        Me.lblFullLoadEfficiency.Text = "XX% (Typical)"
        '
        'txtMinOperatingSpeed
        '
        Me.txtMinOperatingSpeed.AcceptsReturn = True
        Me.txtMinOperatingSpeed.BackColor = System.Drawing.SystemColors.Window
        Me.txtMinOperatingSpeed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMinOperatingSpeed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinOperatingSpeed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMinOperatingSpeed.Location = New System.Drawing.Point(232, 59)
        Me.txtMinOperatingSpeed.MaxLength = 48
        Me.txtMinOperatingSpeed.Name = "txtMinOperatingSpeed"
        Me.txtMinOperatingSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMinOperatingSpeed.Size = New System.Drawing.Size(64, 20)
        Me.txtMinOperatingSpeed.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtMinOperatingSpeed, "Minimum operating speed of the variable speed drive (as a percentage of full load" & _
                " speed).")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(216, 17)
        Me.Label2.TabIndex = 122
        Me.Label2.Text = "VSD Minimum Operating Speed (%)"
        '
        'txtFullLoadEfficiency
        '
        Me.txtFullLoadEfficiency.AcceptsReturn = True
        Me.txtFullLoadEfficiency.BackColor = System.Drawing.SystemColors.Window
        Me.txtFullLoadEfficiency.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFullLoadEfficiency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFullLoadEfficiency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFullLoadEfficiency.Location = New System.Drawing.Point(232, 34)
        Me.txtFullLoadEfficiency.MaxLength = 48
        Me.txtFullLoadEfficiency.Name = "txtFullLoadEfficiency"
        Me.txtFullLoadEfficiency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFullLoadEfficiency.Size = New System.Drawing.Size(64, 20)
        Me.txtFullLoadEfficiency.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtFullLoadEfficiency, "Full load efficiency of the variable speed drive.")
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(8, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(216, 17)
        Me.Label19.TabIndex = 120
        Me.Label19.Text = "VSD Full Load Efficiency (%)"
        '
        'lblEfficiencyMinSpeed
        '
        Me.lblEfficiencyMinSpeed.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblEfficiencyMinSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEfficiencyMinSpeed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEfficiencyMinSpeed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEfficiencyMinSpeed.Location = New System.Drawing.Point(304, 62)
        Me.lblEfficiencyMinSpeed.Name = "lblEfficiencyMinSpeed"
        Me.lblEfficiencyMinSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEfficiencyMinSpeed.Size = New System.Drawing.Size(88, 17)
        Me.lblEfficiencyMinSpeed.TabIndex = 132
        Me.lblEfficiencyMinSpeed.Text = "XX% (Typical)"
        Me.lblEfficiencyMinSpeed.Visible = False
        '
        'txtEfficiencyMinSpeed
        '
        Me.txtEfficiencyMinSpeed.AcceptsReturn = True
        Me.txtEfficiencyMinSpeed.BackColor = System.Drawing.SystemColors.Window
        Me.txtEfficiencyMinSpeed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEfficiencyMinSpeed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEfficiencyMinSpeed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEfficiencyMinSpeed.Location = New System.Drawing.Point(232, 60)
        Me.txtEfficiencyMinSpeed.MaxLength = 48
        Me.txtEfficiencyMinSpeed.Name = "txtEfficiencyMinSpeed"
        Me.txtEfficiencyMinSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEfficiencyMinSpeed.Size = New System.Drawing.Size(64, 20)
        Me.txtEfficiencyMinSpeed.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtEfficiencyMinSpeed, "Efficiency of the variable speed drive when operatng at minimum speed.")
        Me.txtEfficiencyMinSpeed.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(216, 17)
        Me.Label10.TabIndex = 129
        Me.Label10.Text = "Efficiency At Min. Speed (%)"
        Me.Label10.Visible = False
        '
        'chkHasReplacement
        '
        Me.chkHasReplacement.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkHasReplacement.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHasReplacement.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkHasReplacement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHasReplacement.Location = New System.Drawing.Point(8, 109)
        Me.chkHasReplacement.Name = "chkHasReplacement"
        Me.chkHasReplacement.Size = New System.Drawing.Size(296, 20)
        Me.chkHasReplacement.TabIndex = 0
        Me.chkHasReplacement.Text = "Pump Replacement/Modification"
        Me.ToolTip1.SetToolTip(Me.chkHasReplacement, "Check if replacing/modifying pump")
        Me.chkHasReplacement.UseVisualStyleBackColor = False
        '
        'chkHasFlowController
        '
        Me.chkHasFlowController.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkHasFlowController.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHasFlowController.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkHasFlowController.Location = New System.Drawing.Point(8, 208)
        Me.chkHasFlowController.Name = "chkHasFlowController"
        Me.chkHasFlowController.Size = New System.Drawing.Size(297, 19)
        Me.chkHasFlowController.TabIndex = 179
        Me.chkHasFlowController.Text = "Variable Speed Drive Installation"
        Me.chkHasFlowController.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.chkHasFlowController, "Check if installing VSD")
        Me.chkHasFlowController.UseVisualStyleBackColor = False
        '
        'cmbCompressorChange2
        '
        Me.cmbCompressorChange2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompressorChange2.Items.AddRange(New Object() {"Pump Only", "Motor Only", "Pump And Motor", "Leave Alone", "Remove"})
        Me.cmbCompressorChange2.Location = New System.Drawing.Point(192, 56)
        Me.cmbCompressorChange2.Name = "cmbCompressorChange2"
        Me.cmbCompressorChange2.Size = New System.Drawing.Size(152, 22)
        Me.cmbCompressorChange2.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbCompressorChange2, "Select type of replacement or modification")
        Me.cmbCompressorChange2.Visible = False
        '
        'cmbCompressorChange1
        '
        Me.cmbCompressorChange1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompressorChange1.Items.AddRange(New Object() {"Pump Only", "Motor Only", "Pump And Motor", "Leave Alone", "Remove"})
        Me.cmbCompressorChange1.Location = New System.Drawing.Point(192, 32)
        Me.cmbCompressorChange1.Name = "cmbCompressorChange1"
        Me.cmbCompressorChange1.Size = New System.Drawing.Size(152, 22)
        Me.cmbCompressorChange1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbCompressorChange1, "Select type of replacement or modification")
        Me.cmbCompressorChange1.Visible = False
        '
        'cmbCompressorChange0
        '
        Me.cmbCompressorChange0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompressorChange0.Items.AddRange(New Object() {"Pump Only", "Motor Only", "Pump And Motor", "Leave Alone", "Remove"})
        Me.cmbCompressorChange0.Location = New System.Drawing.Point(192, 8)
        Me.cmbCompressorChange0.Name = "cmbCompressorChange0"
        Me.cmbCompressorChange0.Size = New System.Drawing.Size(152, 22)
        Me.cmbCompressorChange0.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbCompressorChange0, "Select type of replacement or modification")
        '
        'ScaleLayout1
        '
        Me.ScaleLayout1.DefaultScaleMode = AESC_LayoutEngine.ItemScaleMode.Scale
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
        Me.fraHeader.Location = New System.Drawing.Point(0, 1)
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHeader.Size = New System.Drawing.Size(630, 42)
        Me.fraHeader.TabIndex = 168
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
        'pnlCompressorReplacement
        '
        Me.pnlCompressorReplacement.Controls.Add(Me.cmbCompressorChange2)
        Me.pnlCompressorReplacement.Controls.Add(Me.cmbCompressorChange1)
        Me.pnlCompressorReplacement.Controls.Add(Me.cmbCompressorChange0)
        Me.pnlCompressorReplacement.Controls.Add(Me.lblCompressor1)
        Me.pnlCompressorReplacement.Controls.Add(Me.lblCompressor2)
        Me.pnlCompressorReplacement.Controls.Add(Me.lblCompressor0)
        Me.ScaleLayout1.SetEnabled(Me.pnlCompressorReplacement, True)
        Me.pnlCompressorReplacement.Location = New System.Drawing.Point(8, 129)
        Me.pnlCompressorReplacement.Name = "pnlCompressorReplacement"
        Me.pnlCompressorReplacement.Size = New System.Drawing.Size(616, 80)
        Me.pnlCompressorReplacement.TabIndex = 162
        '
        'lblCompressor1
        '
        Me.lblCompressor1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCompressor1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompressor1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompressor1.ForeColor = System.Drawing.Color.Black
        Me.lblCompressor1.Location = New System.Drawing.Point(8, 32)
        Me.lblCompressor1.Name = "lblCompressor1"
        Me.lblCompressor1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompressor1.Size = New System.Drawing.Size(176, 17)
        Me.lblCompressor1.TabIndex = 177
        Me.lblCompressor1.Text = "Pump #1"
        Me.lblCompressor1.Visible = False
        '
        'lblCompressor2
        '
        Me.lblCompressor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCompressor2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompressor2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompressor2.ForeColor = System.Drawing.Color.Black
        Me.lblCompressor2.Location = New System.Drawing.Point(8, 56)
        Me.lblCompressor2.Name = "lblCompressor2"
        Me.lblCompressor2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompressor2.Size = New System.Drawing.Size(176, 17)
        Me.lblCompressor2.TabIndex = 173
        Me.lblCompressor2.Text = "Pump #1"
        Me.lblCompressor2.Visible = False
        '
        'lblCompressor0
        '
        Me.lblCompressor0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCompressor0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompressor0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompressor0.ForeColor = System.Drawing.Color.Black
        Me.lblCompressor0.Location = New System.Drawing.Point(8, 8)
        Me.lblCompressor0.Name = "lblCompressor0"
        Me.lblCompressor0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompressor0.Size = New System.Drawing.Size(176, 17)
        Me.lblCompressor0.TabIndex = 169
        Me.lblCompressor0.Text = "Pump #1"
        '
        'lblSite
        '
        Me.lblSite.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSite.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSite.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSite.Location = New System.Drawing.Point(8, 49)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSite.Size = New System.Drawing.Size(113, 17)
        Me.lblSite.TabIndex = 173
        Me.lblSite.Text = "Site Name"
        '
        'lblMeasure
        '
        Me.lblMeasure.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMeasure.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMeasure.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeasure.Location = New System.Drawing.Point(312, 49)
        Me.lblMeasure.Name = "lblMeasure"
        Me.lblMeasure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMeasure.Size = New System.Drawing.Size(129, 17)
        Me.lblMeasure.TabIndex = 172
        Me.lblMeasure.Text = "Measure Name"
        '
        'lblSiteName
        '
        Me.lblSiteName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblSiteName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSiteName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSiteName.Location = New System.Drawing.Point(128, 49)
        Me.lblSiteName.Name = "lblSiteName"
        Me.lblSiteName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSiteName.Size = New System.Drawing.Size(169, 17)
        Me.lblSiteName.TabIndex = 171
        '
        'lblMeasureName
        '
        Me.lblMeasureName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblMeasureName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMeasureName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasureName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeasureName.Location = New System.Drawing.Point(448, 49)
        Me.lblMeasureName.Name = "lblMeasureName"
        Me.lblMeasureName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMeasureName.Size = New System.Drawing.Size(169, 17)
        Me.lblMeasureName.TabIndex = 170
        '
        'lblEquipDescp
        '
        Me.lblEquipDescp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblEquipDescp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEquipDescp.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquipDescp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEquipDescp.Location = New System.Drawing.Point(96, 81)
        Me.lblEquipDescp.Name = "lblEquipDescp"
        Me.lblEquipDescp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEquipDescp.Size = New System.Drawing.Size(465, 25)
        Me.lblEquipDescp.TabIndex = 169
        Me.lblEquipDescp.Text = "Measure Specification"
        Me.lblEquipDescp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SpcNavBar1
        '
        Me.SpcNavBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SpcNavBar1.Location = New System.Drawing.Point(0, 403)
        Me.SpcNavBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.SpcNavBar1.Name = "SpcNavBar1"
        Me.SpcNavBar1.Size = New System.Drawing.Size(630, 44)
        Me.SpcNavBar1.TabIndex = 177
        '
        'PumpSystem6
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(630, 471)
        Me.Controls.Add(Me.chkHasFlowController)
        Me.Controls.Add(Me.chkHasReplacement)
        Me.Controls.Add(Me.SpcNavBar1)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.pnlCompressorReplacement)
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.lblMeasure)
        Me.Controls.Add(Me.lblSiteName)
        Me.Controls.Add(Me.lblMeasureName)
        Me.Controls.Add(Me.lblEquipDescp)
        Me.Controls.Add(Me.pnlFlowController)
        Me.ScaleLayout1.SetEnabled(Me, True)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.MinimumSize = New System.Drawing.Size(638, 454)
        Me.Name = "PumpSystem6"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PumpSystem6"
        Me.pnlFlowController.ResumeLayout(False)
        Me.pnlFlowController.PerformLayout()
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        Me.pnlCompressorReplacement.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
