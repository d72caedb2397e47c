''' <summary>
''' A user control that holds one drop-down list, ComboBox1.
''' </summary>
Public Class ConditionComboBox
    Inherits UserControl

    Friend WithEvents ComboBox1 As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDownList}

    Public Sub New()
        Controls.Add(ComboBox1)
    End Sub
End Class

''' <summary>
''' The slots, and all (99).
''' </summary>
Public Class SlotComboBox
    Inherits ConditionComboBox
End Class

''' <summary>
''' The chart kinds: by date, by time of day, by weekday.
''' </summary>
Public Class ChartGroupComboBox
    Inherits ConditionComboBox
End Class
