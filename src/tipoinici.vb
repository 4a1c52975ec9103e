''' <summary>
''' Form for the names of incident types 1 to 9 (t1 to t9), filled by Form1.SHOWDATAinci.
''' </summary>
Public Class tipoinici

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '~~~~~~~~~~~~~~~~~~~Guardo los tipos de incidencia~~~~~~~~~~~~
        Form1.actualizarinci()
        Me.Hide()
        Form1.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
        Form1.Show()
    End Sub
End Class
