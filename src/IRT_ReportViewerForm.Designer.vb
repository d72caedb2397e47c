<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IRT_ReportViewerForm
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
        Me.components = New System.ComponentModel.Container
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Dim ReportDataSource2 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Me.IRTDataResultBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.IRTDataSet = New Teldalor.IRTDataSet
        Me.Images_IRTBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.reportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        CType(Me.IRTDataResultBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IRTDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Images_IRTBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IRTDataResultBindingSource
        '
        Me.IRTDataResultBindingSource.DataMember = "IRTDataResult"
        Me.IRTDataResultBindingSource.DataSource = Me.IRTDataSet
        '
        'IRTDataSet
        '
        Me.IRTDataSet.DataSetName = "IRTDataSet"
        Me.IRTDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Images_IRTBindingSource
        '
        Me.Images_IRTBindingSource.DataMember = "Images_IRT"
        Me.Images_IRTBindingSource.DataSource = Me.IRTDataSet
        '
        'reportViewer1
        '
        Me.reportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "DataSet_IRT_Result"
        ReportDataSource1.Value = Me.IRTDataResultBindingSource
        ReportDataSource2.Name = "DataSet_IRT_Image"
        ReportDataSource2.Value = Me.Images_IRTBindingSource
        Me.reportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.reportViewer1.LocalReport.DataSources.Add(ReportDataSource2)
        Me.reportViewer1.LocalReport.ReportEmbeddedResource = "Teldalor.Report.ThemoReport.rdlc"
        Me.reportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.reportViewer1.Name = "reportViewer1"
        Me.reportViewer1.Size = New System.Drawing.Size(635, 552)
        Me.reportViewer1.TabIndex = 0
        '
        'IRT_ReportViewerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 552)
        Me.Controls.Add(Me.reportViewer1)
        Me.Name = "IRT_ReportViewerForm"
        Me.Text = "Report View"
        CType(Me.IRTDataResultBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IRTDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Images_IRTBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private reportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Private IRTDataResultBindingSource As System.Windows.Forms.BindingSource
    Private IRTDataSet As Teldalor.IRTDataSet
    Private Images_IRTBindingSource As System.Windows.Forms.BindingSource

End Class
