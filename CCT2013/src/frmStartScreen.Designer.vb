Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartScreen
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
    Public WithEvents lblProjName As System.Windows.Forms.Label
    Public WithEvents lvwMeasures As System.Windows.Forms.ListView
    Public WithEvents colMeasureName As System.Windows.Forms.ColumnHeader
    Public WithEvents colMeasureType As System.Windows.Forms.ColumnHeader
    Public WithEvents cmbMeasureType As System.Windows.Forms.ComboBox
    Public WithEvents cmdAddMeasure As System.Windows.Forms.Button
    Public WithEvents cmdOpenMeasure As System.Windows.Forms.Button
    Public WithEvents cmdRecalcAll As System.Windows.Forms.Button
    Public WithEvents cmdBonusSummary As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblProjName = New System.Windows.Forms.Label()
        Me.lvwMeasures = New System.Windows.Forms.ListView()
        Me.colMeasureName = New System.Windows.Forms.ColumnHeader()
        Me.colMeasureType = New System.Windows.Forms.ColumnHeader()
        Me.cmbMeasureType = New System.Windows.Forms.ComboBox()
        Me.cmdAddMeasure = New System.Windows.Forms.Button()
        Me.cmdOpenMeasure = New System.Windows.Forms.Button()
        Me.cmdRecalcAll = New System.Windows.Forms.Button()
        Me.cmdBonusSummary = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblProjName
        '
        Me.lblProjName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjName.Location = New System.Drawing.Point(12, 12)
        Me.lblProjName.Name = "lblProjName"
        Me.lblProjName.Size = New System.Drawing.Size(560, 24)
        Me.lblProjName.TabIndex = 0
        '
        'lvwMeasures
        '
        Me.lvwMeasures.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colMeasureName, Me.colMeasureType})
        Me.lvwMeasures.FullRowSelect = True
        Me.lvwMeasures.HideSelection = False
        Me.lvwMeasures.Location = New System.Drawing.Point(12, 44)
        Me.lvwMeasures.MultiSelect = False
        Me.lvwMeasures.Name = "lvwMeasures"
        Me.lvwMeasures.Size = New System.Drawing.Size(560, 300)
        Me.lvwMeasures.TabIndex = 1
        Me.lvwMeasures.View = System.Windows.Forms.View.Details
        '
        'colMeasureName
        '
        Me.colMeasureName.Text = "Measure"
        Me.colMeasureName.Width = 280
        '
        'colMeasureType
        '
        Me.colMeasureType.Text = "Type"
        Me.colMeasureType.Width = 270
        '
        'cmbMeasureType
        '
        Me.cmbMeasureType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMeasureType.Location = New System.Drawing.Point(12, 356)
        Me.cmbMeasureType.Name = "cmbMeasureType"
        Me.cmbMeasureType.Size = New System.Drawing.Size(300, 21)
        Me.cmbMeasureType.TabIndex = 2
        '
        'cmdAddMeasure
        '
        Me.cmdAddMeasure.Location = New System.Drawing.Point(320, 354)
        Me.cmdAddMeasure.Name = "cmdAddMeasure"
        Me.cmdAddMeasure.Size = New System.Drawing.Size(120, 26)
        Me.cmdAddMeasure.TabIndex = 3
        Me.cmdAddMeasure.Text = "Add Measure"
        '
        'cmdOpenMeasure
        '
        Me.cmdOpenMeasure.Location = New System.Drawing.Point(452, 354)
        Me.cmdOpenMeasure.Name = "cmdOpenMeasure"
        Me.cmdOpenMeasure.Size = New System.Drawing.Size(120, 26)
        Me.cmdOpenMeasure.TabIndex = 4
        Me.cmdOpenMeasure.Text = "Open Measure"
        '
        'cmdRecalcAll
        '
        Me.cmdRecalcAll.Location = New System.Drawing.Point(12, 392)
        Me.cmdRecalcAll.Name = "cmdRecalcAll"
        Me.cmdRecalcAll.Size = New System.Drawing.Size(180, 26)
        Me.cmdRecalcAll.TabIndex = 5
        Me.cmdRecalcAll.Text = "Recalculate All Savings"
        '
        'cmdBonusSummary
        '
        Me.cmdBonusSummary.Location = New System.Drawing.Point(204, 392)
        Me.cmdBonusSummary.Name = "cmdBonusSummary"
        Me.cmdBonusSummary.Size = New System.Drawing.Size(180, 26)
        Me.cmdBonusSummary.TabIndex = 6
        Me.cmdBonusSummary.Text = "Bonus Summary"
        '
        'frmStartScreen
        '
        Me.ClientSize = New System.Drawing.Size(584, 432)
        Me.Controls.Add(Me.lblProjName)
        Me.Controls.Add(Me.lvwMeasures)
        Me.Controls.Add(Me.cmbMeasureType)
        Me.Controls.Add(Me.cmdAddMeasure)
        Me.Controls.Add(Me.cmdOpenMeasure)
        Me.Controls.Add(Me.cmdRecalcAll)
        Me.Controls.Add(Me.cmdBonusSummary)
        Me.Icon = New System.Drawing.Icon(GetType(frmStartScreen).Assembly.GetManifestResourceStream("CCT2013.CCT2013.ico"))
        Me.Name = "frmStartScreen"
        Me.Text = "CCT2013"
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
