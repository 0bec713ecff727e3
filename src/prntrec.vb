Imports TORVAVIK.components
''' <summary>
''' The main window: connects to the database on load, shows the default company, and opens the
''' program's sections.
''' </summary>
Public Class prntrec

    ''' <summary>
    ''' The database connection is made once, when this window loads, before any section button can
    ''' be used.
    ''' </summary>
    Private Sub prntrec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ConnectToDatabase()
    End Sub

    ''' <summary>
    ''' Each section button creates a new form on every click and shows it with ShowDialog, so this
    ''' window is blocked until that section closes and nothing carries over between openings.
    ''' </summary>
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

    Private Sub btnFinishing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishing.Click
        Dim objfinishingprocess As New finishingProcess
        objfinishingprocess.ShowDialog()
    End Sub

    ''' <summary>
    ''' The opening entry button opens the DirectStockEntry form.
    ''' </summary>
    Private Sub btnOpeningEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpeningEntry.Click
        Dim objDirectStockEntry As New DirectStockEntry
        objDirectStockEntry.ShowDialog()
    End Sub

    Private Sub btnBankac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBankac.Click
        Dim objBankac As New Bankac
        objBankac.ShowDialog()
    End Sub

    ''' <summary>
    ''' The setup button opens setupmode.
    ''' </summary>
    Private Sub btnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetup.Click
        Dim objsetup As New setupmode
        objsetup.ShowDialog()
    End Sub

    ''' <summary>
    ''' The image designer button opens Carpet_Design.
    ''' </summary>
    Private Sub btnImageDesigner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImageDesigner.Click
        Dim objdesign As New Carpet_Design
        objdesign.ShowDialog()
    End Sub

    ''' <summary>
    ''' The backup button opens the RestoreBackup form.
    ''' </summary>
    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        Dim objbackup As New RestoreBackup
        objbackup.ShowDialog()
    End Sub
End Class
