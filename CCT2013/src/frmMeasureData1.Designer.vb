Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMeasureData1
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
    Public WithEvents lblFormTitle As System.Windows.Forms.Label
    Public WithEvents lblSheetID As System.Windows.Forms.Label
    Public WithEvents lblSubmitLevel As System.Windows.Forms.Label
    Public WithEvents lblProjName As System.Windows.Forms.Label
    Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtMeasureName As System.Windows.Forms.TextBox
    Public WithEvents lblMeasureType As System.Windows.Forms.Label
    Public WithEvents lblCalcMethod As System.Windows.Forms.Label
    Friend WithEvents SpcNavBar1 As SPCControls.SPCNavBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraHeader = New System.Windows.Forms.GroupBox()
        Me.lblFormTitle = New System.Windows.Forms.Label()
        Me.lblSheetID = New System.Windows.Forms.Label()
        Me.lblSubmitLevel = New System.Windows.Forms.Label()
        Me.lblProjName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMeasureName = New System.Windows.Forms.TextBox()
        Me.lblMeasureType = New System.Windows.Forms.Label()
        Me.lblCalcMethod = New System.Windows.Forms.Label()
        Me.SpcNavBar1 = New SPCControls.SPCNavBar()
        Me.fraHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraHeader
        '
        Me.fraHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraHeader.Controls.Add(Me.lblFormTitle)
        Me.fraHeader.Controls.Add(Me.lblSheetID)
        Me.fraHeader.Controls.Add(Me.lblSubmitLevel)
        Me.fraHeader.Controls.Add(Me.lblProjName)
        Me.fraHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.Size = New System.Drawing.Size(630, 64)
        Me.fraHeader.TabIndex = 0
        Me.fraHeader.TabStop = False
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormTitle.Location = New System.Drawing.Point(8, 12)
        Me.lblFormTitle.Name = "lblFormTitle"
        Me.lblFormTitle.Size = New System.Drawing.Size(420, 20)
        '
        'lblSheetID
        '
        Me.lblSheetID.Location = New System.Drawing.Point(440, 12)
        Me.lblSheetID.Name = "lblSheetID"
        Me.lblSheetID.Size = New System.Drawing.Size(180, 20)
        '
        'lblSubmitLevel
        '
        Me.lblSubmitLevel.Location = New System.Drawing.Point(440, 36)
        Me.lblSubmitLevel.Name = "lblSubmitLevel"
        Me.lblSubmitLevel.Size = New System.Drawing.Size(180, 20)
        '
        'lblProjName
        '
        Me.lblProjName.Location = New System.Drawing.Point(8, 36)
        Me.lblProjName.Name = "lblProjName"
        Me.lblProjName.Size = New System.Drawing.Size(420, 20)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.Text = "Measure Name"
        '
        'txtMeasureName
        '
        Me.txtMeasureName.AccessibleName = "Measure Name"
        Me.txtMeasureName.Location = New System.Drawing.Point(190, 90)
        Me.txtMeasureName.MaxLength = 100
        Me.txtMeasureName.Name = "txtMeasureName"
        Me.txtMeasureName.Size = New System.Drawing.Size(400, 20)
        Me.txtMeasureName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 20)
        Me.Label2.Text = "Measure Type"
        '
        'lblMeasureType
        '
        Me.lblMeasureType.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblMeasureType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMeasureType.Location = New System.Drawing.Point(190, 126)
        Me.lblMeasureType.Name = "lblMeasureType"
        Me.lblMeasureType.Size = New System.Drawing.Size(400, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 20)
        Me.Label3.Text = "Calculation Method"
        '
        'lblCalcMethod
        '
        Me.lblCalcMethod.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblCalcMethod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCalcMethod.Location = New System.Drawing.Point(190, 162)
        Me.lblCalcMethod.Name = "lblCalcMethod"
        Me.lblCalcMethod.Size = New System.Drawing.Size(400, 20)
        '
        'SpcNavBar1
        '
        Me.SpcNavBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SpcNavBar1.Name = "SpcNavBar1"
        Me.SpcNavBar1.Size = New System.Drawing.Size(630, 55)
        Me.SpcNavBar1.TabIndex = 2
        '
        'frmMeasureData1
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(630, 420)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMeasureName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblMeasureType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCalcMethod)
        Me.Controls.Add(Me.SpcNavBar1)
        Me.Name = "frmMeasureData1"
        Me.Text = "Measure Information"
        Me.fraHeader.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
