''' <summary>
''' Welcome window shown by Form1.anotar_fichaje; cargar_Datos_para_bienv fills it. When the
''' timed option is on, anotar_fichaje sets Timer1 to configuracion's tiempo seconds.
''' </summary>
Public Class bienv

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub
End Class
