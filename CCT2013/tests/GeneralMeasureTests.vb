Imports System.Windows.Forms

''' <summary>
''' Drives General measures from the main page through their sheets to the savings page, and checks
''' what each step stores in the working and final databases.
''' </summary>
Public Class GeneralMeasureTests

    ''' <summary>A General measure added on the main page, its name set on the measure page.</summary>
    Private Function AddGeneralMeasure(ByVal sName As String) As Short
        ' Resets and starts the test documents, so each test that calls this begins from the same
        ' state; a second measure added later in the same test gets no such reset.
        TestDocs.Fresh()
        TestDocs.Start()
        Dim Main As frmStartScreen = frmStartScreen.DefInstance
        Main.Show()
        ' With General selected, cmdAddMeasure_Click stores the general calculation method and
        ' opens the new measure, and OpenMeasure sets iCurCalcMeasure to its ID, which is what
        ' this function returns.
        Main.cmbMeasureType.SelectedValue = CInt(MeasureType.TYPE_GENERAL)
        Main.cmdAddMeasure.PerformClick()
        ' The name goes only into the measure page's text box; it reaches the Measure table when
        ' the page is left with Next, and the final database only on Save.
        frmMeasureData1.DefInstance.txtMeasureName.Text = sName
        Return iCurCalcMeasure
    End Function

    ''' <summary>
    ''' Load and hours are parameters so that a test can leave the hours blank and see the sheet
    ''' refuse it.
    ''' </summary>
    Private Sub FillSheet1(ByVal S1 As frmGeneral1, ByVal sLoad As String, ByVal sHours As String)
        S1.txtProcessDescription.Text = "Air compressor"
        S1.txtISPBaseLoadDesc.Text = "Code compressor"
        S1.txtISPBaseLoad.Text = "40"
        S1.txtISPBaseUsage.Text = "160000"
        S1.txtBaseLoadDescription.Text = "Metered"
        S1.txtBaseLoad.Text = sLoad
        S1.txtBaseHourDescription.Text = "Two shifts"
        S1.txtBaseHour.Text = sHours
    End Sub

    ''' <summary>
    ''' Proposed 30 kW for 4000 h; the second rate entry is the one the expected payment in the
    ''' first test rests on.
    ''' </summary>
    Private Sub FillSheet2(ByVal S2 As frmGeneral2)
        S2.txtPropLoadDescription.Text = "VSD compressor"
        S2.txtPropLoad.Text = "30"
        S2.txtPropHourDescription.Text = "Same"
        S2.txtPropHour.Text = "4000"
        S2.cmbIncentiveRate.SelectedIndex = 1
    End Sub

    <Fact>
    Public Sub GeneralMeasureGoesFromMainPageThroughItsSheetsToItsSavings()
        Dim iMeasID As Short = AddGeneralMeasure("Compressor")
        ' OpenMeasure set the calculation state and the project year, which the test expects to be
        ' 2013.
        Assert.Equal(ApplicationState.APP_CALC, iAppState)
        Assert.Equal(CShort(2013), iProjectYear)
        Click(frmMeasureData1.DefInstance, "Next")
        ' Leaving the measure page with Next saves the name typed before it.
        Assert.Equal("Compressor", Value("SELECT Name FROM Measure WHERE ID = ?", iMeasID))

        FillSheet1(frmGeneral1.DefInstance, "50", "4000")
        Click(frmGeneral1.DefInstance, "Next")
        Dim S2 As frmGeneral2 = frmGeneral2.DefInstance
        Assert.True(S2.Visible)
        FillSheet2(S2)
        Click(S2, "Next")

        Dim Life As MeasureBaseline = MeasureBaseline.DefInstance
        Assert.True(Life.Visible)
        ' A defined useful life of 15 years, checked at the end against MeasureBaseline.
        Life.ckDefineEUL.Checked = True
        Life.txtDefEUL.Text = "15"
        Life.txtNotes.Text = "Vendor data"
        Click(Life, "Next")

        ' 50 kW and 30 kW for 4000 h: 200,000 and 120,000 kWh; 0.09 $/kWh on 80,000 kWh saved.
        Dim Sav As MeasureSavings = MeasureSavings.DefInstance
        Assert.True(Sav.Visible)
        Assert.Equal("200,000", Sav.lblBaseKWh.Text)
        Assert.Equal("120,000", Sav.lblPropKWh.Text)
        Assert.Equal("80,000", Sav.lblSaveKWh.Text)
        ' The expected label is formatted with the machine's current culture, as the form's own
        ' text is, so the check does not rely on a fixed currency string.
        Assert.Equal(String.Format("{0:C2}", 7200.0), Sav.lblIncentive.Text)
        Assert.Equal(7200.0, Value("SELECT Incentive FROM Measure WHERE ID = ?", iMeasID))
        Assert.Equal(15, Value("SELECT EffectiveLife FROM MeasureBaseline WHERE ID = ?", iMeasID))

        ' Finish brings the main page back; its VisibleChanged handler reloads the list, so the
        ' new name shows, and the state returns to APP_NEW.
        Click(Sav, "Finish")
        Assert.True(frmStartScreen.DefInstance.Visible)
        Assert.Equal(ApplicationState.APP_NEW, iAppState)
        Assert.Equal("Compressor", frmStartScreen.DefInstance.lvwMeasures.Items(0).Text)
    End Sub

    ''' <summary>
    ''' Leaving a measure for the main page closes its sheets: the next measure's useful-life sheet
    ''' starts empty, and a Lighting measure's savings sheet after a General one shows its second
    ''' baseline and savings rows, which the General measure's sheet hid.
    ''' </summary>
    <Fact>
    Public Sub EachMeasureOpensOnFreshSheets()
        AddGeneralMeasure("First")
        Click(frmMeasureData1.DefInstance, "Next")
        FillSheet1(frmGeneral1.DefInstance, "50", "4000")
        Click(frmGeneral1.DefInstance, "Next")
        FillSheet2(frmGeneral2.DefInstance)
        Click(frmGeneral2.DefInstance, "Next")
        MeasureBaseline.DefInstance.ckDefineEUL.Checked = True
        MeasureBaseline.DefInstance.txtDefEUL.Text = "15"
        MeasureBaseline.DefInstance.txtNotes.Text = "Vendor data"
        Click(MeasureBaseline.DefInstance, "Next")
        ' A General measure's savings sheet hides its second kWh rows.
        Assert.False(MeasureSavings.DefInstance.lblBaseKWh2.Visible)
        Click(MeasureSavings.DefInstance, "Finish")

        Dim Main As frmStartScreen = frmStartScreen.DefInstance
        ' No type is chosen here: the combo on the reused main page still holds General from
        ' AddGeneralMeasure.
        Main.cmdAddMeasure.PerformClick()
        Click(frmMeasureData1.DefInstance, "Next")
        FillSheet1(frmGeneral1.DefInstance, "50", "4000")
        Click(frmGeneral1.DefInstance, "Next")
        FillSheet2(frmGeneral2.DefInstance)
        Click(frmGeneral2.DefInstance, "Next")
        Assert.True(MeasureBaseline.DefInstance.Visible)
        ' The useful-life sheet starts empty: nothing typed for the first measure carries over.
        Assert.False(MeasureBaseline.DefInstance.ckDefineEUL.Checked)
        Assert.Equal("", MeasureBaseline.DefInstance.txtDefEUL.Text)
        Assert.Equal("", MeasureBaseline.DefInstance.txtNotes.Text)
        ' Home leaves the measure for the main page without reaching its savings.
        Click(MeasureBaseline.DefInstance, "Home")

        ' The Lighting measure is written straight to the tables, with one detail line, as another
        ' program would add it.
        DatabaseFuncs.RunSQL("INSERT INTO Measure (Name, MeasureTypeID, CalcMethodID, ProgramTypeID) VALUES ('Lamps', ?, ?, 1)", MeasureType.TYPE_LIGHTING, CalcMethod.METHOD_MEASURED_SAVINGS)
        Dim iLighting As Short = Value("SELECT MAX(ID) FROM Measure")
        DatabaseFuncs.RunSQL("INSERT INTO ProjectMeasure (ProjectID, MeasureID) VALUES (0, ?)", iLighting)
        DatabaseFuncs.RunSQL("INSERT INTO LightingDetail (ID, LineItem, MeasureType, NumFixturesE, WattsPerFixE, OpHoursE, NumFixturesP, WattsPerFixP, OpHoursP, LampTypeIDP) VALUES (?, 1, 1, 10, 100, 3000, 10, 60, 3000, 1)", iLighting)
        ' Hiding and then showing toggles Visible, so LoadMeasureList runs and picks up the
        ' inserted row; the list is ordered by ID, so the Lighting measure, which has the highest
        ' ID, is last.
        Main.Hide()
        Main.Show()
        Main.lvwMeasures.Items(Main.lvwMeasures.Items.Count - 1).Selected = True
        Main.cmdOpenMeasure.PerformClick()
        ' For Lighting, Next on the measure page leads straight to the savings sheet.
        Click(frmMeasureData1.DefInstance, "Next")
        Assert.True(MeasureSavings.DefInstance.lblBaseKWh2.Visible)
        Assert.True(MeasureSavings.DefInstance.lblSaveKWh2.Visible)
    End Sub

    <Fact>
    Public Sub BackFromFirstSheetReturnsToMeasurePageAndSaveFillsUserDatabase()
        Dim iMeasID As Short = AddGeneralMeasure("Boiler tune-up")
        Click(frmMeasureData1.DefInstance, "Next")
        Click(frmGeneral1.DefInstance, "Back")
        Assert.True(frmMeasureData1.DefInstance.Visible)
        Assert.False(frmGeneral1.DefInstance.Visible)

        ' Until Save, the final database holds no name for the measure.
        Assert.Equal("", DatabaseFuncs.LookupStringField("Name", "Measure", "ID=" & iMeasID, "", FinalDatabase))
        Click(frmMeasureData1.DefInstance, "Save")
        Assert.Equal("Boiler tune-up", DatabaseFuncs.LookupStringField("Name", "Measure", "ID=" & iMeasID, "", FinalDatabase))
        ' Save also copies the measure's link to project 0 into the final database.
        Assert.Equal(CInt(iMeasID), DatabaseFuncs.LookupIntegerField("MeasureID", "ProjectMeasure", "ProjectID=0", 0, FinalDatabase))
    End Sub

    ''' <summary>
    ''' The close box as Mono drives it: the sheet's system command, then its close. No keeps the
    ''' sheet; Yes afterwards leaves it for the main page.
    ''' </summary>
    <Fact>
    Public Sub CloseBoxKeepsTheSheetOnNoAndLeavesItOnYes()
        AddGeneralMeasure("Chiller")
        Click(frmMeasureData1.DefInstance, "Next")
        Dim S1 As frmGeneral1 = frmGeneral1.DefInstance
        Dim CloseBox As Action = Sub()
                                     ' Sends WM_SYSCOMMAND (&H112) with SC_CLOSE (&HF060) through
                                     ' the protected Form.WndProc by reflection, then closes the
                                     ' sheet, as the close box does.
                                     GetType(Form).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(S1, New Object() {Message.Create(S1.Handle, &H112, New IntPtr(&HF060), IntPtr.Zero)})
                                     S1.Close()
                                 End Sub
        ' Answering returns the message texts shown while the action runs; exactly one prompt is
        ' expected, and No leaves the sheet open.
        Assert.Single(Answering(DialogResult.No, CloseBox))
        Assert.True(S1.Visible)

        ' Lets pending window messages be processed before the second attempt and before the
        ' checks.
        Application.DoEvents()
        Answering(DialogResult.Yes, CloseBox)
        Application.DoEvents()
        Assert.True(S1.IsDisposed)
        Assert.True(frmStartScreen.DefInstance.Visible)
    End Sub

    <Fact>
    Public Sub BlankRequiredFieldIsRefused()
        AddGeneralMeasure("Pumps")
        Click(frmMeasureData1.DefInstance, "Next")
        ' Blank base hours with everything else filled.
        FillSheet1(frmGeneral1.DefInstance, "50", "")
        ' Next on the first sheet must show a single message naming the blank field and must not
        ' move on.
        Dim Messages As List(Of String) = Answering(DialogResult.OK, Sub() Click(frmGeneral1.DefInstance, "Next"))
        Assert.Contains("Base Hour", Assert.Single(Messages))
        Assert.True(frmGeneral1.DefInstance.Visible)
        Assert.False(frmGeneral2.DefInstance.Visible)
    End Sub

    ''' <summary>Usage is load times hours; the payment basis is the rate times the usage saved.</summary>
    <Theory>
    <InlineData(0, 0, 200000.0, 0.0)>
    <InlineData(0, 1, 0.0, 0.0)>
    <InlineData(1, 0, 0.0, 200000.0)>
    Public Sub GeneralSavingsByLoadUnitsAndType(ByVal iUnits As Integer, ByVal iLoadType As Integer, ByVal dBaseKWh As Double, ByVal dBaseTherm As Double)
        Dim iMeasID As Short = AddGeneralMeasure("Load")
        ' The sheet values go straight into GeneralMeasure; RecalcSavings then reads them by
        ' measure ID. Usage is 50 × 4000 = 200,000, stored as kWh with units 0 and load type 0, as
        ' therms with units 1, and as neither with units 0 and load type 1.
        DatabaseFuncs.RunSQL("INSERT INTO GeneralMeasure (ID, LoadUnits, LoadType, BaseLoad, BaseHour, PropLoad, PropHour, IncentiveRate) VALUES (?, ?, ?, 50, 4000, 30, 4000, 0.05)", iMeasID, iUnits, iLoadType)
        Dim Calc As New MeasureSavingsCalc
        Calc.RecalcSavings(0, 0, 0, iMeasID, False)
        Assert.Equal(dBaseKWh, Value("SELECT BaselineKWh FROM Measure WHERE ID = ?", iMeasID))
        Assert.Equal(dBaseTherm, Value("SELECT BaselineTherm FROM Measure WHERE ID = ?", iMeasID))
        ' The proposed hours are stored from PropHour in every row.
        Assert.Equal(4000.0, Value("SELECT ProposedHours FROM Measure WHERE ID = ?", iMeasID))
        ' 0.05 × (200,000 − 120,000) whatever the units and load type.
        Assert.Equal(4000.0, Value("SELECT Incentive FROM Measure WHERE ID = ?", iMeasID))
    End Sub

    <Fact>
    Public Sub IncentiveRateWithAndWithoutAdder()
        Dim iMeasID As Short = AddGeneralMeasure("Rate")
        ' Left unset here; the call fills it, as the check on Other shows.
        Dim iEndUse As Short
        ' The General type's end use is Other: 0.09 $/kWh, 0.03 adder, under the default program.
        Assert.Equal(0.09, GenMeasureFuncs.getGenMeasureIncentiveRate(iMeasID, iEndUse, False), 6)
        Assert.Equal(CShort(EndUseType.OTHER), iEndUse)
        ' With the adder asked for, 0.09 + 0.03 = 0.12.
        Assert.Equal(0.12, GenMeasureFuncs.getGenMeasureIncentiveRate(iMeasID, iEndUse, True), 6)
    End Sub

    ''' <summary>
    ''' For a type that may have a dual baseline the year of installation is required and must be
    ''' before this year, and the actual remaining life may not exceed the useful life.
    ''' </summary>
    <Fact>
    Public Sub UsefulLifeChecks()
        Dim iMeasID As Short = AddGeneralMeasure("Chiller")
        ' Switching the measure to HVAC makes it a type that may have a dual baseline, which shows
        ' the year field.
        DatabaseFuncs.RunSQL("UPDATE Measure SET MeasureTypeID = ? WHERE ID = ?", MeasureType.TYPE_HVAC, iMeasID)
        Dim Life As MeasureBaseline = MeasureBaseline.DefInstance
        Life.DoFormDisplay(0, 0, 0, iMeasID)
        Assert.True(Life.txtYear.Visible)
        Dim sThisYear As String = CStr(Now.Year)

        ' This year itself is refused with one message about the year of installation.
        Life.txtYear.Text = sThisYear
        Assert.Contains("Year of installation", Assert.Single(Answering(DialogResult.OK, Sub() Click(Life, "Next"))))
        Life.txtYear.Text = CStr(Now.Year - 5)
        Life.ckDefineEUL.Checked = True
        Life.txtDefEUL.Text = "10"
        Life.txtDefActualRUL.Text = "12"
        Life.txtNotes.Text = "Survey"
        ' A remaining life of 12 years against a useful life of 10 is refused, and the savings
        ' page does not open.
        Assert.Contains("less than or equal to 10", Assert.Single(Answering(DialogResult.OK, Sub() Click(Life, "Next"))))
        Assert.False(MeasureSavings.DefInstance.Visible)

        ' Five years is within the useful life, so Next goes on and stores it, marking the measure
        ' as having a dual baseline.
        Life.txtDefActualRUL.Text = "5"
        Click(Life, "Next")
        Assert.True(MeasureSavings.DefInstance.Visible)
        Assert.Equal(5, Value("SELECT RemainingLife FROM Measure WHERE ID = ?", iMeasID))
        Assert.Equal(True, Value("SELECT HasDualBaseline FROM Measure WHERE ID = ?", iMeasID))
    End Sub

    <Fact>
    Public Sub BonusCategoryConverterBothWays()
        Assert.Equal("Lighting", MeasureFuncs.MeasureBonusCategoryIDToStr(1))
        ' An ID with no name comes back as its digits.
        Assert.Equal("6", MeasureFuncs.MeasureBonusCategoryIDToStr(6))
        Assert.Equal(CInt(BonusCategoryTypes.ProcessPumping), MeasureFuncs.MeasureBonusCategoryStrToID("Process Pumping"))
        ' The list's placeholder text maps back to 0.
        Assert.Equal(0, MeasureFuncs.MeasureBonusCategoryStrToID("---- Select Bonus Category ----"))
    End Sub

End Class
