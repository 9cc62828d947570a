' Stand-in for the EngageAPI library: the host program of the building-simulation wizard, which
' can't be had here. It holds only what the program's wizard steps (SPCBuildingSpecifications,
' SPCBuildingSeasons) use: a project, the steps' base controls and the lists of allowed values.
Imports System.Windows.Forms

Namespace EngageAPI

    ''' <summary>The building being simulated.</summary>
    Public Class BuildingProject
    End Class

    Namespace Data

        ''' <summary>One allowed value: its ID and the name shown for it.</summary>
        Public Class DataValues
            Public ReadOnly ID As Integer
            Public ReadOnly Name As String

            Public Sub New(ByVal ID As Integer, ByVal Name As String)
                Me.ID = ID
                Me.Name = Name
            End Sub

            Public Overrides Function ToString() As String
                Return Name
            End Function
        End Class

        Public Class DataValuesList
            Inherits List(Of DataValues)
        End Class

    End Namespace

    Namespace UserControls

        ''' <summary>How the wizard draws its steps.</summary>
        Public Interface IAppearance
        End Interface

        ''' <summary>A step of the wizard.</summary>
        Public Class Activity
        End Class

        ''' <summary>A list of a step, showing the values it allows.</summary>
        Public Class StageList
            Inherits ComboBox

            Public Property AllowedDataValuesList As New Data.DataValuesList

            Public Sub New()
                DropDownStyle = ComboBoxStyle.DropDownList
                Width = 300
            End Sub

            ''' <summary>Shows the allowed values, the first of them chosen when bSelectFirst is set.</summary>
            Public Sub LoadDataSource(ByVal bSelectFirst As Boolean)
                Items.Clear()
                Items.AddRange(AllowedDataValuesList.ToArray())
                If bSelectFirst AndAlso Items.Count > 0 Then SelectedIndex = 0
            End Sub
        End Class

        ''' <summary>The building's type, vintage and HVAC system, as the specifications step asks them.</summary>
        Public Class BuildingStage
            Public ReadOnly ListBuildingType As New StageList
            Public ReadOnly ListVintage As New StageList
            Public ReadOnly ListHVACSystem As New StageList
        End Class

        ''' <summary>The step that takes the building's specifications.</summary>
        Public Class Ctrl_BuildingSpecifications
            Inherits UserControl

            Protected Friend WithEvents Panel1 As New Panel
            Protected m_Stage As New BuildingStage

            Public Sub New(ByVal Project As BuildingProject)
                Dim Layout As New TableLayoutPanel With {.Dock = DockStyle.Top, .ColumnCount = 2, .AutoSize = True}
                Dim Captions() As String = {"Building type", "Vintage", "HVAC system"}
                Dim Lists() As StageList = {m_Stage.ListBuildingType, m_Stage.ListVintage, m_Stage.ListHVACSystem}
                For i As Integer = 0 To 2
                    Layout.Controls.Add(New Label With {.Text = Captions(i), .AutoSize = True, .Anchor = AnchorStyles.Left})
                    Layout.Controls.Add(Lists(i))
                Next
                Panel1.Dock = DockStyle.Bottom
                Controls.Add(Layout)
                Controls.Add(Panel1)
            End Sub

            ''' <summary>The step before this one; Nothing when it is the first.</summary>
            Public Overridable ReadOnly Property PreviousActivity As Activity
                Get
                    Return New Activity
                End Get
            End Property
        End Class

        ''' <summary>The step that takes the building's seasons.</summary>
        Public Class Ctrl_BuildingSeasons
            Inherits UserControl

            Public Sub New(ByVal Project As BuildingProject, ByVal Appearance As IAppearance)
                Controls.Add(New Label With {.Text = "Building seasons", .AutoSize = True})
            End Sub
        End Class

    End Namespace

End Namespace
