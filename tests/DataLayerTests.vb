''' <summary>
''' Checks the shared data functions: date text conversion, range checks, and settings-driven type
''' and unit mapping. Over a database from NewMainForm, it also checks note updates, target lookup
''' and the conversion of reading rows into chart source records.
''' </summary>
Public Class DataLayerTests

    <Fact>
    Public Sub DateText_RoundTripsSortsAsTextAndShowsInUserFormat()
        ' The time of day is dropped, and the date is written year first with fixed width, so text
        ' order matches date order.
        Assert.Equal("2026/03/05", DateTime2String_Date(#3/5/2026 10:30:00 PM#))
        Assert.Equal(#3/5/2026#, string2DateTime_Date("2026/03/05"))
        Assert.True(String.CompareOrdinal("2026/03/05", "2026/11/01") < 0)
        Assert.Equal("03/05/2026", PublicFunction.DateFormat("2026/03/05", "MM/dd/yyyy"))
    End Sub

    <Fact>
    Public Sub CheckTimeRange_SameDayPassesFromAfterToFails()
        Assert.True(checkTimeRange(#3/5/2026#, #3/5/2026#))
        Assert.False(checkTimeRange(#3/6/2026#, #3/5/2026#))
    End Sub

    <Fact>
    Public Sub TypeMappingAndUnits_FollowTheSettingsAndLeaveAllAlone()
        ' UI type 2 maps to stored code 3 and back. Stored 0 has no UI type and gives -1, and UI
        ' 99 has no stored code.
        Assert.Equal("3", DB_MP_Convert2_DLL(2))
        Assert.Equal(2, DB_MP_Convert2_UI(3L))
        Assert.Equal(-1, DB_MP_Convert2_UI(0L))
        Assert.Null(DB_MP_Convert2_DLL(99))
        Assert.Equal("", getUserSetting_Unit_Name(99))
        Assert.Equal("kg", getUserSetting_Unit_Name(5))
        ' The setting is process wide, so Finally restores 1 for later tests. Under unit 2, 180
        ' converts to 10.0, a ratio of 18.
        Global.Teldalor.My.MySettings.Default.GlucoseUnit = 2
        Try
            Assert.Equal("mmol/L", getUserSetting_Unit_Name(0))
            Assert.Equal(10.0, Value_Convert(0, 180))
        Finally
            Global.Teldalor.My.MySettings.Default.GlucoseUnit = 1
        End Try
    End Sub

    <Fact>
    Public Sub UpdateMResult_TrueForAReadingFalseWhenItIsGone()
        Using f As MainForm = NewMainForm(New Object() {0, 1, 0, Today(), "07:30", 100})
            Assert.True(UpdateMResult("1", "walk"))
            Assert.Equal("walk", findData_MResult(" where AutoNo = @p0", 1).Rows(0)("MNote"))
            Assert.False(UpdateMResult("2", "walk"))
        End Using
    End Sub

    <Fact>
    Public Sub GetTarget_StoredRangeOrLeftAsItWas()
        Using f As MainForm = NewMainForm()
            Dim low, high As Single
            getTarget(low, high, 0)
            Assert.Equal({80.0F, 140.0F}, {low, high})
            low = 0 : high = 0
            ' Type 2 has no target row, so the ByRef outputs keep the zeros set just before.
            getTarget(low, high, 2)
            Assert.Equal({0.0F, 0.0F}, {low, high})
        End Using
    End Sub

    <Fact>
    Public Sub SetSource2MP_MapsTypesTimesAndCountsTheBusiestDay()
        Using f As MainForm = NewMainForm(New Object() {0, 3, 1, "2026/03/05", "07:30", 190}, New Object() {0, 1, 0, "2026/03/05", "12:00", 90},
                                          New Object() {0, 1, 0, "2026/03/06", "08:00", 95})
            Dim source As stTOchart = New Record2CarolChart().setSource2MP(findData_MResult(" order by AutoNo"))
            ' Two of the three readings fall on 2026/03/05, the busiest day. Subtype 3 maps to
            ' ParaType 2 and subtype 1 to 0.
            Assert.Equal(2, source.i1DayMaxCount)
            Assert.Equal(#3/5/2026 7:30:00 AM#, source.retList(0).MDateTime)
            Assert.Equal({2, 0, 0}, source.retList.Select(Function(r) r.ParaType))
            Assert.Equal(1, source.retList(0).Slot)
        End Using
    End Sub
End Class
