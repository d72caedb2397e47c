' Stand-in for the maker's chart library PCLinkMSChart, which is not to be had: only the members
' that the program calls, drawing with ZedGraph. The title offsets of setAxisTitle and the legend
' widths are not used, since ZedGraph lays these out itself.

''' <summary>
''' The unit a chart shows. Values come in stored units: mg/dL for glucose, cholesterol and uric
''' acid, which mmolL and umolL convert; every other unit shows them as they are.
''' </summary>
Public Enum MPUnitEnum
    mgdL
    mmolL
    umolL
    kg
    parameterNotStart
End Enum

Public Enum MPTimeTrendEnum
    [Date]
End Enum

''' <summary>
''' One reading: parameter type (0 Glu to 6 HbA1c), slot, time and value.
''' </summary>
Public Class MPData
    Public ParaType As Integer
    Public Slot As Integer
    Public MDateTime As DateTime
    Public Value As Double
End Class

''' <summary>
''' One curve: the readings of one slot, or of every slot for 99.
''' </summary>
Public Class Series_infomation_Linear
    Public Name As String
    Public Slot As Integer
End Class

Public Class Series_infomation_Time
    Inherits Series_infomation_Linear
End Class

Public Class Series_infomation_Week
    Inherits Series_infomation_Linear
End Class

''' <summary>
''' What the three charts share: the readings, curves, titles, target range, average and legend.
''' </summary>
Public MustInherit Class TrendChart
    Inherits ZedGraphControl

    Protected sDateFormat As String
    Protected sTimeFormat As String
    Private colors As Color()
    Private series As New List(Of Series_infomation_Linear)
    Private targetLow, targetHigh As Single
    Private targetName As String
    Private averageName As String
    Public Para1DataList As New List(Of MPData)

    Protected Sub New(ByVal sDateFormat As String, ByVal sTimeFormat As String, ByVal colors As Color())
        Me.sDateFormat = sDateFormat
        Me.sTimeFormat = sTimeFormat
        Me.colors = colors
        ' It fills the panel that holds it; a chart drawn alone keeps this size.
        Size = New Size(684, 395)
        Dock = DockStyle.Fill
        GraphPane.Title.FontSpec.Size = 14
    End Sub

    Public Sub setSeries(ByVal list As IEnumerable(Of Series_infomation_Linear))
        series = list.ToList
    End Sub

    ''' <summary>
    ''' The names of the meter's Lo and Hi marks; this stand-in draws readings by value only.
    ''' </summary>
    Public Sub setHiLoName(ByVal names As String())
    End Sub

    Public Sub setAxisTitle(ByVal xTitle As String, ByVal x1 As Single, ByVal x2 As Single, ByVal x3 As Single, ByVal x4 As Single, _
                            ByVal yTitle As String, ByVal y1 As Single, ByVal y2 As Single, ByVal y3 As Single, ByVal y4 As Single)
        GraphPane.XAxis.Title.Text = xTitle
        GraphPane.YAxis.Title.Text = yTitle
    End Sub

    Public WriteOnly Property setShowP1Para() As String
        Set(ByVal value As String)
            GraphPane.Title.Text = value
        End Set
    End Property

    Public WriteOnly Property setShowAverage() As String
        Set(ByVal value As String)
            averageName = value
        End Set
    End Property

    Public Sub setPara1TargetRange(ByVal low As Single, ByVal high As Single, ByVal name As String)
        targetLow = low
        targetHigh = high
        targetName = name
    End Sub

    Public Sub setLegend(ByVal fontSize As Single, ByVal top As Single, ByVal itemWidth As Single, ByVal left As Single)
        If fontSize > 0 Then GraphPane.Legend.FontSpec.Size = fontSize
    End Sub

    Public Sub showChart()
        AxisChange()
        Invalidate()
    End Sub

    Protected MustOverride Function XValue(ByVal rec As MPData) As Double

    ''' <summary>
    ''' One curve per series of the readings of that type that keep takes, in the given unit; lines
    ''' join them when bLine. The target range is a band and the average a line across the chart.
    ''' </summary>
    Protected Sub Draw(ByVal type As Integer, ByVal unit As MPUnitEnum, ByVal unitName As String, ByVal bShowTarget As Boolean, _
                       ByVal bShowAverage As Boolean, ByVal bLine As Boolean, ByVal keep As Func(Of MPData, Boolean))
        Dim pane As GraphPane = GraphPane
        pane.CurveList.Clear()
        pane.GraphObjList.Clear()
        Dim values As New List(Of Double)
        For i As Integer = 0 To series.Count - 1
            Dim points As New PointPairList
            For Each rec As MPData In Para1DataList
                If rec.ParaType = type AndAlso (series(i).Slot = 99 OrElse rec.Slot = series(i).Slot) AndAlso keep(rec) Then
                    Dim value As Double = ConvertUnit(type, rec.Value, unit)
                    points.Add(XValue(rec), value)
                    values.Add(value)
                End If
            Next
            points.Sort()
            Dim curve As LineItem = pane.AddCurve(series(i).Name, points, colors(i Mod colors.Length), SymbolType.Circle)
            curve.Symbol.Fill = New Fill(colors(i Mod colors.Length))
            curve.Line.IsVisible = bLine
            ' On the weekday's text axis too, each point stands at its own X value.
            curve.IsOverrideOrdinal = True
        Next
        If bShowTarget AndAlso (targetLow <> 0 OrElse targetHigh <> 0) Then
            Dim low As Double = ConvertUnit(type, targetLow, unit)
            Dim high As Double = ConvertUnit(type, targetHigh, unit)
            Dim band As New BoxObj(0, high, 1, high - low, Color.Empty, Color.FromArgb(50, Color.LimeGreen))
            band.Location.CoordinateFrame = CoordType.XChartFractionYScale
            band.ZOrder = ZOrder.E_BehindCurves
            band.IsClippedToChartRect = True
            pane.GraphObjList.Add(band)
            pane.AddCurve(targetName, New PointPairList, Color.LimeGreen, SymbolType.Square).Symbol.Fill = New Fill(Color.LimeGreen)
        End If
        If bShowAverage AndAlso averageName <> "" AndAlso values.Count > 0 Then
            Dim average As Double = values.Average
            Dim line As New LineObj(Color.DimGray, 0, average, 1, average)
            line.Location.CoordinateFrame = CoordType.XChartFractionYScale
            pane.GraphObjList.Add(line)
            pane.AddCurve(averageName & " " & average.ToString("0.#") & " " & unitName, New PointPairList, Color.DimGray, SymbolType.None)
        End If
    End Sub

    ''' <summary>
    ''' Glucose 18 and cholesterol 38.67 mg/dL make 1 mmol/L; 1 mg/dL of uric acid is 59.48 µmol/L.
    ''' </summary>
    Private Shared Function ConvertUnit(ByVal type As Integer, ByVal value As Double, ByVal unit As MPUnitEnum) As Double
        If unit = MPUnitEnum.mmolL AndAlso type = 0 Then Return value / 18.0
        If unit = MPUnitEnum.mmolL AndAlso type = 2 Then Return value / 38.67
        If unit = MPUnitEnum.umolL AndAlso type = 3 Then Return value * 59.48
        Return value
    End Function
End Class

''' <summary>
''' Readings by date, joined by lines, from the start date to the end date.
''' </summary>
Public Class LinearTrend
    Inherits TrendChart

    Public Para1MaxRecordCountByDate As Integer

    Public Sub New(ByVal sDateFormat As String, ByVal sTimeFormat As String, ByVal colors As Color())
        MyBase.New(sDateFormat, sTimeFormat, colors)
    End Sub

    Public Sub ExeQuery(ByVal type As Integer, ByVal start As DateTime, ByVal endTime As DateTime, ByVal unit As MPUnitEnum, _
                        ByVal unitName As String, ByVal bShowTarget As Boolean)
        With GraphPane.XAxis
            .Type = AxisType.Date
            .Scale.Format = sDateFormat
            .Scale.Min = New XDate(start.Date)
            .Scale.Max = New XDate(endTime.Date.AddDays(1))
        End With
        Draw(type, unit, unitName, bShowTarget, False, True, Function(r) r.MDateTime >= start.Date AndAlso r.MDateTime < endTime.Date.AddDays(1))
    End Sub

    Protected Overrides Function XValue(ByVal rec As MPData) As Double
        Return New XDate(rec.MDateTime)
    End Function
