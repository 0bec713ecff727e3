' A sales-bill entry form working against MySQL through the shared connection
' TORVAVIK.components.con. load_lists fills the pick lists and proposes the next bill number.
' btnadd_Click prices a line with amount() and appends it with add_List. Button3_Click writes the
' lines to finiss plus one bildtl row, btnentry_Click reloads a saved bill, and btnbil_Click
' prints it through an Excel template. The ListView is the working copy of the bill, and its
' subitem positions are the contract shared by add_List, the save, the reload and the print, while
' q must track its row count. Readers share the one connection, which holds one open reader at a
' time, so each is closed before the next query runs.
Option Explicit On

Partial Public Class finishing_Details01
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Working copy of the bill: one row per line, in the 13-column layout add_List writes and the
    ''' save, reload and print read back by position.
    ''' </summary>
    Friend WithEvents listview1 As System.Windows.Forms.ListView
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox
    Friend WithEvents cmbqlty As System.Windows.Forms.ComboBox
    Friend WithEvents cmbodno As System.Windows.Forms.ComboBox
    Friend WithEvents cmbdsgn As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcno As System.Windows.Forms.ComboBox
    Friend WithEvents cmbrat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsize As System.Windows.Forms.ComboBox
    Friend WithEvents txtremrk As System.Windows.Forms.TextBox
    Friend WithEvents cmbratin As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents orddt As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnentry As System.Windows.Forms.Button
    ''' <summary>
    ''' Party name taken from buyer.bname; though named like a text box it is a ComboBox, and its
    ''' text is saved into finiss's third column.
    ''' </summary>
    Friend WithEvents txtid As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtbinding As System.Windows.Forms.TextBox
    Friend WithEvents txtknoting As System.Windows.Forms.TextBox
    Friend WithEvents txtstreching As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbinvc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbclr As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents btnbil As System.Windows.Forms.Button
    Friend WithEvents cmbqlt2 As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtdisc As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtdisamt As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' GST% for the line; it does not change txtamt and is applied only when the bill is printed.
    ''' </summary>
    Friend WithEvents cmbgst As System.Windows.Forms.ComboBox
    Friend WithEvents txtamt As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmborder As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chdt As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtcocod As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmbstt As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtrent As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtbilto As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label

   ''' <summary>
   ''' Index of the row add_List writes next; it must equal listview1.Items.Count, so every place
   ''' that clears or refills the list also resets or recounts it.
   ''' </summary>
   Dim q As Integer
   Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

   End Sub
   Private Sub cmbqlty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbqlty.KeyDown
      If e.KeyCode = Keys.Enter Then
         cmbdsgn.Focus()
      End If
   End Sub

   ''' <summary>
   ''' In Sale Item mode this only moves focus to cmbqlt2. Otherwise it looks up cmbcno's bale
   ''' number in finishedstock and copies quality, design, size and colour into the form. The rate
   ''' comes from the remarks column when RadioButton1 is checked, else from tno. When several rows
   ''' match, the last one read wins, and osno is selected but not used.
   ''' </summary>
   Function lodcno()
      If RadioButton5.Checked Then

         cmbqlt2.Focus()

      Else
         Dim c As String = "select quality,design,siz,color,remarks,tno,osno from finishedstock where baleno=@baleno"
         Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(c, TORVAVIK.components.con)
         cmd1.Parameters.AddWithValue("@baleno", cmbcno.Text)
         Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader = cmd1.ExecuteReader
         While rdr1.Read
            ' Any exception while copying a row, such as a null value that cannot become text,
            ' ends the loop and keeps the fields already set; the reader is still closed below.
            Try

               cmbqlty.Text = rdr1.GetValue(0)
               cmbdsgn.Text = rdr1.GetValue(1)
               cmbsize.Text = rdr1.GetValue(2)
               cmbclr.Text = rdr1.GetValue(3)
               If RadioButton1.Checked Then
                  cmbrat.Text = rdr1.GetValue(4)
               Else
                  cmbrat.Text = rdr1.GetValue(5)
               End If
            Catch ex As Exception
               Exit While
            End Try
         End While
         rdr1.Close()

      End If
   End Function

   ''' <summary>
   ''' The first column holds cmbqlt2 in RadioButton5 mode, else cmbqlty. Columns 3 and 8 hold the
   ''' discount amount and the GST%, which the save writes to finiss.
   ''' </summary>
   Function add_List() As Boolean

      If RadioButton5.Checked Then
         listview1.Items.Add(cmbqlt2.Text)
      Else
         listview1.Items.Add(cmbqlty.Text)
      End If

      ' Items(q) is the row just added only while q equals the count before the Add; a stale q
      ' writes these subitems onto another row or throws.
      listview1.Items(q).SubItems.Add(cmbdsgn.Text)
      listview1.Items(q).SubItems.Add(txtdisamt.Text)
      listview1.Items(q).SubItems.Add(cmbsize.Text)
      listview1.Items(q).SubItems.Add(txtqnty.Text)
      listview1.Items(q).SubItems.Add(cmbodno.Text)
      listview1.Items(q).SubItems.Add(txtremrk.Text)
      listview1.Items(q).SubItems.Add(cmbgst.Text)
      listview1.Items(q).SubItems.Add(cmbrat.Text)
      listview1.Items(q).SubItems.Add(cmbratin.Text)
      listview1.Items(q).SubItems.Add(cmbcno.Text)
      listview1.Items(q).SubItems.Add(cmbclr.Text)
      listview1.Items(q).SubItems.Add(txtamt.Text)
      q = q + 1

      ' cmbodno, cmbgst, cmbratin and cmbcno are not cleared, so they carry over to the next line.
      ' Clearing txtdisamt fires its TextChanged handler, which rewrites txtamt as 0.00 after the
      ' blank written just above.
      txtremrk.Text = ""
      cmbqlty.Text = ""
      cmbqlt2.Text = ""
      cmbdsgn.Text = ""
      cmbclr.Text = ""
      txtqnty.Text = ""
      txtdisc.Text = ""
      txtamt.Text = ""
      txtdisamt.Text = ""
      cmbsize.Text = ""
      cmbrat.Text = ""
      If RadioButton5.Checked Then
         txtqnty.Text = ""
      End If

   End Function

   ''' <summary>
   ''' A line needs an item and a quantity; its amount is worked out first.
   ''' </summary>
   Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
      ' Either item box counts, since Sale Item mode uses cmbqlt2. Val turns blank or non-numeric
      ' text into 0, so such a quantity is refused. amount() runs first so the line stores the
      ' current discount and amount.
      If (cmbqlty.Text = "" And cmbqlt2.Text = "") Or Val(txtqnty.Text) <= 0 Then
         MsgBox("Please fill Item and Quantity", MsgBoxStyle.Exclamation, "Blank fields")
         Exit Sub
      End If
      amount()
      add_List()
   End Sub

   Private Sub finishing_Details01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' The designer leaves blank sample rows in the list; q counts the bill's lines.
      listview1.Items.Clear()
      q = 0
      btnadd.Visible = True
      load_lists()
   End Sub

   ''' <summary>
   ''' Fills the party, item, bill and order lists and puts the next bill number in txtchallan.
   ''' </summary>
   Function load_lists() As Boolean
      ' boxes and sqls are parallel arrays walked by the same index; a new list needs an entry in
      ' both and a new loop bound.
      Dim boxes() As ComboBox = {txtid, cmbqlty, cmbqlt2, cmbinvc, cmborder}
      Dim sqls() As String = {"select distinct(bname) from buyer", "select distinct(quality) from quality", "select distinct(qulty) from finiss", "select distinct(gpno) from finiss order by gpno+0", "select distinct(osno) from ordersheet"}
      For k As Integer = 0 To 4
         boxes(k).Items.Clear()
         Dim rd As MySql.Data.MySqlClient.MySqlDataReader = New MySql.Data.MySqlClient.MySqlCommand(sqls(k), TORVAVIK.components.con).ExecuteReader
         Try
            While rd.Read
               ' Concatenating with an empty string turns a null value into empty text instead of
               ' an error.
               boxes(k).Items.Add("" & rd.GetValue(0))
            End While
         Finally
            rd.Close()
         End Try
      Next
      ' gpno+0 makes MySQL compare bill numbers as numbers. With bills 9 and 10 the max is 10 and
      ' txtchallan gets 11, where a text max would give 9. On an empty table max is null, Val
      ' gives 0 and the first bill is 1.
      txtchallan.Text = Val("" & New MySql.Data.MySqlClient.MySqlCommand("select max(gpno+0) from finiss", TORVAVIK.components.con).ExecuteScalar()) + 1
   End Function

   ''' <summary>
   ''' Discount amount = quantity x rate x disc% / 100; the line amount is quantity x rate less it.
   ''' </summary>
   Function amount() As Boolean
      ' Example: quantity 10, rate 50 and disc 5 give a discount of 10*50*5/100 = 25.00 and an
      ' amount of 500 - 25 = 475.00. Setting txtdisamt fires txtdisamt_TextChanged, which computes
      ' txtamt the same way, and the next line writes it again. The amount uses the discount as
      ' already rounded to two places.
      txtdisamt.Text = Format(Val(txtqnty.Text) * Val(cmbrat.Text) * Val(txtdisc.Text) / 100, "0.00")
      txtamt.Text = Format(Val(txtqnty.Text) * Val(cmbrat.Text) - Val(txtdisamt.Text), "0.00")
   End Function
   ''' <summary>
   ''' Recomputes on each change to the discount % and when that box loses focus; a GST change also
   ''' reruns it, though GST is not in the formula.
   ''' </summary>
   Private Sub txtdisc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdisc.TextChanged, txtdisc.LostFocus, cmbgst.SelectedIndexChanged
      amount()
   End Sub
   ''' <summary>
   ''' Lets the discount be typed as an amount, with txtamt following it; any later change to
   ''' txtdisc overwrites the typed amount.
   ''' </summary>
   Private Sub txtdisamt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdisamt.TextChanged
      txtamt.Text = Format(Val(txtqnty.Text) * Val(cmbrat.Text) - Val(txtdisamt.Text), "0.00")
   End Sub

   ''' <summary>
   ''' Saves the bill: one finiss row a line (the sale register the payment and bill reports read
   ''' by position) and the bill's state and freight in bildtl.
   ''' </summary>
   Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
      ' A bill needs a number, a party and at least one line.
      If txtchallan.Text = "" Or txtid.Text = "" Or listview1.Items.Count = 0 Then
         MsgBox("There are blank some fields", MsgBoxStyle.Exclamation, "Blank fields")
         Exit Sub
      End If
      ' Refuses a bill number that already has rows in finiss, so a second save, or a save of a
      ' reloaded bill under its own number, writes nothing.
      Dim ck As New MySql.Data.MySqlClient.MySqlCommand("select count(*) from finiss where gpno=@gpno", TORVAVIK.components.con)
      ck.Parameters.AddWithValue("@gpno", txtchallan.Text)
      If ck.ExecuteScalar() > 0 Then
         MsgBox("This Bill No already saved", MsgBoxStyle.Exclamation, "Duplicate")
         Exit Sub
      End If
      Try
         For Each it As ListViewItem In listview1.Items
            ' dat, gpno, id, osno, GST%, item, pack type, batch, lot, quantity, rate, rate in, GST%,
            ' amount, remark, discount amount, HSN.
            Dim v() As String = {cmbdate.Text, txtchallan.Text, txtid.Text, cmborder.Text, it.SubItems(7).Text, it.Text, it.SubItems(1).Text, it.SubItems(11).Text, it.SubItems(3).Text, it.SubItems(4).Text, it.SubItems(8).Text, it.SubItems(9).Text, it.SubItems(7).Text, it.SubItems(12).Text, it.SubItems(6).Text, it.SubItems(2).Text, it.SubItems(10).Text}
            ' The insert has no column list, so the 17 values must follow finiss's own column
            ' order; v(4) and v(12) both hold the GST%, and cmbodno (subitem 5) is not written.
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("insert into finiss values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16)", TORVAVIK.components.con)
            For k As Integer = 0 To 16
               cmd.Parameters.AddWithValue("@p" & k, v(k))
            Next
            cmd.ExecuteNonQuery()
         Next
         ' One bildtl row per bill keeps the state and freight that btnentry_Click joins back in.
         Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand("insert into bildtl values(@bilno,@stat,@rent)", TORVAVIK.components.con)
         cmd2.Parameters.AddWithValue("@bilno", txtchallan.Text)
         cmd2.Parameters.AddWithValue("@stat", cmbstt.Text)
         cmd2.Parameters.AddWithValue("@rent", txtrent.Text)
         cmd2.ExecuteNonQuery()
         MsgBox("Data Save sucessfully", MsgBoxStyle.Information, "Data Saved")
         ' Reset for the next bill; load_lists adds the new number to cmbinvc and moves txtchallan
         ' on to the next one.
         listview1.Items.Clear()
         q = 0
         load_lists()
      Catch ex As Exception
         MsgBox("Error while insert data", MsgBoxStyle.Critical, "Error")
      End Try
   End Sub

   ''' <summary>
   ''' Loads the saved bill chosen in cmbinvc back into the form.
   ''' </summary>
   Private Sub btnentry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnentry.Click, cmbinvc.SelectedIndexChanged
      ' Also runs when a bill is picked in cmbinvc. The list is rebuilt from finiss, so unsaved
      ' lines on screen are dropped.
      If cmbinvc.Text = "" Then Exit Sub
      listview1.Items.Clear()
      q = 0
      ' finiss has 17 columns (0-16), so the joined stat and rent are read at 17 and 18; with no
      ' bildtl row they are null and come back as empty text.
      Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("select f.*, b.stat, b.rent from finiss f left join bildtl b on b.bilno=f.gpno where f.gpno=@gpno", TORVAVIK.components.con)
      cmd.Parameters.AddWithValue("@gpno", cmbinvc.Text)
      Dim rd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
      Try
         While rd.Read
            ' Header fields are the same on every row of one bill and are simply rewritten per
            ' row.
            txtchallan.Text = "" & rd.GetValue(1)
            txtid.Text = "" & rd.GetValue(2)
            cmborder.Text = "" & rd.GetValue(3)
            cmbstt.Text = "" & rd.GetValue(17)
            txtrent.Text = "" & rd.GetValue(18)
            Dim it As ListViewItem = listview1.Items.Add("" & rd.GetValue(5))
            ' Maps finiss columns back to subitems 1-12 in add_List's order, reversing the save's
            ' v array; subitem 5 gets the order number from column 3, since cmbodno was not saved.
            For Each c As Integer In New Integer() {6, 15, 8, 9, 3, 14, 4, 10, 11, 16, 7, 13}
               it.SubItems.Add("" & rd.GetValue(c))
            Next
            ' Keeps q equal to the row count so add_List can append to a reloaded bill.
            q = q + 1
         End While
      Finally
         rd.Close()
      End Try
   End Sub

   ''' <summary>
   ''' Prints the bill to Excel: its lines, then the amount, the GST on each line, the freight and
   ''' the total.
   ''' </summary>
   Private Sub btnbil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbil.Click
      If listview1.Items.Count = 0 Then
         MsgBox("There are no data in list for print", MsgBoxStyle.Information, "Blank List")
         Exit Sub
      End If
      Try
         Dim xlApp As New Microsoft.Office.Interop.Excel.Application
         ' The template is opened from the program folder and the filled copy is saved under a new
         ' name below, so the template file itself is left as it was.
         Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Fin_bill.xls")
         Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = xlWorkBook.Worksheets("sheet1")
         xlApp.Visible = True
         xlSheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
         xlSheet.Cells(3, 1) = "Bill No " & txtcocod.Text & txtchallan.Text & "  Date " & cmbdate.Text
         xlSheet.Cells(4, 1) = "Party " & txtid.Text & ", " & txtaddrs.Text & "  Bill To " & txtbilto.Text & "  State " & cmbstt.Text
         Dim amt, gst As Double
         ' Lines start at row 7; r ends on the first row after them.
         Dim r As Integer = 7
         For Each it As ListViewItem In listview1.Items
            ' Printed columns: item, HSN (subitem 10), quantity, rate, discount amount, GST% and
            ' amount.
            Dim v() As String = {it.Text, it.SubItems(10).Text, it.SubItems(4).Text, it.SubItems(8).Text, it.SubItems(2).Text, it.SubItems(7).Text, it.SubItems(12).Text}
            For c As Integer = 0 To 6
               xlSheet.Cells(r, c + 1) = v(c)
            Next
            amt += Val(it.SubItems(12).Text)
            ' GST is taken per line on the amount after discount: an amount of 475 at 12% adds 57.
            gst += Val(it.SubItems(12).Text) * Val(it.SubItems(7).Text) / 100
            r += 1
         Next
         ' Labels and values alternate: tot(2k) goes to column 6 and tot(2k+1) to column 7 of row
         ' r+1+k, leaving one blank row. Two lines end at row 8, so r is 9 and the totals fill
         ' rows 10-13. An amount of 475, GST of 57 and freight of 100 give a total of 632.
         Dim tot() As Object = {"Amount", amt, "GST", gst, "Freight", Val(txtrent.Text), "Total", amt + gst + Val(txtrent.Text)}
         For k As Integer = 0 To 3
            xlSheet.Cells(r + 1 + k, 6) = tot(2 * k)
            xlSheet.Cells(r + 1 + k, 7) = Format(tot(2 * k + 1), "0.00")
         Next
         ' The bill number plus the current time gives each print its own file.
         xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Sale_bill_" & txtchallan.Text & "_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
      Catch ex As Exception
         ' Any exception while starting Excel, filling the sheet or saving ends up in this one
         ' message.
         MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
      End Try
   End Sub

   Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
      Dim cm As New Construction_Master
      ' ShowDialog blocks until that form is closed, so the lists are read again only afterwards.
      cm.ShowDialog()
      load_lists()
   End Sub
   Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
      Dim py As New Payments2
      py.ShowDialog()
   End Sub
   Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
      ' Re-reads all pick lists and the next bill number without touching the lines already
      ' entered.
      load_lists()
   End Sub
   Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
      Me.Close()
   End Sub

   ''' <summary>
   ''' Sale Item: the item is typed into cmbqlt2 instead of chosen in cmbqlty.
   ''' </summary>
   Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
      ' Only one item box is visible at a time; lodcno and add_List check RadioButton5 to know
      ' which one holds the item.
      cmbqlt2.Visible = RadioButton5.Checked
      cmbqlty.Visible = Not RadioButton5.Checked
   End Sub

   ''' <summary>
   ''' Takes the rate and HSN code of the item's last sale.
   ''' </summary>
   Private Sub cmbqlt2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbqlt2.SelectedIndexChanged, cmbqlt2.LostFocus
      ' Trimming and upper-casing here makes the item saved from this box match the qulty values
      ' this query and load_lists read back.
      cmbqlt2.Text = Trim(cmbqlt2.Text).ToUpper
      Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("select rate, c16 from finiss where qulty=@q", TORVAVIK.components.con)
      cmd.Parameters.AddWithValue("@q", cmbqlt2.Text)
      Dim rd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
      Try
         ' When the item has several earlier lines, the last row read sets the rate and HSN; when
         ' it has none, both boxes keep their text.
         While rd.Read
            cmbrat.Text = "" & rd.GetValue(0)
            cmbcno.Text = "" & rd.GetValue(1)
         End While
      Finally
         rd.Close()
      End Try
   End Sub

   ''' <summary>
   ''' Fills the address and bill-to from the party's buyer record.
   ''' </summary>
   Private Sub txtid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtid.SelectedIndexChanged
      Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("select street, city, bname from buyer where bname=@n", TORVAVIK.components.con)
      cmd.Parameters.AddWithValue("@n", txtid.Text)
      Dim rd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
      Try
         ' Only the first buyer with this name is used; a null street or city shows as empty text
         ' around the comma.
         If rd.Read Then
            txtaddrs.Text = rd.GetValue(0) & ", " & rd.GetValue(1)
            txtbilto.Text = "" & rd.GetValue(2)
         End If
      Finally
         rd.Close()
      End Try
   End Sub

   ''' <summary>
   ''' Fills the order date and the party from the order sheet and its buyer.
   ''' </summary>
   Private Sub cmborder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmborder.SelectedIndexChanged
      Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("select o.dat, b.bname from ordersheet o left join buyer b on b.bcode=o.buyercode where o.osno=@osno", TORVAVIK.components.con)
      cmd.Parameters.AddWithValue("@osno", cmborder.Text)
      Dim rd As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
      Dim d As Date
      Dim party As String = ""
      Try
         If rd.Read Then
            ' Only d/M/yyyy or d-M-yyyy text is accepted; any other text leaves orddt as it was.
            If Date.TryParseExact("" & rd.GetValue(0), {"d/M/yyyy", "d-M-yyyy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then orddt.Value = d
            party = "" & rd.GetValue(1)
         End If
      Finally
         rd.Close()
      End Try
      ' The party is set only after the reader closes, because setting txtid.Text can run txtid's
      ' handler, which opens its own reader on the same connection.
      If party <> "" Then txtid.Text = party
   End Sub

   Private Sub cmbinvc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbinvc.KeyPress, txtrent.KeyPress
      ' Blocks letters only; digits, punctuation and control keys such as Backspace still get
      ' through.
      If Char.IsLetter(e.KeyChar) Then
         e.Handled = True
      End If
   End Sub
   Private Sub cmbclr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbclr.KeyPress
      ' Upper-cases each typed character, so colours are entered in capitals.
      e.KeyChar = Char.ToUpper(e.KeyChar)
   End Sub

   ' Enter moves on along the form's tab order.
   Private Sub cmbstt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbstt.KeyDown
      If e.KeyCode = Keys.Enter Then txtchallan.Focus()
   End Sub
   Private Sub cmbinvc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbinvc.KeyDown
      If e.KeyCode = Keys.Enter Then cmbodno.Focus()
   End Sub
   Private Sub cmborder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmborder.KeyDown
      If e.KeyCode = Keys.Enter Then orddt.Focus()
   End Sub
   Private Sub orddt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles orddt.KeyDown
      If e.KeyCode = Keys.Enter Then txtid.Focus()
   End Sub
   Private Sub txtid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtid.KeyDown
      If e.KeyCode = Keys.Enter Then txtaddrs.Focus()
   End Sub
   Private Sub txtbilto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbilto.KeyDown
      If e.KeyCode = Keys.Enter Then cmbcno.Focus()
   End Sub
   Private Sub cmbqlt2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbqlt2.KeyDown
      If e.KeyCode = Keys.Enter Then cmbdsgn.Focus()
   End Sub
   Private Sub cmbclr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbclr.KeyDown
      If e.KeyCode = Keys.Enter Then txtremrk.Focus()
   End Sub
   Private Sub txtdisc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdisc.KeyDown
      If e.KeyCode = Keys.Enter Then cmbrat.Focus()
   End Sub
   Private Sub cmbgst_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbgst.KeyDown
      If e.KeyCode = Keys.Enter Then txtdisamt.Focus()
   End Sub
   Private Sub txtamt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtamt.KeyDown
      If e.KeyCode = Keys.Enter Then txtrent.Focus()
   End Sub
   Private Sub txtrent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrent.KeyDown
      ' Enter on the freight box moves to the save button, where a further Enter clicks it.
      If e.KeyCode = Keys.Enter Then Button3.Focus()
   End Sub

   ''' <summary>
   ''' Runs nothing, so the events listed here have no effect through it.
   ''' </summary>
   Private Sub cmbclr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbclr.SelectedIndexChanged, orddt.ValueChanged, txtbilto.TextChanged, txtamt.TextChanged, txtrent.TextChanged

   End Sub
End Class
