Imports MySql.Data.MySqlClient

''' <summary>
''' One employee for editing, opened from usuarios. While it is open the serial card reader writes
''' into n_tarjeta (configuracion.reclamado = "list").
''' </summary>
Public Class listusu
    ' Read by Form1.guardarlistusuarios: the print template and huella_tomada.
    Public HUELLA_FIR As String
    Public h_registrada As String

    ''' <summary>
    ''' Loads the employee's row. The combos must be filled first (llenardepartamentos,
    ''' llenarseccioneslistado, llenarnumhorariosalta), because their items start with the stored numbers.
    ''' </summary>
    Public Sub cargar(ByVal id As String)
        Dim imagen As Object = DBNull.Value
        If Form1.DBCon IsNot Nothing Then
            Form1.DBCon.Close()
        End If
        Form1.DBCon.Open()
        Dim cmd As New MySqlCommand
        cmd.Connection = Form1.DBCon
        cmd.CommandText = "SELECT * FROM USUARIOS WHERE ID = @id;"
        cmd.Parameters.AddWithValue("@id", id)
        Dim reader As IDataReader = cmd.ExecuteReader()
        While reader.Read()
            cod.Text = reader!id
            nombre.Text = reader!nombre & ""
            apellidos.Text = reader!APELLIDOS & ""
            telefono.Text = reader!telefono & ""
            email.Text = reader!email & ""
            dni.Text = reader!dni & ""
            n_socio.Text = reader!n_socio & ""
            n_tarjeta.Text = reader!n_tarjeta & ""
            falta.Text = reader!fechaalta & ""
            f_baja.Text = reader!fecha_baja & ""
            ANACIMIENTO.Text = reader!ANACIMIENTO & ""
            CARGO.Text = reader!CARGO & ""
            INFOEXTRA.Text = reader!INFOEXTRA & ""
            horario.SelectedIndex = horario.FindStringExact(Val(reader!HORARIO & ""))
            departamento.SelectedIndex = departamento.FindString(Val(reader!DEPARTAMENTO & "") & " - ")
            seccion.SelectedIndex = seccion.FindString(Val(reader!seccion & "") & " - ")
            Activo.Checked = (Val(reader!activo & "") = 1)
            ' UserFIR is read back as ASCII text when the column holds bytes, as
            ' pasar_huella_de_mysql_a_db_nitgen does.
            If TypeOf reader!UserFIR Is Byte() Then
                HUELLA_FIR = System.Text.Encoding.ASCII.GetString(reader!UserFIR)
            Else
                HUELLA_FIR = reader!UserFIR & ""
            End If
            h_registrada = reader!huella_tomada & ""
            imagen = reader!imagen
        End While
        reader.Close()
        Form1.DBCon.Close()
        nom2.Text = ""
        imagenred.Image = Nothing
        If Not IsDBNull(imagen) Then
            Form1.Bytes_imagen(imagen, "", imagenred)
        End If
        guar.Enabled = False
    End Sub

    ''' <summary>
    ''' The photo is saved only when a new one was chosen (nom2 names it); "No" skips it.
    ''' </summary>
    Private Function condicion() As String
        If nom2.Text = "" Then
            Return "No"
        End If
        Return ""
    End Function

    Private Sub modi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modi.Click
        Form1.guardarlistusuarios(cod.Text, nom2.Text, condicion())
    End Sub

    ''' <summary>
    ''' Saves after Button3 has taken a print: the row, then the print store (the old print is
    ''' removed; the new one is added, or the print is marked as not taken when none was taken).
    ''' </summary>
    Private Sub guar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guar.Click
        Form1.guardarlistusuarios(cod.Text, nom2.Text, condicion())
        NSDK.NSDK_DelUser(cod.Text)
        If HUELLA_FIR <> "" Then
            Form1.guardar_huella(cod.Text, HUELLA_FIR)
        Else
            Form1.guardar_huella_como_no_tomada(cod.Text)
        End If
        Form1.cmdSaveDB_Click()
        guar.Enabled = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        HUELLA_FIR = NSDK.NSDK_GetUserFIR()
        If HUELLA_FIR = "" Then
            h_registrada = "0"
        Else
            h_registrada = "1"
        End If
        guar.Enabled = True
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            imagenred.Image = Form1.resizeImage(OpenFileDialog1.FileName)
            nom2.Text = "c:\infoDCPR2\imagenred.jpg"
            imagenred.Image.Save(nom2.Text, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Form1.DBCon IsNot Nothing Then
            Form1.DBCon.Close()
        End If
        Form1.DBCon.Open()
        Dim cmd As New MySqlCommand
        cmd.Connection = Form1.DBCon
        cmd.CommandText = "DELETE FROM USUARIOS WHERE ID = @id;"
        cmd.Parameters.AddWithValue("@id", cod.Text)
        cmd.ExecuteNonQuery()
        Form1.DBCon.Close()
        NSDK.NSDK_DelUser(cod.Text)
        Form1.cmdSaveDB_Click()
        usuarios.buscar()
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Form1.Exportar(usuarios.DataGrid1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub listusu_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            configuracion.reclamado = "list"
        Else
            configuracion.reclamado = ""
        End If
    End Sub
End Class
