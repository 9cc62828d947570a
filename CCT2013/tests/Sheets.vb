Imports System.Windows.Forms

''' <summary>
''' Drives the program's sheets as a user does: the navigation bar's buttons, and answers to the
''' message boxes that come up meanwhile.
''' </summary>
Public Module Sheets

    ''' <summary>Clicks a button of the sheet's navigation bar ("Back", "Home", "Save", "Next", "Finish").</summary>
    Public Sub Click(ByVal frm As Form, ByVal sButton As String)
        CType(frm.Controls.Find("cmd" & sButton, True)(0), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Answers every message box that comes up while the action runs, and gives their texts.
    ''' </summary>
    Public Function Answering(ByVal eAnswer As DialogResult, ByVal Action As Action) As List(Of String)
        Dim Messages As New List(Of String)
        Dim Clock As New Timer With {.Interval = 50}
        AddHandler Clock.Tick, Sub()
                                   For Each Box As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
                                       If Box.GetType().Name = "MessageBoxForm" Then
                                           Messages.Add(CStr(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)))
                                           Box.DialogResult = eAnswer
                                       End If
                                   Next
                               End Sub
        Clock.Start()
        Try
            Action()
        Finally
            Clock.Stop()
        End Try
        Return Messages
    End Function

    Public Function Value(ByVal sSQL As String, ByVal ParamArray vValues() As Object) As Object
        Return DatabaseFuncs.QueryValue(sSQL, Nothing, vValues)
    End Function
End Module
