''' <summary>
''' Covers editing a reading's note from the main window's list and opening the glucose and
''' thermometer reports, read back as the stub viewer's text. EditNote and Shown are the shared
''' steps, and each test starts from a new database.
''' </summary>
Public Class ReadingsAndReportsTests

    ''' <summary>
    ''' Finds the grid row by its MR_Time and double-clicks it through the handler. It answers the
    ''' modal edit dialog by typing the note, running before if given, then saving, and returns the
    ''' message box texts.
    ''' </summary>
    Private Shared Function EditNote(ByVal f As MainForm, ByVal time As String, ByVal note As String, Optional ByVal before As Action = Nothing) As List(Of String)
        Dim row As DataGridViewRow = f.dgv_Result.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("MR_Time").Value = time)
        Return WithAnswers(Sub() Run(f, "dgv_Result_CellDoubleClick", f.dgv_Result, New DataGridViewCellEventArgs(0, row.Index)),
                           Sub(dialog As BGResultEditForm)
                               dialog.TB_Note.Text = note
                               If before IsNot Nothing Then before()
                               Run(dialog, "PB_Save_Click", dialog, EventArgs.Empty)
                           End Sub)
    End Function

    <Fact>
    Public Sub EditNote_SavedFromTheListAndShownInIt()
        Using f As MainForm = NewMainForm(New Object() {0, 1, 0, Today(), "07:30", 100}, New Object() {0, 1, 1, Today(), "12:30", 180})
            Assert.Equal({f.rm.GetString("SoftwareSet_SaveOK")}, EditNote(f, "12:30", "after lunch"))
            Assert.Equal({"", "after lunch"}, findData_MResult(" order by AutoNo").Rows.Cast(Of DataRow).Select(Function(r) r("MNote")))
            ' Row 0 of the grid holds the 12:30 reading, so the list is not in insert order.
            Assert.Equal("after lunch", f.dgv_Result.Rows(0).Cells("MR_Note").Value)
        End Using
    End Sub

    <Fact>
    Public Sub EditNote_ReadingGone_SaysSaveFail()
        Using f As MainForm = NewMainForm(New Object() {0, 1, 0, Today(), "07:30", 100})
            ' Deleting every reading between typing and saving leaves the update no row to change.
            Assert.Equal({f.rm.GetString("SoftwareSet_SaveFail")}, EditNote(f, "07:30", "x", Sub() GetDBData.Execute("delete from MResult")))
        End Using
    End Sub

    Private Shared Function Shown(ByVal report As Form) As String
        Dim viewer As Microsoft.Reporting.WinForms.ReportViewer = FindControl(Of Microsoft.Reporting.WinForms.ReportViewer)(report)
        ' The stub viewer adds its text label first, then one PictureBox per picture.
        Assert.Equal(1, viewer.Controls.OfType(Of PictureBox).Count)
        Return viewer.Controls(0).Text
    End Function

    <Fact>
    Public Sub GlucoseReport_CountsAboveWithinAndBelowWithBordersWithin()
        Using f As MainForm = NewMainForm(New Object() {0, 1, 0, "2026/03/05", "07:30", 70}, New Object() {3, 1, 1, "2026/03/05", "12:00", 80},
                                          New Object() {0, 1, 2, "2026/03/06", "08:00", 140}, New Object() {0, 1, 0, "2026/03/07", "08:00", 150},
                                          New Object() {0, 3, 0, "2026/03/07", "09:00", 300}, New Object() {0, 1, 3, "2026/03/07", "10:00", 20})
            ' Slot 3's 20 and the code 3 value 300 are left out, leaving 70, 80, 140 and 150
            ' against the 80 to 140 target. That gives 1 above, 2 within (borders included) and 1
            ' below, so 50.0 percent within and a mean of 110. The SD of 80 and 140 is sqrt(1800)
            ' = 42.43.
            Dim text As String = Shown(f.newBGReport())
            For Each expected As String In {"N1: 4", "N2: 1", "N3: 2", "N4: 1", "P3: 50.0", "AVG1: 110", "Max3: 140", "Min3: 80", "SD3: 42.43", "UTraget: 140"}
                Assert.Contains(expected & Environment.NewLine, text)
            Next
            Assert.Contains("2026/03/06  08:00  Glucose  140  mg/dL  Gen", text)
            Assert.DoesNotContain("300", text)
        End Using
    End Sub

    <Fact>
    Public Sub ThermometerReport_WithoutReadingsOpensWithZeroCounts()
        Using f As MainForm = NewMainForm(New Object() {0, 1, 0, "2026/03/05", "07:30", 70})
            ' The only reading is glucose, so this report has no rows and its counts, mean and
            ' percentage come out as zeros.
            Dim text As String = Shown(f.newIRTReport())
            Assert.Contains("ReportTitle: Thermometer report" & Environment.NewLine, text)
            Assert.Contains("N1: 0" & Environment.NewLine & "AVG1: 0", text)
            Assert.Contains("P1: 0.0", text)
        End Using
    End Sub
End Class
