Imports System.Drawing
Imports System.Drawing.Imaging
Imports Microsoft.Office.Interop.Excel

Public Class Test

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Public Function openimage()
        ' With no format checked, nothing is loaded or saved.
        If chkjpg.Checked = False And chkbmp.Checked = False And chkbitmap.Checked = False Then
            MsgBox("Please Select Image Format !", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, " Selection ")
        Else

            Dim b As Color = Control.DefaultBackColor
            b.ToString()

            Dim format As String
            Dim img2 As System.Drawing.Image
            Dim str As String

            ' The checked format's extension is appended to the input text, e.g. "D:\design\111"
            ' gives "D:\design\111.jpg". Any load failure falls back to the fixed default picture;
            ' when that fails too, the format message is shown and nothing is saved.
            Try
                If chkjpg.Checked Then
                    str = txtinput.Text + ".jpg"
                    img2 = img2.FromFile(str)
                ElseIf chkbmp.Checked Then
                    str = txtinput.Text + ".bmp"
                    img2 = img2.FromFile(str)
                ElseIf chkbitmap.Checked Then
                    str = txtinput.Text + ".bitmap"
                    img2 = img2.FromFile(str)
                End If
            Catch ex As Exception
                str = "D:\design\111.jpg"
                Try
                    img2 = img2.FromFile(str)
                Catch ex1 As Exception
                    MsgBox("Please write correct Format jpg , bmp or bitmap !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Format ")
                    Exit Function
                End Try
            End Try


            ' The output is always written as BMP, whatever extension the target name has. A
            ' failed save goes to the default path instead. The picture shown from the last save
            ' is disposed first, as it keeps that file locked.
            Try

                format = txtoutput.Text
                If PictureBox2.Image IsNot Nothing Then PictureBox2.Image.Dispose()
                PictureBox2.Image = Nothing
                img2.Save(format, Imaging.ImageFormat.Bmp)
            Catch ex As Exception
                format = "D:\design\202.bmp"
                img2.Save(format, Imaging.ImageFormat.Bmp)
            End Try


            Try
                ' str holds the path that actually loaded, so the fallback picture is shown when
                ' it was used.
                PictureBox1.Image = Drawing.Bitmap.FromFile(str)
                Dim str2 As String
                Try
                    str2 = txtoutput.Text
                    img2 = img2.FromFile(str2)
                Catch ex As Exception
                    str2 = "D:\design\202.bmp"
                    img2 = img2.FromFile(str2)
                End Try
                img2.Dispose()


                PictureBox2.Image = Drawing.Bitmap.FromFile(str2)
                MsgBox("Image Updated!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Done")

            Catch ex As Exception
                ' Any failure while showing either picture ends here.
                MsgBox("Please write correct Format jpg , bmp or bitmap !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Format ")
            End Try
        End If
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        openimage()
    End Sub

    Private Sub txtinput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtinput.TextChanged

    End Sub

    ''' <summary>
    ''' Each of these handlers clears the other two boxes when its own box becomes checked, so at
    ''' most one format is ever checked.
    ''' </summary>
    Private Sub chkjpg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkjpg.CheckedChanged
        If Not chkjpg.Checked Then Exit Sub
        chkbitmap.Checked = False
        chkbmp.Checked = False
    End Sub

    Private Sub chkbmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbmp.CheckedChanged
        If Not chkbmp.Checked Then Exit Sub
        chkbitmap.Checked = False
        chkjpg.Checked = False
    End Sub

    Private Sub chkbitmap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbitmap.CheckedChanged
        If Not chkbitmap.Checked Then Exit Sub
        chkjpg.Checked = False
        chkbmp.Checked = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub
End Class