End Class

''' <summary>
''' Readings by their time of day, from 0:00 to 24:00, with their average.
''' </summary>
Public Class LinearTrendByTime
    Inherits TrendChart

    Public TimeStyle As MPTimeTrendEnum

    Public Sub New(ByVal sDateFormat As String, ByVal sTimeFormat As String, ByVal colors As Color())
        MyBase.New(sDateFormat, sTimeFormat, colors)
    End Sub

    Public Sub ExeQuery(ByVal type As Integer, ByVal unit As MPUnitEnum, ByVal unitName As String, ByVal bShowTarget As Boolean, ByVal bShowAverage As Boolean)
        With GraphPane.XAxis
            .Type = AxisType.Date
            .Scale.Format = sTimeFormat
            .Scale.Min = New XDate(New Date(2000, 1, 1))
            .Scale.Max = New XDate(New Date(2000, 1, 1).AddDays(1))
            .Scale.MajorUnit = DateUnit.Hour
            .Scale.MajorStep = 3
        End With
        Draw(type, unit, unitName, bShowTarget, bShowAverage, False, Function(r) True)
    End Sub

    Protected Overrides Function XValue(ByVal rec As MPData) As Double
        Return New XDate(New Date(2000, 1, 1).Add(rec.MDateTime.TimeOfDay))
    End Function
End Class

''' <summary>
''' Readings by weekday, Monday first, labelled by setWeekList, with their average.
''' </summary>
Public Class LinearTrendByWeek
    Inherits TrendChart

    Public setWeekList As List(Of String)

    Public Sub New(ByVal sDateFormat As String, ByVal sTimeFormat As String, ByVal colors As Color())
        MyBase.New(sDateFormat, sTimeFormat, colors)
    End Sub

    Public Sub ExeQuery(ByVal type As Integer, ByVal unit As MPUnitEnum, ByVal unitName As String, ByVal bShowTarget As Boolean, ByVal bShowAverage As Boolean)
        With GraphPane.XAxis
            .Type = AxisType.Text
            .Scale.TextLabels = setWeekList.ToArray
            .Scale.Min = 0.5
            .Scale.Max = 7.5
        End With
        Draw(type, unit, unitName, bShowTarget, bShowAverage, False, Function(r) True)
    End Sub

    Protected Overrides Function XValue(ByVal rec As MPData) As Double
        ' Monday is 1 and Sunday 7.
        Return If(rec.MDateTime.DayOfWeek = DayOfWeek.Sunday, 7, CInt(rec.MDateTime.DayOfWeek))
    End Function
End Class
