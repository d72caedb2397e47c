<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BGDataCondition
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cb_MP_Type = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SlotComboBox1 = New Teldalor.SlotComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CB_Date_Range = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ChartGroupComboBox1 = New Teldalor.ChartGroupComboBox()
        Me.DTP_BGFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DTP_BGTo = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 18)
        Me.Label1.TabIndex = 0
        '
        'cb_MP_Type
        '
        Me.cb_MP_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_MP_Type.Location = New System.Drawing.Point(110, 8)
        Me.cb_MP_Type.Name = "cb_MP_Type"
        Me.cb_MP_Type.Size = New System.Drawing.Size(160, 23)
        Me.cb_MP_Type.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(290, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 18)
        Me.Label4.TabIndex = 2
        '
        'SlotComboBox1
        '
        Me.SlotComboBox1.Location = New System.Drawing.Point(390, 8)
        Me.SlotComboBox1.Name = "SlotComboBox1"
        Me.SlotComboBox1.Size = New System.Drawing.Size(160, 23)
        Me.SlotComboBox1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 18)
        Me.Label2.TabIndex = 4
        '
        'CB_Date_Range
        '
        Me.CB_Date_Range.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Date_Range.Location = New System.Drawing.Point(110, 45)
        Me.CB_Date_Range.Name = "CB_Date_Range"
        Me.CB_Date_Range.Size = New System.Drawing.Size(160, 23)
        Me.CB_Date_Range.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(290, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 18)
        Me.Label5.TabIndex = 6
        '
        'ChartGroupComboBox1
        '
        Me.ChartGroupComboBox1.Location = New System.Drawing.Point(390, 45)
        Me.ChartGroupComboBox1.Name = "ChartGroupComboBox1"
        Me.ChartGroupComboBox1.Size = New System.Drawing.Size(160, 23)
        Me.ChartGroupComboBox1.TabIndex = 7
        '
        'DTP_BGFrom
        '
        Me.DTP_BGFrom.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTP_BGFrom.Location = New System.Drawing.Point(110, 85)
        Me.DTP_BGFrom.Name = "DTP_BGFrom"
        Me.DTP_BGFrom.Size = New System.Drawing.Size(160, 23)
        Me.DTP_BGFrom.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(277, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 18)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "~"
        '
        'DTP_BGTo
        '
        Me.DTP_BGTo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTP_BGTo.Location = New System.Drawing.Point(300, 85)
        Me.DTP_BGTo.Name = "DTP_BGTo"
        Me.DTP_BGTo.Size = New System.Drawing.Size(160, 23)
        Me.DTP_BGTo.TabIndex = 10
        '
        'BGDataCondition
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cb_MP_Type)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.SlotComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CB_Date_Range)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ChartGroupComboBox1)
        Me.Controls.Add(Me.DTP_BGFrom)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DTP_BGTo)
        Me.Name = "BGDataCondition"
        Me.Size = New System.Drawing.Size(565, 130)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cb_MP_Type As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SlotComboBox1 As Teldalor.SlotComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CB_Date_Range As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ChartGroupComboBox1 As Teldalor.ChartGroupComboBox
    Friend WithEvents DTP_BGFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DTP_BGTo As System.Windows.Forms.DateTimePicker
End Class
