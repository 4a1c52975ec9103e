''' <summary>
''' Form for changing a schedule. GroupBox1 picks the schedule, GroupBox2 shows and edits it.
''' Index 0 of snhorario is the prompt, schedule ids start at index 1.
''' </summary>
Public Class listhorarios

    Private Sub snhorario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles snhorario.SelectedIndexChanged
        '~~~~~~~~~~~~~~~~~~~Cargo el horario elegido~~~~~~~~~~~~
        If snhorario.SelectedIndex > 0 Then
            Form1.showdatahorarios(snhorario.SelectedItem)
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If snhorario.SelectedIndex > 0 Then
            GroupBox1.Visible = False
            GroupBox2.Visible = True
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        GroupBox2.Visible = False
        GroupBox1.Visible = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '~~~~~~~~~~~~~~~~~~~Guardo los cambios del horario~~~~~~~~~~~~
        Form1.updatehorario(snhorario.SelectedItem)
        Me.Hide()
        Form1.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Hide()
        Form1.Show()
    End Sub
End Class
