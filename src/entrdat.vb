''' <summary>
''' Card number window (Ctrl+O on Form1). The serial reader (configuracion Timer2) and
''' Ventana_emergente also put a number in TextBox1 and call guardar.
''' </summary>
Public Class entrdat

    ''' <summary>
    ''' Looks the number up like Form1's Button9: with Form1.CheckBox2 ticked it clocks, otherwise it
    ''' only checks.
    ''' </summary>
    Public Sub guardar()
        If TextBox1.Text <> "" Then
            If Form1.CheckBox2.Checked = True Then
                Form1.tipo = "Fichaje"
            Else
                Form1.tipo = "Comprobacion"
            End If
            Form1.UserIdentifytarjeta(TextBox1.Text)
            TextBox1.Text = ""
        End If
        Me.Hide()
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            guardar()
        End If
    End Sub
End Class
