''' <summary>
''' Asks the user to choose feet, meter or yard, stores the choice in
''' TORVAVIK.components.size_setting, then closes and opens ssizesetting as a modal dialog.
''' </summary>
Public Class size

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' With no option checked, a warning shows and the form stays open, so size_setting is
        ' written only with one of three strings.
        If rbfeet.Checked = False And rbmetr.Checked = False And rbyard.Checked = False Then
            MsgBox("Please Select Any One From These Option !", MsgBoxStyle.Exclamation, "Selectin Error!")

        Else


            If rbfeet.Checked = True Then

                TORVAVIK.components.size_setting = "feet"

            ElseIf rbmetr.Checked = True Then
                TORVAVIK.components.size_setting = "meter"

            ElseIf rbyard.Checked = True Then
                TORVAVIK.components.size_setting = "yard"
            End If
            Me.Close()
            ' ShowDialog blocks until ssizesetting is dismissed, so the Focus call runs only
            ' afterwards.
            Dim ob As New ssizesetting
            ob.ShowDialog()
            ob.Focus()

        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        TORVAVIK.components.FadeClose(Me)

    End Sub
End Class
