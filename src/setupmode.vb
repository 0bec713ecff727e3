' Acts as a menu for the setup screens. Each button handler creates a new instance of one form,
' shows it modally and disposes it after the user closes it. ShowDialog blocks, so only one child
' form is open at a time and this form waits until it returns. The handlers share no state; each
' builds and discards its own form, so nothing the dialog held in memory carries over to the next
' opening. Button1 leaves the menu through FadeClose.
Imports TORVAVIK.components
Public Class setupmode

    ''' <summary>
    ''' Passes this form to FadeClose rather than calling Close, so any closing behaviour lives in
    ''' that shared routine.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FadeClose(Me)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A new instance on every click means the dialog starts from its constructor and load
        ' logic each time, not from a previous session's field values.
        Dim objContractorRate As New ContracterRat
        ' Execution stops here until the dialog closes, so the lines below run only after the user
        ' has finished with it.
        objContractorRate.ShowDialog()
        objContractorRate.Focus()
        ' A form closed after ShowDialog is hidden, not disposed, so this call is what releases
        ' its window handle and controls. Every handler below ends the same way.
        objContractorRate.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim objBuyer As New Buyer
        objBuyer.ShowDialog()
        objBuyer.Focus()
        objBuyer.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim objContractor As New Contractor
        objContractor.ShowDialog()
        objContractor.Focus()
        objContractor.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim objFinisher As New Finisher
        objFinisher.ShowDialog()
        objFinisher.Focus()
        objFinisher.Dispose()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim objsize As New size
        objsize.ShowDialog()
        objsize.Focus()
        objsize.Dispose()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim objFinishingtype As New Finishingtype
        objFinishingtype.ShowDialog()
        objFinishingtype.Focus()
        objFinishingtype.Dispose()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim objMaterialsettings As New MaterialSetting
        objMaterialsettings.ShowDialog()
        objMaterialsettings.Focus()
        objMaterialsettings.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the same MaterialSetting dialog as Button9_Click, but it has no Handles clause, so it
    ''' runs only if attached to an event with AddHandler.
    ''' </summary>
    Private Sub btnmaterialsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objMaterialsettings As New MaterialSetting
        objMaterialsettings.ShowDialog()
        objMaterialsettings.Focus()
        objMaterialsettings.Dispose()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim objContractorlist As New Contractorslist
        objContractorlist.ShowDialog()
        objContractorlist.Focus()
        objContractorlist.Dispose()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' The variable name matches Button4's, but this opens FinisherList, a different form from
        ' Finisher.
        Dim objFinisher As New FinisherList
        objFinisher.ShowDialog()
        objFinisher.Focus()
        objFinisher.Dispose()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Sizesetting is a different form from the size form that Button6 opens.
        Dim objsize As New Sizesetting
        objsize.ShowDialog()
        objsize.Focus()
        objsize.Dispose()
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim objbuyerlist As New BuyerList
        objbuyerlist.ShowDialog()
        objbuyerlist.Focus()
        objbuyerlist.Dispose()
    End Sub

    Private Sub btnCreateCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateCollection.Click
        Dim createCollectionobj As New createCollection
        createCollectionobj.ShowDialog()
        createCollectionobj.Focus()
        createCollectionobj.Dispose()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' Declared through type inference rather than As New, which gives the same
        ' Finishing_Rate-typed local when Option Infer is on.
        Dim objFrmFinishingRate = New Finishing_Rate()
        objFrmFinishingRate.ShowDialog()
        objFrmFinishingRate.Focus()
        objFrmFinishingRate.Dispose()
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim objconstruction As New Construction_Master
        objconstruction.ShowDialog()
        objconstruction.Focus()
        objconstruction.Dispose()
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' Follows the same create, show modally and dispose sequence for Edit_Quality_Dsgn.
        Dim obj As New Edit_Quality_Dsgn
        obj.ShowDialog()
        obj.Focus()
        obj.Dispose()
    End Sub
End Class
