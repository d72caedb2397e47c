<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BGResultEditForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BGResultEditForm))
        Me.PB_Cancel = New System.Windows.Forms.PictureBox()
        Me.TT_BGResultEditForm = New System.Windows.Forms.ToolTip(Me.components)
        Me.PB_Save = New System.Windows.Forms.PictureBox()
        Me.tableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lb_Slot = New System.Windows.Forms.Label()
        Me.lb_P1 = New System.Windows.Forms.Label()
        Me.lb_DateTime = New System.Windows.Forms.Label()
        Me.lb_DateTime_value = New System.Windows.Forms.Label()
        Me.lb_Slot_value = New System.Windows.Forms.Label()
        Me.lb_P1_value = New System.Windows.Forms.Label()
        Me.TB_Note = New System.Windows.Forms.TextBox()
        CType(Me.PB_Cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Save, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PB_Cancel
        '
        Me.PB_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.PB_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Cancel.Image = Global.Teldalor.My.Resources.Resources.Button_Cancel
        Me.PB_Cancel.Location = New System.Drawing.Point(402, 331)
        Me.PB_Cancel.Name = "PB_Cancel"
        Me.PB_Cancel.Size = New System.Drawing.Size(77, 40)
        Me.PB_Cancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Cancel.TabIndex = 21
        Me.PB_Cancel.TabStop = False
        AddHandler Me.PB_Cancel.MouseLeave, AddressOf Me.PB_Cancel_MouseLeave
        AddHandler Me.PB_Cancel.Click, AddressOf Me.PB_Cancel_Click
        AddHandler Me.PB_Cancel.MouseDown, AddressOf Me.PB_Cancel_MouseDown
        AddHandler Me.PB_Cancel.MouseUp, AddressOf Me.PB_Cancel_MouseUp
        AddHandler Me.PB_Cancel.MouseEnter, AddressOf Me.PB_Cancel_MouseEnter
        '
        'PB_Save
        '
        Me.PB_Save.BackColor = System.Drawing.Color.Transparent
        Me.PB_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Save.Image = Global.Teldalor.My.Resources.Resources.Button_Save
        Me.PB_Save.Location = New System.Drawing.Point(319, 331)
        Me.PB_Save.Name = "PB_Save"
        Me.PB_Save.Size = New System.Drawing.Size(77, 40)
        Me.PB_Save.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Save.TabIndex = 22
        Me.PB_Save.TabStop = False
        AddHandler Me.PB_Save.MouseLeave, AddressOf Me.PB_Save_MouseLeave
        AddHandler Me.PB_Save.Click, AddressOf Me.PB_Save_Click
        AddHandler Me.PB_Save.MouseDown, AddressOf Me.PB_Save_MouseDown
        AddHandler Me.PB_Save.MouseUp, AddressOf Me.PB_Save_MouseUp
        AddHandler Me.PB_Save.MouseEnter, AddressOf Me.PB_Save_MouseEnter
        '
        'tableLayoutPanel1
        '
        Me.tableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.tableLayoutPanel1.ColumnCount = 2
        Me.tableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.91667!))
        Me.tableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.08334!))
        Me.tableLayoutPanel1.Controls.Add(Me.lb_P1, 0, 1)
        Me.tableLayoutPanel1.Controls.Add(Me.lb_DateTime, 0, 0)
        Me.tableLayoutPanel1.Controls.Add(Me.lb_DateTime_value, 1, 0)
        Me.tableLayoutPanel1.Controls.Add(Me.lb_P1_value, 1, 1)
        Me.tableLayoutPanel1.Controls.Add(Me.lb_Slot, 0, 2)
        Me.tableLayoutPanel1.Controls.Add(Me.lb_Slot_value, 1, 2)
        Me.tableLayoutPanel1.Location = New System.Drawing.Point(34, 129)
        Me.tableLayoutPanel1.Name = "tableLayoutPanel1"
        Me.tableLayoutPanel1.RowCount = 3
        Me.tableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33332!))
        Me.tableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.tableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.tableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tableLayoutPanel1.Size = New System.Drawing.Size(460, 136)
        Me.tableLayoutPanel1.TabIndex = 23
        '
        'lb_Slot
        '
        Me.lb_Slot.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lb_Slot.AutoSize = True
        Me.lb_Slot.Location = New System.Drawing.Point(3, 105)
        Me.lb_Slot.Name = "lb_Slot"
        Me.lb_Slot.Size = New System.Drawing.Size(28, 15)
        Me.lb_Slot.TabIndex = 24
        Me.lb_Slot.Text = "Slot"
        '
        'lb_P1
        '
        Me.lb_P1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lb_P1.AutoSize = True
        Me.lb_P1.Location = New System.Drawing.Point(3, 60)
        Me.lb_P1.Name = "lb_P1"
        Me.lb_P1.Size = New System.Drawing.Size(75, 15)
        Me.lb_P1.TabIndex = 24
        Me.lb_P1.Text = "Parameter 1"
        '
        'lb_DateTime
        '
        Me.lb_DateTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lb_DateTime.AutoSize = True
        Me.lb_DateTime.Location = New System.Drawing.Point(3, 15)
        Me.lb_DateTime.Name = "lb_DateTime"
        Me.lb_DateTime.Size = New System.Drawing.Size(61, 15)
        Me.lb_DateTime.TabIndex = 24
        Me.lb_DateTime.Text = "DateTime"
        '
        'lb_DateTime_value
        '
        Me.lb_DateTime_value.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lb_DateTime_value.AutoSize = True
        Me.lb_DateTime_value.Location = New System.Drawing.Point(131, 15)
        Me.lb_DateTime_value.Name = "lb_DateTime_value"
        Me.lb_DateTime_value.Size = New System.Drawing.Size(28, 15)
        Me.lb_DateTime_value.TabIndex = 24
        Me.lb_DateTime_value.Text = "XXX"
        '
        'lb_Slot_value
        '
        Me.lb_Slot_value.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lb_Slot_value.AutoSize = True
        Me.lb_Slot_value.Location = New System.Drawing.Point(131, 105)
        Me.lb_Slot_value.Name = "lb_Slot_value"
        Me.lb_Slot_value.Size = New System.Drawing.Size(28, 15)
        Me.lb_Slot_value.TabIndex = 24
        Me.lb_Slot_value.Text = "Slot"
        '
        'lb_P1_value
        '
        Me.lb_P1_value.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lb_P1_value.AutoSize = True
        Me.lb_P1_value.Location = New System.Drawing.Point(131, 60)
        Me.lb_P1_value.Name = "lb_P1_value"
        Me.lb_P1_value.Size = New System.Drawing.Size(75, 15)
        Me.lb_P1_value.TabIndex = 24
        Me.lb_P1_value.Text = "Parameter 1"
        '
        'TB_Note
        '
        Me.TB_Note.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Note.Location = New System.Drawing.Point(34, 272)
        Me.TB_Note.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TB_Note.MaxLength = 30
        Me.TB_Note.Multiline = True
        Me.TB_Note.Name = "TB_Note"
        Me.TB_Note.Size = New System.Drawing.Size(460, 52)
        Me.TB_Note.TabIndex = 24
        '
        'BGResultEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.Teldalor.My.Resources.Resources.pop_window
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(533, 400)
        Me.Controls.Add(Me.TB_Note)
        Me.Controls.Add(Me.tableLayoutPanel1)
        Me.Controls.Add(Me.PB_Save)
        Me.Controls.Add(Me.PB_Cancel)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "BGResultEditForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "URight"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        AddHandler Me.Load, AddressOf Me.BGResultEditForm_Load
        AddHandler Me.MouseDown, AddressOf Me.BGResultEditForm_MouseDown
        AddHandler Me.MouseMove, AddressOf Me.BGResultEditForm_MouseMove
        CType(Me.PB_Cancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Save, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tableLayoutPanel1.ResumeLayout(False)
        Me.tableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend PB_Cancel As System.Windows.Forms.PictureBox
    Friend TT_BGResultEditForm As System.Windows.Forms.ToolTip
    Friend PB_Save As System.Windows.Forms.PictureBox
    Private tableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private lb_Slot As System.Windows.Forms.Label
    Private lb_P1 As System.Windows.Forms.Label
    Private lb_DateTime As System.Windows.Forms.Label
    Private lb_DateTime_value As System.Windows.Forms.Label
    Private lb_P1_value As System.Windows.Forms.Label
    Private lb_Slot_value As System.Windows.Forms.Label
    Friend TB_Note As System.Windows.Forms.TextBox


End Class
