' Fills the welcome form and the selection lists of several other forms from the MySQL database,
' and starts fingerprint capture for clock-ins and incidents. Every database routine shares the
' form-level DBCon connection. Each one closes it, reopens it, runs one query and copies rows from
' a data reader into controls. List fillers put a localized prompt, chosen by idioma, at index 0
' and select it before appending rows as "id - text". The two capture routines differ only in the
' tipo value they set before passing the captured template to UserIdentify, while resizeImage
' separately turns a picture file into a thumbnail of at most 220 pixels a side.
Imports System.Management
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Supplies the GetThumbnailImageAbort delegate that resizeImage must pass to
    ''' GetThumbnailImage; it always returns False.
    ''' </summary>
    Function ThumbnailCallback() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Shows the USUARIOS row whose ID equals id on the bienv form: text fields, the
    ''' active/inactive marker (ca or ci) and the stored picture in PictureBox2.
    ''' </summary>
    Sub cargar_Datos_para_bienv(ByVal id As String)

        With bienv


            ' Closing first makes sure Open below starts from a closed state, including when an
            ' earlier call returned early and left the connection open.
            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If

            DBCon.Open()

            'comprobamos mediante llamada a BBDD que existe
            Dim cmd As MySqlCommand


            cmd = New MySqlCommand
            cmd.Connection = DBCon
            cmd.CommandText = "SELECT * FROM `USUARIOS` WHERE `ID`=@id;"
            ' The id is bound as a parameter rather than spliced into the SQL text.
            cmd.Parameters.AddWithValue("@id", id)


            'con el command object we get the reader
            cmd.CommandType = CommandType.Text
            Dim dr As IDataReader
            dr = cmd.ExecuteReader()

            Dim a As Integer
            Dim filename As String
            Dim imagen() As Byte
            While dr.Read()

                ' Cleared first so a user without a usable picture does not keep the previous
                ' user's image.
                .PictureBox2.Image = Nothing

                .cod.Text = dr("id")
                .nombre.Text = dr("nombre")

                ' Appending "" shows a null column as an empty box, not the previous user's text.
                Try
                    .apellidos.Text = dr("APELLIDOS") & ""
                Catch
                End Try
                .telefono.Text = dr("telefono") & ""
                .email.Text = dr("email") & ""
                .falta.Text = dr("fechaalta") & ""
                .cargo.Text = dr("CARGO") & ""
                .anacimiento.Text = dr("ANACIMIENTO") & ""
                .infoextra.Text = dr("INFOEXTRA") & ""

                ' Like APELLIDOS, this read is wrapped so a failure leaves the box unchanged
                ' instead of aborting the whole load.
                Try

                    .n_tarjeta.Text = dr("n_tarjeta") & ""
                Catch ex As Exception

                End Try

                ' activo must convert to an integer; 1 shows ca and hides ci, and any other value,
                ' such as 0, does the reverse.
                a = dr("activo")
                If a = 1 Then
                    .ca.Visible = True
                    .ci.Visible = False
                Else

                    .ca.Visible = False
                    .ci.Visible = True
                End If
                'cargamos la imagen

                Try
                    ' These reads are wrapped so a null or missing column does not stop the row;
                    ' imagen then keeps what it held before, which is Nothing on the first row.
                    filename = dr("filename")
                Catch
                End Try

                Try
                    imagen = dr("imagen")
                Catch ex As Exception
                End Try

                Try

                    ' A null filename counts as no picture: the method returns with the text
                    ' fields filled and PictureBox2 empty.
                    If dr("filename") Is DBNull.Value Then
                        Exit Sub
                    End If
                Catch ex As Exception

                    Me.ListBox1.Items.Add("Error cargando imagen Filename: " & ex.ToString)
                End Try


                Try

                    ' The bytes pass through a fixed temporary file path that each load
                    ' overwrites; Bytes_imagen receives the bytes, that path and the target
                    ' picture box.
                    filename = "C:\infoDCPR2\temp.jpg"
                    Bytes_imagen(imagen, filename, .PictureBox2)


                Catch ex As Exception

                    Me.ListBox1.Items.Add("Error cargando imagen: " & ex.ToString)
                    ' After a failed picture load the loop moves on to the next row instead of
                    ' returning.
                    Continue While
                End Try

                ' Stops after the first row whose picture loaded, so at most one user is
                ' displayed.
                Exit Sub

            End While

        End With

        ' Reached only when no row matched or every row's picture failed to load.
        DBCon.Close()
    End Sub
    ''' <summary>
    ''' Loads the picture file and returns a new thumbnail no larger than 220 by 220 pixels; the
    ''' caller owns the returned image.
    ''' </summary>
    Function resizeImage(pImagen As String) As Image
        Dim myCallback As New Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)

        Dim img As Image = Image.FromFile(pImagen)

        Const reduceSize As Integer = 10
        Dim targetHeight As Integer = img.Height
        Dim targetWidth As Integer = img.Width

        Dim height As Integer
        Dim width As Integer

        ' Both branches set the same 220 by 220 bound, so orientation does not change the limit.
        If img.Height > img.Width Then
            width = 220 '220
            height = 220
        Else
            width = 220 '220
            height = 220
        End If

        If (img.Height > height) Or (img.Width > width) Then

            ' Both sides shrink by the same 10 pixels per step, not in proportion, so the aspect
            ' ratio is lost. A 500 wide by 300 high image needs 28 steps to reach 220 by 20, and a
            ' very wide image can drive the height below zero.
            While targetHeight > height Or targetWidth > width
                targetHeight = targetHeight - reduceSize
                targetWidth = targetWidth - reduceSize
            End While

        End If

        ' Catches those small or negative results and also enlarges images that started at 200 or
        ' less on a side: 150 by 150 becomes 220 by 220, while 230 by 225 shrinks once to 220 by
        ' 215 and is kept.
        If targetHeight <= 200 Or targetWidth <= 200 Then

            targetWidth = 220
            targetHeight = 220

        End If

        ' Two half turns leave the pixels as they were; rotating is a common way to make GDI+ drop
        ' a thumbnail embedded in the file, so GetThumbnailImage scales the full picture.
        img.RotateFlip(RotateFlipType.Rotate180FlipNone)
        img.RotateFlip(RotateFlipType.Rotate180FlipNone)
        Dim newImage As Image = img.GetThumbnailImage(targetWidth, targetHeight, myCallback, IntPtr.Zero)
        ' Disposing the source releases the lock that Image.FromFile holds on the file; the
        ' thumbnail is a separate image.
        img.Dispose()

        Return newImage
    End Function
    ''' <summary>
    ''' Starts a clock-in: marks the shared tipo as Fichaje, captures a fingerprint template through
    ''' NSDK_GetHuella and hands it to UserIdentify.
    ''' </summary>
    Private Sub FicharToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        textcompro.Text = ""
        tipo = "Fichaje"

        Dim hexas As String

        hexas = NSDK.NSDK_GetHuella()


        UserIdentify(hexas)

    End Sub

    Private Sub ToolStripStatusLabel1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripStatusLabel1.Click

    End Sub

    ''' <summary>
    ''' The incident-type list is refilled from the database before the dialog opens modally, so it
    ''' shows the current Tipos_Incidencia rows.
    ''' </summary>
    Private Sub RegistrarIncidenciaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)


        Call llenarincidencias()
        listinci.ShowDialog()
    End Sub

    ''' <summary>
    ''' Refills listinci.linci and fich_man's linci and linci2 with a localized prompt at index 0,
    ''' followed by one "id - descripcion" item per Tipos_Incidencia row.
    ''' </summary>
    Private Sub llenarincidencias()
        listinci.linci.Items.Clear()

        fich_man.linci.Items.Clear()
        fich_man.linci2.Items.Clear()
        ' idioma must be 0 to 3; for any other value no prompt is added, and selecting index 0 on
        ' the still-empty lists throws.
        Select Case idioma
            Case 0
                listinci.linci.Items.Add("Escoja Tipo de Incidencia")
                fich_man.linci.Items.Add("Escoja Tipo de Incidencia")
                fich_man.linci2.Items.Add("Escoja Tipo de Incidencia")
            Case 1
                listinci.linci.Items.Add("Select Type of Incidence")
                fich_man.linci.Items.Add("Select Type of Incidence")
                fich_man.linci2.Items.Add("Select Type of Incidence")
            Case 2
                listinci.linci.Items.Add("Wählen Sie Art der Impact")
                fich_man.linci.Items.Add("Wählen Sie Art der Impact")
                fich_man.linci2.Items.Add("Wählen Sie Art der Impact")
            Case 3
                listinci.linci.Items.Add("Seleccioneu Tipus d'Incidència")
                fich_man.linci.Items.Add("Seleccioneu Tipus d'Incidència")
                fich_man.linci2.Items.Add("Seleccioneu Tipus d'Incidència")
        End Select

        listinci.linci.SelectedIndex = 0
        fich_man.linci.SelectedIndex = 0
        fich_man.linci2.SelectedIndex = 0
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim cmd As MySqlCommand

        Dim dr As IDataReader

        cmd = New MySqlCommand
        cmd.Connection = DBCon
        cmd.CommandText = "SELECT * FROM Tipos_Incidencia"
        cmd.CommandType = CommandType.Text

        Try
            dr = cmd.ExecuteReader()
        Catch
            ' On query failure the message is logged to the main form's ListBox1 and the lists
            ' keep only the prompt.
            Me.ListBox1.Items.Add("Error " & Err.Description())
            Exit Sub
        End Try

        While dr.Read()

            listinci.linci.Items.Add(dr("id") & " - " & dr("descripcion"))
            fich_man.linci.Items.Add(dr("id") & " - " & dr("descripcion"))
            fich_man.linci2.Items.Add(dr("id") & " - " & dr("descripcion"))

        End While
        dr = Nothing
        DBCon.Close()
    End Sub

    ''' <summary>
    ''' Follows the same capture and identification path as the clock-in handler; only tipo differs,
    ''' set to Incidencia before UserIdentify runs.
    ''' </summary>
    Sub regincidencia()
        textcompro.Text = ""
        tipo = "Incidencia"


        Dim hexas As String

        hexas = NSDK.NSDK_GetHuella()

        UserIdentify(hexas)

    End Sub
    Private Sub ListadoDeFichaesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Refills the user pickers of listfich, listfich_Auto, fichemp, Listadoinci and fich_man with
    ''' a localized prompt at index 0 and one "id - nombre apellidos" item per active user.
    ''' </summary>
    Sub llenarusuarios()

        listfich.usuarioslistados.Items.Clear()
        listfich_Auto.usuarioslistados.Items.Clear()
        fichemp.usuariosempa.Items.Clear()
        Listadoinci.usuariosempa.Items.Clear()

        fich_man.usuarioslistados.Items.Clear()

        Select Case idioma
            Case 0
                listfich.usuarioslistados.Items.Add("Todos los usuarios")
                listfich_Auto.usuarioslistados.Items.Add("Todos los usuarios")
                fichemp.usuariosempa.Items.Add("Seleccionar un usuario")
                Listadoinci.usuariosempa.Items.Add("Todos los usuarios")
                fich_man.usuarioslistados.Items.Add("Todos los usuarios")
            Case 1
                listfich.usuarioslistados.Items.Add("All Users")
                listfich_Auto.usuarioslistados.Items.Add("All Users")
                fichemp.usuariosempa.Items.Add("Select User")
                Listadoinci.usuariosempa.Items.Add("All Users")
                fich_man.usuarioslistados.Items.Add("Todos los usuarios")
            Case 2
                listfich.usuarioslistados.Items.Add("All Users")
                listfich_Auto.usuarioslistados.Items.Add("All Users")
                fichemp.usuariosempa.Items.Add("Wählen Sie einen Benutzer")
                Listadoinci.usuariosempa.Items.Add("All Users")
                fich_man.usuarioslistados.Items.Add("Alle Benutzer")
            Case 3
                listfich.usuarioslistados.Items.Add("Tots els usuaris")
                listfich_Auto.usuarioslistados.Items.Add("Tots els usuaris")
                fichemp.usuariosempa.Items.Add("Selecciona un usuari")
                Listadoinci.usuariosempa.Items.Add("Tots els usuaris")
                fich_man.usuarioslistados.Items.Add("Tots els usuaris")
        End Select
        listfich.usuarioslistados.SelectedIndex = 0
        listfich_Auto.usuarioslistados.SelectedIndex = 0
        fichemp.usuariosempa.SelectedIndex = 0
        Listadoinci.usuariosempa.SelectedIndex = 0
        fich_man.usuarioslistados.SelectedIndex = 0

        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim cmd As MySqlCommand

        Dim dr As IDataReader

        cmd = New MySqlCommand
        cmd.Connection = DBCon
        ' Inactive users are left out, so they cannot be picked in any of these lists.
        cmd.CommandText = "SELECT * FROM USUARIOS where activo = '1'"
        cmd.CommandType = CommandType.Text

        Try
            dr = cmd.ExecuteReader()
        Catch
            Me.ListBox1.Items.Add("Error " & Err.Description())
            Exit Sub
        End Try

        While dr.Read()


            ' A null apellidos concatenates as empty, which leaves a trailing space after nombre.
            listfich.usuarioslistados.Items.Add(dr("id") & " - " & dr("nombre") & " " & dr("apellidos"))
            listfich_Auto.usuarioslistados.Items.Add(dr("id") & " - " & dr("nombre") & " " & dr("apellidos"))
            fichemp.usuariosempa.Items.Add(dr("id") & " - " & dr("nombre") & " " & dr("apellidos"))
            Listadoinci.usuariosempa.Items.Add(dr("id") & " - " & dr("nombre") & " " & dr("apellidos"))
            fich_man.usuarioslistados.Items.Add(dr("id") & " - " & dr("nombre") & " " & dr("apellidos"))
        End While

        dr = Nothing


        DBCon.Close()
    End Sub
    ''' <summary>
    ''' Variant of llenarusuarios filtered by department and section that also fills fichtotal's
    ''' list. Here each prompt has the same "id - text" shape as the data rows, with id 0.
    ''' </summary>
    Sub llenarusuarios_limitado(ByVal dep As String, ByVal sec As String)

        listfich.usuarioslistados.Items.Clear()
        listfich_Auto.usuarioslistados.Items.Clear()
        fichemp.usuariosempa.Items.Clear()
        Listadoinci.usuariosempa.Items.Clear()
        fichtotal.usuarioslistados.Items.Clear()
        Select Case idioma
            Case 0
                listfich.usuarioslistados.Items.Add("0 - Todos los usuarios")
                listfich_Auto.usuarioslistados.Items.Add("0 - Todos los usuarios")
                fichemp.usuariosempa.Items.Add("0 - Todos los usuarios")
                Listadoinci.usuariosempa.Items.Add("0 - Seleccionar un usuario")
                fichtotal.usuarioslistados.Items.Add("0 - Todos los usuarios")
            Case 1
                listfich.usuarioslistados.Items.Add("0 - All Users")
                listfich_Auto.usuarioslistados.Items.Add("0 - All Users")
                fichemp.usuariosempa.Items.Add("0 - All Users")
                Listadoinci.usuariosempa.Items.Add("0 - Select User")
                fichtotal.usuarioslistados.Items.Add("0 - All Users")
            Case 2
                listfich.usuarioslistados.Items.Add("0 - All Users")
                listfich_Auto.usuarioslistados.Items.Add("0 - All Users")
                fichemp.usuariosempa.Items.Add("0 - All Users")
                Listadoinci.usuariosempa.Items.Add("0 - Wählen Sie einen Benutzer")
                fichtotal.usuarioslistados.Items.Add("0 - All Users")
            Case 3
                listfich.usuarioslistados.Items.Add("0 - Tots els usuaris")
                listfich_Auto.usuarioslistados.Items.Add("0 - Tots els usuaris")
                fichemp.usuariosempa.Items.Add("0 - Tots els usuaris")
                Listadoinci.usuariosempa.Items.Add("0 - Selecciona un usuari")
                fichtotal.usuarioslistados.Items.Add("0 - Tots els usuaris")
        End Select
        listfich.usuarioslistados.SelectedIndex = 0
        listfich_Auto.usuarioslistados.SelectedIndex = 0
        fichemp.usuariosempa.SelectedIndex = 0
        Listadoinci.usuariosempa.SelectedIndex = 0
        fichtotal.usuarioslistados.SelectedIndex = 0
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()

        Dim cmd As MySqlCommand

        Dim dr As IDataReader

        cmd = New MySqlCommand
        cmd.Connection = DBCon

        ' "0" means any: dep "0" lists all active users whatever sec is, a non-zero dep with sec
        ' "0" lists the whole department, and otherwise both must match. For example, dep "3" with
        ' sec "0" runs the department-only query.
        Select Case dep
            Case "0"
                cmd.CommandText = "SELECT * FROM USUARIOS where activo = '1'"
            Case Else
                Select Case sec
                    Case "0"
                        cmd.CommandText = "SELECT * FROM USUARIOS where (departamento = @dep) and ( activo = '1');"
                        ' Values are bound as parameters, so dep and sec never become part of the
                        ' SQL text.
                        cmd.Parameters.AddWithValue("@dep", dep)
                    Case Else
                        cmd.CommandText = "SELECT * FROM USUARIOS where (departamento = @dep) and (seccion = @sec) and ( activo = '1');"
                        cmd.Parameters.AddWithValue("@dep", dep)
                        cmd.Parameters.AddWithValue("@sec", sec)

                End Select
        End Select

        cmd.CommandType = CommandType.Text

        Try
            dr = cmd.ExecuteReader()
        Catch
            Me.ListBox1.Items.Add("Error " & Err.Description())
            Exit Sub
        End Try


        While dr.Read()

            ' Each matching row goes into six lists, fich_man's included.
            listfich.usuarioslistados.Items.Add(dr("id") & " - " & dr("nombre") & " " & dr("apellidos"))
            listfich_Auto.usuarioslistados.Items.Add(dr("id") & " - " & dr("nombre") & " " & dr("apellidos"))
            fichemp.usuariosempa.Items.Add(dr("id") & " - " & dr("nombre") & " " & dr("apellidos"))
            Listadoinci.usuariosempa.Items.Add(dr("id") & " - " & dr("nombre") & " " & dr("apellidos"))
            fich_man.usuarioslistados.Items.Add(dr("id") & " - " & dr("nombre") & " " & dr("apellidos"))
            fichtotal.usuarioslistados.Items.Add(dr("id") & " - " & dr("nombre") & " " & dr("apellidos"))
        End While

        dr = Nothing


        DBCon.Close()
    End Sub
End Class
