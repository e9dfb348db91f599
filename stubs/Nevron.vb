' Stand-in for Nevron Chart: the licence, the graphics styles, and the chart model (charts,
' axes with scale configurators, strips, paging views, constant lines and cursors, line and bar
' series filled from DataTable columns). The control that draws it is in NevronControl.vb.
Imports Nevron.GraphicsCore

Namespace Nevron

    ''' <summary>A chart library licence holding the key string it was given.</summary>
    Public Class NLicense
        Private ReadOnly m_Key As String

        Public Sub New(ByVal key As String)
            m_Key = key
        End Sub
    End Class

    Public Class NLicenseManager
        Public Shared ReadOnly Instance As New NLicenseManager
        Private m_License As NLicense

        Public Property LockLicense As Boolean

        ''' <summary>Keeps the licence unless a licence has been locked in.</summary>
        Public Sub SetLicense(ByVal license As NLicense)
            If Not LockLicense Then m_License = license
        End Sub
    End Class

End Namespace

Namespace Nevron.GraphicsCore

    Public Enum NGraphicsUnit
        Pixel
    End Enum

    Public Class NLength
        ''' <summary>
        ''' The unit argument is ignored in this stub and only the number is kept, unlike Nevron's
        ''' NLength, which also keeps its measure unit; the chart control here uses Value as a plain
        ''' pixel count for pen widths and to decide whether a constant line is drawn at all.
        ''' </summary>
        Public Sub New(ByVal value As Single, ByVal unit As NGraphicsUnit)
            Me.Value = value
        End Sub

        Public ReadOnly Property Value As Single
    End Class

    Public Class NPointL
        Public ReadOnly X, Y As NLength

        Public Sub New(ByVal x As NLength, ByVal y As NLength)
            Me.X = x
            Me.Y = y
        End Sub
    End Class

    Public Class NMarginsL
        Public ReadOnly Left, Top, Right, Bottom As Integer

        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Class

    Public MustInherit Class NFillStyle
    End Class

    Public Class NColorFillStyle
        Inherits NFillStyle

        Public Sub New(ByVal color As Color)
            Me.Color = color
        End Sub

        Public ReadOnly Property Color As Color
    End Class

    Public Class NStrokeStyle
        Public Property Color As Color = Color.Black
        Public Property Width As New NLength(1, NGraphicsUnit.Pixel)
    End Class

    ''' <summary>An image file format named by its MIME type, e.g. "image/jpeg".</summary>
    Public Class NImageFormat
        Private m_MimeType As String

        Public Shared Function CreateImageFormat(ByVal mimeType As String) As NImageFormat
            Return New NImageFormat With {.m_MimeType = mimeType}
        End Function

        ''' <summary>Writes the image with the system encoder for this MIME type.</summary>
        Friend Sub Save(ByVal image As Image, ByVal stream As Stream)
            Dim codec As Imaging.ImageCodecInfo = Array.Find(Imaging.ImageCodecInfo.GetImageEncoders(),
                Function(c) String.Equals(c.MimeType, m_MimeType, StringComparison.OrdinalIgnoreCase))
            image.Save(stream, codec, Nothing)
        End Sub
    End Class

End Namespace

Namespace Nevron.Chart

    Public Enum StandardAxis
        PrimaryY
        PrimaryX
        Depth
    End Enum

    Public Enum SeriesType
        Line
        Bar
    End Enum

    Public Enum PredefinedProjection
        Dimetric30
    End Enum

    Public Enum PredefinedLightModel
        Realistic
    End Enum

    Public Enum BoundsMode
        Stretch
    End Enum

    Public Enum ChartWallType
        Back
        Left
    End Enum

    Public Enum LabelGenerationMode
        AtMajorTicks
    End Enum

    <Flags()>
    Public Enum MouseAction
        Down = 1
        Move = 2
    End Enum

    Public Enum MultiLineMode
        Series
    End Enum

    Public Enum LineSegmentShape
        Tape
    End Enum

    Public Enum SeriesLegendMode
        Series
    End Enum

    Public Enum MultiBarMode
        Clustered
    End Enum

    Public Enum BarShape
        Bar
    End Enum

    Public Enum VertAlign
        Center
    End Enum

    Public Enum ShadowType
        GaussianBlur
    End Enum

#Region "Charts"
    Public Class NProjection
        Private m_Projection As PredefinedProjection

        ''' <summary>
        ''' This stub only stores the chosen projection, and nothing in the chart control reads it,
        ''' so the chart is always painted flat, unlike Nevron, which sets the chart's 3D view from
        ''' the predefined projection.
        ''' </summary>
        Public Sub SetPredefinedProjection(ByVal projection As PredefinedProjection)
            m_Projection = projection
        End Sub
    End Class

    Public Class NLightModel
        Private m_LightModel As PredefinedLightModel

        ''' <summary>
        ''' This stub only stores the chosen light model, and nothing in the chart control reads it,
        ''' so it has no effect on the drawing, unlike Nevron, which sets the chart's lighting from
        ''' it.
        ''' </summary>
        Public Sub SetPredefinedLightModel(ByVal lightModel As PredefinedLightModel)
            m_LightModel = lightModel
        End Sub
    End Class

    Public MustInherit Class NChart
        Private ReadOnly m_Axes As New Dictionary(Of StandardAxis, NAxis)

        Public Property Dock As DockStyle
        Public Property Padding As NMarginsL
        Public Property Visible As Boolean = True
        Public Property BoundsMode As BoundsMode
        Public ReadOnly Property Projection As New NProjection
        Public ReadOnly Property LightModel As New NLightModel
        Public ReadOnly Property Series As New NSeriesCollection

        ''' <summary>The chart's axis of that kind, made on first use.</summary>
        Public Function Axis(ByVal id As StandardAxis) As NAxis
            If Not m_Axes.ContainsKey(id) Then m_Axes(id) = New NAxis
            Return m_Axes(id)
        End Function

        ''' <summary>
        ''' A new chart of the same kind with this chart's own settings (dock, padding, visibility,
        ''' bounds mode). Its axes, series and range selections are its own, starting at defaults.
        ''' </summary>
        Public Function Clone() As Object
            Dim c As NChart = CType(Activator.CreateInstance(Me.GetType()), NChart)
            c.Dock = Dock
            c.Padding = Padding
            c.Visible = Visible
            c.BoundsMode = BoundsMode
            Return c
        End Function
    End Class

    Public Class NCartesianChart
        Inherits NChart

        Public ReadOnly Property RangeSelections As New List(Of NRangeSelection)
    End Class

    Public Class NRangeSelection
        Public Property MinHorizontalPageSize As Double
        Public Property MinVerticalPageSize As Double
        Public Property ZoomOutResetsAxis As Boolean
        Public Property HorizontalAxisId As Integer
        Public Property VerticalAxisId As Integer
        Public Property PreserveAspectRatio As Boolean
        Public Property HorizontalValueSnapper As Object
        Public Property VerticalValueSnapper As Object
    End Class
