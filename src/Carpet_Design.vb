Public Class Carpet_Design

    Private Sub Carpet_Design_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    End Sub

    Private Sub carimg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles carimg.Click

    End Sub

    ''' <summary>
    ''' Back only closes this window. Nothing on it is saved or passed back.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
