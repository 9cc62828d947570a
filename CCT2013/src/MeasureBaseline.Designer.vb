<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MeasureBaseline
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
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents lblSheetID As System.Windows.Forms.Label
	Public WithEvents lblSubmitLevel As System.Windows.Forms.Label
	Public WithEvents lblProjSponsor As System.Windows.Forms.Label
	Public WithEvents lblProjName As System.Windows.Forms.Label
	Public WithEvents lblFormTitle As System.Windows.Forms.Label
	Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Public WithEvents lblSite As System.Windows.Forms.Label
    Public WithEvents lblMeasure As System.Windows.Forms.Label
    Public WithEvents lblSiteName As System.Windows.Forms.Label
    Public WithEvents lblMeasureName As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents SpcNavBar1 As SPCControls.SPCNavBar
    Friend WithEvents ckDefineEUL As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDefEUL As System.Windows.Forms.Panel
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblEULMsg As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtDefActualRUL As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtDefEUL As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblDefRUL As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtNotes As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblYear_NA As System.Windows.Forms.Label
    Public WithEvents lblDefRUL_NA As System.Windows.Forms.Label
    Friend WithEvents pnlDEEREUL As System.Windows.Forms.Panel
    Public WithEvents lblStdActualRUL As System.Windows.Forms.Label
    Public WithEvents lblStdActualEUL As System.Windows.Forms.Label
    Public WithEvents lblStdRUL As System.Windows.Forms.Label
    Public WithEvents lblStdRemainingEUL As System.Windows.Forms.Label
    Public WithEvents lblStdEUL As System.Windows.Forms.Label
    Public WithEvents lblPBPlabel As System.Windows.Forms.Label
    Public WithEvents lblExistingProposed As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ScaleLayout1 As AESC_LayoutEngine.ScaleLayout
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraHeader = New System.Windows.Forms.GroupBox()
        Me.lblSheetID = New System.Windows.Forms.Label()
        Me.lblSubmitLevel = New System.Windows.Forms.Label()
        Me.lblProjSponsor = New System.Windows.Forms.Label()
        Me.lblProjName = New System.Windows.Forms.Label()
        Me.lblFormTitle = New System.Windows.Forms.Label()
        Me.lblSite = New System.Windows.Forms.Label()
        Me.lblMeasure = New System.Windows.Forms.Label()
        Me.lblSiteName = New System.Windows.Forms.Label()
        Me.lblMeasureName = New System.Windows.Forms.Label()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ScaleLayout1 = New AESC_LayoutEngine.ScaleLayout(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblEULMsg = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SpcNavBar1 = New SPCControls.SPCNavBar()
        Me.ckDefineEUL = New System.Windows.Forms.CheckBox()
        Me.pnlDefEUL = New System.Windows.Forms.Panel()
        Me.lblDefRUL_NA = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDefActualRUL = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDefEUL = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDefRUL = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblYear_NA = New System.Windows.Forms.Label()
        Me.pnlDEEREUL = New System.Windows.Forms.Panel()
        Me.lblStdActualRUL = New System.Windows.Forms.Label()
        Me.lblStdActualEUL = New System.Windows.Forms.Label()
        Me.lblStdRUL = New System.Windows.Forms.Label()
        Me.lblStdRemainingEUL = New System.Windows.Forms.Label()
        Me.lblStdEUL = New System.Windows.Forms.Label()
        Me.lblPBPlabel = New System.Windows.Forms.Label()
        Me.lblExistingProposed = New System.Windows.Forms.Label()
        Me.fraHeader.SuspendLayout()
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDefEUL.SuspendLayout()
        Me.pnlDEEREUL.SuspendLayout()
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
        Me.lblSite.TabIndex = 35
        Me.lblSite.Text = "Site Name"
        Me.lblSite.Visible = False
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
        Me.lblMeasure.TabIndex = 32
        Me.lblMeasure.Text = "Measure Name"
        Me.lblMeasure.Visible = False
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
        Me.lblSiteName.TabIndex = 28
        Me.lblSiteName.Visible = False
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
        Me.lblMeasureName.TabIndex = 23
        Me.lblMeasureName.Visible = False
        '
        'txtYear
        '
        Me.txtYear.AcceptsReturn = True
        Me.txtYear.BackColor = System.Drawing.SystemColors.Window
        Me.txtYear.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYear.Location = New System.Drawing.Point(242, 65)
        Me.txtYear.MaxLength = 0
        Me.txtYear.Name = "txtYear"
        Me.txtYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYear.Size = New System.Drawing.Size(80, 20)
        Me.txtYear.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(67, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(169, 20)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Year of Installation"
        '
        'ScaleLayout1
        '
        Me.ScaleLayout1.DefaultScaleMode = AESC_LayoutEngine.ItemScaleMode.BestFit
        Me.ScaleLayout1.IsSPCForm = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(32, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScaleLayout1.SetScaleMode(Me.Label5, AESC_LayoutEngine.ItemScaleMode.BestFit)
        Me.Label5.Size = New System.Drawing.Size(585, 16)
        Me.Label5.TabIndex = 244
        Me.Label5.Text = "- Use existing studies or best available informatinal sources (eg., subject matter" & _
            " expert, as-builts) to justify EUL"
        '
        'lblEULMsg
        '
        Me.lblEULMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblEULMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEULMsg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEULMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEULMsg.Location = New System.Drawing.Point(32, 111)
        Me.lblEULMsg.Name = "lblEULMsg"
        Me.lblEULMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScaleLayout1.SetScaleMode(Me.lblEULMsg, AESC_LayoutEngine.ItemScaleMode.BestFit)
        Me.lblEULMsg.Size = New System.Drawing.Size(585, 16)
        Me.lblEULMsg.TabIndex = 243
        Me.lblEULMsg.Text = "- Provide documentation supporting planned, ongoing maintenance or scheduled repa" & _
            "irs to equipment"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(31, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScaleLayout1.SetScaleMode(Me.Label4, AESC_LayoutEngine.ItemScaleMode.BestFit)
        Me.Label4.Size = New System.Drawing.Size(585, 16)
        Me.Label4.TabIndex = 245
        Me.Label4.Text = "* Override Actual Remaining Useful Life with 0 years if claiming measure as repla" & _
            "ce-on-burnout installation type."
        '
        'SpcNavBar1
        '
        Me.SpcNavBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SpcNavBar1.Location = New System.Drawing.Point(0, 421)
        Me.SpcNavBar1.Name = "SpcNavBar1"
        Me.SpcNavBar1.Size = New System.Drawing.Size(633, 51)
        Me.SpcNavBar1.TabIndex = 142
        '
        'ckDefineEUL
        '
        Me.ckDefineEUL.AutoSize = True
        Me.ckDefineEUL.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ckDefineEUL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDefineEUL.Location = New System.Drawing.Point(12, 180)
        Me.ckDefineEUL.Name = "ckDefineEUL"
        Me.ckDefineEUL.Size = New System.Drawing.Size(147, 18)
        Me.ckDefineEUL.TabIndex = 230
        Me.ckDefineEUL.Text = "Define The Useful Life"
        Me.ckDefineEUL.UseVisualStyleBackColor = False
        '
        'pnlDefEUL
        '
        Me.pnlDefEUL.Controls.Add(Me.Label4)
        Me.pnlDefEUL.Controls.Add(Me.lblDefRUL_NA)
        Me.pnlDefEUL.Controls.Add(Me.Label5)
        Me.pnlDefEUL.Controls.Add(Me.lblEULMsg)
        Me.pnlDefEUL.Controls.Add(Me.Label1)
        Me.pnlDefEUL.Controls.Add(Me.txtDefActualRUL)
        Me.pnlDefEUL.Controls.Add(Me.Label8)
        Me.pnlDefEUL.Controls.Add(Me.txtDefEUL)
        Me.pnlDefEUL.Controls.Add(Me.Label7)
        Me.pnlDefEUL.Controls.Add(Me.lblDefRUL)
        Me.pnlDefEUL.Controls.Add(Me.Label3)
        Me.pnlDefEUL.Controls.Add(Me.txtNotes)
        Me.pnlDefEUL.Controls.Add(Me.Label6)
        Me.pnlDefEUL.Location = New System.Drawing.Point(1, 204)
        Me.pnlDefEUL.Name = "pnlDefEUL"
        Me.pnlDefEUL.Size = New System.Drawing.Size(630, 211)
        Me.pnlDefEUL.TabIndex = 234
        '
        'lblDefRUL_NA
        '
        Me.lblDefRUL_NA.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDefRUL_NA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDefRUL_NA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefRUL_NA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefRUL_NA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefRUL_NA.Location = New System.Drawing.Point(241, 47)
        Me.lblDefRUL_NA.Name = "lblDefRUL_NA"
        Me.lblDefRUL_NA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefRUL_NA.Size = New System.Drawing.Size(80, 17)
        Me.lblDefRUL_NA.TabIndex = 236
        Me.lblDefRUL_NA.Text = "N/A"
        Me.lblDefRUL_NA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(150, 18)
        Me.Label1.TabIndex = 242
        Me.Label1.Text = "EUL Justification"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDefActualRUL
        '
        Me.txtDefActualRUL.AcceptsReturn = True
        Me.txtDefActualRUL.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefActualRUL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefActualRUL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefActualRUL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefActualRUL.Location = New System.Drawing.Point(240, 45)
        Me.txtDefActualRUL.MaxLength = 0
        Me.txtDefActualRUL.Name = "txtDefActualRUL"
        Me.txtDefActualRUL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefActualRUL.Size = New System.Drawing.Size(80, 20)
        Me.txtDefActualRUL.TabIndex = 240
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(60, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(174, 20)
        Me.Label8.TabIndex = 241
        Me.Label8.Text = "Actual Remaining Useful Life *"
        '
        'txtDefEUL
        '
        Me.txtDefEUL.AcceptsReturn = True
        Me.txtDefEUL.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefEUL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefEUL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefEUL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefEUL.Location = New System.Drawing.Point(240, 2)
        Me.txtDefEUL.MaxLength = 0
        Me.txtDefEUL.Name = "txtDefEUL"
        Me.txtDefEUL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefEUL.Size = New System.Drawing.Size(80, 20)
        Me.txtDefEUL.TabIndex = 238
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(60, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(174, 20)
        Me.Label7.TabIndex = 239
        Me.Label7.Text = "Effective Useful Life"
        '
        'lblDefRUL
        '
        Me.lblDefRUL.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDefRUL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDefRUL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefRUL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefRUL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefRUL.Location = New System.Drawing.Point(240, 25)
        Me.lblDefRUL.Name = "lblDefRUL"
        Me.lblDefRUL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefRUL.Size = New System.Drawing.Size(80, 17)
        Me.lblDefRUL.TabIndex = 237
        Me.lblDefRUL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(60, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(174, 17)
        Me.Label3.TabIndex = 236
        Me.Label3.Text = "Remaining Useful Life"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNotes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNotes.Location = New System.Drawing.Point(180, 146)
        Me.txtNotes.MaxLength = 0
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(440, 62)
        Me.txtNotes.TabIndex = 234
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(32, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(142, 20)
        Me.Label6.TabIndex = 235
        Me.Label6.Text = "Notes for EUL Justification"
        '
        'lblYear_NA
        '
        Me.lblYear_NA.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblYear_NA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYear_NA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYear_NA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear_NA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblYear_NA.Location = New System.Drawing.Point(242, 67)
        Me.lblYear_NA.Name = "lblYear_NA"
        Me.lblYear_NA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblYear_NA.Size = New System.Drawing.Size(80, 17)
        Me.lblYear_NA.TabIndex = 235
        Me.lblYear_NA.Text = "N/A"
        Me.lblYear_NA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlDEEREUL
        '
        Me.pnlDEEREUL.Controls.Add(Me.lblStdActualRUL)
        Me.pnlDEEREUL.Controls.Add(Me.lblStdActualEUL)
        Me.pnlDEEREUL.Controls.Add(Me.lblStdRUL)
        Me.pnlDEEREUL.Controls.Add(Me.lblStdRemainingEUL)
        Me.pnlDEEREUL.Controls.Add(Me.lblStdEUL)
        Me.pnlDEEREUL.Controls.Add(Me.lblPBPlabel)
        Me.pnlDEEREUL.Controls.Add(Me.lblExistingProposed)
        Me.pnlDEEREUL.Location = New System.Drawing.Point(1, 88)
        Me.pnlDEEREUL.Name = "pnlDEEREUL"
        Me.pnlDEEREUL.Size = New System.Drawing.Size(630, 86)
        Me.pnlDEEREUL.TabIndex = 236
        '
        'lblStdActualRUL
        '
        Me.lblStdActualRUL.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStdActualRUL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdActualRUL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdActualRUL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdActualRUL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdActualRUL.Location = New System.Drawing.Point(241, 67)
        Me.lblStdActualRUL.Name = "lblStdActualRUL"
        Me.lblStdActualRUL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdActualRUL.Size = New System.Drawing.Size(80, 17)
        Me.lblStdActualRUL.TabIndex = 230
        Me.lblStdActualRUL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStdActualEUL
        '
        Me.lblStdActualEUL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStdActualEUL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdActualEUL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdActualEUL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdActualEUL.Location = New System.Drawing.Point(63, 67)
        Me.lblStdActualEUL.Name = "lblStdActualEUL"
        Me.lblStdActualEUL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdActualEUL.Size = New System.Drawing.Size(172, 17)
        Me.lblStdActualEUL.TabIndex = 229
        Me.lblStdActualEUL.Text = "Actual Remaining Useful Life"
        Me.lblStdActualEUL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStdRUL
        '
        Me.lblStdRUL.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStdRUL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdRUL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdRUL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdRUL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdRUL.Location = New System.Drawing.Point(241, 46)
        Me.lblStdRUL.Name = "lblStdRUL"
        Me.lblStdRUL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdRUL.Size = New System.Drawing.Size(80, 17)
        Me.lblStdRUL.TabIndex = 228
        Me.lblStdRUL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStdRemainingEUL
        '
        Me.lblStdRemainingEUL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStdRemainingEUL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdRemainingEUL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdRemainingEUL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdRemainingEUL.Location = New System.Drawing.Point(63, 46)
        Me.lblStdRemainingEUL.Name = "lblStdRemainingEUL"
        Me.lblStdRemainingEUL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdRemainingEUL.Size = New System.Drawing.Size(172, 17)
        Me.lblStdRemainingEUL.TabIndex = 227
        Me.lblStdRemainingEUL.Text = "Remaining Useful Life"
        Me.lblStdRemainingEUL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStdEUL
        '
        Me.lblStdEUL.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStdEUL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStdEUL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdEUL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdEUL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdEUL.Location = New System.Drawing.Point(241, 26)
        Me.lblStdEUL.Name = "lblStdEUL"
        Me.lblStdEUL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdEUL.Size = New System.Drawing.Size(80, 17)
        Me.lblStdEUL.TabIndex = 226
        Me.lblStdEUL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPBPlabel
        '
        Me.lblPBPlabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPBPlabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPBPlabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPBPlabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPBPlabel.Location = New System.Drawing.Point(63, 26)
        Me.lblPBPlabel.Name = "lblPBPlabel"
        Me.lblPBPlabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPBPlabel.Size = New System.Drawing.Size(172, 17)
        Me.lblPBPlabel.TabIndex = 225
        Me.lblPBPlabel.Text = "Effective Useful Life"
        Me.lblPBPlabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExistingProposed
        '
        Me.lblExistingProposed.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblExistingProposed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExistingProposed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExistingProposed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExistingProposed.Location = New System.Drawing.Point(12, 3)
        Me.lblExistingProposed.Name = "lblExistingProposed"
        Me.lblExistingProposed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExistingProposed.Size = New System.Drawing.Size(146, 18)
        Me.lblExistingProposed.TabIndex = 224
        Me.lblExistingProposed.Text = "Standard Useful Life"
        Me.lblExistingProposed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MeasureBaseline
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(633, 472)
        Me.Controls.Add(Me.pnlDEEREUL)
        Me.Controls.Add(Me.lblYear_NA)
        Me.Controls.Add(Me.pnlDefEUL)
        Me.Controls.Add(Me.ckDefineEUL)
        Me.Controls.Add(Me.SpcNavBar1)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.lblMeasure)
        Me.Controls.Add(Me.lblSiteName)
        Me.Controls.Add(Me.lblMeasureName)
        Me.ScaleLayout1.SetEnabled(Me, True)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MinimumSize = New System.Drawing.Size(638, 454)
        Me.Name = "MeasureBaseline"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Measure Baseline"
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        CType(Me.ScaleLayout1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDefEUL.ResumeLayout(False)
        Me.pnlDefEUL.PerformLayout()
        Me.pnlDEEREUL.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
