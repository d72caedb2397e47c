''' <summary>
''' Shared values and functions of the screens: the current user, the parameter types and slots,
''' the stored date text, the readings and the user's units and targets.
''' </summary>
Public Module PublicFunction

    ''' <summary>
    ''' The current user's row of UserProfile, loaded by MainForm at start.
    ''' </summary>
    Public dr_Now_UserProfile As DataRow

    ''' <summary>
    ''' The parameter types of the multi-parameter meter: UI_index is the combo box value (its place
    ''' here), DB_Value the PParasSubType stored for it, index_String its name's key in MainForm.rm.
    ''' </summary>
    Public ReadOnly MP_ParaList As List(Of UI_DB_Pair) = _
        New String() {"Glu", "KET", "CHOL", "UA", "Ketone", "Weight", "HbA1c"}.Select(Function(s, i) New UI_DB_Pair With _
        {.type = GetDBData.MeasureType.MP, .UI_index = i, .DB_Value = (i + 1).ToString, .index_String = s}).ToList

    ''' <summary>
    ''' The names' keys of the slots by PMeterSlotType. Slot 3 (control solution) is never shown.
    ''' </summary>
    Public ReadOnly SlotNames As String() = {"AC", "PC", "Gen"}

    Public Function DateTime2String_Date(ByVal d As DateTime) As String
        Return d.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Function string2DateTime_Date(ByVal s As String) As DateTime
        Return DateTime.ParseExact(s, "yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The stored date text in the given format.
    ''' </summary>
    Public Function DateFormat(ByVal s As String, ByVal format As String) As String
        Return string2DateTime_Date(s).ToString(format)
    End Function

    Public Function checkTimeRange(ByVal dFrom As DateTime, ByVal dTo As DateTime) As Boolean
        Return dFrom <= dTo
    End Function

    ''' <summary>
    ''' The rows of MResult for a condition such as " where ... order by ...", with its values
    ''' as @p0, @p1, ...
    ''' </summary>
    Public Function findData_MResult(ByVal condition As String, ByVal ParamArray args() As Object) As DataTable
        Return GetDBData.Query("select * from MResult" & condition, args)
    End Function

    ''' <summary>
    ''' Writes the note of the reading AutoNo; False when no such reading is left.
    ''' </summary>
    Public Function UpdateMResult(ByVal AutoNo As String, ByVal note As String) As Boolean
        Return GetDBData.Execute("update MResult set MNote = @p0 where AutoNo = @p1", note, AutoNo) > 0
    End Function

    ''' <summary>
    ''' The PParasSubType stored for a parameter type; Nothing for 99 (all).
    ''' </summary>
    Public Function DB_MP_Convert2_DLL(ByVal type As Integer) As String
        Return MP_ParaList.FirstOrDefault(Function(p) p.UI_index = type).DB_Value
    End Function

    ''' <summary>
    ''' The parameter type of a stored PParasSubType; -1 for none of the meter's.
    ''' </summary>
    Public Function DB_MP_Convert2_UI(ByVal subType As Object) As Integer
        Return MP_ParaList.FindIndex(Function(p) p.DB_Value = subType.ToString)
    End Function

    ''' <summary>
    ''' The unit of a parameter type; Glu, CHOL and UA by the user's setting, where 1 is mg/dL.
    ''' </summary>
    Public Function getUserSetting_Unit_Name(ByVal type As Integer) As String
        Select Case type
            Case 0
                Return If(My.Settings.GlucoseUnit = 1, "mg/dL", "mmol/L")
            Case 2
                Return If(My.Settings.CHOLUnit = 1, "mg/dL", "mmol/L")
            Case 3
                Return If(My.Settings.UAUnit = 1, "mg/dL", "µmol/L")
            Case 1, 4
                Return "mmol/L"
            Case 5
                Return "kg"
            Case 6
                Return "%"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' A stored value in the unit of getUserSetting_Unit_Name.
    ''' </summary>
    Public Function Value_Convert(ByVal type As Integer, ByVal value As Double) As Double
        If type = 0 AndAlso My.Settings.GlucoseUnit <> 1 Then Return value / 18.0
        If type = 2 AndAlso My.Settings.CHOLUnit <> 1 Then Return value / 38.67
        If type = 3 AndAlso My.Settings.UAUnit <> 1 Then Return value * 59.48
        Return value
    End Function

    ''' <summary>
    ''' The name of a parameter type of that kind of meter; "All" for 99.
    ''' </summary>
    Public Function getParasTypeName2(ByVal measureType As Integer, ByVal type As Integer) As String
        For Each p As UI_DB_Pair In MP_ParaList
            If p.type = measureType AndAlso p.UI_index = type Then Return MainForm.Default.rm.GetString(p.index_String)
        Next
        Return MainForm.Default.rm.GetString("All")
    End Function

    ''' <summary>
    ''' The current user's stored target range of a parameter type, in stored units. Both stay as
    ''' they are where none is stored.
    ''' </summary>
    Public Sub getTarget(ByRef low As Single, ByRef high As Single, ByVal type As Integer, Optional ByVal measureType As GetDBData.MeasureType = GetDBData.MeasureType.MP)
        For Each dr As DataRow In GetDBData.Query("select TargetLow, TargetHigh from UserTarget where UserNo = @p0 and PParasType = @p1 and ParaType = @p2", _
                                                  dr_Now_UserProfile("UserNo"), CInt(measureType), type).Rows
            low = CSng(dr("TargetLow"))
            high = CSng(dr("TargetHigh"))
        Next
    End Sub

    ''' <summary>
    ''' The legend's font size and item width for count entries: the 600-pixel legend is shared,
    ''' and the font loses a point for each entry, down to 6.
    ''' </summary>
    Public Sub Legend_Convert(ByVal count As Integer, ByRef fontSize As Single, ByRef itemWidth As Single)
        fontSize = Math.Max(6, 10 - count)
        itemWidth = 600 / Math.Max(1, count)
    End Sub

    Public Function getSeries_infomation_Linear(ByVal slot As Integer, ByVal cb As ComboBox) As List(Of Series_infomation_Linear)
        Return getSeries_infomation(Of Series_infomation_Linear)(slot, cb)
    End Function

    Public Function getSeries_infomation_Time(ByVal slot As Integer, ByVal cb As ComboBox) As List(Of Series_infomation_Time)
        Return getSeries_infomation(Of Series_infomation_Time)(slot, cb)
    End Function

    Public Function getSeries_infomation_Week(ByVal slot As Integer, ByVal cb As ComboBox) As List(Of Series_infomation_Week)
        Return getSeries_infomation(Of Series_infomation_Week)(slot, cb)
    End Function

    ''' <summary>
    ''' One series per slot of the slot combo box when slot is 99 (all), else the chosen slot's.
    ''' </summary>
    Private Function getSeries_infomation(Of T As {Series_infomation_Linear, New})(ByVal slot As Integer, ByVal cb As ComboBox) As List(Of T)
        Dim list As New List(Of T)
        For Each drv As DataRowView In cb.Items
            Dim value As Integer = CInt(drv(1))
            If value <> 99 AndAlso (slot = 99 OrElse value = slot) Then
                list.Add(New T With {.Name = drv(0).ToString, .Slot = value})
            End If
        Next
        Return list
    End Function
End Module
