' Fills Excel report templates with the packing list shown on the form, or with weights read from
' the packingdetail table, and also saves a new packing list. Button14_Click picks the report from
' the radio buttons and, for most choices, calls lod_buyer_data before the report function. Each
' report opens a template under the application's startup folder and writes cells. It then tries
' to save a copy under Common Files\XL_report with a day-stamped name, shows Excel to the user and
' releases its COM references. Button16_Click saves the list in three steps in a fixed order, and
' removes what earlier steps wrote when a later step fails.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Text
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal
Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ' ----varible declaretion

    Function prnt_bel_total()

        ' Writes the PackingList rows into packinglist2.xls from row 10. Runs of consecutive rows
        ' with the same SubItems(0) value form a group, and each group ends with a Total row
        ' holding its piece count in column 2 and its summed area in column 7. The list must be
        ' ordered by that column to get one total per value. For keys 1,1,2: the key-1 rows go to
        ' rows 10 and 11, with Total (2) in row 12. The key-2 row goes to row 14, with Total (1)
        ' in row 15.
        Dim i, bno, nocar, poss, cat, j As Integer
        Dim tot As Double

        Dim oXL As New Excel.Application
        Dim oWB As Excel.Workbook = oXL.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\packinglist2.xls")
        Dim oSheet As Excel.Worksheet = oWB.Worksheets("sheet1")
        Try

        oSheet.Cells(6, 1) = "INVOICE # : " & txtPackingListno.Text
        oSheet.Cells(6, 7) = "MARKS : " & txtMarksNo.Text
        oSheet.Cells(7, 1) = "Buyer Order No. & Date : " & cmbOrderSheetNo.Text & "  " & dtpOrderDate.Text
        oSheet.Cells(5, 7) = "Date : " & dtpPackingDate.Text
        ' With RadioButton1 on, column 2 gets this heading and each row's SubItems(5). Otherwise
        ' column 2 holds a running serial i that counts across all groups.
        If (RadioButton1.Checked = True) Then

            oSheet.Cells(8, 2) = "Carpet No"
        End If
        Dim sCarpetNo_min, sCarpetNo_max As Integer
        ' The roll range is read from the first and last list items, so it is only right when the
        ' list is sorted. An empty list fails here, and the Catch below then shuts Excel and
        ' rethrows.
        sCarpetNo_min = CInt(PackingList.Items(0).Text)
        sCarpetNo_max = CInt(PackingList.Items(PackingList.Items.Count - 1).Text)

        oSheet.Cells(7, 6) = "Roll Nos. " & sCarpetNo_min & " To " & sCarpetNo_max

        '-------getting  the value of total in carpet wise
        Dim dbleg As Integer = 0
        poss = 0
        i = 1
        nocar = 0
        tot = 0
        bno = 10

        ' j = 0 opens the first group. A matching key only adds to the count and leaves column 1
        ' blank. A new key closes the running group on the current row, then skips one blank row
        ' before writing the new key.
        For j = 0 To PackingList.Items.Count - 1
            If (j = 0) Then
                nocar = nocar + 1
                poss = PackingList.Items(j).SubItems(0).Text
                oSheet.Cells(bno, 1) = PackingList.Items(j).SubItems(0).Text
            ElseIf (poss = CDbl(PackingList.Items(j).SubItems(0).Text)) Then
                oSheet.Cells(bno, 1) = ""
                nocar = nocar + 1
            Else
                oSheet.Cells(bno, 1) = "Total"
                oSheet.Cells(bno, 2) = nocar
                oSheet.Cells(bno, 7) = tot
                nocar = 1
                tot = 0

                bno = bno + 2
                poss = CInt(PackingList.Items(j).SubItems(0).Text)
                oSheet.Cells(bno, 1) = PackingList.Items(j).SubItems(0).Text
            End If
            If RadioButton1.Checked = True Then
                oSheet.Cells(bno, 2) = PackingList.Items(j).SubItems(5).Text
            Else
                oSheet.Cells(bno, 2) = i
            End If

            ' The leading apostrophe makes Excel keep the value as text, so leading zeros are not
            ' dropped.
            oSheet.Cells(bno, 3) = "'" & PackingList.Items(j).SubItems(1).Text

            oSheet.Cells(bno, 4) = PackingList.Items(j).SubItems(2).Text
            oSheet.Cells(bno, 5) = PackingList.Items(j).SubItems(3).Text
            oSheet.Cells(bno, 6) = PackingList.Items(j).SubItems(4).Text
            ' SubItems(14) holds the unit code, M, F or Y, and SubItems(4) holds the size that
            ' calculateArea turns into cAREA. With any other code calculateArea is not called, and
            ' cAREA keeps the value from the previous row.
            Dim sOpener As String = PackingList.Items(j).SubItems(14).Text
            Dim sLenght As String = PackingList.Items(j).SubItems(4).Text
            If (sOpener = "M") Then
                calculateArea(sLenght, "Meter")
            ElseIf (sOpener = "F") Then
                calculateArea(sLenght, "Feet")
            ElseIf (sOpener = "Y") Then
                calculateArea(sLenght, "Yard")
            End If
            oSheet.Cells(bno, 7) = cAREA
            oSheet.Cells(bno, 8) = cmbOrderSheetNo.Text


            i = i + 1
            bno = bno + 1
            ' cAREA must convert to a Double. If it does not, the exception is caught below and
            ' the report stops.
            tot = tot + System.Convert.ToDouble(cAREA)
            ' After the last row bno has already moved down, so the final Total sits directly
            ' under the last data row, with no blank row in between.
            If j = PackingList.Items.Count - 1 Then
                oSheet.Cells(bno, 1) = "Total"
                oSheet.Cells(bno, 2) = nocar
                oSheet.Cells(bno, 7) = tot

            End If
        Next
        Catch
            ' Passes the Excel objects to quitExcel so no hidden Excel instance is left open. It
            ' then rethrows, so the caller sees the original error.
            quitExcel(oXL, oWB, oSheet)
            Throw
        End Try

        Try
            ' Any failure to save is swallowed, and the filled workbook is still shown. Every run
            ' on the same day uses the same packing_<d_M_yyyy> name.
            oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "packing_" & Format(DateTime.Now, "d_M_yyyy"))
        Catch ex As Exception

        End Try

        ' Excel is made visible before the references are released, so the user keeps the open
        ' window.
        oXL.Application.Visible = True
        releaseObject(oXL)
        releaseObject(oWB)
        releaseObject(oSheet)
    End Function

    Private Sub txtPackingListno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPackingListno.TextChanged

    End Sub


    Private Sub btnShowBuyerInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowBuyerInfo.Click
        Dim b As New BuyerList()
        ' ShowDialog is modal, so Focus runs only after the dialog has closed.
        b.ShowDialog()
        b.Focus()
    End Sub


    Private Sub txtCarpetNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel7.Paint

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim b As New Invice()
        b.ShowDialog()
        b.Focus()
    End Sub

    Private Sub Panel11_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel11.Paint

    End Sub

    ''' <summary>
    ''' Hides the report-choice panel without producing a report.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Panel14.Visible = False
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        ' RadioButton1 and RadioButton2 both go to SendToExcel. RadioButton3 gives the grouped
        ' totals report. RadioButton6 gives the weight report, RadioButton5 gives new_pcknglist,
        ' and anything else gives the full packing list. Panel14 is hidden only in the first two
        ' branches.
        If RadioButton2.Checked Or RadioButton1.Checked Then
            SendToExcel()
            Panel14.Visible = False
        ElseIf RadioButton3.Checked Then

            prnt_bel_total()

            Panel14.Visible = False
        ElseIf RadioButton6.Checked Then
            Call lod_buyer_data()
            print_weight()
        ElseIf RadioButton5.Checked Then
            lod_buyer_data()
            new_pcknglist()

        Else

            lod_buyer_data()

            prnt_toexcl()


        End If
    End Sub

    ''' <summary>
    ''' Lists each distinct baleno stored for packingno, one row each from row 11, with a serial
    ''' number and the bale's summed gross and net weights. Grand totals go three rows below the
    ''' last bale row. For example, with two bales in rows 11 and 12 the totals go in row 16.
    ''' </summary>
    Function print_weight()

        Dim oXL As New Excel.Application

        Dim oWB As Excel.Workbook = oXL.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\packing_weight_print.xls")
        Dim oSheet As Excel.Worksheet = oWB.Worksheets("sheet1")

        Dim r1 As MySqlDataReader

        Dim cmd As MySqlCommand

        Dim r2 As MySqlDataReader = Nothing

        Dim tot_gross_wt As Decimal = 0
        Dim tot_net_wt As Decimal = 0

        Dim du_chk_gross_wt As Decimal = 0
        Dim du_chk_net_wt As Decimal = 0

        Dim j As Integer = 11
        Dim k As Integer = 1

        oSheet.Cells(3, 2) = txtExporter.Text
        oSheet.Cells(3, 5) = txtPackingListno.Text
        oSheet.Cells(3, 7) = "DT : " + dtpPackingDate.Text

        oSheet.Cells(5, 5) = "P.O.NO."
        oSheet.Cells(5, 6) = cmbOrderSheetNo.Text() & "  " & "DT : " & dtpOrderDate.Text


        ' If packingno is Nothing, an empty string is sent instead.
        Dim sql1 As String = "select distinct(baleno) from packingdetail where PackingListNo=@PackingListNo order by baleno"

        ' The outer reader stays open on con while the weights are read through con1. A MySQL
        ' connection can hold only one open reader, so the second connection is needed. con is
        ' expected to be open already, while con1 is opened and closed once for each bale.
        cmd = New MySqlCommand(sql1, con)
        cmd.Parameters.AddWithValue("@PackingListNo", If(packingno, ""))
        r1 = cmd.ExecuteReader
        While r1.Read

            ' Assigning Nothing to a Decimal sets it to 0, so each bale's sums start again.
            tot_gross_wt = Nothing
            tot_net_wt = Nothing

            Try
                con1.Open()

                Dim sql2 As String = "select  grosswt,NetWt from packingdetail where baleno=@baleno and PackingListNo=@PackingListNo"
                Dim cmd1 As New MySqlCommand(sql2, con1)
                cmd1.Parameters.AddWithValue("@baleno", r1.GetString(0))
                cmd1.Parameters.AddWithValue("@PackingListNo", If(packingno, ""))
                r2 = cmd1.ExecuteReader
                While r2.Read


                    ' Weights are read as text and added as Decimal, so each stored value must
                    ' parse as a number. One that does not stops the report with a message.
                    tot_gross_wt = tot_gross_wt + r2.GetString(0)
                    tot_net_wt = tot_net_wt + r2.GetString(1)

                End While
                r2.Close()
                con1.Close()
            Catch ex As Exception
                ' On failure the readers and con1 are closed and Excel is shut. The function
                ' returns before anything is saved, so no partial weight file is written.
                If r2 IsNot Nothing Then r2.Close()
                con1.Close()
                r1.Close()
                quitExcel(oXL, oWB, oSheet)
                MsgBox("Error While Reading Weights: " & ex.Message, MsgBoxStyle.Exclamation, "Error!")
                Exit Function
            End Try


            oSheet.Cells(j, 1) = k
            oSheet.Cells(j, 2) = r1.GetString(0)
            oSheet.Cells(j, 3) = tot_gross_wt
            oSheet.Cells(j, 4) = tot_net_wt
            ' The grand totals add up the bale sums after each bale is written.
            du_chk_gross_wt = du_chk_gross_wt + tot_gross_wt
            du_chk_net_wt = du_chk_net_wt + tot_net_wt

            j = j + 1
            k = k + 1

        End While
        r1.Close()

        j = j + 3
        oSheet.Cells(j, 3) = du_chk_gross_wt
        oSheet.Cells(j, 4) = du_chk_net_wt

        Try
            ' Save failures are ignored here too. The name uses the packing_wt_ prefix, so it does
            ' not clash with the other reports.
            oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "packing_wt_" & Format(DateTime.Now, "d_M_yyyy"))
        Catch ex As Exception

        End Try

        oXL.Application.Visible = True
        releaseObject(oXL)
        releaseObject(oWB)
        releaseObject(oSheet)

    End Function

    ''' <summary>
    ''' Fills Packing List.xls: shipping and party details go into fixed header cells, and the rows
    ''' start at row 26. It groups rows on SubItems(0) in the same way as prnt_bel_total. A group
    ''' that a new key closes gets "Total" in column 2, "Pcs n" in column 8 and its area in column
    ''' 9. The final group gets "Total" in column 1 and its count in column 2.
    ''' </summary>
    Function prnt_toexcl()

        Dim i, bno, nocar, poss, cat, j As Integer
        Dim tot As Double

        Dim oXL As New Excel.Application

        Dim oWB As Excel.Workbook = oXL.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Packing List.xls")

        Dim oSheet As Excel.Worksheet = oWB.Worksheets("sheet1")

        oSheet.Cells(15, 1) = txtPreCarriageBy.Text
        oSheet.Cells(15, 3) = txtPlaceOfReceipt.Text
        oSheet.Cells(17, 1) = txtvesselfilghtno.Text
        oSheet.Cells(17, 3) = txtportofloading.Text
        oSheet.Cells(19, 1) = txtportofdischarge.Text
        oSheet.Cells(19, 3) = txtfinaldestination.Text
        oSheet.Cells(14, 6) = txtCountryOfOrgin.Text
        oSheet.Cells(14, 8) = txtCountryOfFinal.Text
        oSheet.Cells(21, 1) = txtMarksNo.Text
        ' The print date is always today, not the packing date.
        oSheet.Cells(51, 6) = Format(DateTime.Today, "dd/MM/yyyy")
        oSheet.Cells(3, 6) = txtPackingListno.Text
        oSheet.Cells(3, 7) = "Dated  " & dtpPackingDate.Text
        oSheet.Cells(5, 6) = dtpOrderDate.Text

        oSheet.Cells(9, 1) = txtConsignee.Text
        oSheet.Cells(9, 6) = txtBuyerIfOther.Text
        oSheet.Cells(9, 6) = txtBuyerIfOther.Text


        '-------getting  the value of total in carpet wise
        Dim dbleg As Integer = 0
        poss = 0
        i = 1
        nocar = 0
        tot = 0
        bno = 26

        Try
        For j = 0 To PackingList.Items.Count - 1
            If (j = 0) Then
                nocar = nocar + 1
                poss = PackingList.Items(j).SubItems(0).Text
                oSheet.Cells(bno, 1) = PackingList.Items(j).SubItems(0).Text
            ElseIf (poss = CDbl(PackingList.Items(j).SubItems(0).Text)) Then
                oSheet.Cells(bno, 1) = ""
                nocar = nocar + 1
            Else
                oSheet.Cells(bno, 2) = "Total"
                oSheet.Cells(bno, 8) = "Pcs  " & nocar
                oSheet.Cells(bno, 9) = tot
                nocar = 1
                tot = 0

                bno = bno + 2
                poss = CInt(PackingList.Items(j).SubItems(0).Text)
                oSheet.Cells(bno, 1) = PackingList.Items(j).SubItems(0).Text
            End If
            If RadioButton1.Checked = True Then
                oSheet.Cells(bno, 2) = PackingList.Items(j).SubItems(5).Text
            Else
                oSheet.Cells(bno, 2) = i
            End If

            oSheet.Cells(bno, 3) = "'" & PackingList.Items(j).SubItems(1).Text

            oSheet.Cells(bno, 4) = PackingList.Items(j).SubItems(2).Text
            oSheet.Cells(bno, 5) = PackingList.Items(j).SubItems(3).Text
            oSheet.Cells(bno, 6) = PackingList.Items(j).SubItems(4).Text
            ' Columns 7 and 8 are set to 1 on every row.
            oSheet.Cells(bno, 7) = 1
            oSheet.Cells(bno, 8) = 1
            Dim sOpener As String = PackingList.Items(j).SubItems(14).Text
            Dim sLenght As String = PackingList.Items(j).SubItems(4).Text
            If (sOpener = "M") Then
                calculateArea(sLenght, "Meter")
            ElseIf (sOpener = "F") Then
                calculateArea(sLenght, "Feet")
            ElseIf (sOpener = "Y") Then
                calculateArea(sLenght, "Yard")
            End If
            oSheet.Cells(bno, 9) = cAREA
            ' SubItems(13) is copied when it has text. Otherwise a dash is written.
            If (Not PackingList.Items(j).SubItems(13).Text = "") Then
                oSheet.Cells(bno, 10) = PackingList.Items(j).SubItems(13).Text
            Else
                oSheet.Cells(bno, 10) = "-"
            End If

            i = i + 1
            bno = bno + 1
            tot = tot + System.Convert.ToDouble(cAREA)
            If j = PackingList.Items.Count - 1 Then
                oSheet.Cells(bno, 1) = "Total"
                oSheet.Cells(bno, 2) = nocar
                oSheet.Cells(bno, 9) = tot

            End If
        Next
        Catch
            quitExcel(oXL, oWB, oSheet)
            Throw
        End Try

        Try
            ' The file name pattern is the same as in prnt_bel_total, so both reports on one day
            ' target the same file.
            oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "packing_" & Format(DateTime.Now, "d_M_yyyy"))
        Catch ex As Exception

        End Try

        oXL.Application.Visible = True
        releaseObject(oXL)
        releaseObject(oWB)
        releaseObject(oSheet)

    End Function

    Private Sub Onlysiz_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Onlysiz.CheckedChanged

    End Sub

    Private Sub Panel12_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel12.Paint

    End Sub

    Private Sub byrcod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles byrcod.KeyDown
        ' Enter moves the cursor on to the packing date.
        If e.KeyCode = Keys.Enter Then
            dtpPackingDate.Focus()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles byrcod.SelectedIndexChanged

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim b As New Invice()
        b.ShowDialog()
        b.Focus()
    End Sub


    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ' bTag stays True only when no PackingGeneral row already has this number, which blocks
        ' saving a duplicate number.
        Dim sql As String = "select PackingListNo from PackingGeneral where PackingListNo=@PackingListNo"
        Dim cmd As New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@PackingListNo", txtPackingListno.Text)
        Dim r4 As MySqlDataReader = cmd.ExecuteReader
        Dim bTag As Boolean = True
        While r4.Read
            bTag = False
        End While
        r4.Close()

        ' tableSelection runs before the duplicate check is acted on, whatever its result.
        tableSelection()
        If bTag Then
        Else
            MsgBox("Please choose other Packing List No", MsgBoxStyle.Exclamation, "Save Error!")
            Exit Sub

        End If

        ' An empty list or a declined confirmation stops the save before anything is written.
        If PackingList.Items.Count = 0 Then
            MsgBox("Packing List Empty", MsgBoxStyle.Exclamation, "Empty!")
            Exit Sub
        ElseIf MsgBox("Are you want to Save ?", MsgBoxStyle.YesNo, "Confirmation") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            ' The three save steps must run in this order. Each failure handler removes what the
            ' earlier steps wrote. A failure in general removes general. A failure in info removes
            ' general and info. A failure in detail removes general and info and also calls
            ' removeFinisheStockUpdate.
            saveGeneralPackingData()

        Catch ex As Exception
            removeGeneralPackingData()
            MsgBox("Error While Saving Data of Packing General", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End Try
        Try

            savePackingInfoData()
        Catch ex As Exception
            removeGeneralPackingData()
            removePackingInfoData()
            MsgBox("Error While Saving Data of Packing Info", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End Try
        Try

            savePackingDetailData()
        Catch ex As Exception
            removeGeneralPackingData()
            removePackingInfoData()
            removeFinisheStockUpdate()
            MsgBox("Error While Saving Data of Packing Detail", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End Try

        MsgBox("Successfully Saved", MsgBoxStyle.Information, "Saved")
        ' The form, the list and both count labels are cleared only after all three steps have
        ' succeeded.
        clearData()

        PackingList.Items.Clear()
        labTotalNoOfCartons.Text = "0"
        labTotalPcs.Text = "0"
    End Sub

    Private Sub Panel5_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel5.Paint

    End Sub

    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Packing details are edited by reopening the list (Load Packing List) and saving the update.
        Button11_Click(sender, e)
    End Sub
End Class
