''' <summary>
''' Data-entry menu, opened from the main window and from the issue order screens. Each part of the
''' program adds the handlers of its buttons in a file dataentry.&lt;part&gt;.vb.
''' </summary>
Public Class dataentry

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
