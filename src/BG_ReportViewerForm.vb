' Feeds the local report in a ReportViewer with scalar parameters read from a DataTable and with a
' DataSet bound to two binding sources. The constructor only stores both inputs and sets a
' localized title. LoadData must be called afterwards to push the parameters, bind the data and
' refresh. The load handler also refreshes the viewer.
Imports Microsoft.Reporting.WinForms
Public Class BG_ReportViewerForm

    ''' <summary>
    ''' Both fields start as empty objects, but the constructor replaces them with the caller's
    ''' table and DataSet. Those are held by reference, so later changes by the caller are seen
    ''' here.
    ''' </summary>
    Dim dt As New DataTable
    Dim _dsResult As New DataSet


    Public Sub New(ByVal d As DataTable, ByVal dsResult As DataSet)

        Call InitializeComponent()
        ' The window title is the "MPShow_Glucose" resource string and the "Report" string,
        ' separated by a space.
        Me.Text = MainForm.Default.rm.GetString("MPShow_Glucose") & " " & MainForm.Default.rm.GetString("Report")
        dt = d
        _dsResult = dsResult
    End Sub

    Private Sub BG_ReportViewerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        ' This refresh renders with whatever LoadData has already set.
        reportViewer1.RefreshReport()
    End Sub

    ''' <summary>
    ''' Turns named columns of the input rows into report parameters of the same names, each value
    ''' passed as a string, then binds the DataSet and refreshes. Each dr(...) lookup throws if the
    ''' table lacks that column, so the table must carry all 61 names used below.
    ''' </summary>
    Public Sub LoadData()

        ' SetParameters runs inside the loop, so each row overwrites the previous row's values and
        ' only the last row reaches the report. An empty table sets no parameters but the data is
        ' still bound and the report refreshed.
        For Each dr As DataRow In dt.Rows
            ' ToString turns a DBNull cell into an empty string. Any numeric column is turned into
            ' text here with the current culture's format, not by the report.
            Dim ReportTitle As ReportParameter = New ReportParameter("ReportTitle", dr("ReportTitle").ToString())
            Dim UserID As ReportParameter = New ReportParameter("UserID", dr("UserID").ToString())
            Dim UserName As ReportParameter = New ReportParameter("UserName", dr("UserName").ToString())
            Dim Birthday As ReportParameter = New ReportParameter("Birthday", dr("Birthday").ToString())
            Dim Sex As ReportParameter = New ReportParameter("Sex", dr("Sex").ToString())
            Dim Height As ReportParameter = New ReportParameter("Height", dr("Height").ToString())
            Dim Weight As ReportParameter = New ReportParameter("Weight", dr("Weight").ToString())
            Dim UTraget As ReportParameter = New ReportParameter("UTraget", dr("UTraget").ToString())
            Dim LTraget As ReportParameter = New ReportParameter("LTraget", dr("LTraget").ToString())
            Dim BG_Unit As ReportParameter = New ReportParameter("BG_Unit", dr("BG_Unit").ToString())
            ' The same six names (N, AVG, Max, Min, SD, P) repeat with suffixes 1 to 4. Adding a
            ' group means adding six parameters here and to the array below.
            Dim N1 As ReportParameter = New ReportParameter("N1", dr("N1").ToString())
            Dim AVG1 As ReportParameter = New ReportParameter("AVG1", dr("AVG1").ToString())
            Dim Max1 As ReportParameter = New ReportParameter("Max1", dr("Max1").ToString())
            Dim Min1 As ReportParameter = New ReportParameter("Min1", dr("Min1").ToString())
            Dim SD1 As ReportParameter = New ReportParameter("SD1", dr("SD1").ToString())
            Dim P1 As ReportParameter = New ReportParameter("P1", dr("P1").ToString())
            Dim N2 As ReportParameter = New ReportParameter("N2", dr("N2").ToString())
            Dim AVG2 As ReportParameter = New ReportParameter("AVG2", dr("AVG2").ToString())
            Dim Max2 As ReportParameter = New ReportParameter("Max2", dr("Max2").ToString())
            Dim Min2 As ReportParameter = New ReportParameter("Min2", dr("Min2").ToString())
            Dim SD2 As ReportParameter = New ReportParameter("SD2", dr("SD2").ToString())
            Dim P2 As ReportParameter = New ReportParameter("P2", dr("P2").ToString())
            Dim N3 As ReportParameter = New ReportParameter("N3", dr("N3").ToString())
            Dim AVG3 As ReportParameter = New ReportParameter("AVG3", dr("AVG3").ToString())
            Dim Max3 As ReportParameter = New ReportParameter("Max3", dr("Max3").ToString())
            Dim Min3 As ReportParameter = New ReportParameter("Min3", dr("Min3").ToString())
            Dim SD3 As ReportParameter = New ReportParameter("SD3", dr("SD3").ToString())
            Dim P3 As ReportParameter = New ReportParameter("P3", dr("P3").ToString())
            Dim N4 As ReportParameter = New ReportParameter("N4", dr("N4").ToString())
            Dim AVG4 As ReportParameter = New ReportParameter("AVG4", dr("AVG4").ToString())
            Dim Max4 As ReportParameter = New ReportParameter("Max4", dr("Max4").ToString())
            Dim Min4 As ReportParameter = New ReportParameter("Min4", dr("Min4").ToString())
            Dim SD4 As ReportParameter = New ReportParameter("SD4", dr("SD4").ToString())
            Dim P4 As ReportParameter = New ReportParameter("P4", dr("P4").ToString())

            ' The T-prefixed columns below map one-to-one to parameters of the same name and come
            ' from the same row as the figures above.
            Dim TID As ReportParameter = New ReportParameter("TID", dr("TID").ToString())
            Dim TName As ReportParameter = New ReportParameter("TName", dr("TName").ToString())
            Dim TBirthday As ReportParameter = New ReportParameter("TBirthday", dr("TBirthday").ToString())
            Dim TSex As ReportParameter = New ReportParameter("TSex", dr("TSex").ToString())
            Dim THeight As ReportParameter = New ReportParameter("THeight", dr("THeight").ToString())
            Dim TWeight As ReportParameter = New ReportParameter("TWeight", dr("TWeight").ToString())
            Dim TTarget As ReportParameter = New ReportParameter("TTarget", dr("TTarget").ToString())
            Dim TRange As ReportParameter = New ReportParameter("TRange", dr("TRange").ToString())
            Dim TNumber As ReportParameter = New ReportParameter("TNumber", dr("TNumber").ToString())
            Dim TPercent As ReportParameter = New ReportParameter("TPercent", dr("TPercent").ToString())
            Dim TMax As ReportParameter = New ReportParameter("TMax", dr("TMax").ToString())
            Dim TMin As ReportParameter = New ReportParameter("TMin", dr("TMin").ToString())
            Dim TAverage As ReportParameter = New ReportParameter("TAverage", dr("TAverage").ToString())
            Dim TSD As ReportParameter = New ReportParameter("TSD", dr("TSD").ToString())
            Dim TAll As ReportParameter = New ReportParameter("TAll", dr("TAll").ToString())
            Dim TAboveTarget As ReportParameter = New ReportParameter("TAboveTarget", dr("TAboveTarget").ToString())
            Dim TWithinTarget As ReportParameter = New ReportParameter("TWithinTarget", dr("TWithinTarget").ToString())
            Dim TBelowTarget As ReportParameter = New ReportParameter("TBelowTarget", dr("TBelowTarget").ToString())

            Dim TDate As ReportParameter = New ReportParameter("TDate", dr("TDate").ToString())
            Dim TTime As ReportParameter = New ReportParameter("TTime", dr("TTime").ToString())
            Dim TParameterType As ReportParameter = New ReportParameter("TParameterType", dr("TParameterType").ToString())
            Dim TValue1 As ReportParameter = New ReportParameter("TValue1", dr("TValue1").ToString())
            Dim TValue2 As ReportParameter = New ReportParameter("TValue2", dr("TValue2").ToString())
            Dim TGENACPC As ReportParameter = New ReportParameter("TGENACPC", dr("TGENACPC").ToString())
            Dim TNote As ReportParameter = New ReportParameter("TNote", dr("TNote").ToString())
            ' NowDate and NowTime are also read from the row, so the caller supplies them.
            Dim NowDate As ReportParameter = New ReportParameter("NowDate", dr("NowDate").ToString())
            Dim NowTime As ReportParameter = New ReportParameter("NowTime", dr("NowTime").ToString())

            ' The array must list each parameter built above; one left out never reaches the
            ' report. Order inside the array does not matter, because each parameter carries its
            ' own name.
            reportViewer1.LocalReport.SetParameters(New ReportParameter() {ReportTitle, UserID, UserName, _
           Birthday, Sex, Height, Weight, UTraget, LTraget, BG_Unit, N1, AVG1, Max1, Min1, SD1, P1, N2, _
           AVG2, Max2, Min2, SD2, P2, N3, AVG3, Max3, Min3, SD3, P3, N4, AVG4, Max4, Min4, SD4, P4, _
           TID, TName, TBirthday, TSex, THeight, TWeight, TTarget, TRange, TNumber, TPercent, _
           TMax, TMin, TAverage, TSD, TAll, TAboveTarget, TWithinTarget, TBelowTarget, TDate, _
           TTime, TParameterType, TValue1, TValue2, TGENACPC, TNote, NowDate, NowTime})


        Next
        ' Both binding sources receive the same DataSet, so the report's data regions and its
        ' parameters come from the same caller.
        ImagesBindingSource.DataSource = _dsResult
        MPDataResultBindingSource.DataSource = _dsResult
        ' The refresh comes after the binding so the render uses the new parameters and data
        ' rather than the earlier render.
        reportViewer1.RefreshReport()
    End Sub
End Class
