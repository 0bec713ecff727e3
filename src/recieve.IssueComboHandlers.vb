' Part of the recieve form that drives keyboard entry through the item fields. Pressing Enter
' moves focus along a fixed chain: quality, design, color, size, then shape. The size box accepts
' only the keys needed for a dimension, and its text is copied into TextBox2 whenever it loses
' focus.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    Private Sub cmbprodmangr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbprodmangr.SelectedIndexChanged

    End Sub

    Private Sub txtquality_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtquality.KeyDown
        ' Only Enter advances focus, so other keys reach the quality box as usual.
        If e.KeyCode = Keys.Enter Then
            txtdesign.Focus()

        End If
    End Sub


    Private Sub txtquality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquality.SelectedIndexChanged

    End Sub
    Private Sub txtdesign_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcolor.Focus()
        End If
    End Sub

    Private Sub txtdesign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdesign.SelectedIndexChanged

    End Sub

    Private Sub txtcolor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcolor.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbsize.Focus()
        End If
    End Sub

    Private Sub txtcolor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcolor.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Despite its name, this handler is wired to cmbsize, and its Enter goes to txtshape, the last
    ''' link in the chain.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsize.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtshape.Focus()
        End If
    End Sub
    Private Sub cmbsize_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsize.KeyPress

        ' Lets through digits, X or x, a dot and Backspace, so a size such as "10x12.5" can be
        ' typed. Setting Handled for any other key stops it from reaching the box.
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = Chr(Keys.Back) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub cmbsize_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsize.LostFocus
        ' Runs each time focus leaves, so TextBox2 always holds the size last shown, whether typed
        ' or picked from the list.
        TextBox2.Text = cmbsize.Text
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsize.SelectedIndexChanged

    End Sub
End Class
