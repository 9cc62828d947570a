Public Class SPCBuildingSeasons

    ''' <summary>
    ''' Passes the project and appearance straight to the base control and adds no behaviour.
    ''' </summary>
    Sub New(ByRef Project As EngageAPI.BuildingProject, ByVal Appearance As EngageAPI.UserControls.IAppearance)
        MyBase.New(Project, Appearance)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
