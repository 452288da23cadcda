' Stand-in for System.Windows.Forms.DataVisualization.Charting (Mono's throws NotImplementedException): the chart object model (the Chart control and its renderer are in Chart.vb).
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Globalization

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Column
        Line
    End Enum
    Public Enum ChartDashStyle
        NotSet
        Solid = 5
    End Enum
    ''' <summary>
    ''' Left is absent here, unlike the library's Docking.
    ''' </summary>
    Public Enum Docking
        Top
        Right
        Bottom
    End Enum
    Public Enum LegendStyle
        Column
        Row
    End Enum
    Public Enum AxisType
        Primary
        Secondary
    End Enum
    Public Enum AxisEnabled
        Auto
        [True]
    End Enum
    Public Enum DateTimeIntervalType
        Auto
        Number
        Hours = 6
    End Enum
    <Flags> Public Enum LabelAutoFitStyles
        None
    End Enum
    Public Enum ChartElementType
        [Nothing]
        DataPoint = 16
    End Enum
    Public Enum ChartImageFormat
        Png
    End Enum

    ''' <summary>Position in percent of the chart (or of the chart area, for InnerPlotPosition).</summary>
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Sub New()
        End Sub
        Public Sub New(x As Single, y As Single, width As Single, height As Single)
            Me.X = x : Me.Y = y : Me.Width = width : Me.Height = height : Auto = False
        End Sub
        Friend Function InRect(r As RectangleF) As RectangleF
            Return New RectangleF(r.X + r.Width * X / 100, r.Y + r.Height * Y / 100, r.Width * Width / 100, r.Height * Height / 100)
        End Function
    End Class

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
        Friend Chart As Chart
    End Class

    ''' <summary>Items by index or by name; unnamed items get "Series1", "ChartArea1"... when added.</summary>
    Public Class ChartNamedElementCollection(Of T As {ChartNamedElement, New})
        Inherits Collection(Of T)
        Private ReadOnly mPrefix As String
        Private ReadOnly mOwner As Chart
        Friend Sub New(owner As Chart, prefix As String)
            mOwner = owner : mPrefix = prefix
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim r = Me.FirstOrDefault(Function(e) e.Name = name)
                If r Is Nothing Then Throw New ArgumentException(String.Format("'{0}' non trovato in {1}.", name, mPrefix))
                Return r
            End Get
        End Property
        Public Overloads Function Add(name As String) As T
            Dim e As New T
            e.Name = name
            Add(e)
            Return e
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If String.IsNullOrEmpty(item.Name) Then
                Dim n = Count + 1
                Do While Me.Any(Function(e) e.Name = mPrefix & n)
                    n += 1
                Loop
                item.Name = mPrefix & n
            End If
            item.Chart = mOwner
            MyBase.InsertItem(index, item)
            mOwner.Invalidate()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            mOwner.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mOwner.Invalidate()
        End Sub
    End Class

    Public Class Title
        Public Property Text As String = ""
    End Class
    Public Class TitleCollection
        Inherits Collection(Of Title)
        Public Overloads Function Add(text As String) As Title
            Dim t As New Title With {.Text = text}
            Add(t)
            Return t
        End Function
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0}
        Public Property AxisLabel As String = ""
        Public Sub SetValueXY(xValue As Object, ParamArray yValue As Object())
            If TypeOf xValue Is String Then AxisLabel = xValue : Me.XValue = 0 Else Me.XValue = ToDouble(xValue)
            YValues = yValue.Select(AddressOf ToDouble).ToArray
        End Sub
        Private Shared Function ToDouble(o As Object) As Double
            If TypeOf o Is String Then Return Double.Parse(o, CultureInfo.InvariantCulture)
            If TypeOf o Is Date Then Return CDate(o).ToOADate
            Return Convert.ToDouble(o)
        End Function
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Private ReadOnly mSeries As Series
        Friend Sub New(s As Series)
            mSeries = s
        End Sub
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim p As New DataPoint
            p.SetValueXY(xValue, yValue)
            Add(p)
            Return Count - 1
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            mSeries.Chart?.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mSeries.Chart?.Invalidate()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property Color As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property LegendText As String = ""
        Public Property LabelFormat As String = ""
        Public Property Legend As String = ""
        Public Property ChartArea As String = ""
        Public Property YAxisType As AxisType
        Public Property IsValueShownAsLabel As Boolean
        Public Property IsVisibleInLegend As Boolean = True
        Public ReadOnly Property Points As DataPointCollection
        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property LineWidth As Integer = 1
        Public Property Interval As Double = Double.NaN
    End Class
    Public Class TickMark
        Inherits Grid
    End Class
    Public Class LabelStyle
        Public Property Format As String = ""
        Public Property ForeColor As Color = Color.Black
        Public Property Font As Font = Chart.DefaultFont8
        ''' <summary>
        ''' Not read by the renderer. End labels are kept or dropped only by the overlap rule in
        ''' DrawLabels, whereas the library hides them when this is False.
        ''' </summary>
        Public Property IsEndLabelVisible As Boolean = True
        Public Property Angle As Integer
    End Class
    Public Class CustomLabel
        Public Property FromPosition As Double
        Public Property ToPosition As Double
        Public Property Text As String
    End Class
    Public Class CustomLabelsCollection
        Inherits Collection(Of CustomLabel)
        Public Overloads Function Add(fromPosition As Double, toPosition As Double, text As String) As CustomLabel
            Dim l As New CustomLabel With {.FromPosition = fromPosition, .ToPosition = toPosition, .Text = text}
            Add(l)
            Return l
        End Function
    End Class
    ''' <summary>Only the single line at IntervalOffset is drawn.</summary>
    Public Class StripLine
        Public Property IntervalOffset As Double
        Public Property BorderColor As Color = Color.Black
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleForeColor As Color = Color.Black
        Public Property TitleFont As Font = Chart.DefaultFont8
        Public Property TitleAlignment As StringAlignment = StringAlignment.Center
        Public Property Enabled As AxisEnabled
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
        ''' <summary>
        ''' IsLabelAutoFit and LabelAutoFitStyle are stored but never read. Instead of shrinking,
        ''' rotating or staggering labels as the library does, DrawLabels drops any label that would
        ''' overlap the previous one.
        ''' </summary>
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property CustomLabels As New CustomLabelsCollection
        Public ReadOnly Property StripLines As New List(Of StripLine)
    End Class

    ''' <summary>Properties only: the stand-in has no interactive cursor.</summary>
    Public Class Cursor
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
        Public Property IntervalType As DateTimeIntervalType
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property Position As New ElementPosition
        Public Property InnerPlotPosition As New ElementPosition
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property CursorY As New Cursor
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
        Public Property Docking As Docking = Docking.Right
        ''' <summary>
        ''' Defaults to Column, one item per line. The library's legend defaults to the Table style,
        ''' which this enum lacks.
        ''' </summary>
        Public Property LegendStyle As LegendStyle
        Public Property IsDockedInsideChartArea As Boolean = True
        Public Property Position As New ElementPosition
        Public Property Font As Font = Chart.DefaultFont8
        Public Property TextWrapThreshold As Integer = 25
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property PointIndex As Integer = -1
        Public Property Series As Series
    End Class

End Namespace
