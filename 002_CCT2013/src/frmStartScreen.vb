Option Strict Off
Option Explicit On
''' <summary>
''' The main page: the Energy Savings Calculator project and its measures.
''' </summary>
Friend Class frmStartScreen
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            End If
        End If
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

    Private Sub frmStartScreen_Activated(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Activated
        LoadMeasureList()
    End Sub

    Private Sub frmStartScreen_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        LoadMeasureList()
    End Sub

    ''' <summary>
    ''' Shows the calculator project's name and lists its measures with their types.
    ''' </summary>
    Private Sub LoadMeasureList()
        Dim Cmd As New ADODB.Command
        Dim Rs As ADODB.Recordset
        Dim Item As ListViewItem

        lblProjName.Text = DatabaseFuncs.LookupStringField("Name", "Project", "ID=" & CALC_PROJECT_ID, CALC_PROJECT_NAME, Nothing)
        lvwMeasures.Items.Clear()
        Cmd.ActiveConnection = WorkingDatabase
        Cmd.CommandText = "SELECT m.ID, m.Name, mt.Name AS TypeName FROM (Measure m INNER JOIN ProjectMeasure pm ON m.ID = pm.MeasureID) " & _
            "LEFT JOIN MeasureType mt ON mt.ID = m.MeasureTypeID WHERE pm.ProjectID = ? ORDER BY m.ID"
        Rs = Cmd.Execute(, New Object() {CALC_PROJECT_ID})
        Do While Not Rs.EOF
            Item = lvwMeasures.Items.Add(Utils.SafeCStr(Rs.Fields("Name")))
            Item.SubItems.Add(Utils.SafeCStr(Rs.Fields("TypeName")))
            Item.Tag = Utils.SafeCInt(Rs.Fields("ID"))
            Rs.MoveNext()
        Loop
        Rs.Close()
    End Sub
End Class
