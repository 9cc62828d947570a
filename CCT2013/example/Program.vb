' Does the simulation wizard's part, and no more: it makes a project and shows the building
' specifications step for the Engage measure ID on its command line, then the seasons step.
' Usage: EngageStepsExample.exe <Engage measure ID> [<working database file>]
' Without a database file it uses a new one made from the program's schema.
Module Program
    Sub Main(ByVal Args() As String)
        If Args.Length = 0 Then
            MsgBox("Usage: EngageStepsExample.exe <Engage measure ID> [<working database file>]", MsgBoxStyle.Information, "EngageStepsExample")
            Return
        End If
        Dim sFile As String = If(Args.Length > 1, Args(Args.Length - 1), IO.Path.GetTempFileName())
        CCT2013.GlobalVars.WorkingDatabase = New ADODB.Connection
        CCT2013.GlobalVars.WorkingDatabase.Open("Data Source=" & sFile)
        If Args.Length < 2 Then
            CCT2013.GlobalVars.WorkingDatabase.Execute(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DB", "blank2013.sql")))
        End If

        Dim Project As New EngageAPI.BuildingProject
        Dim Wizard As New Form With {.Text = "Building Specifications", .Width = 500, .Height = 260}
        Dim Specifications As New CCT2013.SPCBuildingSpecifications(Project, CInt(Args(0))) With {.Dock = DockStyle.Fill}
        Dim NextStep As New Button With {.Text = "Next >", .Dock = DockStyle.Bottom}
        AddHandler NextStep.Click, Sub()
                                       Wizard.Controls.Remove(Specifications)
                                       Wizard.Controls.Remove(NextStep)
                                       Wizard.Controls.Add(New CCT2013.SPCBuildingSeasons(Project, Nothing) With {.Dock = DockStyle.Fill})
                                       Wizard.Text = "Building Seasons"
                                   End Sub
        Wizard.Controls.Add(Specifications)
        Wizard.Controls.Add(NextStep)
        Application.Run(Wizard)
        CCT2013.GlobalVars.WorkingDatabase.Close()
        If Args.Length < 2 Then
            IO.File.Delete(sFile)
        End If
    End Sub
End Module
