''' <summary>
''' About window; Form1_Load fills version, versiondb and nserie.
''' </summary>
Public Class acercade

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
