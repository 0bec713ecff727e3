' Chooses and launches a report from the order tally form. A ticked CheckBox2 with an Id in
' ComboBox1 runs the summary report, and any Id in ComboBox1 otherwise runs the by-Id report. With
' no Id, the slip number is taken from the list view's selected rows. CheckBox1 drives which radio
' button is set.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports CIS.CIS_mdlConnection
Imports CIS.CIS_frmHome
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel


Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used as the For Each variable over the list view's selected indices in Button2_Click.
    ''' </summary>
    Dim index As Integer
    Private indexes As ListView.SelectedIndexCollection

    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If CheckBox2.Checked = True Then
            ' With CheckBox2 ticked but no Id, the message shows and the code still continues to
            ' the slip-number path below.
            If ComboBox1.Text = "" Then
                MsgBox("Select Id.")
            Else
                Summery_wise()
                Exit Sub
            End If
        End If
        If Not ComboBox1.Text = "" Then
            ShowReport_byId()
        Else
            indexes = lv.SelectedIndices
            slip = ""
            ' Each pass overwrites slip, so the last selected row's second column wins: with rows
            ' 0 and 3 selected, row 3's value is used.
            For Each index In indexes
                slip = lv.Items.Item(index).SubItems(1).Text
            Next

            ' Stays empty when no row is selected, so the report is not run.
            If slip = "" Then
                MsgBox("Please Select SlipNo")
                Exit Sub
            Else
                ShowReport()
            End If
        End If


    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Keeps the two radio buttons in step with the checkbox, so exactly one follows its state.
        If CheckBox1.Checked = True Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

    End Sub
End Class
