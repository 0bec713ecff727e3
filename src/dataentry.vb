''' <summary>
''' Data-entry menu, opened from the main window and from the issue order screens.
''' </summary>
Public Class dataentry

    ''' <summary>
    ''' Closing this menu never leaves a form it opened still showing, because each of those forms
    ''' is modal and must already be closed before this button can be clicked.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Like every handler in this class, this builds a new form object on each click and shows it
    ''' modally with ShowDialog. This menu stays blocked until that form is closed.
    ''' </summary>
    Private Sub btnOrderSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderSheet.Click
        ' The New call runs the form's constructor and designer setup. Its Load event runs only
        ' when ShowDialog shows it.
        Dim objordersheet As New ordersheet
        objordersheet.ShowDialog()
    End Sub

    ''' <summary>
    ''' The dialog object is local, and nothing here reads its DialogResult or any value from it
    ''' after it closes. Any effect of the dialog has to be saved by the dialog itself.
    ''' </summary>
    Private Sub btnIssueorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIssueorder.Click
        Dim objIssueorder As New Issueorder
        objIssueorder.ShowDialog()
    End Sub

    Private Sub btnOrdrCmpltTimLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrdrCmpltTimLine.Click
        Dim objOrdrCmpltTimLine As New OrdrCmpltTimLine
        objOrdrCmpltTimLine.ShowDialog()
    End Sub

    Private Sub btnRecieve2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecieve2.Click
        Dim objrecieve2 As New recieve2
        objrecieve2.ShowDialog()
    End Sub

    Private Sub btnFinishingEntery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishingEntery.Click
        Dim objfinishingentery As New FinishingEntery
        objfinishingentery.ShowDialog()
    End Sub

    Private Sub btnFinishing_Details01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishing_Details01.Click
        Dim objfinishingdetails As New finishing_Details01
        objfinishingdetails.ShowDialog()
    End Sub

    ''' <summary>
    ''' finishing, FinishingEntery and finishing_Details01 are three distinct form classes, each
    ''' opened by its own button.
    ''' </summary>
    Private Sub btnFinishing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishing.Click
        Dim objfinishing As New finishing
        objfinishing.ShowDialog()
    End Sub

    Private Sub btnMaterialEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaterialEntry.Click
        Dim objMaterialEntry As New MaterialEntry
        objMaterialEntry.ShowDialog()
    End Sub

    ''' <summary>
    ''' material_ordr_agnst_req and MaterialEntry are separate classes. Neither handler passes the
    ''' other any data.
    ''' </summary>
    Private Sub btnMaterial_ordr_agnst_req_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaterial_ordr_agnst_req.Click
        Dim objmaterial_ordr_agnst_req As New material_ordr_agnst_req
        objmaterial_ordr_agnst_req.ShowDialog()
    End Sub

    Private Sub btnEditpurchasematerials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditpurchasematerials.Click
        Dim objEditpurchasematerials As New Editpurchasematerials
        objEditpurchasematerials.ShowDialog()
    End Sub

    Private Sub btnForm5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm5.Click
        Dim objForm5 As New Form5
        objForm5.ShowDialog()
    End Sub

    Private Sub btnPurchasecarpet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchasecarpet.Click
        Dim objPurchasecarpet As New Purchasecarpet
        objPurchasecarpet.ShowDialog()
    End Sub

    Private Sub btnEditpurchasecarpet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditpurchasecarpet.Click
        Dim objEditpurchasecarpet As New Editpurchasecarpet
        objEditpurchasecarpet.ShowDialog()
    End Sub

    Private Sub btnPakingList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPakingList.Click
        Dim objPakingList As New PakingList
        objPakingList.ShowDialog()
    End Sub

    Private Sub btnEditPackingGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPackingGeneral.Click
        Dim objeditPackingGeneral As New editPackingGeneral
        objeditPackingGeneral.ShowDialog()
    End Sub

    Private Sub btnEditInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditInvoice.Click
        Dim objeditInvoice As New editInvoice
        objeditInvoice.ShowDialog()
    End Sub

    Private Sub btnInvice_new_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvice_new.Click
        Dim objInvice_new As New Invice_new
        objInvice_new.ShowDialog()
    End Sub

    ''' <summary>
    ''' Payments2 and Payment_summery0 are opened independently, with nothing shared between the two
    ''' handlers.
    ''' </summary>
    Private Sub btnPayments2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayments2.Click
        Dim objPayments2 As New Payments2
        objPayments2.ShowDialog()
    End Sub

    Private Sub btnPayment_summery0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayment_summery0.Click
        Dim objPayment_summery0 As New Payment_summery0
        objPayment_summery0.ShowDialog()
    End Sub

    ''' <summary>
    ''' The variable name need not match the class name, as objloomvisit in the next handler shows.
    ''' </summary>
    Private Sub btnMap_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMap_print.Click
        Dim objmap_print As New map_print
        objmap_print.ShowDialog()
    End Sub

    Private Sub btnLoom_visit_report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoom_visit_report.Click
        Dim objloomvisit As New loom_visit_report
        objloomvisit.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adding a screen to this menu means adding a button and a handler of this same shape with its
    ''' Handles clause.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Dim objtest As New Test
        objtest.ShowDialog()
    End Sub
End Class
