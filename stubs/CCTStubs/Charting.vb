' Stand-in for System.Windows.Forms.DataVisualization.Charting (the MS Chart control), which does
' not run under Mono (ChartAreas.Add throws NotImplementedException). It keeps the chart's content
' in plain objects and hands all drawing to ZedGraph: a ZedGraphControl inside the Chart control on
' screen, and a ZedGraph MasterPane/GraphPane drawn into a bitmap for SaveImage. It has only the
' members that CCT2013's PSChart.vb and PumpSystemCharting*.vb use, and the Serializer writes and
' reads its own small XML format (not Microsoft's).
Option Strict On

Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports Z = ZedGraph

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
        ''' <summary>A smoothed line (ZedGraph's Line.IsSmooth).</summary>
        Spline
    End Enum

    Public Enum AxisType
        Primary
        ''' <summary>On the Y axis this is ZedGraph's Y2Axis, on the X axis its X2Axis.</summary>
        Secondary
    End Enum

    Public Enum ChartImageFormat
        Png
    End Enum

    Public Enum MarkerStyle
        ''' <summary>No markers: what a series has until MarkerStyle is set.</summary>
        None
        Diamond
    End Enum

    ''' <summary>Where the legend sits. Only Bottom is used, so it is also the default.</summary>
    Public Enum Docking
        Bottom
    End Enum

    Public Enum SerializationContents
        ''' <summary>Areas, legends and series with their points and settings.</summary>
        All
    End Enum

    ''' <summary>
    ''' Base of ChartArea, Legend and Series: a name unique within its collection, and the chart
    ''' that holds it, so that a change gets the chart redrawn.
    ''' </summary>
    Public MustInherit Class ChartNamedElement
        Private m_Name As String = ""
        Friend Owner As Chart
        Friend Siblings As IEnumerable

        ''' <summary>Setting a name that another element of the same collection has throws ArgumentException.</summary>
        Public Property Name As String
            Get
                Return m_Name
            End Get
            Set(value As String)
                If value Is Nothing Then value = ""
                If Siblings IsNot Nothing AndAlso value <> m_Name Then
                    For Each o As ChartNamedElement In Siblings
                        If o IsNot Me AndAlso o.m_Name = value Then
                            Throw New ArgumentException("A chart element with the name '" & value & "' already exists.")
                        End If
                    Next
                End If
                m_Name = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.ContentChanged()
        End Sub
    End Class

    ''' <summary>
    ''' Items of a chart. An item added without a name gets one such as "Legend1"; adding an item
    ''' whose name is already taken throws ArgumentException.
    ''' </summary>
    Public Class ChartNamedElementCollection(Of T As {ChartNamedElement, New})
        Inherits Collection(Of T)
        Private ReadOnly m_Chart As Chart

        Friend Sub New(chart As Chart)
            m_Chart = chart
        End Sub

        Public Overloads Function Add(name As String) As T
            Dim item As New T()
            item.Name = name
            Add(item)
            Return item
        End Function

        Friend Function FindByName(name As String) As T
            For Each item As T In Me
                If item.Name = name Then Return item
            Next
            Return Nothing
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If item.Name = "" Then
                Dim n As Integer = 1
                While FindByName(GetType(T).Name & n) IsNot Nothing
                    n += 1
                End While
                item.Name = GetType(T).Name & n
            ElseIf FindByName(item.Name) IsNot Nothing Then
                Throw New ArgumentException("A chart element with the name '" & item.Name & "' already exists.")
            End If
            MyBase.InsertItem(index, item)
            item.Owner = m_Chart
            item.Siblings = Me
            m_Chart.ContentChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item As T = Me(index)
            MyBase.RemoveItem(index)
            item.Owner = Nothing
            item.Siblings = Nothing
            m_Chart.ContentChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each item As T In Me
                item.Owner = Nothing
                item.Siblings = Nothing
            Next
            MyBase.ClearItems()
            m_Chart.ContentChanged()
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)
        Friend Sub New(chart As Chart)
            MyBase.New(chart)
        End Sub
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)
        Friend Sub New(chart As Chart)
            MyBase.New(chart)
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)
        Friend Sub New(chart As Chart)
            MyBase.New(chart)
        End Sub
    End Class

    Public Class LabelStyle
        Private ReadOnly m_Axis As Axis
        Private m_Format As String = ""
        Private m_Font As New Font("Microsoft Sans Serif", 8.0!)

        Friend Sub New(axis As Axis)
            m_Axis = axis
        End Sub

        ''' <summary>A .NET numeric format string such as "0.00" or "P2"; empty means automatic.</summary>
        Public Property Format As String
            Get
                Return m_Format
            End Get
            Set(value As String)
                m_Format = If(value, "")
                m_Axis.Changed()
            End Set
        End Property

        Public Property Font As Font
            Get
                Return m_Font
            End Get
            Set(value As Font)
                m_Font = value
                m_Axis.Changed()
            End Set
        End Property
    End Class

    Public Class Axis
        Private ReadOnly m_Area As ChartArea
        Private ReadOnly m_LabelStyle As LabelStyle
        Private m_Title As String = ""
        Private m_Minimum As Double = Double.NaN
        Private m_Maximum As Double = Double.NaN

        Friend Sub New(area As ChartArea)
            m_Area = area
            m_LabelStyle = New LabelStyle(Me)
        End Sub

        Public ReadOnly Property LabelStyle As LabelStyle
            Get
                Return m_LabelStyle
            End Get
        End Property

        Public Property Title As String
            Get
                Return m_Title
            End Get
            Set(value As String)
                m_Title = If(value, "")
                Changed()
            End Set
        End Property

        ''' <summary>NaN (the default) lets the chart pick the limit from the data.</summary>
        Public Property Minimum As Double
            Get
                Return m_Minimum
            End Get
            Set(value As Double)
                m_Minimum = value
                Changed()
            End Set
        End Property

        ''' <summary>NaN (the default) lets the chart pick the limit from the data.</summary>
        Public Property Maximum As Double
            Get
                Return m_Maximum
            End Get
            Set(value As Double)
                m_Maximum = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            m_Area.Changed()
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Private ReadOnly m_X, m_Y, m_Y2 As Axis

        Public Sub New()
            m_X = New Axis(Me)
            m_Y = New Axis(Me)
            m_Y2 = New Axis(Me)
        End Sub

        Public ReadOnly Property AxisX As Axis
            Get
                Return m_X
            End Get
        End Property

        Public ReadOnly Property AxisY As Axis
            Get
                Return m_Y
            End Get
        End Property

        ''' <summary>The secondary Y axis, shown (as ZedGraph's Y2Axis) when a series in the area uses it.</summary>
        Public ReadOnly Property AxisY2 As Axis
            Get
                Return m_Y2
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The chart draws one legend per area, with the settings of the first legend of the chart
    ''' (or the one named by the area's first series). Title is kept and serialized but not drawn.
    ''' </summary>
    Public Class Legend
        Inherits ChartNamedElement
        Private m_Title As String = ""
        ''' <summary>
        ''' The default here is Bottom, while the real Legend docks Right by default, so a legend
        ''' whose Docking is never set is drawn below the plot here instead of beside it.
        ''' </summary>
        Private m_Docking As Docking = Docking.Bottom

        Public Property Title As String
            Get
                Return m_Title
            End Get
            Set(value As String)
                m_Title = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Docking As Docking
            Get
                Return m_Docking
            End Get
            Set(value As Docking)
                m_Docking = value
                Changed()
            End Set
        End Property
    End Class

    Public Class DataPointCollection
        Private ReadOnly m_Series As Series
        Friend ReadOnly List As New Z.PointPairList

        Friend Sub New(series As Series)
            m_Series = series
        End Sub

        ''' <summary>
        ''' Here this returns nothing, while the real AddXY returns the index of the point it added,
        ''' so a caller that uses that index will not compile against this stub.
        ''' </summary>
        Public Sub AddXY(x As Double, y As Double)
            List.Add(x, y)
            m_Series.Changed()
        End Sub

        Public Sub Clear()
            List.Clear()
            m_Series.Changed()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Private ReadOnly m_Points As DataPointCollection
        Private m_LegendText As String = ""
        Private m_Enabled As Boolean = True
        Private m_ChartType As SeriesChartType = SeriesChartType.Line
        Private m_XAxisType As AxisType = AxisType.Primary
        Private m_YAxisType As AxisType = AxisType.Primary
        Private m_ChartArea As String = ""
        Private m_Legend As String = ""
        Private m_MarkerColor As Color = Color.Empty
        Private m_MarkerSize As Integer = 5
        Private m_MarkerStyle As MarkerStyle = MarkerStyle.None

        Public Sub New()
            m_Points = New DataPointCollection(Me)
        End Sub

        Public ReadOnly Property Points As DataPointCollection
            Get
                Return m_Points
            End Get
        End Property

        ''' <summary>The text in the legend; empty means the series' Name.</summary>
        Public Property LegendText As String
            Get
                Return m_LegendText
            End Get
            Set(value As String)
                m_LegendText = If(value, "")
                Changed()
            End Set
        End Property

        ''' <summary>A disabled series is neither drawn nor listed in the legend.</summary>
        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                Changed()
            End Set
        End Property

        Public Property ChartType As SeriesChartType
            Get
                Return m_ChartType
            End Get
            Set(value As SeriesChartType)
                m_ChartType = value
                Changed()
            End Set
        End Property

        Public Property XAxisType As AxisType
            Get
                Return m_XAxisType
            End Get
            Set(value As AxisType)
                m_XAxisType = value
                Changed()
            End Set
        End Property

        Public Property YAxisType As AxisType
            Get
                Return m_YAxisType
            End Get
            Set(value As AxisType)
                m_YAxisType = value
                Changed()
            End Set
        End Property

        ''' <summary>Name of the area the series is drawn in; empty or unknown means the first area.</summary>
        Public Property ChartArea As String
            Get
                Return m_ChartArea
            End Get
            Set(value As String)
                m_ChartArea = If(value, "")
                Changed()
            End Set
        End Property

        ''' <summary>Name of the legend the series is listed in; empty or unknown means the first legend.</summary>
        Public Property Legend As String
            Get
                Return m_Legend
            End Get
            Set(value As String)
                m_Legend = If(value, "")
                Changed()
            End Set
        End Property

        ''' <summary>Color.Empty (the default) uses the series' line colour.</summary>
        Public Property MarkerColor As Color
            Get
                Return m_MarkerColor
            End Get
            Set(value As Color)
                m_MarkerColor = value
                Changed()
            End Set
        End Property

        Public Property MarkerSize As Integer
            Get
                Return m_MarkerSize
            End Get
            Set(value As Integer)
                m_MarkerSize = value
                Changed()
            End Set
        End Property

        Public Property MarkerStyle As MarkerStyle
            Get
                Return m_MarkerStyle
            End Get
            Set(value As MarkerStyle)
                m_MarkerStyle = value
                Changed()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Saves the chart's areas, legends and series (with points) to a stream as XML, and loads
    ''' them back. Load replaces everything the chart had.
    ''' </summary>
    Public Class ChartSerializer
        Private ReadOnly m_Chart As Chart
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        Private Shared ReadOnly Colors As New ColorConverter

        Friend Sub New(chart As Chart)
            m_Chart = chart
        End Sub

        ''' <summary>Only All exists, so this is recorded but changes nothing.</summary>
        Public Property Content As SerializationContents = SerializationContents.All

        ''' <summary>Removes all areas, legends and series.</summary>
        Public Sub Reset()
            m_Chart.Series.Clear()
            m_Chart.Legends.Clear()
            m_Chart.ChartAreas.Clear()
        End Sub

        ''' <summary>Writes at the stream's position and leaves it after the data, open.</summary>
        Public Sub Save(stream As Stream)
            Dim doc As New XmlDocument
            Dim root As XmlNode = doc.AppendChild(doc.CreateElement("Chart"))
            For Each a As ChartArea In m_Chart.ChartAreas
                Dim e As XmlElement = Add(root, "ChartArea", "Name", a.Name)
                SaveAxis(e, "AxisX", a.AxisX)
                SaveAxis(e, "AxisY", a.AxisY)
                SaveAxis(e, "AxisY2", a.AxisY2)
            Next
            For Each l As Legend In m_Chart.Legends
                Add(root, "Legend", "Name", l.Name, "Title", l.Title, "Docking", l.Docking.ToString())
            Next
            For Each s As Series In m_Chart.Series
                Dim e As XmlElement = Add(root, "Series", "Name", s.Name, "LegendText", s.LegendText,
                    "Enabled", s.Enabled.ToString(), "ChartType", s.ChartType.ToString(),
                    "XAxisType", s.XAxisType.ToString(), "YAxisType", s.YAxisType.ToString(),
                    "ChartArea", s.ChartArea, "Legend", s.Legend,
                    "MarkerColor", Colors.ConvertToInvariantString(s.MarkerColor),
                    "MarkerSize", s.MarkerSize.ToString(Inv), "MarkerStyle", s.MarkerStyle.ToString())
                For Each p As Z.PointPair In s.Points.List
                    Add(e, "Point", "X", Num(p.X), "Y", Num(p.Y))
                Next
            Next
            Using w As XmlWriter = XmlWriter.Create(stream, New XmlWriterSettings With {.CloseOutput = False, .Indent = True})
                doc.Save(w)
            End Using
        End Sub

        ''' <summary>Reads from the stream's position what Save wrote, replacing the chart's content.</summary>
        Public Sub Load(stream As Stream)
            Dim doc As New XmlDocument
            doc.Load(stream)
            Reset()
            For Each e As XmlElement In doc.DocumentElement.ChildNodes.OfType(Of XmlElement)()
                Select Case e.Name
                    Case "ChartArea"
                        Dim a As New ChartArea With {.Name = e.GetAttribute("Name")}
                        LoadAxis(e("AxisX"), a.AxisX)
                        LoadAxis(e("AxisY"), a.AxisY)
                        LoadAxis(e("AxisY2"), a.AxisY2)
                        m_Chart.ChartAreas.Add(a)
                    Case "Legend"
                        m_Chart.Legends.Add(New Legend With {.Name = e.GetAttribute("Name"), .Title = e.GetAttribute("Title"),
                            .Docking = ParseEnum(Of Docking)(e.GetAttribute("Docking"))})
                    Case "Series"
                        Dim s As New Series With {
                            .Name = e.GetAttribute("Name"), .LegendText = e.GetAttribute("LegendText"),
                            .Enabled = Boolean.Parse(e.GetAttribute("Enabled")),
                            .ChartType = ParseEnum(Of SeriesChartType)(e.GetAttribute("ChartType")),
                            .XAxisType = ParseEnum(Of AxisType)(e.GetAttribute("XAxisType")),
                            .YAxisType = ParseEnum(Of AxisType)(e.GetAttribute("YAxisType")),
                            .ChartArea = e.GetAttribute("ChartArea"), .Legend = e.GetAttribute("Legend"),
                            .MarkerColor = CType(Colors.ConvertFromInvariantString(e.GetAttribute("MarkerColor")), Color),
                            .MarkerSize = Integer.Parse(e.GetAttribute("MarkerSize"), Inv),
                            .MarkerStyle = ParseEnum(Of MarkerStyle)(e.GetAttribute("MarkerStyle"))}
                        For Each p As XmlElement In e.GetElementsByTagName("Point")
                            s.Points.List.Add(Num(p.GetAttribute("X")), Num(p.GetAttribute("Y")))
                        Next
                        m_Chart.Series.Add(s)
                End Select
            Next
        End Sub

        Private Shared Sub SaveAxis(parent As XmlNode, tag As String, a As Axis)
            Dim f As Font = a.LabelStyle.Font
            Dim e As XmlElement = Add(parent, tag, "Title", a.Title, "Minimum", Num(a.Minimum), "Maximum", Num(a.Maximum),
                                      "Format", a.LabelStyle.Format)
            If f IsNot Nothing Then
                e.SetAttribute("FontName", If(String.IsNullOrEmpty(f.OriginalFontName), f.Name, f.OriginalFontName))
                e.SetAttribute("FontSize", f.SizeInPoints.ToString("R", Inv))
                e.SetAttribute("FontStyle", f.Style.ToString())
            End If
        End Sub

        Private Shared Sub LoadAxis(e As XmlElement, a As Axis)
            If e Is Nothing Then Return
            a.Title = e.GetAttribute("Title")
            a.Minimum = Num(e.GetAttribute("Minimum"))
            a.Maximum = Num(e.GetAttribute("Maximum"))
            a.LabelStyle.Format = e.GetAttribute("Format")
            If e.HasAttribute("FontName") Then
                a.LabelStyle.Font = New Font(e.GetAttribute("FontName"), Single.Parse(e.GetAttribute("FontSize"), Inv),
                                             ParseEnum(Of FontStyle)(e.GetAttribute("FontStyle")), GraphicsUnit.Point)
            Else
                a.LabelStyle.Font = Nothing
            End If
        End Sub

        ''' <summary>Adds a child element with attributes given as name, value, name, value...</summary>
        Private Shared Function Add(parent As XmlNode, tag As String, ParamArray attrs As String()) As XmlElement
            Dim e As XmlElement = parent.OwnerDocument.CreateElement(tag)
            For i As Integer = 0 To attrs.Length - 2 Step 2
                e.SetAttribute(attrs(i), attrs(i + 1))
            Next
            parent.AppendChild(e)
            Return e
        End Function

        Private Shared Function Num(d As Double) As String
            Return d.ToString("R", Inv)
        End Function

        Private Shared Function Num(s As String) As Double
            Return Double.Parse(s, NumberStyles.Float, Inv)
        End Function

        Private Shared Function ParseEnum(Of TEnum As Structure)(s As String) As TEnum
            Return CType([Enum].Parse(GetType(TEnum), s), TEnum)
        End Function
    End Class

    ''' <summary>
    ''' The chart control. Its content lives in ChartAreas, Legends and Series; a ZedGraphControl
    ''' filling the control draws it once the control has a window, and SaveImage draws it with
    ''' ZedGraph into a PNG of the control's size, which works for a chart never shown.
    ''' </summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Series colours come from this fixed list by the series' index in Series, wrapping after
        ''' six, so one series can get a new colour when another is added or removed before it. The
        ''' real control takes series colours from its Palette (BrightPastel by default) and lets
        ''' Series.Color override them, which this stub's Series cannot do.
        ''' </summary>
        Private Shared ReadOnly Palette As Color() = {Color.RoyalBlue, Color.DarkOrange, Color.Firebrick,
                                                      Color.SeaGreen, Color.MediumPurple, Color.SaddleBrown}
        Private ReadOnly m_Areas As ChartAreaCollection
        Private ReadOnly m_Legends As LegendCollection
        Private ReadOnly m_Series As SeriesCollection
        Private ReadOnly m_Serializer As ChartSerializer
        Private m_View As ChartView
        Private m_Dirty As Boolean = True

        Public Sub New()
            m_Areas = New ChartAreaCollection(Me)
            m_Legends = New LegendCollection(Me)
            m_Series = New SeriesCollection(Me)
            m_Serializer = New ChartSerializer(Me)
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(800, 600)
            End Get
        End Property

        Public ReadOnly Property ChartAreas As ChartAreaCollection
            Get
                Return m_Areas
            End Get
        End Property

        Public ReadOnly Property Legends As LegendCollection
            Get
                Return m_Legends
            End Get
        End Property

        Public ReadOnly Property Series As SeriesCollection
            Get
                Return m_Series
            End Get
        End Property

        Public ReadOnly Property Serializer As ChartSerializer
            Get
                Return m_Serializer
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ContentChanged()
        End Sub

        ''' <summary>Draws the chart with ZedGraph at the control's size into an image file.</summary>
        Public Sub SaveImage(imageFileName As String, format As ChartImageFormat)
            Dim w As Integer = If(Width > 0, Width, DefaultSize.Width)
            Dim h As Integer = If(Height > 0, Height, DefaultSize.Height)
            Using bmp As New Bitmap(w, h), g As Graphics = Graphics.FromImage(bmp)
                Dim mp As New Z.MasterPane("", New RectangleF(0, 0, w, h))
                BuildPanes(mp, g)
                mp.Draw(g)
                ' Written through a stream, so the path is taken as System.IO takes it.
                Using fs As New IO.FileStream(imageFileName, IO.FileMode.Create)
                    bmp.Save(fs, Global.System.Drawing.Imaging.ImageFormat.Png)
                End Using
            End Using
        End Sub

        Friend Sub ContentChanged()
            m_Dirty = True
            If m_View IsNot Nothing Then m_View.Invalidate()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If m_View Is Nothing Then
                ' IsShowPointValues makes the view show a point's values as a tooltip when the
                ' mouse is over it, while the real Chart shows no tooltip unless a series' ToolTip
                ' is set.
                m_View = New ChartView(Me) With {.Dock = DockStyle.Fill, .IsShowPointValues = True}
                Controls.Add(m_View)
            End If
        End Sub

        ''' <summary>Called by the view before it paints: rebuilds its panes if the content changed.</summary>
        Friend Sub SyncView(g As Graphics)
            If Not m_Dirty Then Return
            m_View.MasterPane.Rect = m_View.ClientRectangle
            BuildPanes(m_View.MasterPane, g)
            m_Dirty = False
        End Sub

        ''' <summary>Fills a ZedGraph MasterPane with one GraphPane per chart area.</summary>
        Private Sub BuildPanes(mp As Z.MasterPane, g As Graphics)
            mp.PaneList.Clear()
            mp.Title.IsVisible = False
            mp.Legend.IsVisible = False
            mp.Border.IsVisible = False
            mp.Fill = New Z.Fill(Color.White)
            mp.Margin.All = 0
            For Each a As ChartArea In m_Areas
                mp.Add(MakePane(a, mp.Rect, g))
            Next
            If mp.PaneList.Count = 0 Then
                ' No areas: an empty pane, as ZedGraphControl needs one.
                Dim p As New Z.GraphPane(mp.Rect, "", "", "")
                p.Title.IsVisible = False
                p.Legend.IsVisible = False
                p.Border.IsVisible = False
                p.Chart.Border.IsVisible = False
                p.XAxis.IsVisible = False
                p.YAxis.IsVisible = False
                mp.Add(p)
            End If
            mp.SetLayout(g, Z.PaneLayout.SingleColumn)
            mp.AxisChange(g)
        End Sub

        Private Function AreaOf(s As Series) As ChartArea
            Dim a As ChartArea = m_Areas.FindByName(s.ChartArea)
            If a Is Nothing AndAlso m_Areas.Count > 0 Then a = m_Areas(0)
            Return a
        End Function

        Private Function MakePane(area As ChartArea, rect As RectangleF, g As Graphics) As Z.GraphPane
            Dim p As New Z.GraphPane(rect, "", "", "")
            Dim px As Single = g.DpiY / 72.0!   ' ZedGraph sizes unscaled fonts in pixels
            p.IsFontsScaled = False
            p.Title.IsVisible = False
            p.Border.IsVisible = False
            Dim series As New List(Of Series)
            For Each s As Series In m_Series
                If s.Enabled AndAlso AreaOf(s) Is area Then series.Add(s)
            Next

            ApplyAxis(p.XAxis, area.AxisX, px)
            ApplyAxis(p.YAxis, area.AxisY, px)
            ApplyAxis(p.Y2Axis, area.AxisY2, px)
            ' A series on the secondary X axis is drawn against ZedGraph's X2Axis with ZedGraph's
            ' own title, limits and format. This ChartArea has no AxisX2 to set them through,
            ' unlike the real ChartArea.
            p.X2Axis.IsVisible = series.Exists(Function(s) s.XAxisType = AxisType.Secondary)
            p.Y2Axis.IsVisible = series.Exists(Function(s) s.YAxisType = AxisType.Secondary)

            Dim lg As Legend = Nothing
            If m_Legends.Count > 0 Then
                If series.Count > 0 Then lg = m_Legends.FindByName(series(0).Legend)
                If lg Is Nothing Then lg = m_Legends(0)
            End If
            p.Legend.IsVisible = lg IsNot Nothing
            p.Legend.Position = Z.LegendPos.Bottom   ' Docking.Bottom is the only docking
            p.Legend.Border.IsVisible = False
            p.Legend.FontSpec.Size = 8 * px

            For Each s As Series In series
                Dim c As Color = Palette(m_Series.IndexOf(s) Mod Palette.Length)
                Dim mc As Color = If(s.MarkerColor.IsEmpty, c, s.MarkerColor)
                Dim li As New Z.LineItem(If(s.LegendText <> "", s.LegendText, s.Name), New Z.PointPairList(s.Points.List), c,
                                         If(s.MarkerStyle = MarkerStyle.Diamond, Z.SymbolType.Diamond, Z.SymbolType.None))
                li.Line.Width = 2
                li.Line.IsSmooth = s.ChartType = SeriesChartType.Spline
                li.Line.SmoothTension = 0.5!
                li.IsX2Axis = s.XAxisType = AxisType.Secondary
                li.IsY2Axis = s.YAxisType = AxisType.Secondary
                li.Symbol.Size = s.MarkerSize
                li.Symbol.Fill = New Z.Fill(mc)
                li.Symbol.Border.Color = mc
                li.Label.IsVisible = lg IsNot Nothing
                p.CurveList.Add(li)
            Next
            Return p
        End Function

        Private Shared Sub ApplyAxis(ax As Z.Axis, a As Axis, px As Single)
            ax.Title.Text = a.Title
            ax.Title.IsVisible = a.Title <> ""
            ax.Title.FontSpec.Size = 9 * px
            ax.Title.FontSpec.IsBold = False
            ax.MajorGrid.IsVisible = TypeOf ax Is Z.XAxis OrElse TypeOf ax Is Z.YAxis
            ax.MajorGrid.Color = Color.LightGray
            ax.MajorGrid.DashOn = 1 : ax.MajorGrid.DashOff = 0
            ax.MajorTic.IsOpposite = False
            ax.MinorTic.IsOpposite = False
            If Double.IsNaN(a.Minimum) Then ax.Scale.MinAuto = True Else ax.Scale.Min = a.Minimum
            If Double.IsNaN(a.Maximum) Then ax.Scale.MaxAuto = True Else ax.Scale.Max = a.Maximum
            ax.Scale.MagAuto = False
            ax.Scale.Mag = 0
            If a.LabelStyle.Format <> "" Then
                ax.Scale.Format = a.LabelStyle.Format
                ax.Scale.FormatAuto = False
            End If
            Dim f As Font = a.LabelStyle.Font
            If f IsNot Nothing Then
                ax.Scale.FontSpec.Family = f.FontFamily.Name
                ax.Scale.FontSpec.Size = f.SizeInPoints * px
                ax.Scale.FontSpec.IsBold = f.Bold
                ax.Scale.FontSpec.IsItalic = f.Italic
            End If
        End Sub

        ''' <summary>The ZedGraphControl on screen; it asks the chart to rebuild before painting.</summary>
        Private Class ChartView
            Inherits Z.ZedGraphControl
            Private ReadOnly m_Chart As Chart

            Public Sub New(chart As Chart)
                m_Chart = chart
            End Sub

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                m_Chart.SyncView(e.Graphics)
                MyBase.OnPaint(e)
            End Sub
        End Class
    End Class

End Namespace
