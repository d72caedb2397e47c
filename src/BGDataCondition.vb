''' <summary>
''' The conditions of a query: parameter type, date range, slot and chart kind. Each combo box is
''' bound to a table of names and values, where the value 99 means all.
''' </summary>
Public Class BGDataCondition

    Public Enum DataConditionType
        Chart
    End Enum

    Public Property ConditionType As DataConditionType

    ''' <summary>
    ''' Fills the labels and the combo boxes.
    ''' </summary>
    Public Sub addComboBoxData()
        Label1.Text = MainForm.Default.rm.GetString("TParameterType")
        Label2.Text = MainForm.Default.rm.GetString("DateRange")
        Label4.Text = MainForm.Default.rm.GetString("AcPcGen")
        Label5.Text = MainForm.Default.rm.GetString("ChartType")
        ' "All" comes last, since BGChartScatter joins the other types with "or" from the first row on.
        bind(cb_MP_Type, MP_ParaList.Select(Function(p) p.index_String).Concat({"All"}).ToArray, MP_ParaList.Select(Function(p) p.UI_index).Concat({99}).ToArray)
        bind(CB_Date_Range, {"DateRange_7", "DateRange_14", "DateRange_30", "DateRange_90", "All"}, {7, 14, 30, 90, 99})
        bind(SlotComboBox1.ComboBox1, SlotNames.Concat({"All"}).ToArray, {0, 1, 2, 99})
        bind(ChartGroupComboBox1.ComboBox1, {"ByDate", "ByTime", "ByWeek"}, {0, 1, 2})
    End Sub

    Private Sub bind(ByVal cb As ComboBox, ByVal keys As String(), ByVal values As Integer())
        Dim dt As New DataTable
        dt.Columns.Add("Name")
        dt.Columns.Add("Value", GetType(Integer))
        For i As Integer = 0 To keys.Length - 1
            dt.Rows.Add(MainForm.Default.rm.GetString(keys(i)), values(i))
        Next
        cb.DisplayMember = "Name"
        cb.ValueMember = "Value"
        cb.DataSource = dt
    End Sub

    ''' <summary>
    ''' A range of days sets the pickers to end today; they stay free to change.
    ''' </summary>
    Private Sub CB_Date_Range_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CB_Date_Range.SelectedIndexChanged
        If TypeOf CB_Date_Range.SelectedValue Is Integer AndAlso CInt(CB_Date_Range.SelectedValue) <> 99 Then
            DTP_BGTo.Value = Date.Today
            DTP_BGFrom.Value = Date.Today.AddDays(-CInt(CB_Date_Range.SelectedValue))
        End If
    End Sub
End Class
