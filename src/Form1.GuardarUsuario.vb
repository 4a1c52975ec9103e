' Saves the user edit form `listusu` back to its `USUARIOS` row and can also mark that user's
' fingerprint as not taken. Both public methods close and reopen the shared `DBCon` before their
' update and close it afterwards. Both end by refreshing the grid through `showgrid` with "1" or
' "0", taken from `listusu.CheckBox1`.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub guardarlistusuarios(ByVal idUsuario As Integer, ByVal nombre As String, ByVal condicion As String)
        Dim activo As Integer

        ' The main update picks its row by `cod.Text`, but the image update picks it by
        ' `idUsuario`, so callers must pass the id shown in `cod`.
        With listusu
            ' The active checkbox becomes 1 or 0 and is sent as the string "1" or "0".
            If .Activo.Checked = True Then
                activo = 1
            Else
                activo = 0
            End If

            ' Closing first means `Open` is never called on a connection that is already open,
            ' which ADO.NET connections reject.
            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()

            Dim nom As String = .nom2.Text
            Dim cmd2 = New MySql.Data.MySqlClient.MySqlCommand
            cmd2.CommandText = "update USUARIOS set email = @email, UserFIR = @UserFIR, fecha_baja = @fecha_baja, huella_tomada = @huella_tomada, dni = @dni, " &
                "n_socio = @n_socio, n_Tarjeta = @n_Tarjeta, nombre = @nombre, apellidos = @apellidos, telefono = @telefono, " &
                "cargo = @cargo, infoextra = @infoextra, departamento = @departamento, seccion = @seccion, " &
                "horario = @horario, activo = @activo Where ID = @ID"
            cmd2.Parameters.AddWithValue("@email", .email.Text)
            ' Fingerprint template and taken flag come from form members rather than control text.
            cmd2.Parameters.AddWithValue("@UserFIR", .HUELLA_FIR)
            cmd2.Parameters.AddWithValue("@fecha_baja", .f_baja.Text)
            cmd2.Parameters.AddWithValue("@huella_tomada", .h_registrada)
            cmd2.Parameters.AddWithValue("@dni", .dni.Text)
            cmd2.Parameters.AddWithValue("@n_socio", .n_socio.Text)
            cmd2.Parameters.AddWithValue("@n_Tarjeta", .n_tarjeta.Text)
            cmd2.Parameters.AddWithValue("@nombre", .nombre.Text)
            cmd2.Parameters.AddWithValue("@apellidos", .apellidos.Text)
            cmd2.Parameters.AddWithValue("@telefono", .telefono.Text)
            cmd2.Parameters.AddWithValue("@cargo", .CARGO.Text)
            cmd2.Parameters.AddWithValue("@infoextra", .INFOEXTRA.Text)
            ' Department, section and schedule are stored as the ids their items start with, e.g.
            ' "3 - Almacen" becomes "3". With nothing selected the value is "0".
            cmd2.Parameters.AddWithValue("@departamento", CStr(Val(.departamento.SelectedItem & "")))
            cmd2.Parameters.AddWithValue("@seccion", CStr(Val(.seccion.SelectedItem & "")))
            cmd2.Parameters.AddWithValue("@horario", CStr(Val(.horario.SelectedItem & "")))
            cmd2.Parameters.AddWithValue("@activo", CStr(activo))
            cmd2.Parameters.AddWithValue("@ID", .cod.Text)
            cmd2.CommandType = CommandType.Text
            cmd2.Connection = DBCon
            cmd2.ExecuteNonQuery()
            DBCon.Close()

            ' Only "No" skips the image save and grid refresh; any other value, including an empty
            ' string, runs both.
            If condicion = "No" Then
            Else
                'Guardar imagen
                ms = listusu.imagenred.Image
                ' The bytes are built from `nom`, the text of `nom2`, not from the `nombre`
                ' argument.
                imagenByte = imagen_Bytes(nom)

                ' The image goes in through the `?archivo` parameter; `UpdateBD` returning "1"
                ' counts as success, and any other result shows the failure message.
                Dim r As String = UpdateBD(("UPDATE USUARIOS SET imagen = ?archivo WHERE id='" & idUsuario & "'"), imagenByte)
                If r = "1" Then
                    MsgBox("Archivo guardado")
                Else
                    MsgBox("Archivo no se guardó")
                End If

                Dim t As String
                If listusu.CheckBox1.Checked = True Then
                    t = "1"
                Else
                    t = "0"
                End If

                showgrid(t)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sets `UserFIR` to empty and `huella_tomada` to '0' for the row whose ID is in `cod.Text`,
    ''' then always refreshes the grid.
    ''' </summary>
    Public Sub guardar_huella_como_no_tomada(ByVal idUsuario As Integer)
        With listusu
            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If

            DBCon.Open()

            Dim cmd2 = New MySql.Data.MySqlClient.MySqlCommand
            cmd2.CommandText = "update USUARIOS set UserFIR ='', huella_tomada = '0' Where ID = @ID"
            cmd2.Parameters.AddWithValue("@ID", .cod.Text)
            cmd2.CommandType = CommandType.Text
            cmd2.Connection = DBCon
            cmd2.ExecuteNonQuery()
            DBCon.Close()

            Dim t As String
            If listusu.CheckBox1.Checked = True Then
                t = "1"
            Else
                t = "0"
            End If

            showgrid(t)
        End With
    End Sub

    Private Sub ListadoDeFichajesEmparejadosToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub
End Class
