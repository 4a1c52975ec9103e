''' <summary>
''' Small window kept on top (configuracion CheckBox11, Form1 CheckBox3) into which a card number is
''' typed or a keyboard-emulating reader writes it; Enter hands it to entrdat.guardar.
''' </summary>
Public Class Ventana_emergente

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            entrdat.TextBox1.Text = TextBox1.Text
            TextBox1.Text = ""
            entrdat.guardar()
        End If
    End Sub

    ''' <summary>
    ''' The callers place the window at V_E_X, V_E_Y, so where it is dragged to is kept there (My
    ''' settings are saved on exit).
    ''' </summary>
    Private Sub Ventana_emergente_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        My.Settings.V_E_X = Location.X
        My.Settings.V_E_Y = Location.Y
    End Sub
End Class
