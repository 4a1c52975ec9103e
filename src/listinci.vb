Public Class listinci

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The items read "id - descripcion"; the incident number is the text before the first space.
        Form1.inci = Split(CStr(linci.SelectedItem), " ")(0)
        Form1.tipo = "Incidencia"
        Form1.regincidencia()
        ' Close, not Hide: under Mono a dialog ended by Hide leaves the main window disabled.
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
