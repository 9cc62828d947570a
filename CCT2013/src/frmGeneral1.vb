' Edits the first sheet of a general measure, held as a GeneralMeasure record in CurInfo.
' DoFormDisplay stores the project, sponsor, site and measure IDs, sets the header and calls
' LoadData, which fills CurInfo and then the controls. Each control's change handler writes its
' value back into CurInfo and sets bModified. SaveData persists CurInfo and records whether
' required fields are missing. The navigation bar handlers save, then move to frmGeneral2 or back
' a page, and DefInstance keeps one shared form instance.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Windows.Forms
Imports ADODB
Friend Class frmGeneral1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set only by DoFormDisplay. iCurMeasureID keys the load, the save, the missing-data flag and
    ''' the IDs handed to the next and previous forms.
    ''' </summary>
    Dim iCurProjID As Short 'Id of the current project
    Dim iCurSponID As Short 'Id of the current sponsor
    Dim iCurSiteID As Short 'Id of the current site
    Dim iCurMeasureID As Short 'Id of the current measure
    ''' <summary>
    ''' Working copy of the measure. Controls write into it on every edit, and SaveData writes it to
    ''' the database.
    ''' </summary>
    Dim CurInfo As GeneralMeasure 'Current info describing the measure

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        ' A new form becomes the default instance if DefInstance is building it. Otherwise it does
        ' so only when this form's type declares the assembly's entry point.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Any exception from the entry-point lookup is ignored, so construction continues
                ' with no default instance registered.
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

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmGeneral1
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Creates a fresh form when there is none or the old one was disposed. The flag tells the
    ''' constructor to register that form as the default.
    ''' </summary>
    Public Shared Property DefInstance() As frmGeneral1
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmGeneral1()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    'UPGRADE_WARNING: Event cmbLoadType.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmbLoadType_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmbLoadType.SelectedIndexChanged
        bModified = True
        ' SelectedIndex is stored as the load type directly, so the combo's item order must match
        ' the LoadTypeEnum values.
        CurInfo.LoadType = cmbLoadType.SelectedIndex

        'If the selection of load type is constant enable base load text box otherwise the base load is zero
        If (CurInfo.LoadType = LoadTypeEnum.CONSTANT) Then
            txtBaseLoad.Enabled = True
        Else
            ' Setting the text runs txtBaseLoad_TextChanged, so CurInfo.BaseLoadValue is also
            ' updated from "0.0".
            txtBaseLoad.Text = "0.0"
            txtBaseLoad.Enabled = False
        End If
    End Sub

    Private Sub cmdCancel_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles SpcNavBar1.BackClicked
        ' ExitMeasure can cancel the back move. In that case the position is not saved and no page
        ' changes.
        If Not ExitMeasure(Me) Then Exit Sub
        SavePosition(Me, False)
        GotoPrevPage(Me)

        ' After going back, the measure data form is reopened for this measure only at the
        ' preliminary and application levels. The 1-year and install levels do nothing more.
        Select Case iSubmitLevel
            Case SubmittalLevel.SUBMIT_1YEAR

            Case SubmittalLevel.SUBMIT_PRELIM
                frmMeasureData1.DefInstance.DoFormDisplayID(iCurMeasureID)

            Case SubmittalLevel.SUBMIT_APP
                frmMeasureData1.DefInstance.DoFormDisplayID(iCurMeasureID)

            Case SubmittalLevel.SUBMIT_INSTALL

        End Select
    End Sub

    Private Sub cmdHelp_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles SpcNavBar1.HelpClicked
        HandleHelpButton(Me, "")
    End Sub

    Private Sub cmdMainPage_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles SpcNavBar1.HomeClicked
        SaveData()
        SavePosition(Me, False)
        GotoMainPage(Me)
    End Sub

    Private Sub cmdNextPage_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles SpcNavBar1.NextClicked
        ' Nothing is saved and the page does not change unless CheckRequired passes.
        If Not CheckRequired(Me) Then Exit Sub

        SaveData()
        SavePosition(Me, False)

        'Save and hide the General Measure form
        frmGeneral2.DefInstance.Show()
        ' This form is pushed and hidden before frmGeneral2 loads, so the back button on the next
        ' sheet can return here.
        PushForm(Me)
        Me.Visible = False
        frmGeneral2.DefInstance.DoFormDisplay(iCurProjID, iCurSponID, iCurSiteID, iCurMeasureID)
    End Sub

    Private Sub cmdOK_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles SpcNavBar1.FinishClicked

    End Sub

    Private Sub cmdSave_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles SpcNavBar1.SaveClicked
        SaveData()
        ' After the working database is copied, LoadData reloads CurInfo so the controls show what
        ' was stored.
        CopyFromWorkingDB(Nothing)
        LoadData()
    End Sub

    ''' <summary>
    ''' Although the IDs are passed ByRef, they are only read.
    ''' </summary>
    Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short)
        SpcNavBar1.FinishEnabled = False

        ' bModifiedInit stays True while LoadData fills the controls, which fires the change
        ' handlers and sets bModified.
        bModifiedInit = True
        iCurProjID = iProjID
        iCurSponID = iSponID
        iCurSiteID = iSiteID
        iCurMeasureID = iMeasID
        Dim nNumSheets As Short
        Dim nMeasureType As Integer

        nMeasureType = MeasureType.TYPE_GENERAL
        ' The sheet count is always taken for the General measure type under the measured-savings method.
        nNumSheets = SheetsPerMeasure(nMeasureType, CalcMethod.METHOD_MEASURED_SAVINGS)


        ' The measure ID is mapped to its type ID and concatenated into the query. If no row
        ' matches, the header shows the method name without a type name.
        Dim RS As Recordset = WorkingDatabase.Execute("SELECT Name FROM MeasureType WHERE ID = " & LookupMeasureType(iMeasID))
        If RS.EOF Then
            SetFormHeader(Me, CalcMethodID2Name(CalcMethod.METHOD_GENERAL), "Sheet 1 of " & nNumSheets)
        Else
            SetFormHeader(Me, CalcMethodID2Name(CalcMethod.METHOD_GENERAL) & " - " & RS.Fields("Name").Value, "Sheet 1 of " & nNumSheets)
        End If
        RS.Close()

        LoadData()

        bModifiedInit = False

        Me.Visible = True
        Me.Refresh()
        ' In step mode, an Ok from ProcessStepByStep moves straight on to the next sheet.
        If iEntryMode = DataEntryMode.MODE_STEP Then
            If ProcessStepByStep(Me) = MsgBoxResult.Ok Then
                cmdNextPage_Click(Me, New System.EventArgs())
            End If
        End If
    End Sub

    Private Sub frmGeneral1_Activated(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Activated
        PositionForm(Me, False)
    End Sub

    Private Sub Form_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        SavePosition(Me, False)
    End Sub

    Private Sub frmGeneral1_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        SetFormColors(Me)
        PositionForm(Me, False)
        SetToolTips(Me)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Returning before MyBase.WndProc swallows the close when HandleQueryUnload refuses it.
        If m.Msg = WM_SYSCOMMAND And m.WParam.ToInt32 = SC_CLOSE Then
            If Not HandleQueryUnload(Me) Then Exit Sub
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub LoadData()
        LoadGenMeasure(iCurMeasureID, CurInfo)
        txtProcessDescription.Text = CurInfo.ProcessDescription

        cmbLoadType.SelectedIndex = CurInfo.LoadType
        txtMeasureType.Text = EndUseTypeIDToStr(CurInfo.EndUseId)

        txtISPBaseLoadDesc.Text = CurInfo.ISPBaseLoadDescription
        txtISPBaseLoad.Text = VB6.Format(CurInfo.ISPBaseLoadValue, "0.0")
        txtISPBaseUsage.Text = VB6.Format(CurInfo.ISPBaseUsage, "0.0")
        txtBaseLoadDescription.Text = CurInfo.BaseLoadDescription
        txtBaseLoad.Text = VB6.Format(CurInfo.BaseLoadValue, "0.0")
        txtBaseHourDescription.Text = CurInfo.BaseHourDescription
        txtBaseHour.Text = VB6.Format(CurInfo.BaseHourValue, "0.0")

    End Sub

    Private Sub SaveData()
        ' CurInfo is saved with 1 as the third argument. The missing-data flag is then set per
        ' form name and measure.
        SaveGenMeasure(iCurMeasureID, CurInfo, 1)

        If GetMissingFields(Me) <> "" Then
            SetMissingData(Me.Name, iCurMeasureID, FormType.FORM_MEASURE, True)
        Else
            SetMissingData(Me.Name, iCurMeasureID, FormType.FORM_MEASURE, False)
        End If
    End Sub

    Private Sub txtBaseHour_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtBaseHour.TextChanged
        bModified = True
        ' For empty text, or text rejected by SafeMaxDateTime, BaseHourValue keeps its old value.
        ' A rejected value also sends focus back to the box.
        If Not txtBaseHour.Text = "" Then
            If SafeMaxDateTime(DateTimeType.DATETIME_HOUR, txtBaseHour.Text) Then
                CurInfo.BaseHourValue = SafeCDbl((txtBaseHour.Text))
            Else
                txtBaseHour.Focus()
            End If
        End If
    End Sub

    'Must be a valid number
    Private Sub txtBaseHour_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBaseHour.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The extra parentheses pass the text as a copy. Only KeyAscii can come back changed, and
        ' zero means the key is rejected.
        TBDoubleOnly((Me.txtBaseHour.Text), KeyAscii)
        If KeyAscii = 0 Then
            ' Handled stops the rejected character from reaching the text box.
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtBaseHourDescription_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtBaseHourDescription.TextChanged
        bModified = True
        CurInfo.BaseHourDescription = txtBaseHourDescription.Text
    End Sub

    Private Sub txtBaseLoad_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtBaseLoad.TextChanged
        bModified = True
        ' Unlike the base hour, the load value is converted with no range check and no empty-text
        ' guard.
        CurInfo.BaseLoadValue = SafeCDbl((txtBaseLoad.Text))
    End Sub

    'Must be a valid number
    Private Sub txtBaseLoad_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBaseLoad.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The key filter works the same way as for the base hour, with the text copy and a zero
        ' KeyAscii blocking the key.
        TBDoubleOnly((Me.txtBaseLoad.Text), KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtBaseLoadDescription_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtBaseLoadDescription.TextChanged
        bModified = True
        CurInfo.BaseLoadDescription = txtBaseLoadDescription.Text
    End Sub

    Private Sub txtProcessDescription_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtProcessDescription.TextChanged
        bModified = True
        CurInfo.ProcessDescription = txtProcessDescription.Text
    End Sub

    Private Sub txtISPBaseLoadDesc_TextChanged(sender As Object, e As System.EventArgs) Handles txtISPBaseLoadDesc.TextChanged
        bModified = True
        CurInfo.ISPBaseLoadDescription = txtISPBaseLoadDesc.Text
    End Sub

    Private Sub txtISPBaseLoad_TextChanged(sender As Object, e As System.EventArgs) Handles txtISPBaseLoad.TextChanged
        bModified = True
        ' The ISP load and usage values are converted on every change, the same way as the base
        ' load.
        CurInfo.ISPBaseLoadValue = SafeCDbl((txtISPBaseLoad.Text))
    End Sub

    Private Sub txtISPBaseUsage_TextChanged(sender As Object, e As System.EventArgs) Handles txtISPBaseUsage.TextChanged
        bModified = True
        CurInfo.ISPBaseUsage = SafeCDbl((txtISPBaseUsage.Text))
    End Sub
End Class