#End Region

#Region "Axes"
    Public Class NAxis
        Public Property Visible As Boolean = True
        Public Property ScaleConfigurator As NStandardScaleConfigurator = New NStandardScaleConfigurator
        Public Property PagingView As NNumericAxisPagingView
        Public ReadOnly Property ConstLines As New NAxisConstLineCollection
        ''' <summary>Holds NAxisCursor objects.</summary>
        Public ReadOnly Property Cursors As New System.Collections.ArrayList
    End Class

    ''' <summary>The text and placement of a scale's title or labels.</summary>
    Public Class NScaleLabelStyle
        Public Property Text As String = ""
        Public Property Angle As NScaleLabelAngle
        Public Property ContentAlignment As ContentAlignment
    End Class

    Public Class NScaleLabelAngle
        Private ReadOnly m_Angle As Single

        Public Sub New(ByVal angle As Single)
            m_Angle = angle
        End Sub
    End Class

    ''' <summary>A numeric scale: its labels are the values.</summary>
    Public Class NStandardScaleConfigurator
        Public ReadOnly Property Title As New NScaleLabelStyle
        Public ReadOnly Property StripStyles As New List(Of NScaleStripStyle)

        Friend Overridable Function FormatValue(ByVal value As Double) As String
            Return value.ToString("0.##")
        End Function
    End Class

    Public Class NValueFormatter
        Public Property FormatSpecifier As String = ""
    End Class

    ''' <summary>A time scale: values are OLE Automation dates, labelled with FormatSpecifier.</summary>
    Public Class NDateTimeScaleConfigurator
        Inherits NStandardScaleConfigurator

        Public Property EnableUnitSensitiveFormatting As Boolean
        Public ReadOnly Property LabelStyle As New NScaleLabelStyle
        Public ReadOnly Property LabelValueFormatter As New NValueFormatter
        Public Property LabelGenerationMode As LabelGenerationMode

        Friend Overrides Function FormatValue(ByVal value As Double) As String
            Return Date.FromOADate(value).ToString(LabelValueFormatter.FormatSpecifier)
        End Function
    End Class

    ''' <summary>Bands behind the plot; interlaced ones fill every other gap between labels.</summary>
    Public Class NScaleStripStyle
        Friend ReadOnly Walls As New List(Of ChartWallType)

        Public Property FillStyle As NFillStyle
        Public Property Interlaced As Boolean

        Public Sub SetShowAtWall(ByVal wall As ChartWallType, ByVal show As Boolean)
            Walls.Remove(wall)
            If show Then Walls.Add(wall)
        End Sub
    End Class

    ''' <summary>Holds the range an axis is zoomed to; MinPageLength is the narrowest allowed.</summary>
    Public Class NNumericAxisPagingView
        Friend Zoomed As Boolean
        Friend ViewMin, ViewMax As Double

        Public Property MinPageLength As Double
    End Class

    Public Class NLineAxisMarker
        Public Property StrokeStyle As New NStrokeStyle
        Public Property FillStyle As NFillStyle
    End Class

    ''' <summary>A line across the plot at Value of its axis.</summary>
    Public Class NAxisConstLine
        Inherits NLineAxisMarker

        Public Property Name As String
        Public Property Tag As Object
        Public Property Value As Double
    End Class

    Public Class NAxisConstLineCollection
        Inherits List(Of NAxisConstLine)

        Public Overloads Function Add() As NAxisConstLine
            Dim line As New NAxisConstLine
            MyBase.Add(line)
            Return line
        End Function
    End Class

    ''' <summary>A cursor on an axis; the chart control moves it with the mouse.</summary>
    Public Class NAxisCursor
        Private m_Value As Double

        Public Event ValueChanged As EventHandler

        Public Property BeginEndAxis As Integer
        Public Property SynchronizeOnMouseAction As MouseAction

        Public Property Value As Double
            Get
                Return m_Value
            End Get
            Set(ByVal value As Double)
                If value = m_Value Then Return
                m_Value = value
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class
#End Region

