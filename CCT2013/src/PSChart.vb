' Wraps one private Chart control, giving indexed get/set access to its series and chart areas
' plus methods to build, fill, clear, serialize and export it. Every accessor indexes straight
' into the chart's collections, so areas and series must first be created with AddChartArea and
' AddSeries, and an out-of-range index throws. Series and areas are named after the string form of
' the index given at creation, but are later looked up by position. SaveAsSerializedObject and
' LoadSerializedObject move the whole chart state through a MemoryStream.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO

Public Class PSChart
    ''' <summary>
    ''' The single chart that every member reads and writes; it is created with the object and never
    ''' replaced, so loading serialized content changes this same instance.
    ''' </summary>
    Private m_Chrt As New Chart

    ''' <summary>
    ''' As the Default property, obj(i) means SeriesName(i). The setter also copies the name into
    ''' LegendText, so the legend shows the same text.
    ''' </summary>
    Default Public Property SeriesName(ByVal idx As Integer) As String
        Get
            SeriesName = Me.m_Chrt.Series.Item(idx).Name
        End Get
        Set(ByVal Value As String)
            Me.m_Chrt.Series.Item(idx).Name = Value
            Me.m_Chrt.Series.Item(idx).LegendText = Value
        End Set
    End Property

    Public Property SeriesEnabled(ByVal idx As Integer) As Boolean
        Get
            SeriesEnabled = Me.m_Chrt.Series.Item(idx).Enabled
        End Get
        Set(ByVal Value As Boolean)
            Me.m_Chrt.Series.Item(idx).Enabled() = Value
        End Set
    End Property

    Public Property SeriesChartType(ByVal idx As Integer) As SeriesChartType
        Get
            SeriesChartType = Me.m_Chrt.Series.Item(idx).ChartType
        End Get
        Set(ByVal Value As SeriesChartType)
            Me.m_Chrt.Series.Item(idx).ChartType = Value
        End Set
    End Property

    ''' <summary>
    ''' The Axis members take a position in ChartAreas; the Format values are .NET format strings
    ''' applied to the axis labels.
    ''' </summary>
    Public Property AxisXFormat(ByVal areaidx As Short) As String
        Get
            AxisXFormat = Me.m_Chrt.ChartAreas.Item(areaidx).AxisX.LabelStyle.Format()
        End Get
        Set(ByVal Value As String)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisX.LabelStyle.Format() = Value
        End Set
    End Property

    Public Property AxisYFormat(ByVal areaidx As Short) As String
        Get
            AxisYFormat = Me.m_Chrt.ChartAreas.Item(areaidx).AxisY.LabelStyle.Format()
        End Get
        Set(ByVal Value As String)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisY.LabelStyle.Format() = Value
        End Set
    End Property

    Public Property AxisY2Format(ByVal areaidx As Short) As String
        Get
            AxisY2Format = Me.m_Chrt.ChartAreas.Item(areaidx).AxisY2.LabelStyle.Format()
        End Get
        Set(ByVal Value As String)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisY2.LabelStyle.Format() = Value
        End Set
    End Property

    Public Property AxisXTitle(ByVal areaidx As Short) As String
        Get
            AxisXTitle = Me.m_Chrt.ChartAreas.Item(areaidx).AxisX.Title()
        End Get
        Set(ByVal Value As String)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisX.Title() = Value
        End Set
    End Property

    Public Property AxisYTitle(ByVal areaidx As Short) As String
        Get
            AxisYTitle = Me.m_Chrt.ChartAreas.Item(areaidx).AxisY.Title()
        End Get
        Set(ByVal Value As String)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisY.Title() = Value
        End Set
    End Property

    Public Property AxisY2Title(ByVal areaidx As Short) As String
        Get
            AxisY2Title = Me.m_Chrt.ChartAreas.Item(areaidx).AxisY2.Title()
        End Get
        Set(ByVal Value As String)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisY2.Title() = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Minimum or Maximum fixes that end of the axis scale instead of letting the chart
    ''' choose it from the data.
    ''' </summary>
    Public Property AxisXMinimum(ByVal areaidx As Short) As Double
        Get
            AxisXMinimum = Me.m_Chrt.ChartAreas.Item(areaidx).AxisX.Minimum()
        End Get
        Set(ByVal Value As Double)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisX.Minimum() = Value
        End Set
    End Property

    Public Property AxisXMaximum(ByVal areaidx As Short) As Double
        Get
            AxisXMaximum = Me.m_Chrt.ChartAreas.Item(areaidx).AxisX.Maximum()
        End Get
        Set(ByVal Value As Double)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisX.Maximum() = Value
        End Set
    End Property

    Public Property AxisYMinimum(ByVal areaidx As Short) As Double
        Get
            AxisYMinimum = Me.m_Chrt.ChartAreas.Item(areaidx).AxisY.Minimum()
        End Get
        Set(ByVal Value As Double)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisY.Minimum() = Value
        End Set
    End Property

    Public Property AxisYMaximum(ByVal areaidx As Short) As Double
        Get
            AxisYMaximum = Me.m_Chrt.ChartAreas.Item(areaidx).AxisY.Maximum()
        End Get
        Set(ByVal Value As Double)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisY.Maximum() = Value
        End Set
    End Property

    Public Property AxisY2Minimum(ByVal areaidx As Short) As Double
        Get
            AxisY2Minimum = Me.m_Chrt.ChartAreas.Item(areaidx).AxisY2.Minimum()
        End Get
        Set(ByVal Value As Double)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisY2.Minimum() = Value
        End Set
    End Property

    Public Property AxisY2Maximum(ByVal areaidx As Short) As Double
        Get
            AxisY2Maximum = Me.m_Chrt.ChartAreas.Item(areaidx).AxisY2.Maximum()
        End Get
        Set(ByVal Value As Double)
            Me.m_Chrt.ChartAreas.Item(areaidx).AxisY2.Maximum() = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the axis members above, this index selects a series. The value picks whether the
    ''' series plots against the primary or the secondary X axis.
    ''' </summary>
    Public Property AxisXType(ByVal idx As Short) As AxisType
        Get
            AxisXType = Me.m_Chrt.Series.Item(idx).XAxisType
        End Get
        Set(ByVal Value As AxisType)
            Me.m_Chrt.Series.Item(idx).XAxisType = Value
        End Set
    End Property

    Public Property AxisYType(ByVal idx As Short) As AxisType
        Get
            AxisYType = Me.m_Chrt.Series.Item(idx).YAxisType
        End Get
        Set(ByVal Value As AxisType)
            Me.m_Chrt.Series.Item(idx).YAxisType = Value
        End Set
    End Property

    ''' <summary>
    ''' Empties the chart by removing all areas, then clearing points and removing all series.
    ''' </summary>
    Public Sub ClearAllData()
        Dim cnt As Short
        Dim srs As Series
        Dim idx As Short
        If Me.m_Chrt.ChartAreas.Count > 0 Then
            ' The loop bound is computed once, so with 3 areas it runs 3 times, each removing
            ' whatever is at position 0, which leaves none.
            For cnt = 0 To (Me.m_Chrt.ChartAreas.Count - 1)
                Me.m_Chrt.ChartAreas.RemoveAt(0)
            Next

            ' Nested inside the area check, so when the chart has no areas the series and their
            ' points are left as they are.
            If Me.m_Chrt.Series.Count > 0 Then
                For Each srs In Me.m_Chrt.Series
                    srs.Points.Clear()
                Next

                ' Same pattern as the area loop: the count is taken once and position 0 is removed
                ' each pass.
                For idx = 0 To (Me.m_Chrt.Series.Count - 1)
                    Me.m_Chrt.Series.RemoveAt(0)
                Next
            End If
        End If
    End Sub

    Public Sub AddChartArea(ByVal idx As Short)
        ' The area is named by the index text, for example "0".
        Me.m_Chrt.ChartAreas.Add(CStr(idx))
        Me.m_Chrt.Legends.Add(New Legend)
        ' Styles the first legend in the collection, not necessarily the one just added.
        Me.m_Chrt.Legends.Item(0).Title = System.String.Empty
        Me.m_Chrt.Legends.Item(0).Docking = Docking.Bottom
        ' Item(idx) is positional here, so idx must equal the number of areas that existed before
        ' this call. On an empty chart, AddChartArea(0) creates area "0" at position 0, while
        ' AddChartArea(1) would throw at this line.
        Me.m_Chrt.ChartAreas.Item(idx).AxisX.LabelStyle.Font = New Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.m_Chrt.ChartAreas.Item(idx).AxisY.LabelStyle.Font = New Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.m_Chrt.ChartAreas.Item(idx).AxisY2.LabelStyle.Font = New Drawing.Font("Microsoft Sans Serif", 7.0!)
    End Sub

    Public Sub AddSeries(ByVal idx As Short)
        ' The series name is the index text, but later calls find the series by position.
        Me.m_Chrt.Series.Add(CStr(idx))
    End Sub

    Public Sub AddDataPoint(ByVal idx As Short, ByVal x As Double, ByVal y As Double)
        ' Marker settings belong to the whole series and are set again on every added point.
        Me.m_Chrt.Series.Item(idx).Points.AddXY(x, y)
        Me.m_Chrt.Series.Item(idx).MarkerColor = Color.Black
        Me.m_Chrt.Series.Item(idx).MarkerSize = 5
        Me.m_Chrt.Series.Item(idx).MarkerStyle = MarkerStyle.Diamond
    End Sub

    Public Function SaveAsSerializedObject() As MemoryStream
        Dim memStr As New MemoryStream

        ' All content is selected so that both appearance and data go into the stream.
        Me.m_Chrt.Serializer.Content = SerializationContents.All
        Me.m_Chrt.Serializer.Save(memStr)

        ' After Save, the stream position is at its end, so a caller must rewind it before passing
        ' it to LoadSerializedObject.
        SaveAsSerializedObject = memStr
    End Function

    Public Sub LoadSerializedObject(ByVal memStr As MemoryStream)
        Me.m_Chrt.Serializer.Content = SerializationContents.All
        ' Load reads from the stream's current position.
        Me.m_Chrt.Serializer.Load(memStr)
    End Sub

    Public Sub SaveChart(ByVal fname As String, ByVal ftype As System.Windows.Forms.DataVisualization.Charting.ChartImageFormat)
        ' Any exception from SaveImage is caught and dropped, so the caller gets no signal when
        ' the file is not written.
        Try
            Me.m_Chrt.SaveImage(fname, ftype)
        Catch ex As Exception
        End Try
    End Sub

End Class
