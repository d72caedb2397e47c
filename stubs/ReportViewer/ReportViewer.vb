' Stand-in for Microsoft.Reporting.WinForms (ReportViewer), which no registry here serves: only
' what the report forms call. It lays out no report: RefreshReport shows the report's parameters
' with their values, then the rows of each data source, and their pictures.

Public Class ReportParameter
    Public Name As String
    ''' <summary>
    ''' A single string value, where the library's ReportParameter holds its values in a Values
    ''' collection.
    ''' </summary>
    Public Value As String

    Public Sub New(ByVal name As String, ByVal value As String)
        Me.Name = name
        Me.Value = value
    End Sub
End Class

Public Class ReportDataSource
    Public Property Name As String
    Public Property Value As Object
End Class

Public Class LocalReport
    Public ReadOnly Property DataSources As New List(Of ReportDataSource)
    Friend ReadOnly Parameters As New List(Of ReportParameter)
    Private sEmbeddedResource As String
    Private resourceAssembly As Global.System.Reflection.Assembly

    ''' <summary>
    ''' The report definition, a resource of the assembly that sets this.
    ''' </summary>
    Public Property ReportEmbeddedResource As String
        Get
            Return sEmbeddedResource
        End Get
        <Global.System.Runtime.CompilerServices.MethodImpl(Global.System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> _
        Set(ByVal value As String)
            sEmbeddedResource = value
            resourceAssembly = Global.System.Reflection.Assembly.GetCallingAssembly()
        End Set
    End Property

    ''' <summary>
    ''' Refuses the whole call when one name is not a parameter that the report declares.
    ''' </summary>
    Public Sub SetParameters(ByVal values As IEnumerable(Of ReportParameter))
        Dim declared As List(Of String)
        Using s As IO.Stream = resourceAssembly.GetManifestResourceStream(sEmbeddedResource)
            declared = Xml.Linq.XDocument.Load(s).Descendants().Where(Function(e) e.Name.LocalName = "ReportParameter").Select(Function(e) e.Attribute("Name").Value).ToList
        End Using
        For Each p As ReportParameter In values
            If Not declared.Contains(p.Name) Then Throw New ArgumentException("The report parameter '" & p.Name & "' is not defined in this report.")
        Next
        For Each p As ReportParameter In values
            Parameters.RemoveAll(Function(x) x.Name = p.Name)
            Parameters.Add(p)
        Next
    End Sub
End Class

Public Class ReportViewer
    Inherits Panel

    Public ReadOnly Property LocalReport As New LocalReport

    Public Sub New()
        AutoScroll = True
        BackColor = Color.White
    End Sub

    Public Sub RefreshReport()
        Controls.Clear()
        Dim text As New Text.StringBuilder
        Dim pictures As New List(Of Image)
        For Each p As ReportParameter In LocalReport.Parameters
            text.AppendLine(p.Name & ": " & p.Value)
        Next
        For Each source As ReportDataSource In LocalReport.DataSources
            text.AppendLine().AppendLine(source.Name)
            ' Each data source value must enumerate DataRowView items, such as a DataView. A
            ' DataTable, which the library's ReportDataSource accepts, fails this cast here.
            For Each row As DataRowView In CType(source.Value, Collections.IEnumerable)
                text.AppendLine(String.Join("  ", row.Row.ItemArray.Where(Function(c) Not TypeOf c Is Byte())))
                For Each picture As Byte() In row.Row.ItemArray.OfType(Of Byte())()
                    pictures.Add(Image.FromStream(New IO.MemoryStream(picture)))
                Next
            Next
        Next
        Dim label As New Label With {.AutoSize = True, .Location = New Point(8, 8), .Text = text.ToString}
        Controls.Add(label)
        Dim top As Integer = label.Bottom + 8
        For Each picture As Image In pictures
            Controls.Add(New PictureBox With {.Image = picture, .SizeMode = PictureBoxSizeMode.AutoSize, .Location = New Point(8, top)})
            top += picture.Height + 8
        Next
    End Sub
End Class
