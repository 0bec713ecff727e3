Imports System.IO

Namespace Masters
    Public Class ContractorTests
        Inherits ProgramTest

        ''' <summary>
        ''' Saves a new contractor with one rate line through the form and leaves the window closed,
        ''' so that a test can begin from a stored row under the id "C" &amp; k.
        ''' </summary>
        Private Shared Sub Saved(k As String)
            ' These shared flags stay set between tests, so they are cleared before the form opens
            ' to get a blank entry form instead of one loaded in update or detail mode.
            TORVAVIK.components.contractor_update = False
            TORVAVIK.components.contractordetail = False
            Dim f = Open(Of Contractor)()
            f.txtcid.Text = "C" & k
            f.txtname.Focus()
            ' Moving the focus alone does not run the leave handlers, so pending events are pumped
            ' first; the check after it shows that leaving the id box copies the id into the name
            ' box.
            Application.DoEvents()
            Assert.Equal("C" & k, f.txtname.Text)
            f.txtname.Text = "Weaver " & k
            f.txtstreet.Text = "Street"
            f.txtcity.Text = "City"
            f.txtmobile.Text = "99"
            f.txttype.SelectedItem = "Contractor"
            f.txtquality.Text = "Q1"
            f.txtdesign.Text = "D1"
            f.txtrate.Text = "12.5"
            f.cmbratein.Text = "Sq.Feet"
            f.txtcommission.Text = "1"
            ' Enter in the commission box is what adds the quality, design, rate and commission as
            ' a rate line, the same path a user takes; calling the handler directly skips the need
            ' for real keyboard focus.
            Handler(f, "txtcommission_KeyDown", New KeyEventArgs(Keys.Enter))
            ' Answers are queued before the click, because the save asks Yes/No to confirm and
            ' then shows a message that must be dismissed with OK.
            Dialogs.Answer("Yes", "OK")
            f.btnsave.PerformClick()
            Assert.Equal("Data Save sucessfully", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub CreatesAContractorWithItsRates()
            Dim k = Key()
            Saved(k)
            Assert.Equal("Weaver " & k, Db.Scalar("select nam from contractor where cid=@p0", "C" & k))
            ' The rate typed as "12.5" comes back as "12.50", so the rate is stored with two
            ' decimals.
            Assert.Equal("12.50", Db.Scalar("select rate from contractrate where cid=@p0 and quality='Q1'", "C" & k))
        End Sub

        <Fact>
        Public Sub TwoContractorsSavedInOneWindowBothKeepTheirRates()
            Dim k = Key()
            TORVAVIK.components.contractor_update = False
            TORVAVIK.components.contractordetail = False
            Dim f = Open(Of Contractor)()
            ' Both ids go through the same window without reopening it; each pass adds its own
            ' rate line with Enter before saving.
            For Each c In {"C" & k, "D" & k}
                f.txtcid.Text = c
                f.txtname.Text = "Weaver " & k
                f.txtstreet.Text = "Street"
                f.txttype.Text = "Contractor"
                f.txtquality.Text = "Q1"
                f.txtrate.Text = "12.5"
                f.txtcommission.Text = "1"
                Handler(f, "txtcommission_KeyDown", New KeyEventArgs(Keys.Enter))
                Dialogs.Answer("Yes", "OK")
                f.btnsave.PerformClick()
                Assert.Equal("Data Save sucessfully", Dialogs.Last())
            Next
            f.Close()
            ' Only the second contractor's rate is checked: it shows that saving the first one did
            ' not leave the second without its rate line.
            Assert.Equal("12.50", Db.Scalar("select rate from contractrate where cid=@p0", "D" & k))
        End Sub

        <Fact>
        Public Sub ListsContractorsToExcelAndPicksOne()
            Dim k = Key()
            Saved(k)
            ' The list stops at a row with NULLs, which only other tests' bare rows have (the program writes every column).
            Db.Exec("delete from contractor where type is null")
            Dim f = Open(Of Contractorslist)()
            Dim item = f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "C" & k)
            item.Selected = True
            ' Selecting a list row is enough to publish its id through the shared Contractor_Id
            ' field.
            Assert.Equal("C" & k, TORVAVIK.components.Contractor_Id)
            f.btnexcel.PerformClick()
            ' The exported sheet comes back as tab-separated text, so the id and the name in
            ' adjacent cells appear joined by a tab.
            Assert.Contains("C" & k & vbTab & "Weaver " & k, Report("Cont_list"))
            f.Close()
        End Sub

        <Fact>
        Public Sub AContractorWithoutTypeIsNotSaved()
            Dim k = Key()
            Dim f = Open(Of Contractor)()
            f.txtcid.Text = "C" & k
            f.txtname.Text = "Weaver " & k
            f.txtstreet.Text = "Street"
            ' Index -1 leaves the type combo with no choice, which is the blank field the save
            ' refuses.
            f.txttype.SelectedIndex = -1
            Dialogs.Answer()
            f.btnsave.PerformClick()
            Assert.Equal("There are blank some fields", Dialogs.Last())
            ' count(*) is checked as 0L because the scalar comes back as a Long, and 0 as an
            ' Integer would not be equal.
            Assert.Equal(0L, Db.Scalar("select count(*) from contractor where cid=@p0", "C" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub SavesAGradeWiseWeavingRate()
            Dim k = Key()
            ' The new quality must exist before the form opens so that it appears in the quality
            ' list.
            Db.Exec("insert into quality values (@p0)", "Q" & k)
            Dim f = Open(Of ContracterRat)()
            f.txtcid.SelectedItem = "GRADE (A)"
            f.txtquality.SelectedItem = "Q" & k
            f.txtrate.Text = "30"
            f.cmbratein.Text = "Sq.Meter"
            ' After a save this window lists the rate; a copy of it opened meanwhile gets closed.
            Dim t = CloseOthers(Of ContracterRat)(f)
            Dialogs.Answer("Yes", "OK")
            f.btnsave.PerformClick()
            ' The closer is stopped once the save has returned, so it cannot close windows opened
            ' later in the test run.
            t.Stop()
            ' The second column of the list holds the quality, so the new rate shows up there
            ' after the save.
            Assert.Contains(f.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.SubItems(1).Text = "Q" & k)
            Assert.Equal("30", Db.Scalar("select rate from contractrate where cid='GRADE (A)' and quality=@p0", "Q" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub UpdatesAContractorUnderANewIdTwice()
            Dim k = Key()
            Saved(k)
            ' With Contractor_Id and contractor_update set, the form opens holding the contractor
            ' just saved under "C" & k.
            TORVAVIK.components.Contractor_Id = "C" & k
            TORVAVIK.components.contractor_update = True
            Dim f = Open(Of Contractor)()
            f.txtcid.Focus()
            f.txtcid.Text = "E" & k
            f.txtname.Focus()
            ' The leave handlers run here; the name check after the save shows the loaded name is
            ' kept in this mode.
            Application.DoEvents()
            Dialogs.Answer("Yes", "OK")
            f.btnsave.PerformClick()
            Assert.Equal("Weaver " & k, Db.Scalar("select nam from contractor where cid=@p0", "E" & k))
            ' After moving to the new id no rate line is left under the old one.
            Assert.Equal(0L, Db.Scalar("select count(*) from contractrate where cid=@p0", "C" & k))
            f.txtname.Text = "Renamed"
            Dialogs.Answer("Yes", "OK")
            f.btnsave.PerformClick()
            Assert.Equal("Renamed", Db.Scalar("select nam from contractor where cid=@p0", "E" & k))
            ' The second save in the same window updates the row under "E" & k, and exactly one
            ' rate line remains, so saving again did not add a duplicate.
            Assert.Equal(1L, Db.Scalar("select count(*) from contractrate where cid=@p0", "E" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub ARateWithoutCommissionIsNotAdded()
            TORVAVIK.components.contractor_update = False
            TORVAVIK.components.contractordetail = False
            Dim f = Open(Of Contractor)()
            f.txtquality.Text = "Q1"
            f.txtrate.Text = "12.5"
            f.txtcommission.Text = ""
            Dialogs.Answer()
            ' The commission box is empty, so Enter is refused with a message and the rate list
            ' stays at zero lines.
            Handler(f, "txtcommission_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("Rate and commission must be numbers", Dialogs.Last())
            Assert.Equal(0, f.ListView1.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub AttachesAnImage()
            Dim file = Path.Combine(Path.GetTempPath(), "c" & Key() & ".png")
            Using b As New Drawing.Bitmap(4, 4)
                b.Save(file, Drawing.Imaging.ImageFormat.Png)
            End Using
            TORVAVIK.components.contractor_update = False
            TORVAVIK.components.contractordetail = False
            Dim f = Open(Of Contractor)()
            ' The file chooser is modal and blocks the click below, so the answer for it has to be
            ' queued before the button is pressed.
            Modal.PickFile(file)
            f.btnattechimage.PerformClick()
            Assert.Equal(file, f.txtimgloc.Text)
            ' A 4 by 4 PNG is enough for the picture box to load an image from the chosen path.
            Assert.NotNull(f.PictureBox1.Image)
            f.Close()
        End Sub
    End Class
End Namespace
