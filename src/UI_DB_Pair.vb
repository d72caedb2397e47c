''' <summary>
''' Value type holding a measure type, an integer index and two strings; assignment copies all four
''' fields.
''' </summary>
Public Structure UI_DB_Pair
    Public type As GetDBData.MeasureType
    Public UI_index As Integer
    Public DB_Value As String
    Public index_String As String
End Structure
