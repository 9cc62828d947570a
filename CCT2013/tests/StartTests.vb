''' <summary>
''' Checks the program's start on a fresh documents folder. The first start must create cct2013.mdb,
''' leave the final database open (state 1) and put the calculator project in both the final and the
''' working databases, with an InstanceId stored in Messages. The second test saves a utility
''' setting and then changes the blank database: a newer DatabaseVersion, a column with a default, a
''' table and a setting. It then starts again and expects all of these in the user's database, with
''' the utility and the instance id unchanged.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartCreatesUserDatabaseAndCalculatorProject()
        TestDocs.Fresh()
        TestDocs.Start()

        Assert.True(File.Exists(TestDocs.DBFile("cct2013")))
        Assert.Equal(1, GlobalVars.FinalDatabase.State)
        For Each Conn As ADODB.Connection In New ADODB.Connection() {GlobalVars.FinalDatabase, GlobalVars.WorkingDatabase}
            Assert.Equal(GlobalVars.CALC_PROJECT_NAME, DatabaseFuncs.LookupStringField("Name", "Project", "ID=" & GlobalVars.CALC_PROJECT_ID, "", Conn))
        Next
        Assert.NotEqual("", DatabaseFuncs.LookupStringField("Message", "Messages", "Code='InstanceId'", "", GlobalVars.FinalDatabase))
        Assert.Equal(-1, GlobalVars.iMainPlacement.showCmd)
    End Sub

    <Fact>
    Public Sub NewBlankVersionUpgradesUserDatabaseAndKeepsItsSettings()
        TestDocs.Fresh()
        TestDocs.Start()
        GlobalVars.iDefaultUtility = GlobalVars.Utility.SDGE
        GlobalVars.SaveGlobalVars()
        Dim sInstance As String = DatabaseFuncs.LookupStringField("Message", "Messages", "Code='InstanceId'", "", GlobalVars.FinalDatabase)

        ' The blank database gets a higher version number, a new column, a new table and a new
        ' setting, so the next Start is expected to bring each of them into cct2013.mdb.
        Dim Blank As ADODB.Connection = TestDocs.Open(TestDocs.DBFile("blank2013"))
        Blank.Execute("UPDATE Messages SET Message='1.0.1' WHERE Code='DatabaseVersion'")
        Blank.Execute("ALTER TABLE Project ADD COLUMN Notes TEXT NOT NULL DEFAULT 'none'")
        Blank.Execute("CREATE TABLE Extra (ID INTEGER PRIMARY KEY)")
        Blank.Execute("INSERT INTO Messages (ID, Code, Message) VALUES (12, 'NewSetting', 'x')")
        Blank.Close()
        TestDocs.Start()

        Dim Final As ADODB.Connection = GlobalVars.FinalDatabase
        Assert.Equal("1.0.1", DatabaseFuncs.LookupStringField("Message", "Messages", "Code='DatabaseVersion'", "", Final))
        Assert.Equal("none", DatabaseFuncs.LookupStringField("Notes", "Project", "ID=0", "", Final))
        ' Passing -1 as the lookup's default keeps it apart from the expected 0, which only an
        ' existing but empty Extra table gives.
        Assert.Equal(0, DatabaseFuncs.LookupIntegerField("COUNT(*)", "Extra", "1=1", -1, Final))
        Assert.Equal("x", DatabaseFuncs.LookupStringField("Message", "Messages", "Code='NewSetting'", "", Final))
        Assert.Equal(GlobalVars.Utility.SDGE, GlobalVars.iDefaultUtility)
        Assert.Equal(sInstance, DatabaseFuncs.LookupStringField("Message", "Messages", "Code='InstanceId'", "", Final))
    End Sub

End Class
