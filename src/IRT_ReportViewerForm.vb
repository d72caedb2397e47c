' Shows a local report in a ReportViewer, filling its parameters from a DataTable and its data
' from a DataSet that are both passed to the constructor. The constructor stores the two objects
' and sets the window title from resource strings. LoadData copies each row's columns into report
' parameters, points both binding sources at the same DataSet and redraws the viewer. The Load
' handler only redraws, so LoadData must be called for the stored data to show, and nothing in
' this class calls it.
Imports Microsoft.Reporting.WinForms

Public Class IRT_ReportViewerForm
    ''' <summary>
    ''' Starts as an empty table, but the constructor replaces it with the caller's table.
    ''' </summary>
    Dim dt As New DataTable
    Dim _dsResult As New DataSet

    Public Sub New(ByVal d As DataTable, ByVal dsResult As System.Data.DataSet)

        ' 此為設計工具所需的呼叫。
        Me.InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Me.Text = MainForm.Default.rm.GetString("Thermo") & " " & MainForm.Default.rm.GetString("Report")
        ' Keeps a reference to the caller's table, so changes the caller makes before LoadData
        ' runs are what LoadData reads.
        dt = d
        _dsResult = dsResult

    End Sub

    Private Sub IRT_ReportViewerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Draws the report with whatever parameters and sources are set at that moment; before
        ' LoadData runs, the report uses its own defaults.
        Me.reportViewer1.RefreshReport()

    End Sub

    ''' <summary>
    ''' Every named column must exist in dt, or row(name) throws. A DBNull value becomes an empty
    ''' string through ToString. SetParameters runs once per row, and parameters are matched by
    ''' name, so with several rows each call overwrites the last and the final row's values are
    ''' shown. An empty table sets no parameters.
    ''' </summary>
    Sub LoadData() '讀取資料
        '可設定的參數
        For Each row As DataRow In dt.Rows
            Dim p00 As New ReportParameter("ReportTitle", row("ReportTitle").ToString)

            Dim p01 As New ReportParameter("UserID", row("UserID").ToString)
            Dim p02 As New ReportParameter("UserName", row("UserName").ToString)
            Dim p03 As New ReportParameter("Birthday", row("Birthday").ToString)
            Dim p04 As New ReportParameter("Sex", row("Sex").ToString)
            Dim p05 As New ReportParameter("Height", row("Height").ToString)
            Dim p06 As New ReportParameter("Weight", row("Weight").ToString)
            ' These three are numbered in reverse of the order they are declared. Since parameters
            ' are matched by name, the order of the array below does not change the result.
            Dim p09 As New ReportParameter("UTraget", row("UTraget").ToString)
            Dim p08 As New ReportParameter("LTraget", row("LTraget").ToString)
            Dim p07 As New ReportParameter("BG_Unit", row("BG_Unit").ToString)

            ' Groups 1 to 4 each carry the same six statistics. The group number is the last digit
            ' of the name, so N3 goes with AVG3, Max3, Min3, SD3 and P3.
            Dim p11 As New ReportParameter("N1", row("N1").ToString)
            Dim p12 As New ReportParameter("AVG1", row("AVG1").ToString)
            Dim p13 As New ReportParameter("Max1", row("Max1").ToString)
            Dim p14 As New ReportParameter("Min1", row("Min1").ToString)
            Dim p15 As New ReportParameter("SD1", row("SD1").ToString)
            Dim p16 As New ReportParameter("P1", row("P1").ToString)

            Dim p21 As New ReportParameter("N2", row("N2").ToString)
            Dim p22 As New ReportParameter("AVG2", row("AVG2").ToString)
            Dim p23 As New ReportParameter("Max2", row("Max2").ToString)
            Dim p24 As New ReportParameter("Min2", row("Min2").ToString)
            Dim p25 As New ReportParameter("SD2", row("SD2").ToString)
            Dim p26 As New ReportParameter("P2", row("P2").ToString)

            Dim p31 As New ReportParameter("N3", row("N3").ToString)
            Dim p32 As New ReportParameter("AVG3", row("AVG3").ToString)
            Dim p33 As New ReportParameter("Max3", row("Max3").ToString)
            Dim p34 As New ReportParameter("Min3", row("Min3").ToString)
            Dim p35 As New ReportParameter("SD3", row("SD3").ToString)
            Dim p36 As New ReportParameter("P3", row("P3").ToString)

            Dim p41 As New ReportParameter("N4", row("N4").ToString)
            Dim p42 As New ReportParameter("AVG4", row("AVG4").ToString)
            Dim p43 As New ReportParameter("Max4", row("Max4").ToString)
            Dim p44 As New ReportParameter("Min4", row("Min4").ToString)
            Dim p45 As New ReportParameter("SD4", row("SD4").ToString)
            Dim p46 As New ReportParameter("P4", row("P4").ToString)

            ' The T-prefixed values fill the report's fixed text items, and are read from the same
            ' row as the data.
            Dim p51 As New ReportParameter("TID", row("TID").ToString)
            Dim p52 As New ReportParameter("TName", row("TName").ToString)
            Dim p53 As New ReportParameter("TBirthday", row("TBirthday").ToString)
            Dim p54 As New ReportParameter("TSex", row("TSex").ToString)
            Dim p55 As New ReportParameter("THeight", row("THeight").ToString)
            Dim p56 As New ReportParameter("TWeight", row("TWeight").ToString)
            Dim p57 As New ReportParameter("TTarget", row("TTarget").ToString)
            Dim p58 As New ReportParameter("TRange", row("TRange").ToString)
            Dim p59 As New ReportParameter("TNumber", row("TNumber").ToString)
            Dim p61 As New ReportParameter("TPercent", row("TPercent").ToString)
            Dim p62 As New ReportParameter("TMax", row("TMax").ToString)
            Dim p63 As New ReportParameter("TMin", row("TMin").ToString)
            Dim p64 As New ReportParameter("TAverage", row("TAverage").ToString)
            Dim p65 As New ReportParameter("TSD", row("TSD").ToString)
            Dim p66 As New ReportParameter("TAll", row("TAll").ToString)
            Dim p67 As New ReportParameter("TAboveTarget", row("TAboveTarget").ToString)
            Dim p68 As New ReportParameter("TWithinTarget", row("TWithinTarget").ToString)
            Dim p69 As New ReportParameter("TBelowTarget", row("TBelowTarget").ToString)
            Dim p71 As New ReportParameter("TDate", row("TDate").ToString)
            Dim p72 As New ReportParameter("TTime", row("TTime").ToString)
            Dim p73 As New ReportParameter("TValue", row("TValue").ToString)
            Dim p74 As New ReportParameter("TNote", row("TNote").ToString)
            Dim p75 As New ReportParameter("NowDate", row("NowDate").ToString)
            Dim p76 As New ReportParameter("NowTime", row("NowTime").ToString)

            '將參數填入
            Me.reportViewer1.LocalReport.SetParameters(New ReportParameter() _
                {p00, p01, p02, p03, p04, p05, p06, p09, p08, p07, p11, p12, p13, p14, p15, p16, _
                 p21, p22, p23, p24, p25, p26, p31, p32, p33, p34, p35, p36, p41, p42, p43, p44, p45, p46, p51, p52, _
                 p53, p54, p55, p56, p57, p58, p59, p61, p62, p63, p64, p65, p66, p67, p68, p69, p71, p72, p73, p74, p75, p76})
            '註解掉那些參數就對應不到Report的參數，預設值會被帶入
        Next

        '設定_dsResult的資料來源欄位為IRTDataResultBindingSource的資料來源欄位
        With IRTDataResultBindingSource
            ' Both binding sources share the one DataSet, so replacing _dsResult changes the
            ' results and the images together.
            .DataSource = _dsResult
        End With

        '設定IRT 圖片欄位
        With Images_IRTBindingSource
            .DataSource = _dsResult
        End With

        ' Needed so the viewer draws again after the parameters and data sources set above.
        Me.reportViewer1.RefreshReport()

    End Sub

End Class
