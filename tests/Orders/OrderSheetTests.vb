Imports System.Reflection

Namespace Orders
    Public Class OrderSheetTests
        Inherits ProgramTest


        ' No unfinished sheet waits in the temp file, so the form opens empty.
        Private Shared Function OpenSheet() As ordersheet
            ' The status file sits under the data folder beside the executable and is written
            ' before Open, because the form reads it while loading.
            IO.File.WriteAllText(IO.Path.Combine(Application.StartupPath, "data", "tempstatus.exe"), """0""" & vbCrLf)
            Return Open(Of ordersheet)()
        End Function

        ' A saved sheet with one line (tno 1) of 5 carpets, bales 1-5.
        Private Shared Sub SavedSheet(osno As String, issued As Integer)
            ' The values are positional and must follow the table's column order; the date, buyer
            ' and bale columns match what the tests below load.
            Db.Exec("insert into ordersheet values(@p0,'01/01/2026','B1','5',0,'M','P1','1','5','01/02/2026','','',0)", osno)
            ' The issued count goes in the eighth column; a nonzero value makes the form refuse to
            ' delete or update the line, as the tests below check.
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','5','',@p1,1,'1','5','0','2.000',0,'Q1','10.00')", osno, issued)
            ' The options row is keyed by order and tno 1, which is why deleting the line must
            ' also remove it.
            Db.Exec("insert into orderoptions values(@p0,'1','','','','','','')", osno)
        End Sub

        ' Loads a saved sheet as the Enter key in the order sheet box does.
        Private Shared Sub LoadSheet(f As ordersheet, osno As String)
            f.txtordersheet.Text = osno
            ' txtordersheet_KeyDown is private and has no PerformClick equivalent, so reflection
            ' calls it with a made-up Enter key event to load the sheet into the open form.
            f.GetType().GetMethod("txtordersheet_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.txtordersheet, New KeyEventArgs(Keys.Enter)})
        End Sub

        <Fact>
        Public Sub CreatesAnOrderSheetWithItsLines()
            Dim k = Key()
            Db.Exec("insert into quality values(@p0)", "Q" & k)
            Dim f = OpenSheet()
            f.txtordersheet.Text = "OS" & k
            f.txtpono.Text = "77"
            f.txtbuyercode.Text = "B" & k
            f.rdFeet.Checked = True
            f.txtquality.Text = "Q" & k
            f.txtdesign.Text = "D" & k
            f.txtcolor.Text = "Red"
            f.txtsize.Text = "5.0X8.0"
            f.txtquantity.Text = "3"
            f.txtRate.Text = "12"
            f.txtweight.Text = "2"
            ' Button1 only adds the line to the list on the form; nothing reaches the database
            ' until Button2 saves.
            f.Button1.PerformClick()
            Assert.Equal(1, f.list.Items.Count)
            ' Saving opens a fresh sheet modally: close it once it shows.
            Dim t = CloseOthers(Of ordersheet)(f)
            ' Dialogs.Answer queues the reply before the click that raises a message box, here the
            ' Yes to the save question.
            Dialogs.Answer("Yes")
            f.Button2.PerformClick()
            t.Stop()
            ' The sheet total equals the single line's quantity of 3.
            Assert.Equal("3", Db.Scalar("select totqnty from ordersheet where osno=@p0", "OS" & k))
            ' Checking rdFeet is stored as "F" in the len column.
            Assert.Equal("F", Db.Scalar("select len from ordersheet where osno=@p0", "OS" & k))
            Dim line = Db.Rows("select quantity,siz,rate,tno from sheetdetails where osno=@p0", "OS" & k).Rows(0)
            Assert.Equal("3", line(0))
            Assert.Equal("5.0X8.0", line(1))
            ' The rate typed as "12" is stored with two decimals, as "12.00".
            Assert.Equal("12.00", line(2))
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from orderoptions where osno=@p0", "OS" & k)))
            ' Saving also records the new design and buyer code, each exactly once.
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from design where design=@p0", "D" & k)))
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from buyer where bcode=@p0", "B" & k)))
        End Sub

        <Fact>
        Public Sub ALineWithoutQuantityIsNotAdded()
            Dim f = OpenSheet()
            f.txtdesign.Text = "D1"
            f.txtcolor.Text = "Red"
            f.txtsize.Text = "5.0X8.0"
            f.txtquantity.Text = ""
            ' With the quantity empty the line is refused, and Dialogs.Last returns the text of
            ' the message box that was shown.
            Dialogs.Answer()
            f.Button1.PerformClick()
            Assert.Equal(0, f.list.Items.Count)
            Assert.Equal("Please enter quantity.", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub DeletesASavedLineAndRefusesAnIssuedOne()
            Dim k = Key()
            SavedSheet("OS" & k, 0)
            ' The second sheet has 2 carpets issued on its line, so its delete must be refused
            ' while the first sheet's delete goes through.
            SavedSheet("OI" & k, 2)
            Dim f = OpenSheet()
            LoadSheet(f, "OI" & k)
            f.list.Items(0).Selected = True
            Dialogs.Answer("Yes")
            f.Button7.PerformClick()
            Assert.Equal("This Order Already Issued,You Can't Delete.", Dialogs.Last())
            ' The refused delete leaves the issued line in the database.
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from sheetdetails where osno=@p0", "OI" & k)))

            ' The same form is reused, and loading the second sheet replaces the listed lines.
            LoadSheet(f, "OS" & k)
            Assert.Equal(1, f.list.Items.Count)
            f.list.Items(0).Selected = True
            Dialogs.Answer("Yes")
            f.Button7.PerformClick()
            Assert.Equal(0, f.list.Items.Count)
            ' Deleting the only line removes its details and its options row and leaves the sheet
            ' total at 0.
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from sheetdetails where osno=@p0", "OS" & k)))
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from orderoptions where osno=@p0", "OS" & k)))
            Assert.Equal(0, CInt(Db.Scalar("select totqnty from ordersheet where osno=@p0", "OS" & k)))
            f.Close()
        End Sub

        <Fact>
        Public Sub PrintsThePurchaseRegisterIntoTheReportViewer()
            Dim k = Key()
            ' The order sheet's Print button opens this form modally.
            Dim p = Open(Of printOrderSheet2)()
            ' The purchase is dated with the form's own Datto text, so it falls inside the range
            ' the form offers by default.
            Db.Exec("insert into purchasematerial(dat,chno,name,material,submaterial,quantity,rate,total,vat,type) values(@p0,@p1,@p2,'WOOL','WOOL 2PLY','2','5','10','5','Kg.')", p.Datto.Text, "C" & k, "P" & k)
            p.CheckBox1.Checked = False
            p.RadioButton1.Checked = True
            p.cmbnam.Text = "P" & k
            p.cmbgst.Text = ""
            p.Button1.PerformClick()
            ' The viewer is the default instance from My.Forms, the same one the print button
            ' shows.
            Dim viewer = TORVAVIK.My.MyProject.Forms.frmCompleteOrderReportWise
            Assert.True(viewer.Visible)
            ' The binding source holds a List(Of repOrderSheet), and Single also checks that the
            ' name filter kept exactly one purchase.
            Dim row = CType(viewer.repOrderSheetBindingSource.DataSource, List(Of repOrderSheet)).Single()
            ' The register reuses the order sheet fields: the purchaser's name lands in Design and
            ' the unit type in Shape.
            Assert.Equal("P" & k, row.Design)
            Assert.Equal("Kg.", row.Shape)
            Assert.Equal("5", row.Remarks)
            viewer.Close()
            p.Close()
        End Sub

        <Fact>
        Public Sub UpdateChecksTheOpenedLineNotTheSelectedOne()
            Dim k = Key()
            SavedSheet("OU" & k, 0)
            ' The second line is tno 2 with bales 6 to 10 and 2 carpets issued, so it cannot be
            ' updated.
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','5','',2,2,'6','10','0','2.000',0,'Q1','10.00')", "OU" & k)
            Dim f = OpenSheet()
            LoadSheet(f, "OU" & k)
            ' Opens the issued line (tno 2), then selects the other one before pressing update.
            Dim r = If(f.list.Items(0).SubItems(12).Text = "2", 0, 1)
            f.list.Items(r).Selected = True
            ' Handler calls the named private event handler, here opening the row in the edit
            ' panel.
            Handler(f, "list_DoubleClick")
            f.list.Items(r).Selected = False
            f.list.Items(1 - r).Selected = True
            f.txtPqnty.Text = "1"
            Dialogs.Answer()
            f.btnPupdate.PerformClick()
            Assert.Equal("This Order Already Issued,You Can't Update.", Dialogs.Last())
            ' The opened line's quantity in sub item 5 is still 5, so the issued line was checked
            ' and kept even though the other row was selected.
            Assert.Equal("5", f.list.Items(r).SubItems(5).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub SavesALineWhoseQuantityWasRaised()
            Dim k = Key()
            SavedSheet("OR" & k, 0)
            Dim f = OpenSheet()
            LoadSheet(f, "OR" & k)
            f.list.Items(0).Selected = True
            Handler(f, "list_DoubleClick")
            ' Raising the quantity from 5 to 8 needs a bale range of the same length.
            f.txtPqnty.Text = "8"
            ' The user writes the longer range over the suggested one.
            f.cmbPbale.Text = "1-8"
            Dialogs.Answer()
            f.btnPupdate.PerformClick()
            Dim t = CloseOthers(Of ordersheet)(f)
            Dialogs.Answer("Yes")
            f.Button2.PerformClick()
            t.Stop()
            Dim line = Db.Rows("select quantity,startbale,endbale from sheetdetails where osno=@p0", "OR" & k).Rows(0)
            ' The saved line holds quantity 8 and bales 1 to 8, taken from the "1-8" text split at
            ' the dash.
            Assert.Equal("8", line(0))
            Assert.Equal("1", line(1))
            Assert.Equal("8", line(2))
        End Sub

        <Fact>
        Public Sub ARenamedSheetTakesItsNewLinesAlong()
            Dim k = Key()
            SavedSheet("ON" & k, 0)
            Dim f = OpenSheet()
            LoadSheet(f, "ON" & k)
            ' These fields add a second line, tno 2, to the loaded sheet before it is renamed.
            f.txtquality.Text = "Q1"
            f.txtdesign.Text = "D1"
            f.txtcolor.Text = "Red"
            f.txtsize.Text = "5.0X8.0"
            f.txtquantity.Text = "2"
            f.txtRate.Text = "10"
            f.txtweight.Text = "2"
            f.Button1.PerformClick()
            ' Change All renames the sheet to the number held in the edit panel.
            f.list.Items(0).Selected = True
            Handler(f, "list_DoubleClick")
            f.TextBox2.Text = "OM" & k
            f.Byrcodchng.Checked = True
            Dim t = CloseOthers(Of ordersheet)(f)
            Dialogs.Answer("Yes")
            f.Button2.PerformClick()
            t.Stop()
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from ordersheet where osno=@p0", "OM" & k)))
            ' Both the saved line and the newly added one move to the new number.
            Assert.Equal(2L, CLng(Db.Scalar("select count(*) from sheetdetails where osno=@p0", "OM" & k)))
            ' The options row for the new tno 2 line is written under the new number as well.
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from orderoptions where osno=@p0 and tno='2'", "OM" & k)))
        End Sub

        <Fact>
        Public Sub AddsALineWhileAnotherSheetHasALineWithoutBales()
            Dim k = Key()
            SavedSheet("OA" & k, 0)
            ' A line saved with a bale box that held no range keeps an empty end bale.
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','1','',0,1,'','','0','2.000',0,'Q1','10.00')", "OE" & k)
            Dim f = OpenSheet()
            LoadSheet(f, "OA" & k)
            f.txtquality.Text = "Q1"
            f.txtdesign.Text = "D1"
            f.txtcolor.Text = "Red"
            f.txtsize.Text = "5.0X8.0"
            f.txtquantity.Text = "2"
            f.txtRate.Text = "10"
            f.txtweight.Text = "2"
            f.Button1.PerformClick()
            Dim t = CloseOthers(Of ordersheet)(f)
            Dialogs.Answer("Yes")
            f.Button2.PerformClick()
            t.Stop()
            ' The stray line is removed once saving is done; the asserts below read only the OA
            ' sheet and the last message.
            Db.Exec("delete from sheetdetails where osno=@p0", "OE" & k)
            Assert.Equal("Data Updated Successfully.", Dialogs.Last())
            ' The sheet ends with its saved line plus the added one, two in all.
            Assert.Equal(2L, CLng(Db.Scalar("select count(*) from sheetdetails where osno=@p0", "OA" & k)))
        End Sub
    End Class
End Namespace
