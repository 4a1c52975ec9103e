Imports MySql.Data.MySqlClient
''' <summary>
''' Text command console: each entry typed into comando is logged in TextBox2 and handled by
''' introducir_comando, which matches the whole text against a fixed set of commands.
''' </summary>
Public Class consola

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        introducir_comando()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The form is hidden rather than closed, so the form instance and the log in TextBox2 stay
        ' alive for the next time it is shown.
        Me.Hide()
    End Sub

    Private Sub comando_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comando.KeyPress
        ' Enter runs the same handler as Button1, so either way submits the current text.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            introducir_comando()
        Else
        End If
    End Sub

    Private Sub introducir_comando()
        ' Each input is echoed with a timestamp and "<-", while replies use "->". Typing ayuda,
        ' for example, adds a "<- ayuda" line followed by the help lines.
        TextBox2.Text = TextBox2.Text & vbNewLine & Now.ToString & " <- " & comando.Text
        ' Only a whole-text match selects a command. Extra spaces or other words fall through to
        ' Case Else.
        Select Case comando.Text
            Case "ayuda"
                TextBox2.Text = TextBox2.Text & vbNewLine & Now.ToString & " -> Listado de Comandos"
                TextBox2.Text = TextBox2.Text & vbNewLine & " - password administrador = Obtener el password de Administrador"
                TextBox2.Text = TextBox2.Text & vbNewLine & " - password usuario = Obtener el password de Usuario"
                TextBox2.Text = TextBox2.Text & vbNewLine & " - password mysql = obtener password mysql"
                TextBox2.Text = TextBox2.Text & vbNewLine & " - ruta mysql = obtener ruta mysql"
                TextBox2.Text = TextBox2.Text & vbNewLine & " - numero serie = Obtener el numero de serie (no operativo)"
                TextBox2.Text = TextBox2.Text & vbNewLine & " - numero maquina = Obtener el numero de maquina (no operativo)"
                TextBox2.Text = TextBox2.Text & vbNewLine & " - eliminar base de datos = Elimina la base de datos y huellas"
            Case "password administrador"
                ' The reply lines read values directly from My.Settings and show them as stored.
                TextBox2.Text = TextBox2.Text & vbNewLine & Now.ToString & " -> El password de administrador es: " & My.Settings.cod_Admin
            Case "password mysql"
                TextBox2.Text = TextBox2.Text & vbNewLine & Now.ToString & " -> El password de mysql es: " & My.Settings.password
            Case "ruta mysql"
                TextBox2.Text = TextBox2.Text & vbNewLine & Now.ToString & " -> La ruta de mysql es: " & My.Settings.servidor
            Case "password usuario"
                TextBox2.Text = TextBox2.Text & vbNewLine & Now.ToString & " -> El password de usuario es: " & My.Settings.cod_usu
            Case "eliminar base de datos"
                Dim DROP_DB As String
                Dim CmdS As MySqlCommand
                ' When a connection object exists it is closed first, so the Open call below
                ' always starts from a closed state.
                If Form1.DBCon Is Nothing Then
                Else
                    Form1.DBCon.Close()
                End If
                Form1.DBCon.Open()
                ' The drop targets the dcpr database by fixed name through Form1's shared
                ' connection, which is closed again once the command runs.
                DROP_DB = "Drop database dcpr;"
                CmdS = New MySqlCommand
                With CmdS
                    .CommandText = DROP_DB
                    .CommandType = CommandType.Text
                    .Connection = Form1.DBCon
                    .ExecuteNonQuery()
                End With
                Form1.DBCon.Close()
                ' The fixed-path file is deleted only after the database drop succeeds. If the
                ' file is missing, Kill raises an error after the database is already gone.
                Kill("c:\infoDCPR2\dcprhubc.fdb")
                ' The End statement that follows terminates the whole application, so the input
                ' box is not cleared on this path.
                TextBox2.Text = TextBox2.Text & vbNewLine & Now.ToString & " -> Base de datos y huellas eliminada."
                End
            Case Else
                TextBox2.Text = TextBox2.Text & vbNewLine & Now.ToString & " -> Comando desconocido. Escriba 'ayuda' para instrucciones"
        End Select
        ' Clearing the input here readies the box for the next command after every case except the
        ' database deletion.
        comando.Text = ""
    End Sub

    Private Sub comando_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comando.TextChanged

    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub TextBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.MouseUp

    End Sub

    Private Sub TextBox2_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.ParentChanged

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub
End Class
