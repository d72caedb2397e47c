''' <summary>
''' The rows of MResult as the chart controls' records.
''' </summary>
Public Class Record2CarolChart

    ''' <summary>
    ''' One record per row, in stored units, with its parameter type (0 to 6, -1 for none of the
    ''' multi-parameter meter's), slot and time, and the most readings on one day.
    ''' </summary>
    Public Function setSource2MP(ByVal dt As DataTable) As stTOchart
        Dim ret As New stTOchart With {.retList = New List(Of MPData)}
        For Each dr As DataRow In dt.Rows
            ret.retList.Add(New MPData With {.ParaType = DB_MP_Convert2_UI(dr("PParasSubType")), .Slot = CInt(dr("PMeterSlotType")), _
                .MDateTime = string2DateTime_Date(dr("MDate").ToString).Add(TimeSpan.Parse(dr("MTime").ToString)), .Value = CDbl(dr("MValue1"))})
        Next
        If ret.retList.Count > 0 Then
            ret.i1DayMaxCount = ret.retList.GroupBy(Function(r) r.MDateTime.Date).Max(Function(g) g.Count)
        End If
        Return ret
    End Function
End Class

Public Structure stTOchart
    Public retList As List(Of MPData)
    Public i1DayMaxCount As Integer
End Structure
