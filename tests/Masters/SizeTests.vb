Namespace Masters
    Public Class SizeTests
        Inherits ProgramTest

        <Fact>
        Public Sub SavesASizeSetting()
            ' A random number makes a master size that no earlier run has saved.
            Dim ms = "9X" & New Random().Next(100000, 999999)
            Dim f = Open(Of Sizesetting)()
            f.txtlength.SelectedItem = "Feet"
            f.CheckBox1.Checked = False
            f.txtms.Focus()
            ' The size is typed as "9 x n"; leaving the box turns it into "9Xn", as the check
            ' after pumping events shows.
            f.txtms.Text = ms.Replace("X", " x ")
            f.txtkhap.Focus()
            Application.DoEvents()
            Assert.Equal(ms, f.txtms.Text)
            f.txtkhap.Text = "9.2X12.2"
            f.txtfinishing.Text = "9X12"
            f.txtfinsize.Text = "8.9X11.9"
            Dialogs.Answer("OK")
            f.btnadd.PerformClick()
            Assert.Equal("Record saved sucessfully", Dialogs.Last())
            ' The row is stored under the length unit chosen above, Feet.
            Assert.Equal("9.2X12.2", Db.Scalar("select khap from sizesetting where ms=@p0 and len='Feet'", ms))
            f.Close()
        End Sub

        <Fact>
        Public Sub ASizeSettingWithoutMasterSizeIsNotSaved()
            Dim f = Open(Of Sizesetting)()
            f.txtms.Text = ""
            Dialogs.Answer("OK")
            f.btnadd.PerformClick()
            ' The first message recorded is checked, not the last.
            Assert.Equal("Please choose Master Size !", Dialogs.Seen(0))
            f.Close()
        End Sub

        ' size picks the unit, then its size scale form opens for that unit.
        <Fact>
        Public Sub KeepsSizeScalesForTheChosenUnit()
            Dim k = Key()
            Db.Exec("insert into siz values (@p0)", "M" & k)
            Dim f = Open(Of size)()
            ' Choosing meters sets the shared size_setting to "meter", which the scale form opened
            ' by OK uses.
            f.rbmetr.Checked = True
            Dim seen As String = Nothing
            Modal.OnShown(Of ssizesetting)(
                Sub(s)
                    ' An empty master size is refused first; that message is kept before the next
                    ' saves replace the last one.
                    s.txtmsize.Text = ""
                    Dialogs.Answer("OK")
                    s.btnsave.PerformClick()
                    seen = Dialogs.Last()
                    s.cmbsize.SelectedItem = "M" & k
                    s.txtfsize.Text = "F" & k
                    ' A new master and final size pair is saved for "M" & k.
                    s.btnsave.PerformClick()
                    s.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "M" & k).Selected = True
                    s.txtmsize.Text = "M" & k
                    ' Saving the same master size again is refused as a duplicate.
                    s.btnsave.PerformClick()
                End Sub)
            f.btnOk.PerformClick()
            Assert.Equal("meter", TORVAVIK.components.size_setting)
            Assert.Equal("Please Select the meter size!", seen)
            Assert.Equal("This size already exist", Dialogs.Last())
            Assert.Equal("F" & k, Db.Scalar("select fsize from sizescale where msize=@p0", "M" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub DeletesASizeScale()
            Dim k = Key()
            Db.Exec("insert into sizescale values (@p0,@p1,'')", "M" & k, "F" & k)
            ' The unit is set directly here instead of choosing it through the size window.
            TORVAVIK.components.size_setting = "feet"
            Dim f = Open(Of ssizesetting)()
            f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "M" & k).Selected = True
            Dialogs.Answer("Yes", "OK")
            f.btndelete.PerformClick()
            Assert.Equal("Data deleted", Dialogs.Last())
            Assert.Equal(0L, Db.Scalar("select count(*) from sizescale where msize=@p0", "M" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub TheSizeUnitMustBeChosen()
            Dim f = Open(Of size)()
            Dialogs.Answer("OK")
            f.btnOk.PerformClick()
            ' With no option chosen OK is refused and the window stays open.
            Assert.Equal("Please Select Any One From These Option !", Dialogs.Last())
            Assert.True(f.Visible)
            f.Close()
        End Sub

        ' Meter And Feet saves the lower size as a second row under the other length.
        <Fact>
        Public Sub SavesThePairedSizeAsMeter()
            Dim n = New Random().Next(100000, 999999)
            Dim f = Open(Of Sizesetting)()
            ' With CheckBox1 checked the save also writes the paired size from the second set of
            ' boxes under the other length.
            f.CheckBox1.Checked = True
            f.txtms.Text = "9X" & n
            f.txtkhap.Text = "9X" & n
            f.txtfinishing.Text = "274X" & n
            f.txtfinsize.Text = "9X" & n
            f.Stdfeet.Text = "274X" & n
            f.Khapsz.Text = "274X" & n
            f.Mtrsz.Text = "9X" & n
            f.Finsz.Text = "274X" & n
            Dialogs.Answer("OK")
            f.btnadd.PerformClick()
            Assert.Equal("Record saved sucessfully", Dialogs.Last())
            ' The paired size "274X" & n is stored with length Meter.
            Assert.Equal("Meter", Db.Scalar("select len from sizesetting where ms=@p0", "274X" & n))
            f.Close()
        End Sub

        <Fact>
        Public Sub UpdatesAnEditedMasterSize()
            Dim n = New Random().Next(100000, 999999)
            Db.Exec("insert into sizesetting values(@p0,'9.2X12.2','9X12','8.9X11.9','Feet')", "8X" & n)
            Dim f = Open(Of Sizesetting)()
            f.list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "8X" & n).Selected = True
            ' The double-click handler loads the selected row into the boxes for editing.
            Handler(f, "list_DoubleClick")
            f.txtms.Text = "7X" & n
            Dialogs.Answer("Yes", "OK")
            f.btnupdt.PerformClick()
            Assert.Equal("Data Updated successfully", Dialogs.Last())
            ' The khap size of the old row is kept under the new master size.
            Assert.Equal("9.2X12.2", Db.Scalar("select khap from sizesetting where ms=@p0 and len='Feet'", "7X" & n))
            f.Close()
        End Sub

        ' A size with no x, such as a round size, stays as typed when the box is left.
        <Fact>
        Public Sub KeepsASizeWithoutX()
            Dim f = Open(Of Sizesetting)()
            f.txtms.Focus()
            f.txtms.Text = "200"
            f.txtkhap.Focus()
            Application.DoEvents()
            ' "200" has no X, so it is not rewritten when the box is left.
            Assert.Equal("200", f.txtms.Text)
            f.Close()
        End Sub
    End Class
End Namespace
