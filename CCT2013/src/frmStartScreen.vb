Option Strict Off
Option Explicit On
''' <summary>
''' The main page: the Energy Savings Calculator project and its measures. Measures are added
''' and opened here, and the project's savings and bonus summary are reached from here.
''' </summary>
Friend Class frmStartScreen
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing AndAlso m_InitializingDefInstance Then m_vb6FormDefInstance = Me
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmStartScreen
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmStartScreen
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmStartScreen()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private Sub frmStartScreen_VisibleChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then LoadMeasureList()
    End Sub

    Private Sub frmStartScreen_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Types As New List(Of KeyValuePair(Of Integer, String))
        Dim Rs As ADODB.Recordset = WorkingDatabase.Execute("SELECT ID, Name FROM MeasureType ORDER BY Name")
        Do While Not Rs.EOF
            Types.Add(New KeyValuePair(Of Integer, String)(Rs.Fields("ID").Value, Rs.Fields("Name").Value))
            Rs.MoveNext()
        Loop
        Rs.Close()
        cmbMeasureType.DisplayMember = "Value"
        cmbMeasureType.ValueMember = "Key"
        cmbMeasureType.DataSource = Types
        cmbMeasureType.SelectedValue = CInt(MeasureType.TYPE_GENERAL)
    End Sub

    ''' <summary>
    ''' Shows the calculator project's name and lists its measures with their types.
    ''' </summary>
    Private Sub LoadMeasureList()
        Dim Rs As ADODB.Recordset
        Dim Item As ListViewItem

        lblProjName.Text = QueryValue("SELECT Name FROM Project WHERE ID = ?", CALC_PROJECT_NAME, CALC_PROJECT_ID)
        lvwMeasures.Items.Clear()
        Rs = RunSQL("SELECT m.ID, m.Name, mt.Name AS TypeName FROM (Measure m INNER JOIN ProjectMeasure pm ON m.ID = pm.MeasureID) " & _
            "LEFT JOIN MeasureType mt ON mt.ID = m.MeasureTypeID WHERE pm.ProjectID = ? ORDER BY m.ID", CALC_PROJECT_ID)
        Do While Not Rs.EOF
            Item = lvwMeasures.Items.Add(SafeCStr(Rs.Fields("Name")))
            Item.SubItems.Add(SafeCStr(Rs.Fields("TypeName")))
            Item.Tag = SafeCInt(Rs.Fields("ID"))
            Rs.MoveNext()
        Loop
        Rs.Close()
    End Sub

    ''' <summary>
    ''' Adds a measure of the chosen type to the calculator project, worked out by the general
    ''' formula for a General measure and by its type's own calculation otherwise, and opens it.
    ''' </summary>
    Private Sub cmdAddMeasure_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddMeasure.Click
        Dim eType As MeasureType = cmbMeasureType.SelectedValue
        Dim Rs As New ADODB.Recordset
        Dim iMeasID As Short

        Rs.Open("SELECT * FROM Measure WHERE 0=1", WorkingDatabase, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        Rs.AddNew()
        Rs.Fields("Name").Value = MeasureTypeIDToStr(eType)
        Rs.Fields("MeasureTypeID").Value = eType
        Rs.Fields("CalcMethodID").Value = IIf(eType = MeasureType.TYPE_GENERAL, CalcMethod.METHOD_GENERAL, CalcMethod.METHOD_MEASURED_SAVINGS)
        Rs.Fields("SiteID").Value = CALC_SITE_ID
        Rs.Fields("ProgramTypeID").Value = iDefaultProgramType
        Rs.Update()
        iMeasID = Rs.Fields("ID").Value
        Rs.Close()
        RunSQL("INSERT INTO ProjectMeasure (ProjectID, MeasureID) VALUES (?, ?)", CALC_PROJECT_ID, iMeasID)
        OpenMeasure(iMeasID)
    End Sub

    Private Sub cmdOpenMeasure_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOpenMeasure.Click, lvwMeasures.DoubleClick
        If lvwMeasures.SelectedItems.Count = 0 Then Exit Sub
        OpenMeasure(lvwMeasures.SelectedItems(0).Tag)
    End Sub

    ''' <summary>
    ''' Works on a measure of the calculator project: its measure page shows in place of this one.
    ''' </summary>
    Private Sub OpenMeasure(ByVal iMeasID As Short)
        iAppState = ApplicationState.APP_CALC
        iProjectYear = c_SPC_YEAR
        iCurCalcMeasure = iMeasID
        PushForm(Me)
        Me.Visible = False
        frmMeasureData1.DefInstance.DoFormDisplayID(iMeasID)
    End Sub

    Private Sub cmdRecalcAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRecalcAll.Click
        iProjectYear = c_SPC_YEAR
        Me.Cursor = Cursors.WaitCursor
        UpdateAllSavings(CALC_PROJECT_ID)
        Me.Cursor = Cursors.Default
        LoadMeasureList()
        MsgBox("The savings of every measure have been recalculated.", MsgBoxStyle.Information, DEFAULT_FORM_CAPTION)
    End Sub

    Private Sub cmdBonusSummary_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBonusSummary.Click
        iProjectYear = c_SPC_YEAR
        PushForm(Me)
        Me.Visible = False
        BonusSummary.DefInstance.DoFormDisplay(CALC_PROJECT_ID)
    End Sub
End Class
