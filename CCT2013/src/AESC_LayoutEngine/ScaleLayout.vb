Option Strict Off
Option Explicit On

Imports System.ComponentModel

Namespace Global.AESC_LayoutEngine

    ''' <summary>
    ''' How a control follows its container when the container is resized.
    ''' </summary>
    <Flags()> Public Enum ItemScaleMode
        NoScale = 0
        ''' <summary>Left and width follow the container's width.</summary>
        ScaleHorizontally = 1
        ''' <summary>Top and height follow the container's height.</summary>
        ScaleVertically = 2
        Both = 3
        Scale = 3
        WidthAndHeight = 3
        MoveAndScale = 3
        ''' <summary>Position follows both sides; size follows the smaller change.</summary>
        KeepAspectRatio = 4
        ''' <summary>The font follows the smaller change.</summary>
        FontSize = 8
        FontSize_And_ControlSize = 11
        BestFit = 12
        ''' <summary>Only the top moves, in step with the container's height.</summary>
        ScaleMode_PctOfFormHeight_Top = 16
    End Enum

    ''' <summary>
    ''' Rescales the controls of the containers it is enabled for whenever those containers are
    ''' resized, each control by its own scale mode or the default one. Controls that are docked
    ''' keep to their docking.
    ''' </summary>
    Public Class ScaleLayout
        Inherits Component
        Implements ISupportInitialize

        Private Class Original
            Public Bounds As Rectangle
            Public FontSize As Single
        End Class

        Private m_DefaultScaleMode As ItemScaleMode = ItemScaleMode.Both
        Private ReadOnly m_Modes As New Dictionary(Of Control, ItemScaleMode)
        Private ReadOnly m_Containers As New Dictionary(Of Control, Size)
        Private ReadOnly m_Originals As New Dictionary(Of Control, Original)

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Property DefaultScaleMode() As ItemScaleMode
            Get
                Return m_DefaultScaleMode
            End Get
            Set(ByVal Value As ItemScaleMode)
                m_DefaultScaleMode = Value
            End Set
        End Property

        ''' <summary>
        ''' A sheet of the program: it may grow, but not shrink below the size it was designed at.
        ''' </summary>
        Public Property IsSPCForm() As Boolean

        ''' <summary>Turns rescaling of the container's controls on or off.</summary>
        Public Sub SetEnabled(ByVal ctl As Control, ByVal bEnabled As Boolean)
            If bEnabled Then
                m_Containers(ctl) = Size.Empty
            Else
                m_Containers.Remove(ctl)
            End If
        End Sub

        Public Sub SetScaleMode(ByVal ctl As Control, ByVal eMode As ItemScaleMode)
            m_Modes(ctl) = eMode
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' The layout is complete: the designed sizes are what later sizes are measured against.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each Container As Control In New List(Of Control)(m_Containers.Keys)
                m_Containers(Container) = Container.ClientSize
                For Each ctl As Control In Container.Controls
                    m_Originals(ctl) = New Original With {.Bounds = ctl.Bounds, .FontSize = ctl.Font.SizeInPoints}
                Next
                If IsSPCForm AndAlso TypeOf Container Is Form Then Container.MinimumSize = Container.Size
                AddHandler Container.Resize, AddressOf Container_Resize
            Next
        End Sub

        Private Sub Container_Resize(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As Control = sender
            Dim Designed As Size = m_Containers(Container)
            If Designed.Width = 0 OrElse Designed.Height = 0 OrElse Container.ClientSize.Width = 0 OrElse Container.ClientSize.Height = 0 Then Exit Sub
            Dim sx As Double = Container.ClientSize.Width / Designed.Width
            Dim sy As Double = Container.ClientSize.Height / Designed.Height
            For Each ctl As Control In Container.Controls
                If ctl.Dock = DockStyle.None AndAlso m_Originals.ContainsKey(ctl) Then
                    Dim eMode As ItemScaleMode = m_DefaultScaleMode
                    If m_Modes.ContainsKey(ctl) Then eMode = m_Modes(ctl)
                    ScaleControl(ctl, m_Originals(ctl), eMode, sx, sy)
                End If
            Next
        End Sub

        Private Shared Sub ScaleControl(ByVal ctl As Control, ByVal Orig As Original, ByVal eMode As ItemScaleMode, ByVal sx As Double, ByVal sy As Double)
            Dim b As Rectangle = Orig.Bounds
            Dim fx As Double = IIf((eMode And ItemScaleMode.ScaleHorizontally) <> 0, sx, 1.0)
            Dim fy As Double = IIf((eMode And ItemScaleMode.ScaleVertically) <> 0, sy, 1.0)
            Dim wx As Double = fx, hy As Double = fy
            If (eMode And ItemScaleMode.KeepAspectRatio) <> 0 Then
                fx = sx : fy = sy
                wx = Math.Min(sx, sy) : hy = wx
            End If
            If (eMode And ItemScaleMode.ScaleMode_PctOfFormHeight_Top) <> 0 Then fy = sy
            ctl.Bounds = New Rectangle(CInt(b.Left * fx), CInt(b.Top * fy), CInt(b.Width * wx), CInt(b.Height * hy))
            If (eMode And ItemScaleMode.FontSize) <> 0 Then
                ctl.Font = New Font(ctl.Font.FontFamily, CSng(Math.Max(1.0, Orig.FontSize * Math.Min(sx, sy))), ctl.Font.Style, GraphicsUnit.Point)
            End If
        End Sub
    End Class

End Namespace
