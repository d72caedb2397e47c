''' <summary>
''' Drives the chart screen of a main window built by NewMainForm. Each test sets the condition
''' panel's combos or date pickers, then invokes the private PB_OK_Click handler by reflection. It
''' then finds the chart control in the window and checks its curves, axis labels or data rows.
''' Readings supplies the rows the tests share.
''' </summary>
Public Class ChartScreenTests

    ''' <summary>
    ''' Rows follow NewMainForm's column order and are all dated today, so the default query finds
    ''' them.
    ''' </summary>
    Private Shared Function Readings() As Object()()
        ' Glucose (code 1) in each slot and in slot 3, and cholesterol (code 3).
        Return {New Object() {0, 1, 0, Today(), "07:30", 100}, New Object() {3, 1, 1, Today(), "12:30", 180}, New Object() {0, 1, 2, Today(), "20:00", 120},
                New Object() {0, 1, 3, Today(), "21:00", 99}, New Object() {0, 3, 0, Today(), "08:00", 190}}
    End Function

    ''' <summary>
    ''' Type and slot set SelectedValue, while chartKind sets SelectedIndex. In these tests index 0
    ''' gave a LinearTrend, 1 a LinearTrendByTime and 2 a LinearTrendByWeek. The handler runs only
    ''' after all three are set.
    ''' </summary>
    Private Shared Sub Query(ByVal f As MainForm, ByVal type As Integer, ByVal slot As Integer, ByVal chartKind As Integer)
        f.BgChartScatter1.BgDataCondition1.cb_MP_Type.SelectedValue = type
        f.BgChartScatter1.BgDataCondition1.SlotComboBox1.ComboBox1.SelectedValue = slot
        f.BgChartScatter1.BgDataCondition1.ChartGroupComboBox1.ComboBox1.SelectedIndex = chartKind
        Run(f.BgChartScatter1, "PB_OK_Click", f, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub Start_ShowsCurrentUserAndChartOfFirstSlot()
        Using f As MainForm = NewMainForm(Readings())
            Assert.Equal("Teldalor - User", f.Text)
            Dim chart As LinearTrend = FindControl(Of LinearTrend)(f)
            Assert.Equal("AC", chart.GraphPane.CurveList(0).Label.Text)
            ' Of the five rows, only the first (slot 0, value 100) is plotted at start. The others
            ' are in other slots or carry code 3.
            Assert.Equal(1, chart.GraphPane.CurveList(0).Points.Count)
            Assert.Equal(100, chart.GraphPane.CurveList(0).Points(0).Y)
        End Using
    End Sub

    <Fact>
    Public Sub Chart_AllSlotsByTimeOfDay_DrawsOneCurvePerSlotWithoutSlot3()
        Using f As MainForm = NewMainForm(Readings())
            ' With slot 99 and chart kind 1, the 180 reading stored with PParasType 3 still plots
            ' as PC. The slot 3 reading of 99 is left out, so three rows remain.
            Query(f, 0, 99, 1)
            Dim chart As LinearTrendByTime = FindControl(Of LinearTrendByTime)(f)
            Assert.Equal({"AC", "PC", "Gen"}, chart.GraphPane.CurveList.Take(3).Select(Function(c) c.Label.Text))
            Assert.Equal({100.0, 180.0, 120.0}, chart.GraphPane.CurveList.Take(3).Select(Function(c) c.Points(0).Y))
            Assert.Equal(3, chart.Para1DataList.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Chart_AllTypesReadsEveryType_WeekdaysStartOnMonday()
        Using f As MainForm = NewMainForm(Readings())
            Query(f, 99, 0, 0)
            Dim byDate As LinearTrend = FindControl(Of LinearTrend)(f)
            Assert.Equal({0, 2}, byDate.Para1DataList.Select(Function(r) r.ParaType))
            Query(f, 0, 0, 2)
            ' A second query disposes the earlier chart rather than adding one beside it.
            Assert.True(byDate.IsDisposed)
            Dim chart As LinearTrendByWeek = FindControl(Of LinearTrendByWeek)(f)
            Assert.Equal(Environment.NewLine & "Mon", chart.GraphPane.XAxis.Scale.TextLabels(0))
        End Using
    End Sub

    <Fact>
    Public Sub Chart_FromAfterTo_SaysDateRangeWrongAndLeavesNoChart()
        Using f As MainForm = NewMainForm(Readings())
            Dim condition As BGDataCondition = f.BgChartScatter1.BgDataCondition1
            ' Moving From to tomorrow puts it after To, so the handler shows one message and draws
            ' nothing.
            condition.DTP_BGFrom.Value = Date.Today.AddDays(1)
            Dim messages As List(Of String) = WithAnswers(Sub() Run(f.BgChartScatter1, "PB_OK_Click", f, EventArgs.Empty))
            Assert.Equal({f.rm.GetString("DateRangeWrong")}, messages)
            Assert.Null(FindControl(Of TrendChart)(f))
        End Using
    End Sub

    <Fact>
    Public Sub ConditionPanel_RangeEndsTodayAndAllComesLast()
        Using f As MainForm = NewMainForm()
            Dim condition As BGDataCondition = f.BgChartScatter1.BgDataCondition1
            condition.CB_Date_Range.SelectedValue = 30
            Assert.Equal(Date.Today, condition.DTP_BGTo.Value.Date)
            Assert.Equal(Date.Today.AddDays(-30), condition.DTP_BGFrom.Value.Date)
            Dim types As DataTable = condition.cb_MP_Type.DataSource
            Assert.Equal(99, types.Rows(types.Rows.Count - 1)(1))
            Assert.Equal(8, types.Rows.Count)
        End Using
    End Sub
End Class
