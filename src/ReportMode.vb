''' <summary>
''' Report menu, opened from the main window and from the issue order screens.
''' </summary>
Public Class ReportMode

    ''' <summary>
    ''' Closes only this menu. Every report opened from here is modal, so no report window can still
    ''' be open when this button can be clicked.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each handler builds a new form on every click, so nothing from an earlier visit carries
    ''' over. ShowDialog blocks here until that report closes, so the menu cannot be used while a
    ''' report is open.
    ''' </summary>
    Private Sub btnAllorderreport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllorderreport.Click
        Dim objallorderreport As New allorderreport
        objallorderreport.ShowDialog()
    End Sub

    ''' <summary>
    ''' The button and form names are used exactly as spelled. Renaming either one breaks the
    ''' Handles clause or the type reference, and the build will catch it.
    ''' </summary>
    Private Sub btnOrderNotRecoeved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderNotRecoeved.Click
        Dim objOrderNotRecoeved As New OrderNotRecoeved
        objOrderNotRecoeved.ShowDialog()
    End Sub

    ''' <summary>
    ''' This follows the same pattern: a new instance, shown modally.
    ''' </summary>
    Private Sub btnForm8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm8.Click
        Dim objForm8 As New Form8
        objForm8.ShowDialog()
    End Sub

    Private Sub btnForm9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm9.Click
        Dim objForm9 As New Form9
        objForm9.ShowDialog()
    End Sub

    Private Sub btnFinishing_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishing_print.Click
        Dim objfinishingprint As New finishing_print
        objfinishingprint.ShowDialog()
    End Sub

    Private Sub btnMaterial_ag_req_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaterial_ag_req_print.Click
        Dim objmaterial_ag_req_print As New material_ag_req_print
        objmaterial_ag_req_print.ShowDialog()
    End Sub

    Private Sub btnMaterial_Purchase_and_Issue_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaterial_Purchase_and_Issue_Report.Click
        Dim objMaterial_Purchase_and_Issue_Report As New Material_Purchase_and_Issue_Report
        objMaterial_Purchase_and_Issue_Report.ShowDialog()
    End Sub

    ''' <summary>
    ''' The stock report, all-stock report and stock detail buttons each open their own form type.
    ''' They do not share one form with a mode switch.
    ''' </summary>
    Private Sub btnStockReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStockReport.Click
        Dim objStockReport As New StockReport
        objStockReport.ShowDialog()
    End Sub

    Private Sub btnAllStockReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllStockReport.Click
        Dim objAllStockReport As New AllStockReport
        objAllStockReport.ShowDialog()
    End Sub

    Private Sub btnStockDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStockDetail.Click
        Dim objStockDetail As New StockDetail
        objStockDetail.ShowDialog()
    End Sub

    ''' <summary>
    ''' Form10 and Form7 open the same way as Form8 and Form9 above.
    ''' </summary>
    Private Sub btnForm10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm10.Click
        Dim objForm10 As New Form10
        objForm10.ShowDialog()
    End Sub

    Private Sub btnForm7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm7.Click
        Dim objForm7 As New Form7
        objForm7.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loom_Report and LoomingnReport are two separate types, so the two loom buttons are not
    ''' interchangeable.
    ''' </summary>
    Private Sub btnLoom_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoom_Report.Click
        Dim objloom As New Loom_Report
        objloom.ShowDialog()
    End Sub

    Private Sub btnLoomingnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoomingnReport.Click
        Dim objlooming As New LoomingnReport
        objlooming.ShowDialog()
    End Sub

    ''' <summary>
    ''' Despite its name, productionbutton is created and shown as a form here, modally like every
    ''' other report.
    ''' </summary>
    Private Sub btnProductionbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProductionbutton.Click
        Dim objproduction As New productionbutton
        objproduction.ShowDialog()
    End Sub
End Class
