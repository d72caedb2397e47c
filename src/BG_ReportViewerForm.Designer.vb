Partial Class BG_ReportViewerForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource2 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BG_ReportViewerForm))
        Me.MPDataResultBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MPDataSet = New Teldalor.MPDataSet()
        Me.ImagesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.reportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.MPDataResultBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MPDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MPDataResultBindingSource
        '
        Me.MPDataResultBindingSource.DataMember = "MPDataResult"
        Me.MPDataResultBindingSource.DataSource = Me.MPDataSet
        '
        'MPDataSet
        '
        Me.MPDataSet.DataSetName = "MPDataSet"
        Me.MPDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ImagesBindingSource
        '
        Me.ImagesBindingSource.DataMember = "Images"
        '
        'reportViewer1
        '
        Me.reportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "DataSet_MP_Result"
        ReportDataSource1.Value = Me.MPDataResultBindingSource
        ReportDataSource2.Name = "DataSet_MP_Image"
        ReportDataSource2.Value = Me.ImagesBindingSource
        Me.reportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.reportViewer1.LocalReport.DataSources.Add(ReportDataSource2)
        Me.reportViewer1.LocalReport.ReportEmbeddedResource = "Teldalor.Report.BGReport.rdlc"
        Me.reportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.reportViewer1.Name = "reportViewer1"
        Me.reportViewer1.Size = New System.Drawing.Size(635, 552)
        Me.reportViewer1.TabIndex = 0
        '
        'BG_ReportViewerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 552)
        Me.Controls.Add(Me.reportViewer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BG_ReportViewerForm"
        Me.Text = "Report View"
        AddHandler Me.Load, AddressOf Me.BG_ReportViewerForm_Load
        CType(Me.MPDataResultBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MPDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private ImagesBindingSource As System.Windows.Forms.BindingSource
    Private MPDataSet As Teldalor.MPDataSet
    Private MPDataResultBindingSource As System.Windows.Forms.BindingSource
    Private reportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
