' Fills three dropdown lists with the building types, vintages and HVAC prototypes that
' EngageLookupMeasureCompatibility pairs with one measure ID. The two-argument constructor first
' runs the one-argument constructor to build the designer controls, then stores the ID and runs
' the three loaders in order. Each loader clears the list object returned by its property getter,
' adds an ID 0 prompt, then appends the rows read through an ADODB Recordset from
' GlobalVars.WorkingDatabase. It then assigns the list back through the property setter so the
' control reloads.
Imports EngageAPI.UserControls
Imports ADODB

Public Class SPCBuildingSpecifications


#Region "PrivateVariables"

    ''' <summary>
    ''' The loaders concatenate this into their SQL, so it must be set before they run; it is set
    ''' only by the two-argument constructor, and keeps 0 when only the one-argument constructor is
    ''' used.
    ''' </summary>
    Private m_EngageMeasureID As Integer

#End Region

#Region "Public Methods"
    Sub New(ByRef Project As EngageAPI.BuildingProject)
        MyBase.New(Project)

        ' This call is required by the designer.
        InitializeComponent()
        Panel1.Hide()

    End Sub

    Sub New(ByRef Project As EngageAPI.BuildingProject, ByRef EngageMeasureID As Integer)
        ' Chaining here runs InitializeComponent before the loaders, so the m_Stage lists they
        ' fill already exist.
        Me.New(Project)
        m_EngageMeasureID = EngageMeasureID
        LoadBuildingTypes()
        LoadVinatge()
        LoadHVACTypes()
    End Sub

#End Region

#Region "Public Properties"
    ''' <summary>
    ''' The loaders hand back the same object the getter returned; the setter matters because
    ''' LoadDataSource(True) rebuilds the control's items from it.
    ''' </summary>
    Public Property AllowedBuildingTypes() As EngageAPI.Data.DataValuesList
        Get
            Return Me.m_Stage.ListBuildingType.AllowedDataValuesList
        End Get
        Set(ByVal value As EngageAPI.Data.DataValuesList)
            Me.m_Stage.ListBuildingType.AllowedDataValuesList = value
            Me.m_Stage.ListBuildingType.LoadDataSource(True)
        End Set
    End Property

    Public Property AllowedVintages() As EngageAPI.Data.DataValuesList
        Get
            Return Me.m_Stage.ListVintage.AllowedDataValuesList
        End Get
        Set(ByVal value As EngageAPI.Data.DataValuesList)
            Me.m_Stage.ListVintage.AllowedDataValuesList = value
            Me.m_Stage.ListVintage.LoadDataSource(True)
        End Set
    End Property

    Public Property AllowedHVACSystems() As EngageAPI.Data.DataValuesList
        Get
            Return Me.m_Stage.ListHVACSystem.AllowedDataValuesList
        End Get
        Set(ByVal value As EngageAPI.Data.DataValuesList)
            Me.m_Stage.ListHVACSystem.AllowedDataValuesList = value
            Me.m_Stage.ListHVACSystem.LoadDataSource(True)
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return "Building Specifications"
    End Function

    Public Overrides ReadOnly Property PreviousActivity() As EngageAPI.UserControls.Activity
        Get
            ' Nothing marks this activity as having no earlier step to return to.
            Return Nothing
        End Get
    End Property

#End Region

#Region "Private Methods"

    Private Sub LoadBuildingTypes()
        Dim oDataValuesList As EngageAPI.Data.DataValuesList

        oDataValuesList = Me.m_Stage.ListBuildingType.AllowedDataValuesList
        ' Clearing in place discards any earlier entries before the prompt and query rows are
        ' added.
        oDataValuesList.Clear()

        Dim CmdString As String
        Dim rs As Recordset
        ' With m_EngageMeasureID = 12 the filter ends "mb.ID =12", and DISTINCT collapses
        ' compatibility rows that repeat a building type. Unlike the other two queries, this one
        ' has no ORDER BY.
        CmdString = "SELECT DISTINCT bt.ID,bt.BuildingType " & _
                    " FROM EngageLookupMeasureCompatibility mb, EngageLookupBuildingType bt " & _
                    " WHERE  mb.BuildingTypeID = bt.ID AND mb.ID =" & m_EngageMeasureID

        rs = GlobalVars.WorkingDatabase.Execute(CmdString)
        ' The Finally closes the recordset even if a CInt or CStr conversion throws partway
        ' through the rows.
        Try
        ' The prompt always comes first with ID 0, so an empty query leaves only the prompt in the
        ' list.
        oDataValuesList.Add(New EngageAPI.Data.DataValues(0, "--- Select Building Type ---"))
        While rs.EOF = False
            oDataValuesList.Add(New EngageAPI.Data.DataValues(CInt(rs.Fields("ID").Value), CStr(rs.Fields("BuildingType").Value)))
            rs.MoveNext()
        End While
        Finally
            rs.Close()
        End Try

        Me.AllowedBuildingTypes = oDataValuesList
    End Sub

    Private Sub LoadVinatge()
        Dim oDataValuesList As EngageAPI.Data.DataValuesList

        oDataValuesList = Me.m_Stage.ListVintage.AllowedDataValuesList
        oDataValuesList.Clear()

        Dim CmdString As String
        Dim rs As Recordset
        ' The join to the building type table keeps only rows whose building type ID matches a row
        ' in that table. Results are sorted by vintage ID.
        CmdString = "SELECT DISTINCT v.ID, v.Vintage " & _
                    " FROM EngageLookupMeasureCompatibility mb, EngageLookupBuildingType bt, EngageLookupVintage v " & _
                    " WHERE  mb.BuildingTypeID = bt.ID AND mb.VintageID = v.ID  AND mb.ID = " & m_EngageMeasureID & " ORDER BY v.ID"

        rs = GlobalVars.WorkingDatabase.Execute(CmdString)
        oDataValuesList.Add(New EngageAPI.Data.DataValues(0, "--- Select Vintage ---"))
        While rs.EOF = False
            oDataValuesList.Add(New EngageAPI.Data.DataValues(CInt(rs.Fields("ID").Value), CStr(rs.Fields("Vintage").Value)))
            rs.MoveNext()
        End While
        rs.Close()

        Me.AllowedVintages = oDataValuesList
    End Sub

    Private Sub LoadHVACTypes()
        Dim oDataValuesList As EngageAPI.Data.DataValuesList

        oDataValuesList = Me.m_Stage.ListHVACSystem.AllowedDataValuesList
        oDataValuesList.Clear()

        Dim CmdString As String
        Dim rs As Recordset
        ' A row counts only if its building type, vintage and HVAC prototype IDs all match rows in
        ' their lookup tables.
        CmdString = "SELECT DISTINCT hp.ID,hp.HVACPrototype" & _
                    " FROM EngageLookupMeasureCompatibility mb,EngageLookupBuildingType bt,EngageLookupVintage v,EngageLookupHVACPrototype hp" & _
                    " WHERE mb.BuildingTypeID = bt.ID AND mb.VintageID = v.ID AND mb.HVACPrototypeID = hp.ID AND mb.ID = " & m_EngageMeasureID & " ORDER BY hp.ID"

        rs = GlobalVars.WorkingDatabase.Execute(CmdString)
        oDataValuesList.Add(New EngageAPI.Data.DataValues(0, "--- Select HVAC Prototype ---"))
        While rs.EOF = False
            oDataValuesList.Add(New EngageAPI.Data.DataValues(CInt(rs.Fields("ID").Value), CStr(rs.Fields("HVACPrototype").Value)))
            rs.MoveNext()
        End While
        rs.Close()

        Me.AllowedHVACSystems = oDataValuesList
    End Sub

#End Region

End Class
