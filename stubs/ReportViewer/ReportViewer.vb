' Stand-in for Microsoft ReportViewer for Windows Forms (Microsoft.Reporting.WinForms), a report renderer that
' can't be had here: see README (stubs). Only the members the program calls. The .rdlc report is not rendered:
' RefreshReport shows the rows of each bound data source in a grid inside the control.
Namespace Microsoft.Reporting.WinForms

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class LocalReport
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Public Property ReportEmbeddedResource As String
    End Class

    Public Class ReportViewer
        Inherits System.Windows.Forms.UserControl

        Public ReadOnly Property LocalReport As New LocalReport

        ' One grid a data source, each under the one before.
        Public Sub RefreshReport()
            Clear()
            For Each ds As ReportDataSource In LocalReport.DataSources
                Dim data As Object = ds.Value
                If TypeOf data Is IEnumerable AndAlso Not TypeOf data Is IList AndAlso Not TypeOf data Is ComponentModel.IListSource Then
                    data = New ArrayList(DirectCast(data, IEnumerable).Cast(Of Object)().ToList())
                End If
                Dim grid As New DataGridView With {.Name = ds.Name, .Dock = DockStyle.Top, .ReadOnly = True, .AllowUserToAddRows = False,
                    .BindingContext = New BindingContext, .DataSource = data}
                Controls.Add(grid)
                grid.BringToFront()
            Next
        End Sub

        Public Sub Clear()
            For Each c As Control In Controls.OfType(Of DataGridView)().ToList()
                Controls.Remove(c)
                c.Dispose()
            Next
        End Sub
    End Class

End Namespace
