''' <summary>
''' Manual clocking window for a user picked from usuarioslistados. Picking a user calls
''' Form1.fichman with that user's id. Button1 clocks with tipo "Fichaje" and then calls fichman
''' again. Button2 records the incidence chosen in linci, passing its code through Form1.inci with
''' tipo "Incidencia". Form1.tipo, and Form1.inci for incidences, are set before each
''' UserIdentifymanual call; Button6 reruns both manual grids in Form1, and each of four date boxes
''' opens a calendar that fills it.
''' </summary>
Public Class fich_man

    ''' <summary>
    ''' The user items read "id - nombre apellidos"; the id is the text before the first space.
    ''' </summary>
    Private Function idusuario() As String
        ' With "25 - Ana Ruiz" the split on spaces yields "25".
        Return Split(CStr(usuarioslistados.SelectedItem), " ")(0)
    End Function

    Private Sub usuarioslistados_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles usuarioslistados.SelectedIndexChanged
        Form1.fichman(idusuario())
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.tipo = "Fichaje"
        Form1.UserIdentifymanual(idusuario())
        ' Repeats the call made when a user is picked, so that view is built again after the new
        ' clock.
        Form1.fichman(idusuario())
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Same rule for incidences: "3 - Medico" passes "3" as Form1.inci.
        Form1.inci = Split(CStr(linci.SelectedItem), " ")(0)
        Form1.tipo = "Incidencia"
        Form1.UserIdentifymanual(idusuario())
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Form1.showgridmanual()
        Form1.showgridmanual_incidencias()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Close, not Hide: under Mono a dialog ended by Hide leaves the main window disabled.
        Me.Close()
    End Sub

    ' Each date box opens its calendar; the calendar writes the date as yyyy-MM-dd and hides
    ' when it loses focus, as in listfich.
    Private Sub fechalistados1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistados1.Click
        MC1.Visible = True
    End Sub

    Private Sub fechalistados2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistados2.Click
        MC2.Visible = True
    End Sub

    Private Sub fechalistados3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistados3.Click
        MC3.Visible = True
    End Sub

    Private Sub fechalistados4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fechalistados4.Click
        MC4.Visible = True
    End Sub

    ''' <summary>
    ''' Handling both events means any change of the selected date, by mouse or keyboard, updates
    ''' the box.
    ''' </summary>
    Private Sub MC1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC1.DateChanged, MC1.DateSelected
        fechalistados1.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC2_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC2.DateChanged, MC2.DateSelected
        fechalistados2.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC3_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC3.DateChanged, MC3.DateSelected
        fechalistados3.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    Private Sub MC4_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC4.DateChanged, MC4.DateSelected
        fechalistados4.Text = e.Start.ToString("yyyy-MM-dd")
    End Sub

    ''' <summary>
    ''' One handler serves all four calendars; sender is an Object, so Visible is set late-bound.
    ''' </summary>
    Private Sub MC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MC1.LostFocus, MC2.LostFocus, MC3.LostFocus, MC4.LostFocus
        sender.Visible = False
    End Sub
End Class
