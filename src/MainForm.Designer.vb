<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BgChartScatter1 = New Teldalor.BGChartScatter()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgv_Result = New System.Windows.Forms.DataGridView()
        Me.MR_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MR_Time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.slotVlue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MR_ParameterType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MR_Value1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.slot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MR_Note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_BGReport = New System.Windows.Forms.Button()
        Me.btn_IRTReport = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgv_Result, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(740, 600)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.BgChartScatter1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 0
        '
        'BgChartScatter1
        '
        Me.BgChartScatter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BgChartScatter1.Name = "BgChartScatter1"
        Me.BgChartScatter1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgv_Result)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.TabIndex = 1
        '
        'dgv_Result
        '
        Me.dgv_Result.AllowUserToAddRows = False
        Me.dgv_Result.AllowUserToDeleteRows = False
        Me.dgv_Result.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MR_Date, Me.MR_Time, Me.slotVlue, Me.MR_ParameterType, Me.MR_Value1, Me.slot, Me.MR_Note})
        Me.dgv_Result.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Result.Name = "dgv_Result"
        Me.dgv_Result.ReadOnly = True
        Me.dgv_Result.RowHeadersVisible = False
        Me.dgv_Result.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Result.TabIndex = 0
        '
        'MR_Date ... MR_Note: HeaderText holds the key of the header's text in rm.
        '
        Me.MR_Date.HeaderText = "TDate"
        Me.MR_Date.Name = "MR_Date"
        Me.MR_Time.HeaderText = "TTime"
        Me.MR_Time.Name = "MR_Time"
        Me.slotVlue.HeaderText = "AcPcGen"
        Me.slotVlue.Name = "slotVlue"
        Me.slotVlue.Visible = False
        Me.MR_ParameterType.HeaderText = "TParameterType"
        Me.MR_ParameterType.Name = "MR_ParameterType"
        Me.MR_ParameterType.Width = 130
        Me.MR_Value1.HeaderText = "TValue"
        Me.MR_Value1.Name = "MR_Value1"
        Me.slot.HeaderText = "TGENACPC"
        Me.slot.Name = "slot"
        Me.MR_Note.HeaderText = "TNote"
        Me.MR_Note.Name = "MR_Note"
        Me.MR_Note.Width = 200
        '
        'btn_BGReport
        '
        Me.btn_BGReport.Location = New System.Drawing.Point(8, 606)
        Me.btn_BGReport.Name = "btn_BGReport"
        Me.btn_BGReport.Size = New System.Drawing.Size(180, 28)
        Me.btn_BGReport.TabIndex = 1
        '
        'btn_IRTReport
        '
        Me.btn_IRTReport.Location = New System.Drawing.Point(196, 606)
        Me.btn_IRTReport.Name = "btn_IRTReport"
        Me.btn_IRTReport.Size = New System.Drawing.Size(180, 28)
        Me.btn_IRTReport.TabIndex = 2
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 640)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btn_BGReport)
        Me.Controls.Add(Me.btn_IRTReport)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgv_Result, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents BgChartScatter1 As Teldalor.BGChartScatter
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgv_Result As System.Windows.Forms.DataGridView
    Friend WithEvents MR_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MR_Time As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents slotVlue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MR_ParameterType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MR_Value1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents slot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MR_Note As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_BGReport As System.Windows.Forms.Button
    Friend WithEvents btn_IRTReport As System.Windows.Forms.Button
End Class
