''' <summary>
''' Start-up splash with the registration data and version; Form1 fills it and enables Timer1
''' before ShowDialog.
''' </summary>
Public Class inicio

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub

End Class
