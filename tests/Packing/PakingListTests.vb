Imports System.IO
Imports System.Reflection

Namespace Packing
    ''' <summary>
    ''' Drives the packing list, shipping detail and packing-general edit forms as a user would, by
    ''' setting controls, clicking buttons and calling private handlers. It then checks the form's
    ''' controls, the message last shown and the rows left in the database. Every code a test
    ''' inserts carries the suffix from Key(), so the test can find its own rows among those other
    ''' tests leave behind.
    ''' </summary>
    Public Class PakingListTests
        Inherits ProgramTest


        ''' <summary>
        ''' Puts one carpet into finished stock with instock 1, so the forms list it as available.
        ''' The fixed design, size, colour and shape match the detail row that Saved writes. Quality
        ''' defaults to Q1 unless a test needs a quality of its own to filter on. Saving a packing
        ''' list that takes this carpet is expected to turn instock to 0.
        ''' </summary>
        Friend Shared Sub Stock(osno As String, baleno As String, Optional quality As String = "Q1")
            ' The columns are named here, so any other column of finishedstock takes its default.
            Db.Exec("insert into finishedstock (osno,baleno,quality,design,siz,color,shape,instock,len,tno) values (@p0,@p1,@p2,'D1','5.0X8.0','Red','Rect',1,'F','T1')", osno, baleno, quality)
        End Sub

        ' A saved packing list as the program writes it: general, info and one detail row.
        Friend Shared Sub Saved(pl As String, buyer As String, carpet As String)
            ' These three inserts fill every column by position, so they follow the tables' column
            ' order and break if a column is added or moved. The invoice and order sheet numbers
            ' are derived from pl, which is why a reopened list shows "IN" & pl as its invoice
            ' number.
            Db.Exec("insert into packinggeneral values (@p0,@p1,@p2,'14-12-2026','01-12-2026','F','FOB','EURO','No','1')", pl, "IN" & pl, "OS" & pl)
            ' The buyer code sits in the second column. ReopensAListThatHasNoPackingInfo deletes
            ' this row to show that the detail rows still load without it.
            Db.Exec("insert into packinginfo values (@p0,@p1,'Exp','-','Cons','-','-','-','-','-','-','-','-','-','-','-','M1','-','-')", pl, buyer)
            ' The carpet number is the sixth value, which the form shows as SubItems(5), and the
            ' order sheet number is written twice. The weight layout expects this row's '20' on
            ' its sheet, and StopsTheWeightListOnABlankWeight adds a copy of the row with that
            ' value left blank.
            Db.Exec("insert into packingdetail values ('1','Q1','D1','Red','5.0X8.0',@p1,'F','1','Rect',@p2,'20','18','10',@p2,@p0,'T1')", pl, carpet, "OS" & pl)
        End Sub


        ' Opens the list of saved packing lists and double-clicks packing list pl, as a user reopens it.
        Private Shared Function OpenSaved(pl As String) As PakingList
            ' A saved list is loaded from the double-click handler. So the helper lists the saved
            ' lists with Button11, marks the wanted row as selected and then calls the handler
            ' itself.
            Dim f = Open(Of PakingList)()
            f.TabControl1.SelectedTab = f.TabPage3
            f.Button11.PerformClick()
            ' First throws if pl was not listed, so a missing saved list fails here rather than at
            ' a later assertion.
            f.LoadPacking.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = pl).Selected = True
            ' The handler is private, so it is found by name through reflection. If it is renamed,
            ' GetMethod returns Nothing and this call fails with a null reference. Nothing is
            ' passed for its event arguments.
            Call GetType(PakingList).GetMethod("LoadPacking_MouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.LoadPacking, Nothing})
            ' The handler hands the loading to BackgroundWorker1. Pumping messages until the
            ' worker is idle lets its completion run on the UI thread. Returning at once would let
            ' callers read half-filled fields.
            While f.BackgroundWorker1.IsBusy
                Application.DoEvents()
            End While
            Return f
        End Function

        ' Picks order osno's stock on the details tab and adds carpet baleno to the list.
        Private Shared Sub AddCarpet(f As PakingList, osno As String, baleno As String)
            ' The details tab is selected first, as a user would before picking stock.
            f.TabControl1.SelectedTab = f.TabPage3
            ' Choosing stock by order lets osno be picked in cmbSelectedOrderNo. Picking through
            ' SelectedItem needs osno and baleno to be entries of their lists, which an earlier
            ' call to Stock makes them.
            f.rbnSelectedOrderNo.Checked = True
            f.cmbSelectedOrderNo.SelectedItem = osno
            f.txtcarpetno.SelectedItem = baleno
            ' A bale number and a rate are filled in because the add refuses a carpet with empty
            ' fields, as RefusesToAddACarpetWithEmptyFieldsOrNotInStock shows.
            f.txtBaleNo.Text = "1"
            f.txtRate.Text = "10"
            f.Button8.PerformClick()
        End Sub

        ''' <summary>
        ''' Saves a buyer's shipping fields as a template, then checks that a fresh form fills them
        ''' back in when that buyer is chosen.
        ''' </summary>
        <Fact>
        Public Sub SavesAndRecallsABuyersShippingTemplate()
            Dim k = Key()
            ' The buyer row puts the code into cmbBuyerCode's list, which the reopened form needs
            ' for SelectedItem to pick it.
            Db.Exec("insert into buyer (bcode) values (@p0)", "B" & k)
            Dim f = Open(Of PakingList)()
            f.TabControl1.SelectedTab = f.TabPage2
            f.cmbBuyerCode.Text = "B" & k
            f.txtExporter.Text = "Exporter " & k
            f.txtTermOfPayment.Text = "CAD"
            Dialogs.Answer("OK")
            f.btnSaveBuyerInfo.PerformClick()
            Assert.Equal("Successfully Saved", Dialogs.Last())
            ' After a save the form empties the template fields, so the values recalled below can
            ' only come from the database.
            Assert.Equal("", f.txtExporter.Text)
            f.Close()
            ' A new form instance is opened, so nothing is carried over from the first one.
            f = Open(Of PakingList)()
            f.TabControl1.SelectedTab = f.TabPage2
            f.cmbBuyerCode.SelectedItem = "B" & k
            Assert.Equal("Exporter " & k, f.txtExporter.Text)
            Assert.Equal("CAD", f.txtTermOfPayment.Text)
            f.Close()
        End Sub

        ''' <summary>
        ''' ShippingDetail keeps one template per buyer code. A second save of the same code is
        ''' refused with a message and leaves a single row in buyertemplates.
        ''' </summary>
        <Fact>
        Public Sub ShippingDetailOfABuyerSavesATemplateOnceOnly()
            Dim k = Key()
            Dim f = Open(Of ShipingDetail)()
            f.cmbBuyerCode.Text = "B" & k
            f.txtConsignee.Text = "Cons " & k
            Dialogs.Answer("OK")
            f.btnSaveBuyerInfo.PerformClick()
            Assert.Equal("Cons " & k, Db.Scalar("select consignee from buyertemplates where buyercode=@p0", "B" & k))
            ' The code is set again so the second click sends the same code, whatever the first
            ' save left in the box.
            f.cmbBuyerCode.Text = "B" & k
            f.btnSaveBuyerInfo.PerformClick()
            Assert.Equal("Please choose other Buyer code", Dialogs.Last())
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from buyertemplates where buyercode=@p0", "B" & k)))
            f.Close()
        End Sub

        ''' <summary>
        ''' Follows the whole path of a new list. A carpet is picked from stock by order and the
        ''' header fields are filled. Button4 moves on to the buyer tab and Button16 saves. The
        ''' general, info and detail rows are written, and the carpet leaves stock.
        ''' </summary>
        <Fact>
        Public Sub SavesAPackingListOfCarpetsPickedFromStockByOrder()
            Dim k = Key()
            Stock("OS" & k, "C" & k)
            Dim f = Open(Of PakingList)()
            AddCarpet(f, "OS" & k, "C" & k)
            Assert.Equal(1, f.PackingList.Items.Count)
            f.txtPackingListno.Text = "PL" & k
            f.txtInvoiceNo.Text = "IN" & k
            f.cmbOrderSheetNo.Text = "OS" & k
            ' On a list not yet saved, Button4 only moves to the buyer tab. On a reopened list the
            ' same button saves an update.
            f.Button4.PerformClick()
            Assert.Same(f.TabPage2, f.TabControl1.SelectedTab)
            f.cmbBuyerCode.Text = "B" & k
            f.txtMarksNo.Text = "M" & k
            ' Yes confirms the save and OK closes the success message.
            Dialogs.Answer("Yes", "OK")
            f.Button16.PerformClick()
            Assert.Equal("Successfully Saved", Dialogs.Last())
            Assert.Equal("IN" & k, Db.Scalar("select invoiceno from packinggeneral where packinglistno=@p0", "PL" & k))
            Assert.Equal("B" & k, Db.Scalar("select buyercode from packinginfo where packinglistno=@p0", "PL" & k))
            Assert.Equal("Q1", Db.Scalar("select quality from packingdetail where packinglistno=@p0 and carpetno=@p1", "PL" & k, "C" & k))
            ' instock falls from the 1 written by Stock to 0 once the carpet is saved in a list.
            Assert.Equal(0, CInt(Db.Scalar("select instock from finishedstock where baleno=@p0", "C" & k)))
            f.Close()
        End Sub

        ''' <summary>
        ''' Packs several carpets at once from stock filtered by a quality. The form takes a
        ''' starting number, a count and a number per group, and writes one list row per carpet.
        ''' </summary>
        <Fact>
        Public Sub PacksRollsByQuantityFromTheFilteredStock()
            Dim k = Key()
            For i = 1 To 3
                ' A quality of this test's own keeps the filter to exactly these three carpets.
                Stock("OS" & k, "C" & i & k, "Q" & k)
            Next
            Dim f = Open(Of PakingList)()
            f.TabControl1.SelectedTab = f.TabPage3
            f.RadioButton7.Checked = True
            Assert.True(f.ComboBox4.Visible)
            f.ComboBox4.Text = "Q" & k
            ' Focus goes into ComboBox4 and out again, as it would when a user types the quality
            ' and moves on.
            f.ComboBox4.Focus()
            f.ComboBox1.Focus()
            ' The Enter handler is private and is called by reflection with ComboBox1 as the
            ' sender, in the same way the later tests drive it.
            Call GetType(PakingList).GetMethod("ComboBox4_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.ComboBox1, New KeyEventArgs(Keys.Enter)})
            Assert.Equal(3, f.stocks.Items.Count)
            ' The run starts from the first listed carpet.
            f.txtcarpetno.Text = f.stocks.Items(0).Text
            f.txtBaleNo.Text = "5"
            f.TextBox1.Text = "3"
            f.TextBox2.Text = "2"
            f.Button8.PerformClick()
            Assert.Equal(3, f.PackingList.Items.Count)
            ' Traced: with start 5, count 3 and 2 per number, the first columns read 5, 5, 6. The
            ' third carpet moves to the next number once two carpets share 5.
            Assert.Equal({"5", "5", "6"}, f.PackingList.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).ToArray())
            f.Close()
        End Sub

        ''' <summary>
        ''' A saved list reopened through OpenSaved shows its stored row. Adding a carpet and
        ''' pressing Button4 then updates the list instead of saving a new one. The list ends with
        ''' two detail rows and the new carpet out of stock.
        ''' </summary>
        <Fact>
        Public Sub ReopensASavedListAndSavesTheAddedCarpet()
            Dim k = Key()
            Saved("PL" & k, "B" & k, "A" & k)
            Stock("OS" & k, "C" & k)
            Dim f = OpenSaved("PL" & k)
            ' Saved derives the invoice number from the list number, so "IN" & "PL" & k is
            ' expected.
            Assert.Equal("IN" & "PL" & k, f.txtInvoiceNo.Text)
            Assert.Equal(1, f.PackingList.Items.Count)
            AddCarpet(f, "OS" & k, "C" & k)
            Dialogs.Answer("Yes", "OK")
            f.Button4.PerformClick()
            Assert.Equal("Successfully Updated", Dialogs.Last())
            Assert.Equal(2L, CLng(Db.Scalar("select count(*) from packingdetail where packinglistno=@p0", "PL" & k)))
            Assert.Equal(0, CInt(Db.Scalar("select instock from finishedstock where baleno=@p0", "C" & k)))
            f.Close()
        End Sub

        ''' <summary>
        ''' Prints a saved list in each layout radio button of Panel14 and checks the sheet for text
        ''' from Saved. C# is its carpet number, Q1 its quality, PL# its list number and 20 its
        ''' weight, with # replaced by the key. RadioButton6 writes a file under a prefix of its
        ''' own.
        ''' </summary>
        <Theory>
        <InlineData("RadioButton1", "packing_", "C#")>
        <InlineData("RadioButton3", "packing_", "Q1")>
        <InlineData("RadioButton4", "packing_", "PL#")>
        <InlineData("RadioButton5", "packing_", "C#")>
        <InlineData("RadioButton6", "packing_wt_", "20")>
        Public Sub PrintsTheListToExcelInEachLayout(layout As String, file As String, expected As String)
            Dim k = Key()
            Saved("PL" & k, "B" & k, "C" & k)
            Dim f = OpenSaved("PL" & k)
            ' Button5 shows the layout panel, which must be visible before a layout can be chosen.
            f.Button5.PerformClick()
            Assert.True(f.Panel14.Visible)
            ' Find searches nested controls as well. A layout name that is not on the panel makes
            ' the (0) index throw.
            CType(f.Panel14.Controls.Find(layout, True)(0), RadioButton).Checked = True
            f.Button14.PerformClick()
            Assert.Contains(expected.Replace("#", k), Report(file))
            f.Close()
        End Sub

        ''' <summary>
        ''' The stock source radio buttons switch the list between finished and raw stock. Without
        ''' stock the list is empty, and a carpet can still be added from typed fields.
        ''' </summary>
        <Fact>
        Public Sub ListsFinishedOrRawStockAndPacksACarpetWithoutStock()
            Dim k = Key()
            Stock("OS" & k, "C" & k, "Q" & k)
            Db.Exec("insert into rawstock (osno,baleno,quality,design,siz,color,shape,instock,len,tno) values (@p0,@p1,'Q1','D1','5.0X8.0','Red','Rect',1,'F','T1')", "OS" & k, "R" & k)
            Dim f = Open(Of PakingList)()
            f.TabControl1.SelectedTab = f.TabPage3
            f.rdFinishedStock.Checked = True
            ' This is a function, so each call reads the list as it stands after the latest radio
            ' change.
            Dim listed = Function() f.stocks.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).ToList()
            ' Other tests' stock is listed too: this test's two carpets are looked for among it.
            Assert.Contains("C" & k, listed())
            Assert.DoesNotContain("R" & k, listed())
            f.rbnRawStock.Checked = True
            Assert.Contains("R" & k, listed())
            Assert.DoesNotContain("C" & k, listed())
            f.rbnWithoutStock.Checked = True
            Assert.Equal(0, f.stocks.Items.Count)
            ' Every field the add checks for emptiness gets a value, so the carpet is not refused
            ' as having empty fields.
            For Each t As Control In {f.txtBaleNo, f.txtdesign, f.txtcolor, f.txtsize, f.txtOrderNo}
                t.Text = "X"
            Next
            f.txtquality.SelectedItem = "Q" & k
            f.txtcarpetno.Text = "W" & k
            f.Button8.PerformClick()
            Assert.Equal("W" & k, f.PackingList.Items(0).SubItems(5).Text)
            ' A carpet added without stock shows "0" in SubItems(14), while SubItems(5) holds its
            ' number.
            Assert.Equal("0", f.PackingList.Items(0).SubItems(14).Text)
            f.Close()
        End Sub

        ''' <summary>
        ''' Ticking CheckBox2 turns a centimetre size into feet and inches and switches the unit to
        ''' feet; unticking turns it back. 170X240 cm is 66.9 by 94.5 inches, so 5 ft 7 in by 7 ft
        ''' 10 in to the nearest inch. Going back, 67 and 94 inches give 170.2 and 238.8 cm, so the
        ''' second side returns as 239, one less than typed.
        ''' </summary>
        <Fact>
        Public Sub ConvertsTheItemSizeBetweenCmAndFeet()
            Dim f = Open(Of PakingList)()
            f.TabControl1.SelectedTab = f.TabPage3
            f.rbMeter.Checked = True
            f.txtsize.Text = "170X240"
            f.CheckBox2.Checked = True
            Assert.Equal("5.7X7.10", f.txtsize.Text)
            Assert.True(f.rbFeet.Checked)
            f.CheckBox2.Checked = False
            Assert.Equal("170X239", f.txtsize.Text)
            Assert.True(f.rbMeter.Checked)
            f.Close()
        End Sub

        ''' <summary>
        ''' A carpet number typed with no order picked is refused as not existing. After one valid
        ''' add, a blank bale number is refused as empty fields, and the list keeps its single row.
        ''' </summary>
        <Fact>
        Public Sub RefusesToAddACarpetWithEmptyFieldsOrNotInStock()
            Dim k = Key()
            Stock("OS" & k, "C" & k)
            Dim f = Open(Of PakingList)()
            f.TabControl1.SelectedTab = f.TabPage3
            f.txtcarpetno.Text = "C" & k
            Dialogs.Answer("OK")
            f.Button8.PerformClick()
            Assert.Equal("This Carpet No. Not Exists.", Dialogs.Last())
            AddCarpet(f, "OS" & k, "C" & k)
            f.txtBaleNo.Text = ""
            f.Button8.PerformClick()
            Assert.Equal("Some fields are empty", Dialogs.Last())
            Assert.Equal(1, f.PackingList.Items.Count)
            f.Close()
        End Sub

        ''' <summary>
        ''' A new list given the number of an already saved list is refused on save. The detail rows
        ''' stay at the one Saved wrote, and the picked carpet stays in stock.
        ''' </summary>
        <Fact>
        Public Sub RefusesAPackingListNumberAlreadySaved()
            Dim k = Key()
            Saved("PL" & k, "B" & k, "A" & k)
            Stock("OS" & k, "C" & k)
            Dim f = Open(Of PakingList)()
            AddCarpet(f, "OS" & k, "C" & k)
            f.txtPackingListno.Text = "PL" & k
            f.TabControl1.SelectedTab = f.TabPage2
            Dialogs.Answer("OK")
            f.Button16.PerformClick()
            Assert.Equal("Please choose other Packing List No", Dialogs.Last())
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from packingdetail where packinglistno=@p0", "PL" & k)))
            Assert.Equal(1, CInt(Db.Scalar("select instock from finishedstock where baleno=@p0", "C" & k)))
            f.Close()
        End Sub

        ''' <summary>
        ''' editPackingGeneral loads a list's general row by number with Button1. The row must be
        ''' selected before btnupdate writes the changed FOB field back.
        ''' </summary>
        <Fact>
        Public Sub EditsPackingGeneralDataOfAList()
            Dim k = Key()
            Saved("PL" & k, "B" & k, "A" & k)
            Dim f = Open(Of editPackingGeneral)()
            f.cmbPackingListNo.Text = "PL" & k
            f.Button1.PerformClick()
            f.listviewGeneral.Items(0).Selected = True
            f.txtFOB.Text = "CIF"
            Dialogs.Answer("Yes", "OK")
            f.btnupdate.PerformClick()
            Assert.Equal("Record updated successfully", Dialogs.Last())
            Assert.Equal("CIF", Db.Scalar("select fob from packinggeneral where packinglistno=@p0", "PL" & k))
            f.Close()
        End Sub

        ''' <summary>
        ''' A roll that contains a carpet already in the list is refused whole. The list keeps its
        ''' one row, and none of the roll's three carpets is added.
        ''' </summary>
        <Fact>
        Public Sub RefusesARollThatTakesACarpetAlreadyInTheList()
            Dim k = Key()
            For i = 1 To 3
                Stock("OS" & k, "C" & i & k, "Q" & k)
            Next
            Dim f = Open(Of PakingList)()
            ' C3 is added singly and stays in stock until the list is saved; a roll of 3 takes it again.
            AddCarpet(f, "OS" & k, "C3" & k)
            f.RadioButton7.Checked = True
            f.ComboBox4.Text = "Q" & k
            Call GetType(PakingList).GetMethod("ComboBox4_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.ComboBox1, New KeyEventArgs(Keys.Enter)})
            Assert.Equal(3, f.stocks.Items.Count)
            f.txtcarpetno.Text = f.stocks.Items(0).Text
            f.txtBaleNo.Text = "5"
            f.TextBox1.Text = "3"
            ' A roll of 3 from the three listed carpets takes C3 as well.
            f.TextBox2.Text = "3"
            Dialogs.Answer("OK")
            f.Button8.PerformClick()
            Assert.Equal("this Carpet Already Added", Dialogs.Last())
            Assert.Equal(1, f.PackingList.Items.Count)
            f.Close()
        End Sub

        ''' <summary>
        ''' Enter in ComboBox4 with no quality given asks for one and lists nothing.
        ''' </summary>
        <Fact>
        Public Sub AsksForAChoiceWhenNoStockFilterIsGiven()
            Dim f = Open(Of PakingList)()
            f.TabControl1.SelectedTab = f.TabPage3
            f.RadioButton7.Checked = True
            Dialogs.Answer("OK")
            Call GetType(PakingList).GetMethod("ComboBox4_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.ComboBox1, New KeyEventArgs(Keys.Enter)})
            Assert.StartsWith("Please Select Quality", Dialogs.Last())
            Assert.Equal(0, f.stocks.Items.Count)
            ' Without stock and with only-size on, Enter in the carpet number finds no stock row to show.
            f.rbnWithoutStock.Checked = True
            f.Onlysiz.Checked = True
            f.txtcarpetno.Text = "W1"
            Call GetType(PakingList).GetMethod("txtCarpetNo_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.txtcarpetno, New KeyEventArgs(Keys.Enter)})
            ' Panellable staying hidden is what shows that no stock row was found.
            Assert.False(f.Panellable.Visible)
            f.Close()
        End Sub

        ''' <summary>
        ''' Selecting a saved list, without the double click that loads it, is enough for the form
        ''' to fill the buyer code and the fields of that buyer's template.
        ''' </summary>
        <Fact>
        Public Sub PickingASavedListRecallsItsBuyerAndTemplate()
            Dim k = Key()
            Saved("PL" & k, "B" & k, "C" & k)
            Db.Exec("insert into buyer values (@p0,'Buyer','St','City','State','Country','1','2','3','')", "B" & k)
            ' The exporter is the template's second column, and 'CAD' is its last, the term of
            ' payment checked below.
            Db.Exec("insert into buyertemplates values (@p0,@p1,'-','Cons','-','-','-','-','-','-','-','-','-','-','CAD')", "B" & k, "Exporter " & k)
            Dim f = Open(Of PakingList)()
            f.TabControl1.SelectedTab = f.TabPage3
            f.Button11.PerformClick()
            f.LoadPacking.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "PL" & k).Selected = True
            Assert.Equal("B" & k, f.cmbBuyerCode.Text)
            Assert.Equal("Exporter " & k, f.txtExporter.Text)
            Assert.Equal("CAD", f.txtTermOfPayment.Text)
            f.Close()
        End Sub

        ''' <summary>
        ''' A list without a packinginfo row still loads its detail row when reopened.
        ''' </summary>
        <Fact>
        Public Sub ReopensAListThatHasNoPackingInfo()
            Dim k = Key()
            Saved("PL" & k, "B" & k, "C" & k)
            Db.Exec("delete from packinginfo where packinglistno=@p0", "PL" & k)
            Dim f = OpenSaved("PL" & k)
            Assert.Equal(1, f.PackingList.Items.Count)
            Assert.Equal("C" & k, f.PackingList.Items(0).SubItems(5).Text)
            f.Close()
        End Sub

        ''' <summary>
        ''' A detail row with a blank weight stops the weight layout with an error message, and the
        ''' weight report read back is empty.
        ''' </summary>
        <Fact>
        Public Sub StopsTheWeightListOnABlankWeight()
            Dim k = Key()
            Saved("PL" & k, "B" & k, "C" & k)
            ' This is the same row Saved writes, with carpet D and the weight value left blank.
            Db.Exec("insert into packingdetail values ('1','Q1','D1','Red','5.0X8.0',@p1,'F','1','Rect',@p2,'','18','10',@p2,@p0,'T1')", "PL" & k, "D" & k, "OS" & k)
            Dim f = OpenSaved("PL" & k)
            f.Button5.PerformClick()
            f.RadioButton6.Checked = True
            Dialogs.Answer("OK")
            f.Button14.PerformClick()
            Assert.StartsWith("Error While Reading Weights", Dialogs.Last())
            Assert.Equal("", Report("packing_wt_"))
            f.Close()
        End Sub

        ''' <summary>
        ''' Clicking delete with no row of listviewGeneral selected removes nothing, even after Yes
        ''' is answered.
        ''' </summary>
        <Fact>
        Public Sub DeletesNoPackingGeneralRowThatIsNotChosen()
            Dim k = Key()
            Saved("PL" & k, "B" & k, "A" & k)
            Dim f = Open(Of editPackingGeneral)()
            f.cmbPackingListNo.Text = "PL" & k
            f.Button1.PerformClick()
            Dialogs.Answer("Yes", "OK")
            f.btndelete.PerformClick()
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from packinggeneral where packinglistno=@p0", "PL" & k)))
            f.Close()
        End Sub

        ''' <summary>
        ''' ShippingDetail fills the fields from a buyer's template and clears them when a code
        ''' without one is chosen next, so no earlier buyer's values linger.
        ''' </summary>
        <Fact>
        Public Sub ShippingDetailEmptiesTheFieldsForACodeWithoutTemplate()
            Dim k = Key()
            ' Both codes go into buyer so both are entries of cmbBuyerCode; only A gets a
            ' template.
            Db.Exec("insert into buyer values (@p0,'Buyer','St','City','State','Country','1','2','3',''),(@p1,'Buyer','St','City','State','Country','1','2','3','')", "A" & k, "N" & k)
            Db.Exec("insert into buyertemplates values (@p0,@p1,'-','Cons','-','-','-','-','-','-','-','-','-','-','CAD')", "A" & k, "Exporter " & k)
            Dim f = Open(Of ShipingDetail)()
            f.cmbBuyerCode.SelectedItem = "A" & k
            Assert.Equal("Exporter " & k, f.txtExporter.Text)
            f.cmbBuyerCode.SelectedItem = "N" & k
            Assert.Equal("", f.txtExporter.Text)
            f.Close()
        End Sub

        ''' <summary>
        ''' The same check runs on PakingList's buyer tab.
        ''' </summary>
        <Fact>
        Public Sub PackingListEmptiesTheTemplateFieldsForACodeWithoutTemplate()
            Dim k = Key()
            Db.Exec("insert into buyer values (@p0,'Buyer','St','City','State','Country','1','2','3',''),(@p1,'Buyer','St','City','State','Country','1','2','3','')", "A" & k, "N" & k)
            Db.Exec("insert into buyertemplates values (@p0,@p1,'-','Cons','-','-','-','-','-','-','-','-','-','-','CAD')", "A" & k, "Exporter " & k)
            Dim f = Open(Of PakingList)()
            f.TabControl1.SelectedTab = f.TabPage2
            f.cmbBuyerCode.SelectedItem = "A" & k
            Assert.Equal("Exporter " & k, f.txtExporter.Text)
            f.cmbBuyerCode.SelectedItem = "N" & k
            Assert.Equal("", f.txtExporter.Text)
            f.Close()
        End Sub
    End Class
End Namespace
