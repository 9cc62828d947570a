Option Strict Off
Option Explicit On
''' <summary>
''' The measure page: the measure's name, type and calculation method; Next goes on to its
''' first sheet.
''' </summary>
Friend Class frmMeasureData1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by DoFormDisplayID and used by SaveData and Next. As a Short it holds IDs up to 32,767.
    ''' </summary>
    Private iCurMeasureID As Short

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        ' The form stores itself as the default instance only while the DefInstance getter is
        ' building it. Forms made some other way, such as frmInstallMeasure through MyBase.New,
        ' leave the default alone.
        If m_vb6FormDefInstance Is Nothing AndAlso m_InitializingDefInstance Then m_vb6FormDefInstance = Me
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmMeasureData1
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmMeasureData1
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag makes the constructor store Me before InitializeComponent runs. Any
                ' DefInstance call made during that setup then returns this form rather than
                ' building another.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmMeasureData1()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Public Sub DoFormDisplayID(ByVal iMeasID As Short)
        iCurMeasureID = iMeasID
        ' Finish is turned off on this page; Next is the way on to the measure's sheets.
        SpcNavBar1.FinishEnabled = False
        bModifiedInit = True
        SetFormHeader(Me, "Measure Information", "")
        ' An empty name is shown when the measure row is missing.
        txtMeasureName.Text = QueryValue("SELECT Name FROM Measure WHERE ID = ?", "", iMeasID)
        lblMeasureType.Text = LookupMeasureTypeStr(iMeasID)
        lblCalcMethod.Text = CalcMethodID2Name(LookupMeasureCalcMethod(iMeasID))
        bModifiedInit = False
        ' The measure's sheets start with nothing changed.
        bModified = False
        ' Refresh paints the page at once, before the caller goes on.
        Me.Visible = True
        Me.Refresh()
    End Sub

    Private Sub SaveData()
        ' Only the trimmed name is written; the type and method are shown as labels and never
        ' saved here. Back, Home, Save and Next all call this first, and Next does so only after
        ' its required-field check passes.
        RunSQL("UPDATE Measure SET Name = ? WHERE ID = ?", Trim(txtMeasureName.Text), iCurMeasureID)
    End Sub


    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.BackClicked
        SaveData()
        ' The position is saved before leaving, so the next sheet opens where this one stood.
        SavePosition(Me, False)
        GotoPrevPage(Me)
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.HelpClicked
        HandleHelpButton(Me, "")
    End Sub

    Private Sub cmdMainPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.HomeClicked
        SaveData()
        SavePosition(Me, False)
        GotoMainPage(Me)
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.SaveClicked
        SaveData()
        ' The page stays open, so unlike Back, Home and Next, no position is saved here.
        CopyFromWorkingDB(Nothing)
    End Sub

    ''' <summary>
    ''' Goes on to the measure's first sheet: the general formula's sheets, the pumping-system
    ''' wizard, or, for a measure with no input sheets here, its savings.
    ''' </summary>
    Private Sub cmdNextPage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.NextClicked
        ' When a field is blank, the user is told and the cursor is moved to it; nothing is saved
        ' and the page stays.
        If Not CheckRequired(Me) Then Exit Sub
        SaveData()
        SavePosition(Me, False)
        Dim iProjID As Short = MeasureID2ProjectID(iCurMeasureID)
        Dim iSponID As Short = ProjectID2SponsorID(iProjID)
        ' SafeCInt turns a null or missing SiteID into 0.
        Dim iSiteID As Short = SafeCInt(QueryValue("SELECT SiteID FROM Measure WHERE ID = ?", 0, iCurMeasureID))
        ' The calculation method is checked before the type, so a pumping-system measure using the
        ' general method goes to frmGeneral1.
        If LookupMeasureCalcMethod(iCurMeasureID) = CalcMethod.METHOD_GENERAL Then
            ' The page is pushed before it hides, so the next sheet's Back can return here.
            PushForm(Me)
            Me.Visible = False
            frmGeneral1.DefInstance.DoFormDisplay(iProjID, iSponID, iSiteID, iCurMeasureID)
        ElseIf LookupMeasureType(iCurMeasureID) = MeasureType.TYPE_PUMPING_SYSTEM Then
            PushForm(Me)
            Me.Visible = False
            ' PumpSystem1 is shown before it is filled; frmGeneral1 is filled without a Show call
            ' here.
            PumpSystem1.DefInstance.Show()
            PumpSystem1.DefInstance.DoFormDisplay(iProjID, iSponID, iSiteID, iCurMeasureID)
        Else
            EndMeasure(Me, iCurMeasureID, True)
        End If
    End Sub

    ''' <summary>
    ''' Activated applies the saved placement and Deactivate records it, so the window keeps its
    ''' place as sheets take turns.
    ''' </summary>
    Private Sub frmMeasureData1_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        PositionForm(Me, False)
    End Sub

    Private Sub Form_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        SavePosition(Me, False)
    End Sub

    Private Sub frmMeasureData1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        SetFormColors(Me)
        PositionForm(Me, False)
        SetToolTips(Me)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The close box is caught here. When HandleQueryUnload gives False, the message never
        ' reaches the base, so the window stays open. When it gives True, the main page has
        ' already been shown before the close goes on.
        If m.Msg = WM_SYSCOMMAND And m.WParam.ToInt32 = SC_CLOSE Then
            If Not HandleQueryUnload(Me) Then Exit Sub
        End If
        MyBase.WndProc(m)
    End Sub
End Class
