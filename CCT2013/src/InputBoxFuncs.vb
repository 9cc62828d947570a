Option Strict Off
Option Explicit On

''' <summary>
''' Step-by-step entry: the program asks for each value in turn.
''' </summary>
Public Module InputBoxFuncs

    ''' <summary>
    ''' Asks for each blank required field of the sheet in turn. Gives vbOK when all were
    ''' answered, vbCancel when the user gave up (an empty answer).
    ''' </summary>
    Public Function ProcessStepByStep(ByVal frm As Form) As MsgBoxResult
        Dim sAnswer As String
        For Each ctl As Control In Utils.GetBlankFields(frm)
            sAnswer = InputBox("Enter " & Utils.FieldName(ctl) & ":", frm.Text)
            If sAnswer = "" Then Return MsgBoxResult.Cancel
            ctl.Text = sAnswer
        Next
        Return MsgBoxResult.Ok
    End Function

End Module
