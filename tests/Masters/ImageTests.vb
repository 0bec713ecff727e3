Imports System.Drawing
Imports System.IO

Namespace Masters
    Public Class ImageTests
        Inherits ProgramTest

        ''' <summary>
        ''' Writes a 4 by 4 PNG to the given path whatever its extension, so the same bytes serve as
        ''' a ".img" or a ".jpg" file.
        ''' </summary>
        Private Shared Sub Picture(file As String)
            Using b As New Bitmap(4, 4), s = IO.File.Create(file)
                b.Save(s, Imaging.ImageFormat.Png)
            End Using
        End Sub

        ' Image designer: a carpet in stock shows its details and picture.
        <Fact>
        Public Sub ShowsAChosenCarpetWithItsPicture()
            Dim k = Key()
            Db.Exec("insert into carpetno values (@p0)", "CN" & k)
            ' The stock row ties carpet "CN" & k to quality "Q" & k, design D1, size 5X8, colour
            ' Red and shape Rect, which the form shows when the carpet is chosen.
            Db.Exec("insert into finishedstock values ('OS',@p0,@p1,'D1','5X8','Red','Rect',1,'F','0','','10-12-2026','0','1')", "CN" & k, "Q" & k)
            ' The picture is found by a name built from quality, design and colour in the
            ' program's image folder.
            Picture(TORVAVIK.components.GetImageDir() & "Q" & k & "_D1_Red.img")
            Dim f = Open(Of Carpet_Design)()
            f.cn.SelectedItem = "CN" & k
            ' The area 40.00 is 5 times 8 from the 5X8 size, shown with two decimals.
            Assert.Equal({"Q" & k, "D1", "5X8", "40.00", "Rect"}, {f.ql.Text, f.ds.Text, f.sz.Text, f.ar.Text, f.st.Text})
            Assert.NotNull(f.carimg.Image)
            f.Close()
        End Sub

        <Fact>
        Public Sub ACarpetNotInStockIsReported()
            Dim k = Key()
            ' The carpet number exists but has no stock row, which is the case the form reports.
            Db.Exec("insert into carpetno values (@p0)", "CN" & k)
            Dim f = Open(Of Carpet_Design)()
            Dialogs.Answer("OK")
            f.cn.SelectedItem = "CN" & k
            Assert.Equal("Carpet No. not found in stock!", Dialogs.Last())
            f.Close()
        End Sub

        ' Data entry, Test: a jpg converted to a bmp.
        <Fact>
        Public Sub ConvertsAnImageToBmp()
            Dim dir = Path.Combine(Path.GetTempPath(), "img" & Key())
            Directory.CreateDirectory(dir)
            Picture(Path.Combine(dir, "in.jpg"))
            Dim f = Open(Of Test)()
            ' The input is given without an extension; with the jpg box checked, the file in.jpg
            ' is the one read.
            f.txtinput.Text = Path.Combine(dir, "in")
            f.txtoutput.Text = Path.Combine(dir, "out.bmp")
            f.chkjpg.Checked = True
            Dialogs.Answer("OK")
            f.Button3.PerformClick()
            Assert.Equal("Image Updated!", Dialogs.Last())
            ' A bitmap file begins with the bytes "BM", so the first two characters of the output
            ' prove that it was written as a BMP.
            Assert.Equal("BM", IO.File.ReadAllText(Path.Combine(dir, "out.bmp")).Substring(0, 2))
            f.Close()
        End Sub

        <Fact>
        Public Sub AnotherImageFormatCanBeChosen()
            Dim f = Open(Of Test)()
            f.chkjpg.Checked = True
            f.chkbmp.Checked = True
            ' Checking bmp clears jpg, so only one format is chosen at a time.
            Assert.Equal({False, True}, {f.chkjpg.Checked, f.chkbmp.Checked})
            f.Close()
        End Sub

        <Fact>
        Public Sub AnImageFormatMustBeChosen()
            Dim f = Open(Of Test)()
            f.chkjpg.Checked = False
            Dialogs.Answer("OK")
            f.Button3.PerformClick()
            Assert.Equal("Please Select Image Format !", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub AnImageThatCannotBeLoadedIsReported()
            ' This folder is never created, so the input cannot be loaded.
            Dim dir = Path.Combine(Path.GetTempPath(), "img" & Key())
            Dim f = Open(Of Test)()
            f.txtinput.Text = Path.Combine(dir, "none")
            f.txtoutput.Text = Path.Combine(dir, "out.bmp")
            f.chkjpg.Checked = True
            Dialogs.Answer("OK")
            f.Button3.PerformClick()
            Assert.Equal("Please write correct Format jpg , bmp or bitmap !", Dialogs.Last())
            f.Close()
        End Sub
    End Class
End Namespace
