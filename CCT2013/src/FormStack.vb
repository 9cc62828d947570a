Option Strict Off
Option Explicit On

''' <summary>
''' The way back through the sheets: each sheet left forward is kept, in order, so Back returns
''' to it; the main page ends the trail.
''' </summary>
Public Module FormStack

    Private ReadOnly m_Forms As New Stack(Of Form)

    Public Sub PushForm(ByVal frm As Form)
        m_Forms.Push(frm)
    End Sub

    ''' <summary>Hides the sheet and shows the one it was reached from.</summary>
    Public Sub GotoPrevPage(ByVal frm As Form)
        frm.Visible = False
        If m_Forms.Count = 0 Then
            frmStartScreen.DefInstance.Show()
        Else
            m_Forms.Pop().Show()
        End If
    End Sub

    ''' <summary>
    ''' Hides the sheet, forgets the trail and shows the main page; then every other open sheet is
    ''' closed, so that the next measure opens on new ones. The closing waits for the current
    ''' message to end, since a sheet left by its close box is still inside its own WndProc here.
    ''' </summary>
    Public Sub GotoMainPage(ByVal frm As Form)
        frm.Visible = False
        m_Forms.Clear()
        frmStartScreen.DefInstance.Show()
        frmStartScreen.DefInstance.BeginInvoke(New MethodInvoker(AddressOf CloseSheets))
    End Sub

    Private Sub CloseSheets()
        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            If Application.OpenForms(i) IsNot frmStartScreen.DefInstance Then Application.OpenForms(i).Close()
        Next
    End Sub

    ''' <summary>
    ''' Hides the sheet and goes back along the trail to the sheet of that name, which the caller
    ''' then displays; the main page when the trail has none.
    ''' </summary>
    Public Sub GotoNamedPage(ByVal frm As Form, ByVal sName As String)
        frm.Visible = False
        Do While m_Forms.Count > 0
            If m_Forms.Pop().Name = sName Then Exit Sub
        Loop
        frmStartScreen.DefInstance.Show()
    End Sub

    ''' <summary>
    ''' Asks before leaving a measure's sheets with changes that were not saved; True to leave.
    ''' </summary>
    Public Function ExitMeasure(ByVal frm As Form) As Boolean
        If Not GlobalVars.bModified Then Return True
        Return MsgBox("The changes on this sheet have not been saved. Leave it anyway?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, GlobalVars.DEFAULT_FORM_CAPTION) = MsgBoxResult.Yes
    End Function

    ''' <summary>
    ''' Makes every sheet's tips behave alike: shown after half a second, for ten seconds.
    ''' </summary>
    Public Sub SetToolTips(ByVal frm As Form)
        Dim Field As Reflection.FieldInfo = frm.GetType().GetField("ToolTip1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
        If Field Is Nothing Then Exit Sub
        Dim Tips As ToolTip = Field.GetValue(frm)
        Tips.InitialDelay = 500
        Tips.AutoPopDelay = 10000
    End Sub

End Module
