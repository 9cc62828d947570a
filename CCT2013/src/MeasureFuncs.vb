Option Strict Off
Option Explicit On

Imports System.ComponentModel

''' <summary>
''' Names of measure data, and the way from a measure's input sheets to its results.
''' </summary>
Public Module MeasureFuncs

    ''' <summary>
    ''' How many input sheets a measure of the type has under the method.
    ''' </summary>
    Public Function SheetsPerMeasure(ByVal eMeasType As GlobalVars.MeasureType, ByVal eMethod As GlobalVars.CalcMethod) As Short
        If eMeasType = GlobalVars.MeasureType.TYPE_GENERAL Then Return 2
        Return 1
    End Function

    Public Function CalcMethodID2Name(ByVal eMethod As GlobalVars.CalcMethod) As String
        Select Case eMethod
            Case GlobalVars.CalcMethod.METHOD_CALC_SAVINGS
                Return "Calculated Savings"
            Case GlobalVars.CalcMethod.METHOD_MEASURED_SAVINGS
                Return "Measured Savings"
            Case GlobalVars.CalcMethod.METHOD_GENERAL
                Return "General Formula"
            Case GlobalVars.CalcMethod.METHOD_PRESCRIBED
                Return "Prescribed"
        End Select
        Return ""
    End Function

    Public Function EndUseTypeIDToStr(ByVal eEndUse As GlobalVars.EndUseType) As String
        Dim sNames() As String = {"Unknown", "Lighting", "HVAC", "Gas", "Other", "Peak Lighting", "HVAC II", _
            "Market Transformation - Electric", "Market Transformation - Gas", "Gas - New Construction", _
            "Lighting - New Construction", "Non-Lighting - New Construction"}
        If eEndUse < 0 OrElse eEndUse >= sNames.Length Then Return ""
        Return sNames(eEndUse)
    End Function

    ''' <summary>
    ''' A bonus category's description; a number with none shows as itself.
    ''' </summary>
    Public Function MeasureBonusCategoryIDToStr(ByVal iCategory As Integer) As String
        Return TypeDescriptor.GetConverter(GetType(GlobalVars.BonusCategoryTypes)).ConvertToString(CType(iCategory, GlobalVars.BonusCategoryTypes))
    End Function

    ''' <summary>
    ''' A bonus category by its description; 0 for text that is none.
    ''' </summary>
    Public Function MeasureBonusCategoryStrToID(ByVal sCategory As String) As Integer
        Return TypeDescriptor.GetConverter(GetType(GlobalVars.BonusCategoryTypes)).ConvertFromString(sCategory)
    End Function

    ''' <summary>
    ''' Leaves a measure's last input sheet for the useful-life sheet, or, with bFinal, the
    ''' useful-life sheet for the measure's savings.
    ''' </summary>
    Public Sub EndMeasure(ByVal frm As Form, ByVal iMeasID As Short, ByVal bFinal As Boolean)
        Dim iProjID As Short = DatabaseFuncs.MeasureID2ProjectID(iMeasID)
        Dim iSponID As Short = DatabaseFuncs.ProjectID2SponsorID(iProjID)
        Dim iSiteID As Short = Utils.SafeCInt(DatabaseFuncs.QueryValue("SELECT SiteID FROM Measure WHERE ID = ?", 0, iMeasID))

        FormStack.PushForm(frm)
        frm.Visible = False
        If bFinal Then
            MeasureSavings.DefInstance.DoFormDisplay(iProjID, iSponID, iSiteID, iMeasID, 0)
        Else
            MeasureBaseline.DefInstance.DoFormDisplay(iProjID, iSponID, iSiteID, iMeasID)
        End If
    End Sub

    ''' <summary>
    ''' Ends work on a calculator measure and returns to the main page.
    ''' </summary>
    Public Sub EndAppCalc(ByVal frm As Form)
        GlobalVars.iAppState = GlobalVars.ApplicationState.APP_NEW
        FormStack.GotoMainPage(frm)
    End Sub

    ''' <summary>
    ''' Tells what the measure's savings approach asks of the applicant.
    ''' </summary>
    Public Sub DoApproachMsg(ByVal eApproach As GlobalVars.Approach)
        Select Case eApproach
            Case GlobalVars.Approach.APPROACH_CALCULATED
                MsgBox("This measure's savings are calculated: submit the calculation inputs with the application.", MsgBoxStyle.Information, GlobalVars.DEFAULT_FORM_CAPTION)
            Case GlobalVars.Approach.APPROACH_MEASURED
                MsgBox("This measure's savings are measured: a measurement plan is required before installation.", MsgBoxStyle.Information, GlobalVars.DEFAULT_FORM_CAPTION)
        End Select
    End Sub

End Module
