' Plain stand-in for the charting library (System.Windows.Forms.DataVisualization, which Mono cannot run):
' the chart's elements and collections, with only the members that DAS51 uses.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line = 3
    End Enum
    Public Enum ChartValueType
        Auto
        [Double]
        [Single]
        Time = 10
    End Enum
    Public Enum AxisType
        Primary
        Secondary
    End Enum
    Public Enum DateTimeIntervalType
        Auto
        Seconds = 8
    End Enum
    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum
    Public Enum LightStyle
        None
        Simplistic
    End Enum
    Public Enum BorderSkinStyle
        None
    End Enum
    Public Enum ChartElementType
        [Nothing]
        DataPoint = 16
    End Enum

    Public MustInherit Class ChartNamedElement
        Friend Chart As Chart
        Public Property Name As String = ""
        Friend Sub Changed()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Friend Chart As Chart
        Friend Sub New(chart As Chart)
            Me.Chart = chart
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each el In Me
                    If el.Name = name Then Return el
                Next
                Throw New ArgumentException("No chart element named '" & name & "'.")
            End Get
        End Property
        ''' <summary>
        ''' A second element whose name is already in the collection is accepted in this stub,
        ''' unlike the library, which throws ArgumentException for a duplicate name.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            item.Chart = Chart
            MyBase.InsertItem(index, item)
            Chart.Invalidate()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Chart.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Chart.Invalidate()
        End Sub
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Private mText As String = ""
        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = value
                Changed()
            End Set
        End Property
    End Class

    Public Class Legend
        Inherits ChartNamedElement
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Private ReadOnly mSeries As Series
        Friend Sub New(series As Series)
            mSeries = series
        End Sub
        Private Shared Function ToDouble(v As Object) As Double
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            Return Convert.ToDouble(v)
        End Function
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim ys(Math.Max(yValue.Length, mSeries.YValuesPerPoint) - 1) As Double
            For i = 0 To yValue.Length - 1
                ys(i) = ToDouble(yValue(i))
            Next
            Add(New DataPoint With {.XValue = ToDouble(xValue), .YValues = ys})
            Return Count - 1
        End Function
        Public Function FindMaxByValue() As DataPoint
            Dim best As DataPoint = Nothing
            For Each p In Me
                If best Is Nothing OrElse p.YValues(0) > best.YValues(0) Then best = p
            Next
            Return best
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            mSeries.Changed()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            mSeries.Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mSeries.Changed()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Private mEnabled As Boolean = True, mInLegend As Boolean = True, mLegendText As String = ""
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Points As New DataPointCollection(Me)
        ''' <summary>
        ''' A new series is a Line chart in this stub, unlike the library, where the default chart
        ''' type is Column.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property BorderWidth As Integer = 1
        Public Property Color As Color = Color.Empty
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public Property YValuesPerPoint As Integer = 1
        Public Property IsValueShownAsLabel As Boolean
        Public Property ToolTip As String = ""
        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                Changed()
            End Set
        End Property
        Public Property IsVisibleInLegend As Boolean
            Get
                Return mInLegend
            End Get
            Set(value As Boolean)
                mInLegend = value
                Changed()
            End Set
        End Property
        Public Property LegendText As String
            Get
                Return mLegendText
            End Get
            Set(value As String)
                mLegendText = value
                Changed()
            End Set
        End Property
    End Class

    Public Class Grid
        Public Property Enabled As Boolean
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Format As String = ""
        Public Property IntervalType As DateTimeIntervalType = DateTimeIntervalType.Auto
    End Class

    Public Class Axis
        Friend Area As ChartArea, IsX As Boolean, Rounded As Boolean
        Private mMin As Double = Double.NaN, mMax As Double = Double.NaN
        Public Property Interval As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property IsInterlaced As Boolean
        Public Property IsLabelAutoFit As Boolean = True
        Public Property IsMarginVisible As Boolean = True
        Public Property IsStartedFromZero As Boolean = True
        Public Property LabelStyle As New LabelStyle
        Public Property MinorGrid As New Grid

        ' Minimum and Maximum read back the drawn range while they are on auto (NaN), as after drawing.
        Public Property Minimum As Double
            Get
                Return If(Double.IsNaN(mMin), Area.Range(Me)(0), mMin)
            End Get
            Set(value As Double)
                mMin = value
                Area.Changed()
            End Set
        End Property
        Public Property Maximum As Double
            Get
                Return If(Double.IsNaN(mMax), Area.Range(Me)(1), mMax)
            End Get
            Set(value As Double)
                mMax = value
                Area.Changed()
            End Set
        End Property
        Friend ReadOnly Property SetMin As Double
            Get
                Return mMin
            End Get
        End Property
        Friend ReadOnly Property SetMax As Double
            Get
                Return mMax
            End Get
        End Property
        Public Sub RoundAxisValues()
            Rounded = True
            Area.Changed()
        End Sub
    End Class

    Public Class Cursor
        Public Property Interval As Double = 1
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
    End Class

    Public Class ChartArea3DStyle
        Friend Area As ChartArea
        Private mEnable As Boolean
        Public Property Rotation As Integer = 30
        Public Property Perspective As Integer
        Public Property PointDepth As Integer = 100
        Public Property PointGapDepth As Integer = 100
        Public Property IsRightAngleAxes As Boolean = True
        Public Property LightStyle As LightStyle = LightStyle.Simplistic
        Public Property Enable3D As Boolean
            Get
                Return mEnable
            End Get
            Set(value As Boolean)
                mEnable = value
                Area.Changed()
            End Set
        End Property
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis With {.Area = Me, .IsX = True}
        Public ReadOnly Property AxisY As New Axis With {.Area = Me}
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property CursorY As New Cursor
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle With {.Area = Me}

        ' The enabled series; they all belong to the first area.
        Friend Function SeriesIn() As List(Of Series)
            If Chart Is Nothing OrElse Chart.ChartAreas.IndexOf(Me) <> 0 Then Return New List(Of Series)
            Return Chart.Series.Where(Function(s) s.Enabled).ToList()
        End Function

        ' The axis range: set ends stay, open ends follow the data of the area's enabled series (Y rounded out).
        Friend Function Range(ax As Axis) As Double()
            Dim lo = Double.MaxValue, hi = Double.MinValue
            For Each s In SeriesIn()
                For Each p In s.Points
                    Dim v = If(ax.IsX, p.XValue, p.YValues(0))
                    lo = Math.Min(lo, v)
                    hi = Math.Max(hi, v)
                Next
            Next
            If lo > hi Then lo = 0 : hi = 1
            If Not ax.IsX AndAlso ax.IsStartedFromZero Then lo = Math.Min(lo, 0) : hi = Math.Max(hi, 0)
            If hi = lo Then lo -= 1 : hi += 1
            If ax.Rounded OrElse Not ax.IsX Then
                Dim st = Math.Pow(10, Math.Floor(Math.Log10(hi - lo)))
                If (hi - lo) / st < 3 Then st /= 2
                lo = Math.Floor(lo / st) * st
                hi = Math.Ceiling(hi / st) * st
            End If
            If Not Double.IsNaN(ax.SetMin) Then lo = ax.SetMin
            If Not Double.IsNaN(ax.SetMax) Then hi = ax.SetMax
            If hi <= lo Then hi = lo + 1
            Return {lo, hi}
        End Function
    End Class

    Public Class BorderSkin
        Public Property SkinStyle As BorderSkinStyle
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

    Public Class ToolTipEventArgs
        Inherits EventArgs
        Public Sub New(result As HitTestResult)
            HitTestResult = result
        End Sub
        Public Property Text As String = ""
        Public ReadOnly Property HitTestResult As HitTestResult
    End Class

End Namespace
