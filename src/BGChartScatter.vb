' Draws a chart of the current user's glucose-meter readings, filtered by the choices in
' BgDataCondition1. On load and on each PB_OK click, ApplyChart disposes the previous chart and
' checks the date range. It then builds a WHERE clause for findData_MResult and turns the rows
' into a chart source through R2CC. Finally it adds one of three chart controls to panel1: a date
' trend, a time trend or a weekday trend. In the filter combos the value 99 means no filter, and
' bIsShowMessageBox links ApplyChart to the button's MouseUp image handling.
Imports System.Data
Imports PCLinkMSChart
Public Class BGChartScatter
    ''' <summary>
    ''' Converts the queried result table into the chart source; setSource2MP supplies both the
    ''' point list and the per-day maximum count that the date chart uses.
    ''' </summary>
    Dim R2CC As New Record2CarolChart
    Dim UserName As String = ""
    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()
        ' Runs after InitializeComponent and needs dr_Now_UserProfile to hold a row with
        ' "UserName" before the form is created.
        UserName = dr_Now_UserProfile("UserName").ToString
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

    ''' <summary>
    ''' The combo boxes are filled before ApplyChart, because every filter ApplyChart reads comes
    ''' from their SelectedValue.
    ''' </summary>
    Private Sub BGChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BgDataCondition1.addComboBoxData()
        ApplyChart()
        setToolTip()
    End Sub
    ''' <summary>
    ''' Set True when ApplyChart rejects the date range; PB_OK_MouseUp reads it to choose the button
    ''' image and then clears it.
    ''' </summary>
    Private bIsShowMessageBox As Boolean
    Private Sub ApplyChart()
        ' Cleared on every run so that a rejection from an earlier query does not affect the next
        ' mouse-up.
        bIsShowMessageBox = False

        Me.Focus()
        ' The last query's chart is disposed, not only removed, so its handles are released.
        For i As Integer = panel1.Controls.Count - 1 To 0 Step -1
            panel1.Controls(i).Dispose()
        Next
        panel1.Controls.Clear()


        Dim start As DateTime
        Dim endTime As DateTime

        ' The range is checked only when a real date range is chosen; with 99 the range comes from
        ' the data further down.
        If System.Convert.ToInt16(BgDataCondition1.CB_Date_Range.SelectedValue) <> 99 Then
            If Not checkTimeRange(BgDataCondition1.DTP_BGFrom.Value.Date, BgDataCondition1.DTP_BGTo.Value.Date) Then
                MessageBox.Show(MainForm.Default.rm.GetString("DateRangeWrong"), MainForm.APP_Title)
                bIsShowMessageBox = True
                ' Leaves before the wait cursor is set, so the cursor stays normal and panel1
                ' stays empty after the message.
                Exit Sub
            End If

        End If


        Me.Cursor = Cursors.WaitCursor

        start = BgDataCondition1.DTP_BGFrom.Value.Date
        endTime = BgDataCondition1.DTP_BGTo.Value.Date
        ' Slot filter; 99 means all slots, which also changes the legend item count below.
        Dim SelSlot As Integer = System.Convert.ToInt32(BgDataCondition1.SlotComboBox1.ComboBox1.SelectedValue)

        Dim S As String
        ' Only rows of this user from the glucose meters (BG or MP) are read.
        S = " where UserNo = " + dr_Now_UserProfile("UserNo").ToString + " and (PParasType = " & GetDBData.MeasureType.BG & " or PParasType = " & GetDBData.MeasureType.MP & ")"

        ' A single measurement type adds one subtype condition, with the combo value mapped
        ' through DB_MP_Convert2_DLL.
        If System.Convert.ToInt16(BgDataCondition1.cb_MP_Type.SelectedValue) <> 99 Then
            S = S + " and PParasSubType = " & DB_MP_Convert2_DLL(System.Convert.ToInt16(BgDataCondition1.cb_MP_Type.SelectedValue))
        Else
            ' With 99 ("all"), every other combo item's second column becomes an OR term. For
            ' example, items valued 0 and 1 give " and (PParasSubType = a or PParasSubType = b) ",
            ' where a and b are the mapped codes.
            S = S + " and ("
            For index As Integer = 0 To BgDataCondition1.cb_MP_Type.Items.Count - 1 Step 1
                Dim drv As DataRowView = BgDataCondition1.cb_MP_Type.Items(index)
                If drv.Row.ItemArray(1).ToString <> "99" Then
                    If index <> 0 Then
                        S = S + " or "
                    End If
                    S = S & "PParasSubType = " & DB_MP_Convert2_DLL(System.Convert.ToInt16(drv.Row.ItemArray(1).ToString))
                End If
            Next
            S = S + ") "
        End If

        If System.Convert.ToInt16(BgDataCondition1.CB_Date_Range.SelectedValue) <> 99 Then
            ' Both bounds are inclusive and compare the formatted date strings from
            ' DateTime2String_Date.
            S = S + " and MDate >= '" & DateTime2String_Date(start) & "' and MDate <= '" & DateTime2String_Date(endTime) & "'"
        End If

        'slot condition
        If System.Convert.ToInt32(BgDataCondition1.SlotComboBox1.ComboBox1.SelectedValue) <> 99 Then
            ' Only a specific slot adds an equality test; with 99 every slot passes apart from the
            ' exclusion on the next line.
            S = S & " and PMeterSlotType = " & System.Convert.ToInt32(BgDataCondition1.SlotComboBox1.ComboBox1.SelectedValue)
        End If

        ' Slot type 3 is always excluded, even when a specific slot has been chosen.
        S = S & " and PMeterSlotType != " & 3


        ' The ascending order is required, because the no-range branch below takes the first and
        ' last rows as the earliest and latest dates.
        S = S + " Order by MDate Asc,MTime Asc"

        Dim dt As DataTable = findData_MResult(S)

        ' For "all dates" the chart spans the data. With no rows it falls back to the past month
        ' up to now, so the chart still has a valid span.
        If System.Convert.ToInt16(BgDataCondition1.CB_Date_Range.SelectedValue) = 99 Then
            If dt.Rows.Count > 0 Then
                start = string2DateTime_Date(dt.Rows(0).Item("Mdate").ToString)
                endTime = string2DateTime_Date(dt.Rows(dt.Rows.Count - 1).Item("Mdate").ToString)

            Else
                start = DateTime.Now.AddMonths(-1)
                endTime = DateTime.Now

            End If
        End If


        ' Built from the filtered rows; retList feeds Para1DataList in every chart style.
        Dim source As stTOchart = R2CC.setSource2MP(dt)

        ' Unit label, parameter name and target range all depend on the selected measurement type
        ' and appear in axis and legend text.
        Dim unit_name As String = getUserSetting_Unit_Name(System.Convert.ToInt16(BgDataCondition1.cb_MP_Type.SelectedValue))

        'chart setting
        panel1.Controls.Clear()
        Dim sPara1 As String = getParasTypeName2(0, System.Convert.ToInt16(BgDataCondition1.cb_MP_Type.SelectedValue))


        ' Both bounds start at 0 and go to getTarget together with the selected type; they later
        ' set the shaded target range.
        Dim sTarget_P1_L As Single = 0
        Dim sTarget_P1_R As Single = 0
        getTarget(sTarget_P1_L, sTarget_P1_R, System.Convert.ToInt16(BgDataCondition1.cb_MP_Type.SelectedValue))

        Dim iLegFontSize As Single = 0
        Dim iLegItemWidth As Single = 0
        ' With one slot the legend has one entry. With all slots it has one entry per slot item
        ' less the 99 entry, so 5 combo items give 4 entries.
        Dim iLegItemCount As Integer = 1 'default 1

        If SelSlot = 99 Then
            iLegItemCount = BgDataCondition1.SlotComboBox1.ComboBox1.Items.Count - 1
        End If

        ' Derives the legend font size and item width from the entry count; both are passed to
        ' setLegend in every chart style.
        Legend_Convert(iLegItemCount, iLegFontSize, iLegItemWidth)

        ' The chart-group index picks the style: 0 for the date trend over start..endTime, 1 for
        ' the time trend, 2 for the weekday trend. Any other index adds no chart.
        Select Case BgDataCondition1.ChartGroupComboBox1.ComboBox1.SelectedIndex
            Case 0
                Dim lineTrend As New LinearTrend(MainForm.sDateFormat, MainForm.sTimeFormat, MainForm.MSChart_color)
                lineTrend.Location = New System.Drawing.Point(3, 3)
                lineTrend.Para1DataList = source.retList
                Dim series As List(Of Series_infomation_Linear) = getSeries_infomation_Linear(SelSlot, BgDataCondition1.SlotComboBox1.ComboBox1)
                lineTrend.setSeries(series)
                lineTrend.Para1MaxRecordCountByDate = source.i1DayMaxCount
                lineTrend.setHiLoName(New String() {MainForm.Default.rm.GetString("Meter_display_low"), MainForm.Default.rm.GetString("Meter_display_Hi")})
                ' The axis-title offsets depend on the SLang setting; values 9 and 21 get their
                ' own offsets and every other value shares the default.
                If My.Settings.SLang = 9 Then
                    lineTrend.setAxisTitle(BgDataCondition1.ChartGroupComboBox1.ComboBox1.Text, -6, 3, 3, 3, sPara1 + " (" + unit_name + ")", 0, 0, 0, 0)

                Else
                    If My.Settings.SLang = 21 Then
                        lineTrend.setAxisTitle(BgDataCondition1.ChartGroupComboBox1.ComboBox1.Text, -2, 5, 3, 3, sPara1 + " (" + unit_name + ")", 0, 0, -3, 3)
                    Else
                        lineTrend.setAxisTitle(BgDataCondition1.ChartGroupComboBox1.ComboBox1.Text, -2, 5, 0, 0, sPara1 + " (" + unit_name + ")", 0, 0, -3, 5)

                    End If
                    
                End If


                lineTrend.setShowP1Para = sPara1
                lineTrend.setPara1TargetRange(sTarget_P1_L, sTarget_P1_R, sPara1 + " " + MainForm.Default.rm.GetString("TargetRange"))
                lineTrend.setLegend(iLegFontSize, 8, iLegItemWidth, 0)

                ' The first ExeQuery argument is the type code. The unit comes from the matching
                ' My.Settings value, where 1 selects mg/dL. Types outside 0–6 skip ExeQuery, but
                ' the chart is still added and shown.
                Select Case System.Convert.ToInt16(BgDataCondition1.cb_MP_Type.SelectedValue)
                    Case 0 'Glu
                        If My.Settings.GlucoseUnit = 1 Then 'mg/dL
                            lineTrend.ExeQuery(0, start, endTime, MPUnitEnum.mgdL, unit_name, True)
                        Else 'mmol/L
                            lineTrend.ExeQuery(0, start, endTime, MPUnitEnum.mmolL, unit_name, True)

                        End If

                    Case 1 ' KET
                        lineTrend.ExeQuery(1, start, endTime, MPUnitEnum.mmolL, unit_name, True)
                    Case 2 'CHOL
                        If My.Settings.CHOLUnit = 1 Then 'mg/dL
                            lineTrend.ExeQuery(2, start, endTime, MPUnitEnum.mgdL, unit_name, True)

                        Else '1:mmol/L
                            lineTrend.ExeQuery(2, start, endTime, MPUnitEnum.mmolL, unit_name, True)


                        End If

                    Case 3 ' UA
                        If My.Settings.UAUnit = 1 Then
                            lineTrend.ExeQuery(3, start, endTime, MPUnitEnum.mgdL, unit_name, True)
                        Else
                            lineTrend.ExeQuery(3, start, endTime, MPUnitEnum.umolL, unit_name, True)

                        End If

                    Case 4 ' Ketone
                        lineTrend.ExeQuery(4, start, endTime, MPUnitEnum.mmolL, unit_name, True)
                    Case 5 'Weight
                        lineTrend.ExeQuery(5, start, endTime, MPUnitEnum.kg, unit_name, True)
                    Case 6 'HbA1c
                        ' HbA1c has no unit choice and passes parameterNotStart.
                        lineTrend.ExeQuery(6, start, endTime, MPUnitEnum.parameterNotStart, unit_name, True)
                End Select

                ' The control is added to panel1 before showChart, so it is already parented when
                ' it draws.
                panel1.Controls.Add(lineTrend)
                lineTrend.showChart()
            Case 1
                ' Unlike the date trend, this chart gets no start/end dates and no per-day maximum
                ' count, and it shows an average line labelled RAVG.
                Dim lineTrend As New LinearTrendByTime(MainForm.sDateFormat, MainForm.sTimeFormat, MainForm.MSChart_color)
                lineTrend.Location = New System.Drawing.Point(3, 3)
                lineTrend.Para1DataList = source.retList

                Dim series As List(Of Series_infomation_Time) = getSeries_infomation_Time(SelSlot, BgDataCondition1.SlotComboBox1.ComboBox1)
                lineTrend.setSeries(series)

                lineTrend.setHiLoName(New String() {MainForm.Default.rm.GetString("Meter_display_low"), MainForm.Default.rm.GetString("Meter_display_Hi")})
                lineTrend.setAxisTitle(BgDataCondition1.ChartGroupComboBox1.ComboBox1.Text, -2, 5, 0, 0, sPara1 + " (" + unit_name + ")", 0, 0, -3, 5)
                lineTrend.setShowP1Para = sPara1
                ' TimeStyle is fixed to Date here.
                lineTrend.TimeStyle = MPTimeTrendEnum.Date
                lineTrend.setShowAverage = MainForm.Default.rm.GetString("RAVG")
                lineTrend.setPara1TargetRange(sTarget_P1_L, sTarget_P1_R, sPara1 + " " + MainForm.Default.rm.GetString("TargetRange"))
                ' The second legend argument is 0 here, while the date trend passes 8.
                lineTrend.setLegend(iLegFontSize, 0, iLegItemWidth, 0)

                Select Case System.Convert.ToInt16(BgDataCondition1.cb_MP_Type.SelectedValue)
                    Case 0 'Glu
                        If My.Settings.GlucoseUnit = 1 Then
                            ' The trailing two True flags are passed the same way in the weekday
                            ' chart.
                            lineTrend.ExeQuery(0, MPUnitEnum.mgdL, unit_name, True, True)
                        Else
                            lineTrend.ExeQuery(0, MPUnitEnum.mmolL, unit_name, True, True)
                        End If
                    Case 1 ' KET
                        lineTrend.ExeQuery(1, MPUnitEnum.mmolL, unit_name, True, True)
                    Case 2 'CHOL
                        If My.Settings.CHOLUnit = 1 Then 'mg/dL
                            lineTrend.ExeQuery(2, MPUnitEnum.mgdL, unit_name, True, True) ' mg/dL
                        Else '1:mmol/L
                            lineTrend.ExeQuery(2, MPUnitEnum.mmolL, unit_name, True, True) 'mmol/L
                        End If

                    Case 3 ' UA
                        If My.Settings.UAUnit = 1 Then
                            lineTrend.ExeQuery(3, MPUnitEnum.mgdL, unit_name, True, True)
                        Else
                            lineTrend.ExeQuery(3, MPUnitEnum.umolL, unit_name, True, True)
                        End If
                    Case 4 ' Ketone
                        lineTrend.ExeQuery(4, MPUnitEnum.mmolL, unit_name, True, True)
                    Case 5 'Weight
                        lineTrend.ExeQuery(5, MPUnitEnum.kg, unit_name, True, True)
                    Case 6 'HbA1c
                        lineTrend.ExeQuery(6, MPUnitEnum.parameterNotStart, unit_name, True, True)
                End Select

                panel1.Controls.Add(lineTrend)
                lineTrend.showChart()

            Case 2
                Dim oList As New List(Of String)

                ' The weekday labels run from WeekDay_2 to WeekDay_7 and end with WeekDay_1. Each
                ' starts with a line break, and setWeekList receives them in that order.
                oList.Add(Environment.NewLine + MainForm.Default.rm.GetString("WeekDay_2"))
                oList.Add(Environment.NewLine + MainForm.Default.rm.GetString("WeekDay_3"))
                oList.Add(Environment.NewLine + MainForm.Default.rm.GetString("WeekDay_4"))
                oList.Add(Environment.NewLine + MainForm.Default.rm.GetString("WeekDay_5"))
                oList.Add(Environment.NewLine + MainForm.Default.rm.GetString("WeekDay_6"))
                oList.Add(Environment.NewLine + MainForm.Default.rm.GetString("WeekDay_7"))
                oList.Add(Environment.NewLine + MainForm.Default.rm.GetString("WeekDay_1"))

                Dim lineTrend As New LinearTrendByWeek(MainForm.sDateFormat, MainForm.sTimeFormat, MainForm.MSChart_color)
                lineTrend.setWeekList = oList
                lineTrend.Location = New System.Drawing.Point(3, 3)
                lineTrend.Para1DataList = source.retList

                Dim series As List(Of Series_infomation_Week) = getSeries_infomation_Week(SelSlot, BgDataCondition1.SlotComboBox1.ComboBox1)
                lineTrend.setSeries(series)

                lineTrend.setHiLoName(New String() {MainForm.Default.rm.GetString("Meter_display_low"), MainForm.Default.rm.GetString("Meter_display_Hi")})

                ' SLang 11 and 9 share one set of offsets here, which differs from the date
                ' chart's rule.
                If My.Settings.SLang = 11 OrElse My.Settings.SLang = 9 Then
                    lineTrend.setAxisTitle(BgDataCondition1.ChartGroupComboBox1.ComboBox1.Text, -6, 3, 3, 3, sPara1 + " (" + unit_name + ")", 0, 0, 0, 0)

                Else
                    lineTrend.setAxisTitle(BgDataCondition1.ChartGroupComboBox1.ComboBox1.Text, -2, 5, 0, 0, sPara1 + " (" + unit_name + ")", 0, 0, -3, 5)

                End If

                lineTrend.setShowP1Para = sPara1
                lineTrend.setShowAverage = MainForm.Default.rm.GetString("RAVG")

                lineTrend.setPara1TargetRange(sTarget_P1_L, sTarget_P1_R, sPara1 + " " + MainForm.Default.rm.GetString("TargetRange"))
                lineTrend.setLegend(iLegFontSize, 0, iLegItemWidth, 0)
                Select Case System.Convert.ToInt16(BgDataCondition1.cb_MP_Type.SelectedValue)
                    Case 0 'Glu
                        If My.Settings.GlucoseUnit = 1 Then
                            lineTrend.ExeQuery(0, MPUnitEnum.mgdL, unit_name, True, True)
                        Else
                            lineTrend.ExeQuery(0, MPUnitEnum.mmolL, unit_name, True, True)
                        End If
                    Case 1 ' KET
                        lineTrend.ExeQuery(1, MPUnitEnum.mmolL, unit_name, True, True)
                    Case 2 'CHOL
                        If My.Settings.CHOLUnit = 1 Then 'mg/dL
                            lineTrend.ExeQuery(2, MPUnitEnum.mgdL, unit_name, True, True) ' mg/dL
                        Else '1:mmol/L
                            lineTrend.ExeQuery(2, MPUnitEnum.mmolL, unit_name, True, True) 'mmol/L
                        End If
                    Case 3 ' UA
                        If My.Settings.UAUnit = 1 Then
                            lineTrend.ExeQuery(3, MPUnitEnum.mgdL, unit_name, True, True)
                        Else
                            lineTrend.ExeQuery(3, MPUnitEnum.umolL, unit_name, True, True)
                        End If
                    Case 4 ' Ketone
                        lineTrend.ExeQuery(4, MPUnitEnum.mmolL, unit_name, True, True)
                    Case 5 'Weight
                        lineTrend.ExeQuery(5, MPUnitEnum.kg, unit_name, True, True)
                    Case 6 'HbA1c
                        lineTrend.ExeQuery(6, MPUnitEnum.parameterNotStart, unit_name, True, True)
                End Select

                ' As in the other styles, the chart is added before it is drawn.
                panel1.Controls.Add(lineTrend)
                lineTrend.showChart()

        End Select
        ' Reached on every path except the early date-range exit, including when no chart style
        ' matched.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub setToolTip()
        ' The button is a picture box with no text, so its meaning comes only from this localized
        ' tooltip.
        TT_BGChartScatter.SetToolTip(PB_OK, MainForm.Default.rm.GetString("Button_Query"))

    End Sub

    Private Sub PB_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_OK.Click
        ' Focus moves into the condition panel before ApplyChart reads the controls, and comes
        ' back to the button afterwards.
        BgDataCondition1.Label3.Focus()
        ApplyChart()
        PB_OK.Focus()
    End Sub

    Private Sub PB_OK_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PB_OK.MouseEnter
        ' The hover image; MouseDown and MouseUp switch between this, the pressed image and the
        ' plain image.
        PB_OK.Image = My.Resources.Resources.Button_OK_Select
    End Sub

    Private Sub PB_OK_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseDown
        PB_OK.Image = My.Resources.Resources.Button_OK_Enter
    End Sub

    Private Sub PB_OK_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_OK.MouseUp
        ' After a rejected range the message box has taken the mouse, so the plain image is shown
        ' and the flag is cleared. Otherwise the pointer is still over the button and the hover
        ' image comes back.
        If bIsShowMessageBox = True Then
            PB_OK.Image = My.Resources.Resources.Button_OK
            bIsShowMessageBox = False
        Else
            PB_OK.Image = My.Resources.Resources.Button_OK_Select
        End If
    End Sub

    Private Sub PB_OK_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PB_OK.MouseLeave
        ' Leaving always restores the plain image, whatever state MouseDown or MouseUp left.
        PB_OK.Image = My.Resources.Resources.Button_OK
    End Sub

End Class
