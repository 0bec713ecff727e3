''' <summary>
''' Lets the user load a JPG into pbox and save it in the GetImageDir folder under a name built from
''' Aq, Ad and Ac joined by underscores with an ".img" extension. Button4 closes the form without
''' saving.
''' </summary>
Public Class Form47

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        AttachImage = False
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim yn As Boolean = False

        ' Slashes would act as path separators in the file name, so "A/B" becomes "A@B"; Aq itself
        ' is overwritten.
        Aq = Aq.Replace("/", "@")

        ' Answering No leaves yn False, so nothing is written and the form stays open.
        If My.Computer.FileSystem.FileExists(GetImageDir() + Aq + "_" + Ad + "_" + Ac + ".img") Then
            If MsgBox("Image already defined. Replace?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                yn = True
            End If
        Else
            yn = True
        End If

        Try
            If yn Then
                ' When pbox holds no image, this throws and the Catch reports the error.
                pbox.Image.Save(GetImageDir() + Aq + "_" + Ad + "_" + Ac + ".img")
                MsgBox("Saved!")
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox("Image could not be saved: " + ex.Message)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fileDialog As New OpenFileDialog()
        fileDialog.Title = "Locate Image File..."
        'Put extensions you want to be used like JPG, PNG etc.

        fileDialog.Filter = "Image Files|*.jpg"
        If (fileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Dim oldImage As Image = pbox.Image
            ' Reading the bytes into memory first leaves the chosen file unlocked.
            pbox.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(fileDialog.FileName)))
            ' The old image is disposed only after the new one is assigned, so pbox never shows a
            ' disposed image.
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End If
    End Sub
End Class
