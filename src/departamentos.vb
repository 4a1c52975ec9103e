''' <summary>
''' Form for adding and renaming departments. The grid's first column must hold the department ID,
''' because the row click reads Cells(0).
''' </summary>
Public Class departamentos

    ''' <summary>
    ''' nuevodepartamento refreshes the grid, the department lists and the next code itself.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '~~~~~~~~~~~~~~~~~~~Añado un departamento en la tabla departamentos~~~~~~~~~~~~
        If descdepartamento.Text = "" Then
            Select Case Form1.idioma
                Case 0
                    MsgBox("Introduzca Descripcion del Departamento, por favor")
                Case 1
                    MsgBox("Please, Insert the Department Description")
            End Select
        Else
            Form1.nuevodepartamento()
            descdepartamento.Text = ""
        End If
    End Sub

    Private Sub DataGrid2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid2.CellClick
        '~~~~~~~~~~~~~~~~~~~Relleno panel de modificacion con el departamento elegido~~~~~~~~~~~~
        If e.RowIndex < 0 Then
            Return
        End If
        coddepartamenton.Text = DataGrid2.Rows(e.RowIndex).Cells(0).Value.ToString
        descdepartamenton.Text = DataGrid2.Rows(e.RowIndex).Cells("descripcion").Value.ToString
        guardep.Enabled = True
    End Sub

    ''' <summary>
    ''' guardardepartamento refreshes the grid and turns this button off until another row is chosen.
    ''' </summary>
    Private Sub guardep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guardep.Click
        '~~~~~~~~~~~~~~~~~~~Guardo el departamento al que he cambiado su descripccion~~~~~~~~~~~~
        If descdepartamenton.Text = "" Then
            Select Case Form1.idioma
                Case 0
                    MsgBox("Introduzca Descripcion del Departamento, por favor")
                Case 1
                    MsgBox("Please, Insert the Department Description")
            End Select
        Else
            Form1.guardardepartamento()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
        Form1.Show()
    End Sub
End Class
