''' <summary>
''' Shows the update that Form1.revisar_Actualizacion found on the maker's server.
''' </summary>
Public Class Actualizacion

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
