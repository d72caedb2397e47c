''' <summary>
''' The data of the glucose report: the readings (MPDataResult) and the chart's picture (Images).
''' </summary>
Public Class MPDataSet
    Inherits DataSet

    Public Sub New()
        Tables.Add("MPDataResult").Columns.AddRange({New DataColumn("MDate"), New DataColumn("MTime"), New DataColumn("ParameterType"), _
            New DataColumn("Value1"), New DataColumn("Value2"), New DataColumn("Slot"), New DataColumn("Note")})
        Tables.Add("Images").Columns.Add("Image", GetType(Byte()))
    End Sub
End Class

''' <summary>
''' The data of the thermometer report: the readings (IRTDataResult) and the chart's picture
''' (Images_IRT).
''' </summary>
Public Class IRTDataSet
    Inherits DataSet

    Public Sub New()
        Tables.Add("IRTDataResult").Columns.AddRange({New DataColumn("MDate"), New DataColumn("MTime"), New DataColumn("Value"), New DataColumn("Note")})
        Tables.Add("Images_IRT").Columns.Add("Image", GetType(Byte()))
    End Sub
End Class
