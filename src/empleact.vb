''' <summary>
''' Window whose first button reruns Form1.empleadostrabajando and whose second only hides it.
''' </summary>
Public Class empleact

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.empleadostrabajando()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub
End Class
