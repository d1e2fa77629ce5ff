' Stands in for System.Windows.Forms.DataVisualization.Charting (Mono's copy throws in
' ChartAreas.Add and Series.Add), written from the program's callers: frmReportFlow,
' frmReportMonth and frmReportYear and their designers. Chart areas, series, legends and points.

Imports System.Collections.ObjectModel
Imports System.Drawing

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Only the chart types the callers use are here; the real enum has many more, and its members
    ''' have other numeric values, so Column is 0 only in this stub.
    ''' </summary>
    Public Enum SeriesChartType
        Column
        Bar
        Line
        Spline
        Area
        Pie
        Doughnut
        Funnel
        Pyramid
    End Enum

    Public Enum GradientStyle
        None
        TopBottom
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Days
    End Enum

    ''' <summary>A collection that repaints its chart when its items change.</summary>
    Public Class ChartElementCollection(Of T)
        Inherits Collection(Of T)

        Private ReadOnly m_fnChart As Func(Of Chart)

        Friend Sub New(ByVal fnChart As Func(Of Chart))
            m_fnChart = fnChart
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            Changed()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            MyBase.SetItem(index, item)
            Changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed()
        End Sub

        Friend Sub Changed()
            Dim objChart As Chart = m_fnChart()
            If objChart IsNot Nothing Then objChart.Invalidate()
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartElementCollection(Of ChartArea)

        Friend Sub New(ByVal objChart As Chart)
            MyBase.New(Function() objChart)
        End Sub

        Public Overloads Function Add(ByVal name As String) As ChartArea
            Dim objArea As New ChartArea With {.Name = name}
            Add(objArea)
            Return objArea
        End Function
    End Class

    Public Class SeriesCollection
        Inherits ChartElementCollection(Of Series)

        Private ReadOnly m_objChart As Chart

        Friend Sub New(ByVal objChart As Chart)
            MyBase.New(Function() objChart)
            m_objChart = objChart
        End Sub

        Public Overloads Function Add(ByVal name As String) As Series
            Dim objSeries As New Series With {.Name = name}
            Add(objSeries)
            Return objSeries
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            item.Chart = m_objChart
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class LegendCollection
        Inherits ChartElementCollection(Of Legend)

        Friend Sub New(ByVal objChart As Chart)
            MyBase.New(Function() objChart)
        End Sub
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property BackColor As Color = Color.Empty
        Public Property BackSecondaryColor As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle
        ' Set by the callers; this plain drawing has no shadow.
        Public Property ShadowColor As Color
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Axis
        Public Property LineColor As Color = Color.Black
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property LabelStyle As New LabelStyle
        ' Set by the callers; every point gets its label (as with Interval 1).
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffset As Double
        Public Property IntervalOffsetType As DateTimeIntervalType
    End Class

    Public Class Grid
        ''' <summary>
        ''' Grid lines default to gray here; the real chart's grid lines default to black.
        ''' </summary>
        Public Property LineColor As Color = Color.Gray
    End Class

    Public Class LabelStyle
        ''' <summary>Format for X values that are dates.</summary>
        Public Property Format As String = ""
    End Class

    Public Class Legend
        Public Property Name As String = ""
    End Class

    Public Class Series
        Friend Chart As Chart
        Private ReadOnly m_objPoints As DataPointCollection
        Private m_enmChartType As SeriesChartType = SeriesChartType.Column
        Private m_blnValueLabels As Boolean

        Public Sub New()
            m_objPoints = New DataPointCollection(Me)
        End Sub

        Public Property Name As String = ""
        ' Set by the designers; all series are drawn in the first chart area.
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property YValuesPerPoint As Integer = 1

        Public Property ChartType As SeriesChartType
            Get
                Return m_enmChartType
            End Get
            Set(ByVal value As SeriesChartType)
                m_enmChartType = value
                m_objPoints.Changed()
            End Set
        End Property

        Public Property IsValueShownAsLabel As Boolean
            Get
                Return m_blnValueLabels
            End Get
            Set(ByVal value As Boolean)
                m_blnValueLabels = value
                m_objPoints.Changed()
            End Set
        End Property

        Public ReadOnly Property Points As DataPointCollection
            Get
                Return m_objPoints
            End Get
        End Property
    End Class

    Public Class DataPoint
        ''' <summary>
        ''' XValue keeps whatever object was passed, text included, and there is a single Y value;
        ''' the real DataPoint holds XValue as a Double and its Y values in the YValues array.
        ''' </summary>
        Friend ReadOnly XValue As Object
        Friend ReadOnly YValue As Double

        Friend Sub New(ByVal objX As Object, ByVal dblY As Double)
            XValue = objX
            YValue = dblY
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits ChartElementCollection(Of DataPoint)

        Friend Sub New(ByVal objSeries As Series)
            MyBase.New(Function() objSeries.Chart)
        End Sub

        ''' <summary>xValue is the point's label (the callers pass text); yValue its number.</summary>
        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            Add(New DataPoint(xValue, Convert.ToDouble(yValue)))
            Return Count - 1
        End Function
    End Class

End Namespace
