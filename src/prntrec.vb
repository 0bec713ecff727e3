Imports TORVAVIK.components
''' <summary>
''' The main window: connects to the database on load, shows the default company, and opens the
''' program's sections. Each part of the program adds the handler of its section's button in a
''' file prntrec.&lt;part&gt;.vb.
''' </summary>
Public Class prntrec

    Private Sub prntrec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ConnectToDatabase()
    End Sub

    Private Sub btnDataEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataEntry.Click
        Dim objdataentry As New dataentry
        objdataentry.ShowDialog()
    End Sub

    Private Sub btnReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        Dim objReportMode As New ReportMode
        objReportMode.ShowDialog()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
