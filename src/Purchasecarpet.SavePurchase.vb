' Saves the rows listed in ListView1 to MySQL through the shared connection con once the user
' confirms on Panelprinttype, which btnsave_Click reveals. btnpanelSave_Click first records every
' row's carpet number in carpetno. It then calls finished_save, raw_save or Temp_save, whichever
' the checked radio button picks, and then distinctQDSCS, which adds each row's quality, design,
' size, color and shape to their own tables. The save functions share one column layout: the item
' text is the carpet number, SubItems 1–4 and 9 are the attributes, and SubItems(8) is the
' rejected flag. Depending on the target and that flag, a row lands in rawstock, finishedstock,
' finishingstock or tempstock, usually with a purchase row and a second carpetno row. Afterwards
' the form opens a fresh copy of itself as a dialog.
Imports MySql.Data.MySqlClient

Partial Public Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves for the finished target. It walks ListView1 in display order and, per row, writes
    ''' rejected rows only to rawstock and accepted rows to finishedstock, purchase and rawstock,
    ''' each followed by carpetno; btnpanelSave_Click ignores the Boolean it returns.
    ''' </summary>
    Function finished_save() As Boolean
        ' Unit code from the first checked radio button in the order meter, feet, yard,
        ' RadioButton1, pieces; if none is checked it stays empty and that empty string is what
        ' every insert below stores as the unit.
        Dim MeterOrFeet_save As String = ""
        If radmeter.Checked = True Then
            MeterOrFeet_save = "M"
        ElseIf radfeet.Checked = True Then
            MeterOrFeet_save = "F"
        ElseIf Rdyard.Checked = True Then
            MeterOrFeet_save = "Y"
        ElseIf RadioButton1.Checked = True Then
            MeterOrFeet_save = "I"
        ElseIf rdpcs.Checked = True Then
            MeterOrFeet_save = "P"
        End If
        Dim selectedMeter = "0.0"
        For j As Integer = 0 To ListView1.Items.Count - 1 Step 1
            Dim isRejected As Boolean = False
            ' A row counts as rejected only when column 8 reads exactly "Yes"; the prompt is shown
            ' once per such row, so three rejected rows mean three separate questions.
            If ListView1.Items(j).SubItems(8).Text() = "Yes" Then
                Dim ans As DialogResult
                ans = MsgBox("Rejected carpets are only stored in Raw Stock," & vbCr & " Do you want to store it in Raw Stock?", MsgBoxStyle.YesNo, "Save rejected in Raw Stock")
                ' On Yes the row goes to rawstock (with the '1' literal), purchase and carpetno,
                ' in that order; a rejected row never reaches finishedstock on either answer.
                If ans = Windows.Forms.DialogResult.Yes Then
                    ' rawstock parameters: order number, carpet number (SubItems(0), the same as
                    ' the item text), quality, design, size, color, shape (SubItems(9)), unit
                    ' code, the rejected flag itself, remarks and the date from cmbdat.
                    Dim rawquery As String = "insert into rawstock values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,'1',@p8, @p9, @p10,@p11,0)"
                    Dim rawcmd As New MySqlCommand(rawquery, con)
                    rawcmd.Parameters.AddWithValue("@p1", txtorderno.Text())
                    rawcmd.Parameters.AddWithValue("@p2", ListView1.Items(j).SubItems(0).Text())
                    rawcmd.Parameters.AddWithValue("@p3", ListView1.Items(j).SubItems(1).Text())
                    rawcmd.Parameters.AddWithValue("@p4", ListView1.Items(j).SubItems(2).Text)
                    rawcmd.Parameters.AddWithValue("@p5", ListView1.Items.Item(j).SubItems(3).Text())
                    rawcmd.Parameters.AddWithValue("@p6", ListView1.Items.Item(j).SubItems(4).Text())
                    rawcmd.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(9).Text())
                    rawcmd.Parameters.AddWithValue("@p8", MeterOrFeet_save)
                    rawcmd.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(8).Text)
                    rawcmd.Parameters.AddWithValue("@p10", txtremarks.Text)
                    rawcmd.Parameters.AddWithValue("@p11", cmbdat.Text())
                    rawcmd.ExecuteNonQuery()
                    ' purchase layout shared by every save path here: order, date, challan, carpet
                    ' number, txtnameid, the four attributes, SubItems(6), unit, SubItems(10),
                    ' shape, then SubItems 13, 11 and 12 in that order.
                    Dim query As String = "insert into purchase values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9, @p10,@p11,@p12,@p13,@p14,@p15,@p16)"
                    Dim cmd As New MySqlCommand(query, con)
                    cmd.Parameters.AddWithValue("@p1", txtorderno.Text())
                    cmd.Parameters.AddWithValue("@p2", cmbdat.Text())
                    cmd.Parameters.AddWithValue("@p3", txtchallan.Text())
                    cmd.Parameters.AddWithValue("@p4", ListView1.Items.Item(j).Text())
                    cmd.Parameters.AddWithValue("@p5", txtnameid.Text())
                    cmd.Parameters.AddWithValue("@p6", ListView1.Items.Item(j).SubItems(1).Text())
                    cmd.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(2).Text())
                    cmd.Parameters.AddWithValue("@p8", ListView1.Items(j).SubItems(3).Text())
                    cmd.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(4).Text())
                    cmd.Parameters.AddWithValue("@p10", ListView1.Items.Item(j).SubItems(6).Text())
                    cmd.Parameters.AddWithValue("@p11", MeterOrFeet_save)
                    cmd.Parameters.AddWithValue("@p12", ListView1.Items.Item(j).SubItems(10).Text())
                    cmd.Parameters.AddWithValue("@p13", ListView1.Items(j).SubItems(9).Text())
                    cmd.Parameters.AddWithValue("@p14", ListView1.Items(j).SubItems(13).Text)
                    cmd.Parameters.AddWithValue("@p15", ListView1.Items(j).SubItems(11).Text())
                    cmd.Parameters.AddWithValue("@p16", ListView1.Items(j).SubItems(12).Text())
                    cmd.ExecuteNonQuery()
                    Dim CarQuery As String = "insert into carpetno values(@p1)"
                    Dim CarCmd As New MySqlCommand(CarQuery, con)
                    CarCmd.Parameters.AddWithValue("@p1", ListView1.Items.Item(j).Text)
                    CarCmd.ExecuteNonQuery()
                End If
                ' Set whether or not the user agreed, so a rejected row the user declines is
                ' skipped entirely and writes nothing at all.
                isRejected = True
            End If
            If isRejected = False Then
                ' Accepted row: finishedstock takes the same leading fields as rawstock plus
                ' SubItems 10 and 12, and txtqnt.Text, which is one value from the form and
                ' identical for every row in this loop.
                Dim query As String = "insert into finishedstock values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,'1',@p8, @p9,@p10,@p11,@p12,@p13)"
                Dim cmd As New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@p1", txtorderno.Text())
                cmd.Parameters.AddWithValue("@p2", ListView1.Items(j).SubItems(0).Text())
                cmd.Parameters.AddWithValue("@p3", ListView1.Items(j).SubItems(1).Text())
                cmd.Parameters.AddWithValue("@p4", ListView1.Items(j).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@p5", ListView1.Items.Item(j).SubItems(3).Text())
                cmd.Parameters.AddWithValue("@p6", ListView1.Items.Item(j).SubItems(4).Text())
                cmd.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(9).Text())
                cmd.Parameters.AddWithValue("@p8", MeterOrFeet_save)
                cmd.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(8).Text)
                cmd.Parameters.AddWithValue("@p10", ListView1.Items(j).SubItems(10).Text())
                cmd.Parameters.AddWithValue("@p11", cmbdat.Text())
                cmd.Parameters.AddWithValue("@p12", ListView1.Items(j).SubItems(12).Text())
                cmd.Parameters.AddWithValue("@p13", txtqnt.Text())
                cmd.ExecuteNonQuery()
                ' Same purchase layout as the rejected branch; @p4 reads SubItems(0), which holds
                ' the same text as the item itself.
                Dim query1 As String = "insert into purchase values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16)"
                Dim cmd1 As New MySqlCommand(query1, con)
                cmd1.Parameters.AddWithValue("@p1", txtorderno.Text())
                cmd1.Parameters.AddWithValue("@p2", cmbdat.Text())
                cmd1.Parameters.AddWithValue("@p3", txtchallan.Text())
                cmd1.Parameters.AddWithValue("@p4", ListView1.Items.Item(j).SubItems(0).Text())
                cmd1.Parameters.AddWithValue("@p5", txtnameid.Text())
                cmd1.Parameters.AddWithValue("@p6", ListView1.Items.Item(j).SubItems(1).Text())
                cmd1.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(2).Text())
                cmd1.Parameters.AddWithValue("@p8", ListView1.Items(j).SubItems(3).Text())
                cmd1.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(4).Text())
                cmd1.Parameters.AddWithValue("@p10", ListView1.Items.Item(j).SubItems(6).Text())
                cmd1.Parameters.AddWithValue("@p11", MeterOrFeet_save)
                cmd1.Parameters.AddWithValue("@p12", ListView1.Items.Item(j).SubItems(10).Text())
                cmd1.Parameters.AddWithValue("@p13", ListView1.Items(j).SubItems(9).Text())
                cmd1.Parameters.AddWithValue("@p14", ListView1.Items(j).SubItems(13).Text())
                cmd1.Parameters.AddWithValue("@p15", ListView1.Items(j).SubItems(11).Text())
                cmd1.Parameters.AddWithValue("@p16", ListView1.Items(j).SubItems(12).Text())
                cmd1.ExecuteNonQuery()
                ' Accepted finished rows are also written to rawstock, but with '0' in the slot
                ' where the rejected branch and raw_save put '1'.
                Dim query2 As String = "insert into rawstock values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,'0',@p8, @p9, @p10,@p11,0)"
                Dim cmd2 As New MySqlCommand(query2, con)
                cmd2.Parameters.AddWithValue("@p1", txtorderno.Text())
                cmd2.Parameters.AddWithValue("@p2", ListView1.Items.Item(j).Text)
                cmd2.Parameters.AddWithValue("@p3", ListView1.Items(j).SubItems(1).Text())
                cmd2.Parameters.AddWithValue("@p4", ListView1.Items(j).SubItems(2).Text)
                cmd2.Parameters.AddWithValue("@p5", ListView1.Items.Item(j).SubItems(3).Text())
                cmd2.Parameters.AddWithValue("@p6", ListView1.Items.Item(j).SubItems(4).Text())
                cmd2.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(9).Text())
                cmd2.Parameters.AddWithValue("@p8", MeterOrFeet_save)
                cmd2.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(8).Text)
                cmd2.Parameters.AddWithValue("@p10", txtremarks.Text)
                cmd2.Parameters.AddWithValue("@p11", cmbdat.Text())
                cmd2.ExecuteNonQuery()
                ' This is the second carpetno insert for the row, since btnpanelSave_Click already
                ' inserted every carpet number before calling this function.
                Dim CarQuery As String = "insert into carpetno values(@p1)"
                Dim CarCmd As New MySqlCommand(CarQuery, con)
                CarCmd.Parameters.AddWithValue("@p1", ListView1.Items.Item(j).Text)
                CarCmd.ExecuteNonQuery()
            End If

        Next

        ' Reached only if no insert threw. This function has no Try, so an exception leaves the
        ' earlier rows written and propagates out of btnpanelSave_Click, skipping distinctQDSCS
        ' and the form reload.
        MsgBox("Record saved sucessfully", MsgBoxStyle.Information, "Saved")
        i = 0
        ' Assigning the Integer 1 to Text relies on VB's implicit conversion to "1"; raw_save and
        ' Temp_save do not reset these two boxes.
        txtqnt.Text = 1
        txtsrno.Text = 1
        Panelprinttype.Visible = False
    End Function
    ''' <summary>
    ''' Saves for the raw target. Every row is written, with no rejected-flag check or prompt, to
    ''' rawstock, purchase, finishingstock and carpetno, in that order.
    ''' </summary>
    Function raw_save() As Boolean
        ' Same unit-code mapping as finished_save; empty when no unit radio is checked.
        Dim MeterOrFeet_save As String = ""
        If radmeter.Checked = True Then
            MeterOrFeet_save = "M"
        ElseIf radfeet.Checked = True Then
            MeterOrFeet_save = "F"
        ElseIf Rdyard.Checked = True Then
            MeterOrFeet_save = "Y"
        ElseIf RadioButton1.Checked = True Then
            MeterOrFeet_save = "I"
        ElseIf rdpcs.Checked = True Then
            MeterOrFeet_save = "P"
        End If
        Dim j As Integer
        j = 0
        ' j is declared outside the loop and the loop reuses it; it is only read as the row index.
        For j = 0 To ListView1.Items.Count - 1 Step 1

            ' The '1' literal is used here for every row, the same value finished_save writes for
            ' rejected rows.
            Dim rawquery As String = "insert into rawstock values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,'1',@p8, @p9, @p10,@p11,0)"
            Dim rawcmd As New MySqlCommand(rawquery, con)
            rawcmd.Parameters.AddWithValue("@p1", txtorderno.Text())
            rawcmd.Parameters.AddWithValue("@p2", ListView1.Items(j).Text())
            rawcmd.Parameters.AddWithValue("@p3", ListView1.Items(j).SubItems(1).Text())
            rawcmd.Parameters.AddWithValue("@p4", ListView1.Items(j).SubItems(2).Text)
            rawcmd.Parameters.AddWithValue("@p5", ListView1.Items.Item(j).SubItems(3).Text())
            rawcmd.Parameters.AddWithValue("@p6", ListView1.Items.Item(j).SubItems(4).Text())
            rawcmd.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(9).Text())
            rawcmd.Parameters.AddWithValue("@p8", MeterOrFeet_save)
            rawcmd.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(8).Text)
            rawcmd.Parameters.AddWithValue("@p10", txtremarks.Text)
            rawcmd.Parameters.AddWithValue("@p11", cmbdat.Text())
            rawcmd.ExecuteNonQuery()
            Dim query As String = "insert into purchase values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9, @p10,@p11,@p12,@p13,@p14,@p15,@p16)"
            Dim cmd As New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@p1", txtorderno.Text())
            cmd.Parameters.AddWithValue("@p2", cmbdat.Text())
            cmd.Parameters.AddWithValue("@p3", txtchallan.Text())
            cmd.Parameters.AddWithValue("@p4", ListView1.Items.Item(j).Text())
            cmd.Parameters.AddWithValue("@p5", txtnameid.Text())
            cmd.Parameters.AddWithValue("@p6", ListView1.Items(j).SubItems(1).Text())
            cmd.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(2).Text())
            cmd.Parameters.AddWithValue("@p8", ListView1.Items(j).SubItems(3).Text())
            cmd.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(4).Text())
            cmd.Parameters.AddWithValue("@p10", ListView1.Items.Item(j).SubItems(6).Text())
            cmd.Parameters.AddWithValue("@p11", MeterOrFeet_save)
            cmd.Parameters.AddWithValue("@p12", ListView1.Items.Item(j).SubItems(10).Text())
            cmd.Parameters.AddWithValue("@p13", ListView1.Items(j).SubItems(9).Text())
            cmd.Parameters.AddWithValue("@p14", ListView1.Items(j).SubItems(13).Text())
            cmd.Parameters.AddWithValue("@p15", ListView1.Items(j).SubItems(11).Text())
            cmd.Parameters.AddWithValue("@p16", ListView1.Items(j).SubItems(12).Text())
            cmd.ExecuteNonQuery()
            ' Only the finishingstock insert has a Try, and its Catch is empty, so a failure there
            ' is skipped silently and the carpetno insert still runs; failures in the other three
            ' inserts are not caught here.
            Try
                Dim query2 As String = "insert into finishingstock values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,'1',@p8, @p9, @p10,@p11,0)"
                Dim cmd2 As New MySqlCommand(query2, con)
                cmd2.Parameters.AddWithValue("@p1", txtorderno.Text())
                cmd2.Parameters.AddWithValue("@p2", ListView1.Items.Item(j).Text)
                cmd2.Parameters.AddWithValue("@p3", ListView1.Items(j).SubItems(1).Text())
                cmd2.Parameters.AddWithValue("@p4", ListView1.Items(j).SubItems(2).Text)
                cmd2.Parameters.AddWithValue("@p5", ListView1.Items.Item(j).SubItems(3).Text())
                cmd2.Parameters.AddWithValue("@p6", ListView1.Items.Item(j).SubItems(4).Text())
                cmd2.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(9).Text())
                cmd2.Parameters.AddWithValue("@p8", MeterOrFeet_save)
                cmd2.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(8).Text)
                cmd2.Parameters.AddWithValue("@p10", txtremarks.Text)
                cmd2.Parameters.AddWithValue("@p11", cmbdat.Text())
                cmd2.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            Dim CarQuery As String = "insert into carpetno values(@p1)"
            Dim CarCmd As New MySqlCommand(CarQuery, con)
            CarCmd.Parameters.AddWithValue("@p1", ListView1.Items.Item(j).Text)
            CarCmd.ExecuteNonQuery()

        Next

        ' Unlike finished_save, this path leaves txtqnt and txtsrno as they were.
        MsgBox("Record saved sucessfully", MsgBoxStyle.Information, "Saved")
        i = 0
        Panelprinttype.Visible = False
    End Function
    ''' <summary>
    ''' Saves for the temporary target. It handles rejected rows exactly as finished_save does, but
    ''' accepted rows go to tempstock and purchase instead of finishedstock and rawstock.
    ''' </summary>
    Function Temp_save() As Boolean
        ' Same unit-code mapping as finished_save; empty when no unit radio is checked.
        Dim MeterOrFeet_save As String = ""
        If radmeter.Checked = True Then
            MeterOrFeet_save = "M"
        ElseIf radfeet.Checked = True Then
            MeterOrFeet_save = "F"
        ElseIf Rdyard.Checked = True Then
            MeterOrFeet_save = "Y"
        ElseIf RadioButton1.Checked = True Then
            MeterOrFeet_save = "I"
        ElseIf rdpcs.Checked = True Then
            MeterOrFeet_save = "P"
        End If
        Dim j As Integer
        ' The whole loop sits inside one Try. The first exception ends the loop, shows the error
        ' box, clears txtcarpetno and skips the success message and the panel hide; rows written
        ' before it are not removed here.
        Try
            For j = 0 To ListView1.Items.Count - 1 Step 1
                Dim isRejected As Boolean = False
                If ListView1.Items(j).SubItems(8).Text() = "Yes" Then
                    Dim ans As DialogResult
                    ans = MsgBox("Rejected carpets are only stored in Raw Stock," & vbCr & " Do you want to store it in Raw Stock?", MsgBoxStyle.YesNo, "Save rejected in Raw Stock")
                    If ans = Windows.Forms.DialogResult.Yes Then

                        Dim rawquery As String = "insert into rawstock values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,'1',@p8, @p9, @p10,@p11,0)"
                        Dim rawcmd As New MySqlCommand(rawquery, con)
                        rawcmd.Parameters.AddWithValue("@p1", txtorderno.Text())
                        rawcmd.Parameters.AddWithValue("@p2", ListView1.Items(j).SubItems(0).Text())
                        rawcmd.Parameters.AddWithValue("@p3", ListView1.Items(j).SubItems(1).Text())
                        rawcmd.Parameters.AddWithValue("@p4", ListView1.Items(j).SubItems(2).Text)
                        rawcmd.Parameters.AddWithValue("@p5", ListView1.Items.Item(j).SubItems(3).Text())
                        rawcmd.Parameters.AddWithValue("@p6", ListView1.Items.Item(j).SubItems(4).Text())
                        rawcmd.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(9).Text())
                        rawcmd.Parameters.AddWithValue("@p8", MeterOrFeet_save)
                        rawcmd.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(8).Text)
                        rawcmd.Parameters.AddWithValue("@p10", txtremarks.Text)
                        rawcmd.Parameters.AddWithValue("@p11", cmbdat.Text())
                        rawcmd.ExecuteNonQuery()
                        Dim query As String = "insert into purchase values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9, @p10,@p11,@p12,@p13,@p14,@p15,@p16)"
                        Dim cmd As New MySqlCommand(query, con)
                        cmd.Parameters.AddWithValue("@p1", txtorderno.Text())
                        cmd.Parameters.AddWithValue("@p2", cmbdat.Text())
                        cmd.Parameters.AddWithValue("@p3", txtchallan.Text())
                        cmd.Parameters.AddWithValue("@p4", ListView1.Items.Item(j).Text())
                        cmd.Parameters.AddWithValue("@p5", txtnameid.Text())
                        cmd.Parameters.AddWithValue("@p6", ListView1.Items(j).SubItems(1).Text())
                        cmd.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(2).Text())
                        cmd.Parameters.AddWithValue("@p8", ListView1.Items(j).SubItems(3).Text())
                        cmd.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(4).Text())
                        cmd.Parameters.AddWithValue("@p10", ListView1.Items.Item(j).SubItems(6).Text())
                        cmd.Parameters.AddWithValue("@p11", MeterOrFeet_save)
                        cmd.Parameters.AddWithValue("@p12", ListView1.Items.Item(j).SubItems(10).Text())
                        cmd.Parameters.AddWithValue("@p13", ListView1.Items(j).SubItems(9).Text())
                        cmd.Parameters.AddWithValue("@p14", ListView1.Items(j).SubItems(13).Text())
                        cmd.Parameters.AddWithValue("@p15", ListView1.Items(j).SubItems(11).Text())
                        cmd.Parameters.AddWithValue("@p16", ListView1.Items(j).SubItems(12).Text())
                        cmd.ExecuteNonQuery()
                        Dim CarQuery As String = "insert into carpetno values(@p1)"
                        Dim CarCmd As New MySqlCommand(CarQuery, con)
                        CarCmd.Parameters.AddWithValue("@p1", ListView1.Items.Item(j).Text)
                        CarCmd.ExecuteNonQuery()
                    End If
                    isRejected = True
                End If
                If isRejected = False Then
                    ' tempstock gets the same eleven values and the same '1' literal, in the same
                    ' order, as the rawstock insert above.
                    Dim rawquery As String = "insert into tempstock values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,'1',@p8,@p9,@p10,@p11,0)"
                    Dim rawcmd As New MySqlCommand(rawquery, con)
                    rawcmd.Parameters.AddWithValue("@p1", txtorderno.Text())
                    rawcmd.Parameters.AddWithValue("@p2", ListView1.Items(j).SubItems(0).Text())
                    rawcmd.Parameters.AddWithValue("@p3", ListView1.Items(j).SubItems(1).Text())
                    rawcmd.Parameters.AddWithValue("@p4", ListView1.Items(j).SubItems(2).Text)
                    rawcmd.Parameters.AddWithValue("@p5", ListView1.Items.Item(j).SubItems(3).Text())
                    rawcmd.Parameters.AddWithValue("@p6", ListView1.Items.Item(j).SubItems(4).Text())
                    rawcmd.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(9).Text())
                    rawcmd.Parameters.AddWithValue("@p8", MeterOrFeet_save)
                    rawcmd.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(8).Text)
                    rawcmd.Parameters.AddWithValue("@p10", txtremarks.Text)
                    rawcmd.Parameters.AddWithValue("@p11", cmbdat.Text())
                    rawcmd.ExecuteNonQuery()
                    Dim query As String = "insert into purchase values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16)"
                    Dim cmd As New MySqlCommand(query, con)
                    cmd.Parameters.AddWithValue("@p1", txtorderno.Text())
                    cmd.Parameters.AddWithValue("@p2", cmbdat.Text())
                    cmd.Parameters.AddWithValue("@p3", txtchallan.Text())
                    cmd.Parameters.AddWithValue("@p4", ListView1.Items.Item(j).Text())
                    cmd.Parameters.AddWithValue("@p5", txtnameid.Text())
                    cmd.Parameters.AddWithValue("@p6", ListView1.Items(j).SubItems(1).Text())
                    cmd.Parameters.AddWithValue("@p7", ListView1.Items(j).SubItems(2).Text())
                    cmd.Parameters.AddWithValue("@p8", ListView1.Items(j).SubItems(3).Text())
                    cmd.Parameters.AddWithValue("@p9", ListView1.Items(j).SubItems(4).Text())
                    cmd.Parameters.AddWithValue("@p10", ListView1.Items(j).SubItems(6).Text())
                    cmd.Parameters.AddWithValue("@p11", MeterOrFeet_save)
                    ' Unlike every other purchase insert in this class, @p12 here is the remarks
                    ' text rather than SubItems(10).
                    cmd.Parameters.AddWithValue("@p12", txtremarks.Text())
                    cmd.Parameters.AddWithValue("@p13", ListView1.Items(j).SubItems(9).Text())
                    cmd.Parameters.AddWithValue("@p14", ListView1.Items(j).SubItems(13).Text())
                    cmd.Parameters.AddWithValue("@p15", ListView1.Items(j).SubItems(11).Text())
                    cmd.Parameters.AddWithValue("@p16", ListView1.Items(j).SubItems(12).Text())
                    cmd.ExecuteNonQuery()
                    Dim CarQuery As String = "insert into carpetno values(@p1)"
                    Dim CarCmd As New MySqlCommand(CarQuery, con)
                    CarCmd.Parameters.AddWithValue("@p1", ListView1.Items.Item(j).Text)
                    CarCmd.ExecuteNonQuery()
                End If

            Next

            MsgBox("Record saved sucessfully", MsgBoxStyle.Information, "Saved")
            i = 0
            Panelprinttype.Visible = False
        Catch ex As Exception
            ' Shown for any exception in the loop, whatever its cause, not only a duplicate carpet
            ' number.
            MsgBox("Error while saving record or Carprt number is already exist ", MsgBoxStyle.Critical, "Error")
            txtcarpetno.Text = ""
        End Try

    End Function

    ''' <summary>
    ''' Adds each row's quality (1), design (2), size (3), color (4) and shape (9) values to the
    ''' quality, design, siz, color and shape tables. Each insert has its own Try with an empty
    ''' Catch, so a failing insert is ignored and the remaining inserts for that row and later rows
    ''' still run.
    ''' </summary>
    Function distinctQDSCS() As Boolean
        For j As Integer = 0 To ListView1.Items.Count - 1 Step 1
            Try
                Dim qQuery As String = "insert into quality values(@p1)"
                Dim qcmd As New MySqlCommand(qQuery, con)
                qcmd.Parameters.AddWithValue("@p1", ListView1.Items(j).SubItems(1).Text())
                qcmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                Dim dQuery As String = "insert into design values(@p1)"
                Dim dcmd As New MySqlCommand(dQuery, con)
                dcmd.Parameters.AddWithValue("@p1", ListView1.Items(j).SubItems(2).Text())
                dcmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                Dim zQuery As String = "insert into siz values(@p1)"
                Dim zcmd As New MySqlCommand(zQuery, con)
                zcmd.Parameters.AddWithValue("@p1", ListView1.Items(j).SubItems(3).Text())
                zcmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                Dim cQuery As String = "insert into color values(@p1)"
                Dim ccmd As New MySqlCommand(cQuery, con)
                ccmd.Parameters.AddWithValue("@p1", ListView1.Items(j).SubItems(4).Text())
                ccmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                Dim shQuery As String = "insert into shape values(@p1)"
                Dim shcmd As New MySqlCommand(shQuery, con)
                shcmd.Parameters.AddWithValue("@p1", ListView1.Items(j).SubItems(9).Text())
                shcmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try

        Next
    End Function

    ''' <summary>
    ''' Runs the confirmed save. All carpet numbers are inserted first, then the target chosen by
    ''' the radio buttons decides which save function runs, and finally the form is replaced by a
    ''' fresh instance.
    ''' </summary>
    Private Sub btnpanelSave_Click(sender As System.Object, e As System.EventArgs) Handles btnpanelSave.Click
        Dim j As Integer = 0
        Try
            ' If any carpetno insert throws, the handler exits here, before any stock or purchase
            ' rows are written, though numbers inserted earlier in this loop remain in the table.
            For j = 0 To ListView1.Items.Count - 1
                Dim CarQuery As String = "insert into carpetno values(@p1)"
                Dim CarCmd As New MySqlCommand(CarQuery, con)
                CarCmd.Parameters.AddWithValue("@p1", ListView1.Items.Item(j).Text)
                CarCmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox("Error while saving carpet No.")
            Exit Sub
        End Try
        ' If none of the three target radios is checked, no stock, purchase or lookup rows are
        ' written, but the form still reopens below.
        If RadioFinished.Checked Then
            ' Runs only after finished_save returns normally; an exception there skips the lookup
            ' inserts and the reload.
            finished_save()
            distinctQDSCS()
        ElseIf RadioRaw.Checked Then
            raw_save()
            distinctQDSCS()
        ElseIf RadioTemporary.Checked Then
            ' Temp_save catches its own exceptions, so distinctQDSCS runs even after a failed
            ' temporary save.
            Temp_save()
            distinctQDSCS()
        End If
        ' ShowDialog is modal, so the new form runs until it is dismissed before this instance is
        ' hidden and closed; f.Focus runs only after that dialog has returned.
        Dim f As New Purchasecarpet
        f.ShowDialog()
        Me.Hide()
        Me.Close()
        f.Focus()
    End Sub

    Private Sub btnsave_Click(sender As System.Object, e As System.EventArgs) Handles btnsavedata.Click
        ' Only reveals the confirmation panel; the actual save happens in btnpanelSave_Click, and
        ' the save functions hide the panel again once they reach their success message.
        Panelprinttype.Visible = True
    End Sub

    ''' <summary>
    ''' Scans ListView1 from the top and, on the first item whose text equals carNum, shows a
    ''' message and returns True; it returns False when nothing matches, including for an empty
    ''' list. Only the list is checked, not the database.
    ''' </summary>
    Function checkCarpetNo(ByVal carNum As String) As Boolean
        For i As Integer = 0 To ListView1.Items.Count - 1 Step 1
            If ListView1.Items.Item(i).Text = carNum Then
                MsgBox("Carpet No. '" & carNum & "' already exist in list.", MsgBoxStyle.Information, "Carpet No. Exist")
                Return True
            End If
        Next
        Return False
    End Function
End Class
