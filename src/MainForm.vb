''' <summary>
''' The main window: the chart screen, the readings list and the two reports of the current user.
''' </summary>
Public Class MainForm

    ''' <summary>
    ''' The running main window.
    ''' </summary>
    Public Shared [Default] As MainForm
    Public Shared APP_Title As String = "Teldalor"
    Public Shared sDateFormat As String = "MM/dd/yyyy"
    Public Shared sTimeFormat As String = "HH:mm"
    ''' <summary>
    ''' The colours of the charts' series, one per slot.
    ''' </summary>
    Public Shared MSChart_color As Color() = {Color.RoyalBlue, Color.OrangeRed, Color.SeaGreen, Color.DarkOrchid}
    ''' <summary>
    ''' The user-interface strings (Language.resx).
    ''' </summary>
    Public rm As New Global.System.Resources.ResourceManager("Teldalor.Language", GetType(MainForm).Assembly)

    Public Sub New()
        ' The chart screen that InitializeComponent builds reads the strings and the current user.
        [Default] = Me
        dr_Now_UserProfile = GetDBData.Query("select * from UserProfile order by UserNo limit 1").Rows(0)
        InitializeComponent()
        Text = APP_Title & " - " & dr_Now_UserProfile("UserName").ToString
        TabPage1.Text = rm.GetString("ChartType")
        TabPage2.Text = rm.GetString("ResultList")
        btn_BGReport.Text = rm.GetString("MPShow_Glucose") & " " & rm.GetString("Report")
        btn_IRTReport.Text = rm.GetString("Thermo") & " " & rm.GetString("Report")
        For Each c As DataGridViewColumn In dgv_Result.Columns
            c.HeaderText = rm.GetString(c.HeaderText)
        Next
        loadResultList()
    End Sub

    ''' <summary>
    ''' The readings list: the current user's glucose-meter readings, newest first, in the user's
    ''' units. Each row's Tag holds its AutoNo.
    ''' </summary>
    Private Sub loadResultList()
        dgv_Result.Rows.Clear()
        For Each dr As DataRow In findData_MResult(" where UserNo = @p0 and PParasType in (@p1, @p2) and PMeterSlotType <> @p3 order by MDate desc, MTime desc", _
                                                   dr_Now_UserProfile("UserNo"), CInt(GetDBData.MeasureType.MP), CInt(GetDBData.MeasureType.BG), 3).Rows
            Dim type As Integer = DB_MP_Convert2_UI(dr("PParasSubType"))
            Dim i As Integer = dgv_Result.Rows.Add(dr("MDate"), dr("MTime"), dr("PMeterSlotType"), getParasTypeName2(GetDBData.MeasureType.MP, type), _
                Math.Round(Value_Convert(type, dr("MValue1")), 2) & " " & getUserSetting_Unit_Name(type), rm.GetString(SlotNames(dr("PMeterSlotType"))), dr("MNote").ToString)
            dgv_Result.Rows(i).Tag = dr("AutoNo")
        Next
    End Sub

    ''' <summary>
    ''' Opens a reading in the edit dialog, then reads the list again so that a saved note shows.
    ''' </summary>
    Private Sub dgv_Result_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_Result.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Using f As New BGResultEditForm(dgv_Result.Rows(e.RowIndex))
            f.ShowDialog(Me)
        End Using
        loadResultList()
    End Sub

    Private Sub btn_BGReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_BGReport.Click
        newBGReport().Show(Me)
    End Sub

    Private Sub btn_IRTReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_IRTReport.Click
        newIRTReport().Show(Me)
    End Sub

    ''' <summary>
    ''' The glucose report of the current user: the glucose readings in the user's unit, their
    ''' statistics against the target range, and their chart.
    ''' </summary>
    Friend Function newBGReport() As BG_ReportViewerForm
        Dim unit As String = getUserSetting_Unit_Name(0)
        Dim title As String = rm.GetString("MPShow_Glucose")
        Dim storedLow, storedHigh As Single
        getTarget(storedLow, storedHigh, 0)
        Dim low As Double = Value_Convert(0, storedLow)
        Dim high As Double = Value_Convert(0, storedHigh)
        Dim rows As DataTable = findData_MResult(" where UserNo = @p0 and PParasType in (@p1, @p2) and PParasSubType = @p3 and PMeterSlotType <> @p4 order by MDate, MTime", _
            dr_Now_UserProfile("UserNo"), CInt(GetDBData.MeasureType.MP), CInt(GetDBData.MeasureType.BG), DB_MP_Convert2_DLL(0), 3)
        Dim records As List(Of MPData) = New Record2CarolChart().setSource2MP(rows).retList
        Dim ds As New MPDataSet
        For i As Integer = 0 To records.Count - 1
            records(i).Value = Value_Convert(0, records(i).Value)
            ds.Tables("MPDataResult").Rows.Add(rows.Rows(i)("MDate"), rows.Rows(i)("MTime"), getParasTypeName2(GetDBData.MeasureType.MP, 0), _
                Math.Round(records(i).Value, 2), unit, rm.GetString(SlotNames(records(i).Slot)), rows.Rows(i)("MNote"))
        Next
        ds.Tables("Images").Rows.Add(chartImage(records, 0, title, unit, low, high))
        Dim f As New BG_ReportViewerForm(newReportTable(title, unit, low, high, records, "TParameterType", "TValue1", "TValue2", "TGENACPC"), ds)
        f.LoadData()
        Return f
    End Function

    ''' <summary>
    ''' The thermometer report of the current user: the thermometer's readings in °C (their
    ''' PParasSubType is none of the multi-parameter meter's), their statistics and their chart.
    ''' </summary>
    Friend Function newIRTReport() As IRT_ReportViewerForm
        Dim low, high As Single
        getTarget(low, high, 0, GetDBData.MeasureType.IRT)
        Dim rows As DataTable = findData_MResult(" where UserNo = @p0 and PParasType = @p1 order by MDate, MTime", dr_Now_UserProfile("UserNo"), CInt(GetDBData.MeasureType.IRT))
        Dim records As List(Of MPData) = New Record2CarolChart().setSource2MP(rows).retList
        Dim ds As New IRTDataSet
        For Each dr As DataRow In rows.Rows
            ds.Tables("IRTDataResult").Rows.Add(dr("MDate"), dr("MTime"), dr("MValue1"), dr("MNote"))
        Next
        ds.Tables("Images_IRT").Rows.Add(chartImage(records, -1, rm.GetString("Thermo"), "°C", low, high))
        Dim f As New IRT_ReportViewerForm(newReportTable(rm.GetString("Thermo"), "°C", low, high, records, "TValue"), ds)
        f.LoadData()
        Return f
    End Function

    ''' <summary>
    ''' The one-row table of a report: title, user, target range and unit, the statistics of the
    ''' readings, the labels (the keys T... of rm, and those given) and the time of printing.
    ''' </summary>
    Private Function newReportTable(ByVal title As String, ByVal unit As String, ByVal low As Double, ByVal high As Double, _
                                    ByVal records As List(Of MPData), ByVal ParamArray labels() As String) As DataTable
        Dim v As New Dictionary(Of String, Object) From {{"ReportTitle", title & " " & rm.GetString("Report")}, {"UTraget", Math.Round(high, 2)}, _
            {"LTraget", Math.Round(low, 2)}, {"BG_Unit", unit}, {"NowDate", Now.ToString(sDateFormat)}, {"NowTime", Now.ToString(sTimeFormat)}}
        For Each c As String In {"UserID", "UserName", "Birthday", "Sex", "Height", "Weight"}
            v(c) = dr_Now_UserProfile(c)
        Next
        For Each c As String In {"TID", "TName", "TBirthday", "TSex", "THeight", "TWeight", "TTarget", "TRange", "TNumber", "TPercent", "TMax", _
                                 "TMin", "TAverage", "TSD", "TAll", "TAboveTarget", "TWithinTarget", "TBelowTarget", "TDate", "TTime", "TNote"}.Concat(labels)
            v(c) = rm.GetString(c)
        Next
        addStatistics(v, records.Select(Function(r) r.Value).ToList, low, high)
        Dim dt As New DataTable
        For Each c As String In v.Keys
            dt.Columns.Add(c)
        Next
        dt.Rows.Add(v.Values.ToArray)
        Return dt
    End Function

    ''' <summary>
    ''' Number, percent of all, maximum, minimum, average and standard deviation of all values (1),
    ''' of those above the target range (2), within it, borders included (3), and below it (4).
    ''' </summary>
    Private Shared Sub addStatistics(ByVal v As Dictionary(Of String, Object), ByVal values As List(Of Double), ByVal low As Double, ByVal high As Double)
        Dim groups As List(Of Double)() = {values, values.Where(Function(x) x > high).ToList, values.Where(Function(x) x >= low AndAlso x <= high).ToList, _
                                           values.Where(Function(x) x < low).ToList}
        For i As Integer = 1 To 4
            Dim g As List(Of Double) = groups(i - 1)
            Dim average As Double = If(g.Count > 0, g.Average, 0)
            v("N" & i) = g.Count
            v("P" & i) = If(values.Count > 0, 100.0 * g.Count / values.Count, 0).ToString("0.0")
            v("Max" & i) = If(g.Count > 0, g.Max, 0).ToString("0.##")
            v("Min" & i) = If(g.Count > 0, g.Min, 0).ToString("0.##")
            v("AVG" & i) = average.ToString("0.##")
            v("SD" & i) = If(g.Count > 1, Math.Sqrt(g.Sum(Function(x) (x - average) ^ 2) / (g.Count - 1)), 0).ToString("0.##")
        Next
    End Sub

    ''' <summary>
    ''' A report's picture: its readings by date as the chart control draws them, as PNG.
    ''' </summary>
    Private Function chartImage(ByVal records As List(Of MPData), ByVal type As Integer, ByVal title As String, ByVal unit As String, ByVal low As Double, ByVal high As Double) As Byte()
        Using chart As New LinearTrend(sDateFormat, sTimeFormat, MSChart_color), bmp As New Bitmap(chart.Width, chart.Height), ms As New IO.MemoryStream
            chart.Para1DataList = records
            chart.setSeries({New Series_infomation_Linear With {.Name = rm.GetString("All"), .Slot = 99}})
            chart.setAxisTitle(rm.GetString("Date"), 0, 0, 0, 0, unit, 0, 0, 0, 0)
            chart.setShowP1Para = title
            chart.setPara1TargetRange(low, high, title & " " & rm.GetString("TargetRange"))
            If records.Count > 0 Then
                chart.ExeQuery(type, records(0).MDateTime, records(records.Count - 1).MDateTime, MPUnitEnum.parameterNotStart, unit, True)
            Else
                chart.ExeQuery(type, Now.AddMonths(-1), Now, MPUnitEnum.parameterNotStart, unit, True)
            End If
            chart.showChart()
            chart.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            bmp.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray
        End Using
    End Function
End Class
