<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGeneral2
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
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
    Public WithEvents txtPropHour As System.Windows.Forms.TextBox
    Public WithEvents txtPropHourDescription As System.Windows.Forms.TextBox
    Public WithEvents txtPropLoad As System.Windows.Forms.TextBox
    Public WithEvents txtPropLoadDescription As System.Windows.Forms.TextBox
    Public WithEvents lblSheetID As System.Windows.Forms.Label
    Public WithEvents lblFormTitle As System.Windows.Forms.Label
    Public WithEvents lblSubmitLevel As System.Windows.Forms.Label
    Public WithEvents lblProjSponsor As System.Windows.Forms.Label
    Public WithEvents lblProjName As System.Windows.Forms.Label
    Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Public WithEvents lblPropLoadUnits As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SpcNavBar1 As SPCControls.SPCNavBar
    Public WithEvents cmbIncentiveRate As System.Windows.Forms.ComboBox
    Public WithEvents lblIncentiveRate As System.Windows.Forms.Label
    Public WithEvents cmbBonusCategory As System.Windows.Forms.ComboBox
    Public WithEvents lblBonusCategory As System.Windows.Forms.Label
    Friend WithEvents ScaleLayout1 As AESC_LayoutEngine.ScaleLayout
#End Region
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.txtPropHour = New System.Windows.Forms.TextBox
        Me.txtPropHourDescription = New System.Windows.Forms.TextBox
        Me.txtPropLoad = New System.Windows.Forms.TextBox
        Me.txtPropLoadDescription = New System.Windows.Forms.TextBox
        Me.fraHeader = New System.Windows.Forms.GroupBox
        Me.lblSheetID = New System.Windows.Forms.Label
        Me.lblFormTitle = New System.Windows.Forms.Label
        Me.lblSubmitLevel = New System.Windows.Forms.Label
        Me.lblProjSponsor = New System.Windows.Forms.Label
        Me.lblProjName = New System.Windows.Forms.Label
        Me.lblPropLoadUnits = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ScaleLayout1 = New AESC_LayoutEngine.ScaleLayout(Me.components)
        Me.SpcNavBar1 = New SPCControls.SPCNavBar
        Me.cmbIncentiveRate = New System.Windows.Forms.ComboBox
        Me.lblIncentiveRate = New System.Windows.Forms.Label
        Me.cmbBonusCategory = New System.Windows.Forms.ComboBox
        Me.lblBonusCategory = New System.Windows.Forms.Label
        Me.fraHeader.SuspendLayout()
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPropHour
        '
        Me.txtPropHour.AcceptsReturn = True
        Me.txtPropHour.BackColor = System.Drawing.SystemColors.Window
        Me.txtPropHour.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPropHour.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropHour.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPropHour.Location = New System.Drawing.Point(120, 232)
        Me.txtPropHour.MaxLength = 0
        Me.txtPropHour.Name = "txtPropHour"
        Me.txtPropHour.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPropHour.Size = New System.Drawing.Size(121, 20)
        Me.txtPropHour.TabIndex = 3
        '
        'txtPropHourDescription
        '
        Me.txtPropHourDescription.AcceptsReturn = True
        Me.txtPropHourDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtPropHourDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPropHourDescription.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropHourDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPropHourDescription.Location = New System.Drawing.Point(8, 176)
        Me.txtPropHourDescription.MaxLength = 0
        Me.txtPropHourDescription.Multiline = True
        Me.txtPropHourDescription.Name = "txtPropHourDescription"
        Me.txtPropHourDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPropHourDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPropHourDescription.Size = New System.Drawing.Size(609, 49)
        Me.txtPropHourDescription.TabIndex = 2
        Me.txtPropHourDescription.Tag = "ReadOnly"
        '
        'txtPropLoad
        '
        Me.txtPropLoad.AcceptsReturn = True
        Me.txtPropLoad.BackColor = System.Drawing.SystemColors.Window
        Me.txtPropLoad.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPropLoad.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropLoad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPropLoad.Location = New System.Drawing.Point(120, 128)
        Me.txtPropLoad.MaxLength = 0
        Me.txtPropLoad.Name = "txtPropLoad"
        Me.txtPropLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPropLoad.Size = New System.Drawing.Size(121, 20)
        Me.txtPropLoad.TabIndex = 1
        '
        'txtPropLoadDescription
        '
        Me.txtPropLoadDescription.AcceptsReturn = True
        Me.txtPropLoadDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtPropLoadDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPropLoadDescription.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropLoadDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPropLoadDescription.Location = New System.Drawing.Point(8, 72)
        Me.txtPropLoadDescription.MaxLength = 0
        Me.txtPropLoadDescription.Multiline = True
        Me.txtPropLoadDescription.Name = "txtPropLoadDescription"
        Me.txtPropLoadDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPropLoadDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPropLoadDescription.Size = New System.Drawing.Size(609, 49)
        Me.txtPropLoadDescription.TabIndex = 0
        Me.txtPropLoadDescription.Tag = "ReadOnly"
        '
        'fraHeader
        '
        Me.fraHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraHeader.Controls.Add(Me.lblSheetID)
        Me.fraHeader.Controls.Add(Me.lblFormTitle)
        Me.fraHeader.Controls.Add(Me.lblSubmitLevel)
        Me.fraHeader.Controls.Add(Me.lblProjSponsor)
        Me.fraHeader.Controls.Add(Me.lblProjName)
        Me.ScaleLayout1.SetEnabled(Me.fraHeader, True)
        Me.fraHeader.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraHeader.Location = New System.Drawing.Point(0, 0)
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHeader.Size = New System.Drawing.Size(630, 42)
        Me.fraHeader.TabIndex = 11
        Me.fraHeader.TabStop = False
        '
        'lblSheetID
        '
        Me.lblSheetID.AutoSize = True
        Me.lblSheetID.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSheetID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSheetID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSheetID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSheetID.Location = New System.Drawing.Point(304, 24)
        Me.lblSheetID.Name = "lblSheetID"
        Me.lblSheetID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSheetID.Size = New System.Drawing.Size(15, 14)
        Me.lblSheetID.TabIndex = 16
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
        Me.lblFormTitle.Location = New System.Drawing.Point(303, 8)
        Me.lblFormTitle.Name = "lblFormTitle"
        Me.lblFormTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormTitle.Size = New System.Drawing.Size(18, 16)
        Me.lblFormTitle.TabIndex = 15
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
        Me.lblSubmitLevel.TabIndex = 14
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
        Me.lblProjSponsor.TabIndex = 13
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
        Me.lblProjName.TabIndex = 12
        Me.lblProjName.Text = "**"
        Me.lblProjName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPropLoadUnits
        '
        Me.lblPropLoadUnits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPropLoadUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropLoadUnits.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropLoadUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPropLoadUnits.Location = New System.Drawing.Point(248, 128)
        Me.lblPropLoadUnits.Name = "lblPropLoadUnits"
        Me.lblPropLoadUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropLoadUnits.Size = New System.Drawing.Size(105, 17)
        Me.lblPropLoadUnits.TabIndex = 25
        Me.lblPropLoadUnits.Text = "kW"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(248, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(105, 17)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "hours/year"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 232)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(105, 17)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Proposed Hours"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(265, 17)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Proposed Operating Hours Estimation"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(105, 17)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Proposed Load"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(265, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Proposed Load Estimation"
        '
        'ScaleLayout1
        '
        Me.ScaleLayout1.DefaultScaleMode = CType(3, AESC_LayoutEngine.ItemScaleMode)
        Me.ScaleLayout1.IsSPCForm = True
        '
        'SpcNavBar1
        '
        Me.SpcNavBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SpcNavBar1.Location = New System.Drawing.Point(0, 369)
        Me.SpcNavBar1.Name = "SpcNavBar1"
        Me.SpcNavBar1.Size = New System.Drawing.Size(630, 51)
        Me.SpcNavBar1.TabIndex = 26
        '
        'cmbIncentiveRate
        '
        Me.cmbIncentiveRate.BackColor = System.Drawing.SystemColors.Window
        Me.cmbIncentiveRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbIncentiveRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIncentiveRate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIncentiveRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbIncentiveRate.IntegralHeight = False
        Me.cmbIncentiveRate.Location = New System.Drawing.Point(120, 273)
        Me.cmbIncentiveRate.Name = "cmbIncentiveRate"
        Me.cmbIncentiveRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbIncentiveRate.Size = New System.Drawing.Size(165, 22)
        Me.cmbIncentiveRate.TabIndex = 30
        '
        'lblIncentiveRate
        '
        Me.lblIncentiveRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblIncentiveRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIncentiveRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncentiveRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncentiveRate.Location = New System.Drawing.Point(5, 276)
        Me.lblIncentiveRate.Name = "lblIncentiveRate"
        Me.lblIncentiveRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIncentiveRate.Size = New System.Drawing.Size(108, 17)
        Me.lblIncentiveRate.TabIndex = 31
        Me.lblIncentiveRate.Text = "Incentive Rate"
        '
        'cmbBonusCategory
        '
        Me.cmbBonusCategory.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBonusCategory.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbBonusCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBonusCategory.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBonusCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBonusCategory.IntegralHeight = False
        Me.cmbBonusCategory.Location = New System.Drawing.Point(120, 301)
        Me.cmbBonusCategory.Name = "cmbBonusCategory"
        Me.cmbBonusCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbBonusCategory.Size = New System.Drawing.Size(165, 22)
        Me.cmbBonusCategory.TabIndex = 32
        '
        'lblBonusCategory
        '
        Me.lblBonusCategory.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBonusCategory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBonusCategory.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBonusCategory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBonusCategory.Location = New System.Drawing.Point(5, 304)
        Me.lblBonusCategory.Name = "lblBonusCategory"
        Me.lblBonusCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBonusCategory.Size = New System.Drawing.Size(108, 17)
        Me.lblBonusCategory.TabIndex = 33
        Me.lblBonusCategory.Text = "Bonus Category"
        '
        'frmGeneral2
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(630, 420)
        Me.Controls.Add(Me.cmbBonusCategory)
        Me.Controls.Add(Me.lblBonusCategory)
        Me.Controls.Add(Me.cmbIncentiveRate)
        Me.Controls.Add(Me.lblIncentiveRate)
        Me.Controls.Add(Me.SpcNavBar1)
        Me.Controls.Add(Me.txtPropHour)
        Me.Controls.Add(Me.txtPropHourDescription)
        Me.Controls.Add(Me.txtPropLoad)
        Me.Controls.Add(Me.txtPropLoadDescription)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.lblPropLoadUnits)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ScaleLayout1.SetEnabled(Me, True)
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MinimumSize = New System.Drawing.Size(638, 454)
        Me.Name = "frmGeneral2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
