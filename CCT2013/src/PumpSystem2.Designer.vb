<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PumpSystem2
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

    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ScaleLayout1 As AESC_LayoutEngine.ScaleLayout
    Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Public WithEvents lblSheetID As System.Windows.Forms.Label
    Public WithEvents lblSubmitLevel As System.Windows.Forms.Label
    Public WithEvents lblProjSponsor As System.Windows.Forms.Label
    Public WithEvents lblProjName As System.Windows.Forms.Label
    Public WithEvents lblFormTitle As System.Windows.Forms.Label
    Public WithEvents txtNPSerialNum As System.Windows.Forms.TextBox
    Public WithEvents txtNPModel As System.Windows.Forms.TextBox
    Public WithEvents txtNPManufacturer As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents lblInputHeader As System.Windows.Forms.Label
    Public WithEvents lblSite As System.Windows.Forms.Label
    Public WithEvents lblMeasure As System.Windows.Forms.Label
    Public WithEvents lblSiteName As System.Windows.Forms.Label
    Public WithEvents lblMeasureName As System.Windows.Forms.Label
    Public WithEvents lblEquipDescp As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtNPPumpID As System.Windows.Forms.TextBox
    Friend WithEvents cmbNPPumpType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNPNumOfStages As System.Windows.Forms.ComboBox
    Public WithEvents lblMotorHeader As System.Windows.Forms.Label
    Public WithEvents txtMotorEfficiency As System.Windows.Forms.TextBox
    Public WithEvents txtMotorManufacturer As System.Windows.Forms.TextBox
    Public WithEvents txtMotorModel As System.Windows.Forms.TextBox
    Public WithEvents cmbMotorHP As System.Windows.Forms.ComboBox
    Public WithEvents _Label1_30 As System.Windows.Forms.Label
    Public WithEvents cmbMotorEnclosureType As System.Windows.Forms.ComboBox
    Public WithEvents cmbMotorServiceFactor As System.Windows.Forms.ComboBox
    Public WithEvents cmbMotorSpeed As System.Windows.Forms.ComboBox
    Public WithEvents lblMotorEPACT As System.Windows.Forms.Label
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SpcNavBar1 As SPCControls.SPCNavBar

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNPSerialNum = New System.Windows.Forms.TextBox()
        Me.txtNPModel = New System.Windows.Forms.TextBox()
        Me.txtNPManufacturer = New System.Windows.Forms.TextBox()
        Me.txtNPPumpID = New System.Windows.Forms.TextBox()
        Me.cmbNPPumpType = New System.Windows.Forms.ComboBox()
        Me.cmbNPNumOfStages = New System.Windows.Forms.ComboBox()
        Me.txtMotorEfficiency = New System.Windows.Forms.TextBox()
        Me.txtMotorManufacturer = New System.Windows.Forms.TextBox()
        Me.txtMotorModel = New System.Windows.Forms.TextBox()
        Me.cmbMotorHP = New System.Windows.Forms.ComboBox()
        Me.cmbMotorEnclosureType = New System.Windows.Forms.ComboBox()
        Me.cmbMotorServiceFactor = New System.Windows.Forms.ComboBox()
        Me.cmbMotorSpeed = New System.Windows.Forms.ComboBox()
        Me.ScaleLayout1 = New AESC_LayoutEngine.ScaleLayout(Me.components)
        Me.fraHeader = New System.Windows.Forms.GroupBox()
        Me.lblSheetID = New System.Windows.Forms.Label()
        Me.lblSubmitLevel = New System.Windows.Forms.Label()
        Me.lblProjSponsor = New System.Windows.Forms.Label()
        Me.lblProjName = New System.Windows.Forms.Label()
        Me.lblFormTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblInputHeader = New System.Windows.Forms.Label()
        Me.lblSite = New System.Windows.Forms.Label()
        Me.lblMeasure = New System.Windows.Forms.Label()
        Me.lblSiteName = New System.Windows.Forms.Label()
        Me.lblMeasureName = New System.Windows.Forms.Label()
        Me.lblEquipDescp = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblMotorHeader = New System.Windows.Forms.Label()
        Me._Label1_30 = New System.Windows.Forms.Label()
        Me.lblMotorEPACT = New System.Windows.Forms.Label()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SpcNavBar1 = New SPCControls.SPCNavBar()
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNPSerialNum
        '
        Me.txtNPSerialNum.AcceptsReturn = True
        Me.txtNPSerialNum.BackColor = System.Drawing.SystemColors.Window
        Me.txtNPSerialNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNPSerialNum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNPSerialNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNPSerialNum.Location = New System.Drawing.Point(440, 160)
        Me.txtNPSerialNum.MaxLength = 48
        Me.txtNPSerialNum.Name = "txtNPSerialNum"
        Me.txtNPSerialNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNPSerialNum.Size = New System.Drawing.Size(160, 20)
        Me.txtNPSerialNum.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtNPSerialNum, "Serial #")
        '
        'txtNPModel
        '
        Me.txtNPModel.AcceptsReturn = True
        Me.txtNPModel.BackColor = System.Drawing.SystemColors.Window
        Me.txtNPModel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNPModel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNPModel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNPModel.Location = New System.Drawing.Point(112, 160)
        Me.txtNPModel.MaxLength = 48
        Me.txtNPModel.Name = "txtNPModel"
        Me.txtNPModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNPModel.Size = New System.Drawing.Size(184, 20)
        Me.txtNPModel.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtNPModel, "Model")
        '
        'txtNPManufacturer
        '
        Me.txtNPManufacturer.AcceptsReturn = True
        Me.txtNPManufacturer.BackColor = System.Drawing.SystemColors.Window
        Me.txtNPManufacturer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNPManufacturer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNPManufacturer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNPManufacturer.Location = New System.Drawing.Point(440, 136)
        Me.txtNPManufacturer.MaxLength = 48
        Me.txtNPManufacturer.Name = "txtNPManufacturer"
        Me.txtNPManufacturer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNPManufacturer.Size = New System.Drawing.Size(160, 20)
        Me.txtNPManufacturer.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtNPManufacturer, "Manufacturer")
        '
        'txtNPPumpID
        '
        Me.txtNPPumpID.AcceptsReturn = True
        Me.txtNPPumpID.BackColor = System.Drawing.SystemColors.Window
        Me.txtNPPumpID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNPPumpID.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNPPumpID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNPPumpID.Location = New System.Drawing.Point(112, 136)
        Me.txtNPPumpID.MaxLength = 48
        Me.txtNPPumpID.Name = "txtNPPumpID"
        Me.txtNPPumpID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNPPumpID.Size = New System.Drawing.Size(184, 20)
        Me.txtNPPumpID.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNPPumpID, "Pump ID")
        '
        'cmbNPPumpType
        '
        Me.cmbNPPumpType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNPPumpType.Location = New System.Drawing.Point(112, 184)
        Me.cmbNPPumpType.Name = "cmbNPPumpType"
        Me.cmbNPPumpType.Size = New System.Drawing.Size(184, 21)
        Me.cmbNPPumpType.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmbNPPumpType, "Type")
        '
        'cmbNPNumOfStages
        '
        Me.cmbNPNumOfStages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNPNumOfStages.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbNPNumOfStages.Location = New System.Drawing.Point(440, 187)
        Me.cmbNPNumOfStages.Name = "cmbNPNumOfStages"
        Me.cmbNPNumOfStages.Size = New System.Drawing.Size(129, 21)
        Me.cmbNPNumOfStages.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmbNPNumOfStages, "Num. Of Stages")
        '
        'txtMotorEfficiency
        '
        Me.txtMotorEfficiency.AcceptsReturn = True
        Me.txtMotorEfficiency.BackColor = System.Drawing.SystemColors.Window
        Me.txtMotorEfficiency.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMotorEfficiency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotorEfficiency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMotorEfficiency.Location = New System.Drawing.Point(200, 340)
        Me.txtMotorEfficiency.MaxLength = 0
        Me.txtMotorEfficiency.Name = "txtMotorEfficiency"
        Me.txtMotorEfficiency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMotorEfficiency.Size = New System.Drawing.Size(97, 20)
        Me.txtMotorEfficiency.TabIndex = 13
        Me.txtMotorEfficiency.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtMotorEfficiency, "NEMA Nominal Effcy. (full load)")
        '
        'txtMotorManufacturer
        '
        Me.txtMotorManufacturer.AcceptsReturn = True
        Me.txtMotorManufacturer.BackColor = System.Drawing.SystemColors.Window
        Me.txtMotorManufacturer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMotorManufacturer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotorManufacturer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMotorManufacturer.Location = New System.Drawing.Point(112, 268)
        Me.txtMotorManufacturer.MaxLength = 48
        Me.txtMotorManufacturer.Name = "txtMotorManufacturer"
        Me.txtMotorManufacturer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMotorManufacturer.Size = New System.Drawing.Size(184, 20)
        Me.txtMotorManufacturer.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtMotorManufacturer, "Manufacturer")
        '
        'txtMotorModel
        '
        Me.txtMotorModel.AcceptsReturn = True
        Me.txtMotorModel.BackColor = System.Drawing.SystemColors.Window
        Me.txtMotorModel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMotorModel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotorModel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMotorModel.Location = New System.Drawing.Point(440, 268)
        Me.txtMotorModel.MaxLength = 48
        Me.txtMotorModel.Name = "txtMotorModel"
        Me.txtMotorModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMotorModel.Size = New System.Drawing.Size(160, 20)
        Me.txtMotorModel.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtMotorModel, "Model")
        '
        'cmbMotorHP
        '
        Me.cmbMotorHP.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMotorHP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMotorHP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotorHP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMotorHP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMotorHP.Items.AddRange(New Object() {"1", "1.5", "2", "3", "5", "7.5", "10", "15", "20", "25", "30", "40", "50", "60", "75", "100", "125", "150", "200", "250", "300", "350", "400", "450", "500"})
        Me.cmbMotorHP.Location = New System.Drawing.Point(112, 292)
        Me.cmbMotorHP.Name = "cmbMotorHP"
        Me.cmbMotorHP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMotorHP.Size = New System.Drawing.Size(137, 22)
        Me.cmbMotorHP.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbMotorHP, "Size (HP)")
        '
        'cmbMotorEnclosureType
        '
        Me.cmbMotorEnclosureType.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMotorEnclosureType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMotorEnclosureType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotorEnclosureType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMotorEnclosureType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMotorEnclosureType.Items.AddRange(New Object() {"ODP", "TEFC / TXPL"})
        Me.cmbMotorEnclosureType.Location = New System.Drawing.Point(440, 316)
        Me.cmbMotorEnclosureType.Name = "cmbMotorEnclosureType"
        Me.cmbMotorEnclosureType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMotorEnclosureType.Size = New System.Drawing.Size(129, 22)
        Me.cmbMotorEnclosureType.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.cmbMotorEnclosureType, "Enclosure Type")
        '
        'cmbMotorServiceFactor
        '
        Me.cmbMotorServiceFactor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMotorServiceFactor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMotorServiceFactor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotorServiceFactor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMotorServiceFactor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMotorServiceFactor.Items.AddRange(New Object() {"1.15", "1.25"})
        Me.cmbMotorServiceFactor.Location = New System.Drawing.Point(112, 316)
        Me.cmbMotorServiceFactor.Name = "cmbMotorServiceFactor"
        Me.cmbMotorServiceFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMotorServiceFactor.Size = New System.Drawing.Size(137, 22)
        Me.cmbMotorServiceFactor.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmbMotorServiceFactor, "Service Factor")
        '
        'cmbMotorSpeed
        '
        Me.cmbMotorSpeed.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMotorSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMotorSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotorSpeed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMotorSpeed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMotorSpeed.Items.AddRange(New Object() {"1200", "1800", "3600"})
        Me.cmbMotorSpeed.Location = New System.Drawing.Point(440, 292)
        Me.cmbMotorSpeed.Name = "cmbMotorSpeed"
        Me.cmbMotorSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMotorSpeed.Size = New System.Drawing.Size(129, 22)
        Me.cmbMotorSpeed.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cmbMotorSpeed, "Speed (RPM)")
        '
        'ScaleLayout1
        '
        Me.ScaleLayout1.DefaultScaleMode = CType(3, AESC_LayoutEngine.ItemScaleMode)
        Me.ScaleLayout1.IsSPCForm = True
        '
        'fraHeader
        '
        Me.fraHeader.BackColor = System.Drawing.Color.FromArgb(0, 192, 192)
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
        Me.fraHeader.TabIndex = 172
        Me.fraHeader.TabStop = False
        '
        'lblSheetID
        '
        Me.lblSheetID.AutoSize = True
        Me.lblSheetID.BackColor = System.Drawing.Color.FromArgb(0, 192, 192)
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
        Me.lblSubmitLevel.BackColor = System.Drawing.Color.FromArgb(0, 192, 192)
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
        Me.lblProjSponsor.BackColor = System.Drawing.Color.FromArgb(0, 192, 192)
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
        Me.lblProjName.BackColor = System.Drawing.Color.FromArgb(0, 192, 192)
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
        Me.lblFormTitle.BackColor = System.Drawing.Color.FromArgb(0, 192, 192)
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
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 184)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(96, 17)
        Me.Label1.TabIndex = 183
        Me.Label1.Text = "Type"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(304, 160)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(128, 17)
        Me.Label20.TabIndex = 182
        Me.Label20.Text = "Serial #"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(8, 160)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(96, 17)
        Me.Label19.TabIndex = 181
        Me.Label19.Text = "Model"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(304, 136)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(128, 17)
        Me.Label18.TabIndex = 180
        Me.Label18.Text = "Manufacturer "
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(96, 17)
        Me.Label9.TabIndex = 179
        Me.Label9.Text = "Pump ID"
        '
        'lblInputHeader
        '
        Me.lblInputHeader.BackColor = System.Drawing.Color.FromArgb(0, 192, 192)
        Me.lblInputHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInputHeader.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInputHeader.Location = New System.Drawing.Point(8, 112)
        Me.lblInputHeader.Name = "lblInputHeader"
        Me.lblInputHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInputHeader.Size = New System.Drawing.Size(385, 17)
        Me.lblInputHeader.TabIndex = 178
        Me.lblInputHeader.Text = "Existing Pump Nameplate Data"
        '
        'lblSite
        '
        Me.lblSite.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.lblSite.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSite.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSite.Location = New System.Drawing.Point(8, 48)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSite.Size = New System.Drawing.Size(113, 17)
        Me.lblSite.TabIndex = 177
        Me.lblSite.Text = "Site Name"
        '
        'lblMeasure
        '
        Me.lblMeasure.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.lblMeasure.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMeasure.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeasure.Location = New System.Drawing.Point(312, 48)
        Me.lblMeasure.Name = "lblMeasure"
        Me.lblMeasure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMeasure.Size = New System.Drawing.Size(129, 17)
        Me.lblMeasure.TabIndex = 176
        Me.lblMeasure.Text = "Measure Name"
        '
        'lblSiteName
        '
        Me.lblSiteName.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.lblSiteName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSiteName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSiteName.Location = New System.Drawing.Point(128, 48)
        Me.lblSiteName.Name = "lblSiteName"
        Me.lblSiteName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSiteName.Size = New System.Drawing.Size(169, 17)
        Me.lblSiteName.TabIndex = 175
        '
        'lblMeasureName
        '
        Me.lblMeasureName.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.lblMeasureName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMeasureName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasureName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMeasureName.Location = New System.Drawing.Point(448, 48)
        Me.lblMeasureName.Name = "lblMeasureName"
        Me.lblMeasureName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMeasureName.Size = New System.Drawing.Size(169, 17)
        Me.lblMeasureName.TabIndex = 174
        '
        'lblEquipDescp
        '
        Me.lblEquipDescp.BackColor = System.Drawing.Color.FromArgb(0, 192, 192)
        Me.lblEquipDescp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEquipDescp.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquipDescp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEquipDescp.Location = New System.Drawing.Point(96, 80)
        Me.lblEquipDescp.Name = "lblEquipDescp"
        Me.lblEquipDescp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEquipDescp.Size = New System.Drawing.Size(465, 25)
        Me.lblEquipDescp.TabIndex = 173
        Me.lblEquipDescp.Text = "Existing Pump Details"
        Me.lblEquipDescp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(304, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(128, 17)
        Me.Label6.TabIndex = 200
        Me.Label6.Text = "Num. Of Stages"
        '
        'lblMotorHeader
        '
        Me.lblMotorHeader.BackColor = System.Drawing.Color.FromArgb(0, 192, 192)
        Me.lblMotorHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMotorHeader.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotorHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMotorHeader.Location = New System.Drawing.Point(8, 241)
        Me.lblMotorHeader.Name = "lblMotorHeader"
        Me.lblMotorHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMotorHeader.Size = New System.Drawing.Size(385, 17)
        Me.lblMotorHeader.TabIndex = 209
        Me.lblMotorHeader.Text = "Existing Pump Drive Motor"
        '
        '_Label1_30
        '
        Me._Label1_30.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me._Label1_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_30.Location = New System.Drawing.Point(304, 340)
        Me._Label1_30.Name = "_Label1_30"
        Me._Label1_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_30.Size = New System.Drawing.Size(128, 17)
        Me._Label1_30.TabIndex = 225
        Me._Label1_30.Text = "EPACT Min Effcy"
        '
        'lblMotorEPACT
        '
        Me.lblMotorEPACT.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.lblMotorEPACT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMotorEPACT.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMotorEPACT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotorEPACT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMotorEPACT.Location = New System.Drawing.Point(440, 340)
        Me.lblMotorEPACT.Name = "lblMotorEPACT"
        Me.lblMotorEPACT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMotorEPACT.Size = New System.Drawing.Size(65, 17)
        Me.lblMotorEPACT.TabIndex = 14
        Me.lblMotorEPACT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_Label1_6
        '
        Me._Label1_6.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_6.Location = New System.Drawing.Point(8, 340)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(185, 17)
        Me._Label1_6.TabIndex = 223
        Me._Label1_6.Text = "NEMA Nominal Effcy (full load)"
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_5.Location = New System.Drawing.Point(304, 316)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(128, 17)
        Me._Label1_5.TabIndex = 222
        Me._Label1_5.Text = "Enclosure Type"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(8, 316)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(96, 17)
        Me._Label1_4.TabIndex = 221
        Me._Label1_4.Text = "Service Factor"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(304, 292)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(128, 17)
        Me._Label1_3.TabIndex = 220
        Me._Label1_3.Text = "Speed (RPM)"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(8, 292)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(96, 17)
        Me._Label1_1.TabIndex = 219
        Me._Label1_1.Text = "Size (HP)"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(304, 268)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(128, 17)
        Me.Label2.TabIndex = 218
        Me.Label2.Text = "Model"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 268)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(96, 17)
        Me.Label3.TabIndex = 217
        Me.Label3.Text = "Manufacturer "
        '
        'SpcNavBar1
        '
        Me.SpcNavBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SpcNavBar1.Location = New System.Drawing.Point(0, 381)
        Me.SpcNavBar1.Name = "SpcNavBar1"
        Me.SpcNavBar1.Size = New System.Drawing.Size(630, 44)
        Me.SpcNavBar1.TabIndex = 208
        '
        'PumpSystem2
        '
        Me.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.ClientSize = New System.Drawing.Size(630, 425)
        Me.Controls.Add(Me.txtMotorEfficiency)
        Me.Controls.Add(Me.txtMotorManufacturer)
        Me.Controls.Add(Me.txtMotorModel)
        Me.Controls.Add(Me.cmbMotorHP)
        Me.Controls.Add(Me._Label1_30)
        Me.Controls.Add(Me.cmbMotorEnclosureType)
        Me.Controls.Add(Me.cmbMotorServiceFactor)
        Me.Controls.Add(Me.cmbMotorSpeed)
        Me.Controls.Add(Me.lblMotorEPACT)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblMotorHeader)
        Me.Controls.Add(Me.SpcNavBar1)
        Me.Controls.Add(Me.txtNPSerialNum)
        Me.Controls.Add(Me.txtNPModel)
        Me.Controls.Add(Me.txtNPManufacturer)
        Me.Controls.Add(Me.txtNPPumpID)
        Me.Controls.Add(Me.cmbNPNumOfStages)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.cmbNPPumpType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblInputHeader)
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.lblMeasure)
        Me.Controls.Add(Me.lblSiteName)
        Me.Controls.Add(Me.lblMeasureName)
        Me.Controls.Add(Me.lblEquipDescp)
        Me.ScaleLayout1.SetEnabled(Me, True)
        Me.MinimumSize = New System.Drawing.Size(638, 452)
        Me.Name = "PumpSystem2"
        Me.Text = "PumpSystem2"
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
