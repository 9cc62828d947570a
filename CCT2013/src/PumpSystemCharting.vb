' Shows a pump-system chart form that copies a chart already built on a pump or site object into
' its own chart control. Each of the two public entry methods first runs the shared display setup,
' which stores the project, sponsor, site and measure IDs and fills the site and measure labels.
' It then replaces the header and loads the serialized chart. The Next button saves the form
' position and returns to the previous page.
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports SPCControls


Public Class PumpSystemCharting

    Private iCurProjID As Short
    Private iCurSponID As Short
    Private iCurSiteID As Short
    Private iCurMeasureID As Short


    Public Sub DoFormDisplay(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, ByRef iMeasID As Short)
        SpcNavBar1.FinishEnabled = False

        bModifiedInit = True
        iCurProjID = iProjID
        iCurSponID = iSponID
        iCurSiteID = iSiteID
        iCurMeasureID = iMeasID
        SetFormHeader(Me, MeasureTypeIDToStr(MeasureType.TYPE_PUMPING_SYSTEM), "Sheet 1B")

        lblSiteName.Text = LookupStringField("Name", "Site", "ID=" & iCurSiteID, "", Nothing)
        lblMeasureName.Text = LookupStringField("Name", "Measure", "ID=" & iCurMeasureID, "", Nothing)

        Me.Visible = True
        bModifiedInit = False

        ' In step-by-step entry mode, an Ok answer leaves at once through the Next handler, so the
        ' form goes back a page during setup.
        If iEntryMode = DataEntryMode.MODE_STEP Then
            If ProcessStepByStep(Me) = MsgBoxResult.Ok Then
                cmdNextPage_Click(Me, New System.EventArgs())
            End If
        End If
    End Sub

    Public Sub DoFormDisplayUDPumpCurve(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, _
                                        ByRef iMeasID As Short, ByRef PumpInfo As PumpSystem)
        ' The shared setup, including its step-mode check, runs before the header change and chart
        ' load, so the Next handler may already have fired by then.
        DoFormDisplay(iProjID, iSponID, iSiteID, iMeasID)

        SetFormHeader(Me, MeasureTypeIDToStr(MeasureType.TYPE_PUMPING_SYSTEM), "Pump Curve Chart")
        Me.lblHeader.Text = "Pump Curve Chart"

        Call LoadDataUDPumpCurve(PumpInfo)

    End Sub

    Public Sub DoFormDisplayVarSuctionLift(ByRef iProjID As Short, ByRef iSponID As Short, ByRef iSiteID As Short, _
                                           ByRef iMeasID As Short, ByRef SiteInfo As PumpSystemSite)
        DoFormDisplay(iProjID, iSponID, iSiteID, iMeasID)

        SetFormHeader(Me, MeasureTypeIDToStr(MeasureType.TYPE_PUMPING_SYSTEM), "System Curve")
        Me.lblHeader.Text = "System Curve"

        Call LoadDataVarSuctionLift(SiteInfo)

    End Sub

    Private Sub Charting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormColors(Me)
        PositionForm(Me, False)
        Me.Text = "CCT2013 Chart"
        Me.Icon = frmStartScreen.DefInstance.Icon

        SetToolTips(Me)
    End Sub

    ''' <summary>
    ''' Keeps the chart inside equal margins after scaling; with a client width of 800 and chrt.Left
    ''' of 10, the width becomes 780, and the height stops twice chrt.Top above the nav bar.
    ''' </summary>
    Protected Overrides Sub ScaleCore(ByVal x As Single, ByVal y As Single)
        MyBase.ScaleCore(x, y)
        chrt.Width = ClientSize.Width - (2 * chrt.Left)
        chrt.Height = SpcNavBar1.Top - (2 * chrt.Top)
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if wired up elsewhere; it stretches the chart to the
    ''' full client width and down to the nav bar.
    ''' </summary>
    Private Sub fraFooter1_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs)
        chrt.Width = Me.ClientRectangle.Width
        chrt.Height = SpcNavBar1.Top
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpcNavBar1.HelpClicked
        Call HandleHelpButton(Me, "")
    End Sub

    Private Sub cmdNextPage_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles SpcNavBar1.NextClicked
        SavePosition(Me, False)
        GotoPrevPage(Me)
    End Sub

    Private Sub LoadDataUDPumpCurve(ByVal PumpInfo As PumpSystem)
        Dim stream As MemoryStream
        stream = PumpInfo.PSChrt.SaveAsSerializedObject
        ' The stream is rewound so the serializer reads from its start, and Reset clears the
        ' earlier chart settings so that only the loaded ones apply.
        stream.Seek(0, SeekOrigin.Begin)

        chrt.Serializer.Reset()
        chrt.Serializer.Load(stream)
        stream.Dispose()

    End Sub
    Private Sub LoadDataVarSuctionLift(ByVal SiteInfo As PumpSystemSite)
        Dim stream As MemoryStream
        stream = SiteInfo.PSChrt.SaveAsSerializedObject
        ' Loads the site's system-curve chart in the same way as the pump-curve loader.
        stream.Seek(0, SeekOrigin.Begin)

        chrt.Serializer.Reset()
        chrt.Serializer.Load(stream)
        stream.Dispose()

    End Sub

End Class
