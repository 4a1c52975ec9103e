''' <summary>
''' Form for a new schedule. Hours are typed as "HH:mm" text; Numnhorario only shows the number the
''' new row will get, insertnhorario lets the database assign it.
''' </summary>
Public Class Nhorario

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '~~~~~~~~~~~~~~~~~~~Guardo el nuevo horario~~~~~~~~~~~~
        Form1.insertnhorario()
        Me.Hide()
        Form1.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
        Form1.Show()
    End Sub
End Class
