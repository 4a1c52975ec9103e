''' <summary>
''' Employee list. Form1's ToolStripButton3 fills DataGrid1 with showgrid before showing it.
''' </summary>
Public Class usuarios

    ''' <summary>
    ''' Searches by name, member number or DNI. CheckBox1 marks rows without a print in red, as
    ''' ToolStripButton3 and listusu pass it to showgrid; CheckBox3 lists active employees only.
    ''' </summary>
    Public Sub buscar()
        Dim opcion As String = "1"
        If RadioButton2.Checked Then opcion = "2"
        If RadioButton3.Checked Then opcion = "3"
        Dim marcar_sin_huella As String = "0"
        If CheckBox1.Checked Then marcar_sin_huella = "1"
        Dim activos As String = "0"
        If CheckBox3.Checked Then activos = "1"
        If CheckBox2.Checked Then
            Form1.showgrid_que_usuarios_todo(TextBox1.Text, opcion, marcar_sin_huella, activos)
        Else
            Form1.showgrid_que_usuarios(TextBox1.Text, opcion, marcar_sin_huella, activos)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        buscar()
    End Sub

    ''' <summary>
    ''' Opens the chosen employee in listusu. Column 0 of the grid is the ID.
    ''' </summary>
    Private Sub DataGrid1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid1.CellDoubleClick
        If e.RowIndex < 0 Then
            Return
        End If
        Form1.llenardepartamentos()
        Form1.llenarseccioneslistado()
        Form1.llenarnumhorariosalta()
        listusu.CheckBox1.Checked = CheckBox1.Checked
        listusu.cargar(DataGrid1.Rows(e.RowIndex).Cells(0).Value)
        listusu.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.llenardepartamentos()
        Form1.llenarseccionesimport()
        Form1.llenarnumhorariosalta()
        Importar_desde_excel.ShowDialog()
        ' Under Mono a dialog ended by Hide leaves this window disabled.
        Enabled = True
    End Sub
End Class
