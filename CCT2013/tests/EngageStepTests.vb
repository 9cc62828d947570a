''' <summary>The simulation wizard's specifications step lists what the Engage measure allows.</summary>
Public Class EngageStepTests

    ''' <summary>
    ''' Projects each value to its ID, so a whole list can be checked against an integer array in
    ''' one assertion.
    ''' </summary>
    Private Shared Function IDs(ByVal List As EngageAPI.Data.DataValuesList) As Integer()
        Return List.Select(Function(v) v.ID).ToArray()
    End Function

    <Fact>
    Public Sub ListsHoldTheMeasuresCompatibleValuesAfterThePlaceholder()
        ' Resets and starts the test documents before the step reads its lists.
        TestDocs.Fresh()
        TestDocs.Start()
        Dim Step2 As New SPCBuildingSpecifications(New EngageAPI.BuildingProject, 2)
        Assert.Equal("--- Select Building Type ---", Step2.AllowedBuildingTypes(0).Name)
        ' Building types are sorted before the comparison, so only their set counts; vintages and
        ' HVAC systems are compared in list order.
        Assert.Equal({0, 1, 3}, IDs(Step2.AllowedBuildingTypes).OrderBy(Function(i) i))
        Assert.Equal({0, 3, 4, 5}, IDs(Step2.AllowedVintages))
        Assert.Equal({0, 2, 3}, IDs(Step2.AllowedHVACSystems))
        Assert.Equal("Built-up VAV", Step2.AllowedHVACSystems(2).Name)

        ' Under measure 9 each list holds only the placeholder with ID 0; Assert.Single fails on
        ' any other count.
        Dim Step9 As New SPCBuildingSpecifications(New EngageAPI.BuildingProject, 9)
        For Each List As EngageAPI.Data.DataValuesList In {Step9.AllowedBuildingTypes, Step9.AllowedVintages, Step9.AllowedHVACSystems}
            Assert.Equal(0, Assert.Single(List).ID)
        Next
    End Sub

End Class