#Region "Series"
    ''' <summary>Series values; dates are kept as OLE Automation dates, empty cells as NaN.</summary>
    Public Class NDataSeriesDouble
        Inherits List(Of Double)

        Public Sub FillFromDataTable(ByVal table As DataTable, ByVal column As String)
            Dim values As New List(Of Double)
            For Each row As DataRow In table.Rows
                Dim v As Object = row(column)
                If TypeOf v Is Date Then
                    values.Add(CDate(v).ToOADate())
                ElseIf IsDBNull(v) Then
                    values.Add(Double.NaN)
                Else
                    values.Add(CDbl(v))
                End If
            Next
            Clear()
            AddRange(values)
        End Sub
    End Class

    Public Class NDataLabelStyle
        Public Property Visible As Boolean = True
        Public Property Format As String
        Public Property VertAlign As VertAlign
    End Class

    Public Class NSeriesLegend
        Public Property Mode As SeriesLegendMode
    End Class

    Public Class NShadowStyle
        Public Property Type As ShadowType
        Public Property Offset As NPointL
        Public Property Color As Color
        Public Property FadeLength As NLength
    End Class

    ''' <summary>
    ''' Values against XValues when UseXValues is set, else against their index.
    ''' </summary>
    Public MustInherit Class NSeries
        Public Property Name As String
        Public Property Visible As Boolean = True
        Public Property BorderStyle As New NStrokeStyle
        Public Property FillStyle As NFillStyle
        Public ReadOnly Property DataLabelStyle As New NDataLabelStyle
        Public Property DepthPercent As Single
        Public Property UseXValues As Boolean
        Public ReadOnly Property XValues As New NDataSeriesDouble
        Public ReadOnly Property Values As New NDataSeriesDouble
    End Class

    Public Class NLineSeries
        Inherits NSeries

        Public Property MultiLineMode As MultiLineMode
        Public Property LineSegmentShape As LineSegmentShape
        Public Property InflateMargins As Boolean
        Public ReadOnly Property Legend As New NSeriesLegend
    End Class

    Public Class NBarSeries
        Inherits NSeries

        Public Property MultiBarMode As MultiBarMode
        Public Property GapPercent As Single
        Public Property BarShape As BarShape
        Public ReadOnly Property ShadowStyle As New NShadowStyle
    End Class

    Public Class NSeriesCollection
        Inherits List(Of NSeries)

        Public Overloads Function Add(ByVal type As SeriesType) As NSeries
            Dim s As NSeries
            If type = SeriesType.Bar Then s = New NBarSeries Else s = New NLineSeries
            MyBase.Add(s)
            Return s
        End Function
    End Class
#End Region

End Namespace
