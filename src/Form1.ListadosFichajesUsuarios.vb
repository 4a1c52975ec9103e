' Loads clock-in records and user data from MySQL into the form's list windows through the shared
' DBCon connection. The two listing methods read fichajes or fichajes_automaticos for the dates
' typed in listfich or listfich_Auto, filtered by one user or by every user in the users combo.
' The user-grid methods fill usuarios.DataGrid1 from USUARIOS, either whole or searched by name,
' member number or dni, and can colour rows by huella_tomada. llenarseccioneslistado fills
' listusu's section combo, which SHOWDATA later searches by leading number, so the combo must be
' filled before SHOWDATA runs. Each method closes DBCon if it is set, reopens it, and closes it
' after a successful read; the user and section methods write errors to ListBox1.
Imports System.Management
Imports MySql.Data.MySqlClient
Imports WMPLib
Imports System.Data.SqlClient
Imports System.Web

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Tambien necesito declarar la conexion de la base de datos

    Public Sub showgrid4()
        Dim reg As Integer
        reg = 1
        Dim secciones As String
        Dim departamentos As String
        Dim DataAdapter As MySqlDataAdapter
        Dim DataSet As DataSet
        Dim sqlQuery As MySqlCommand
        sqlQuery = New MySqlCommand
        Dim idlog As Integer
        Dim invlog As Integer
        Dim resulttxt As String
        Dim codusuario As String
        Dim codusuario2 As String
        Dim invusuario As Integer
        Dim invcodusuario As Integer
        Dim pos As Integer
        Dim listado As Integer
        With listfich
            ' DBCon is shared by every method here and may still be open from an earlier call, so
            ' it is closed before Open to avoid opening an already open connection.
            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()
            sqlQuery.Connection = DBCon
            ' The dates go to MySQL as the raw text of the boxes. BETWEEN includes both ends, so a
            ' record dated on either boundary is listed.
            sqlQuery.Parameters.AddWithValue("@fecha1", .fechalistados1.Text)
            sqlQuery.Parameters.AddWithValue("@fecha2", .fechalistados2.Text)
            'primero sacamos los valores del combo box del departamento
            idlog = Len(listfich.departamento.SelectedItem & "")
            ' Scans character by character for the first space and keeps what comes before it. For
            ' "12 - Ventas" the space is at position 3, pos becomes 2 and departamentos is "12".
            ' With no selection, SelectedItem & "" gives length 0 and the loop does not run.
            For invlog = 1 To idlog
                resulttxt = Mid(listfich.departamento.SelectedItem.ToString(), invlog, 1)
                If resulttxt = " " Then
                    pos = invlog - 1
                    departamentos = Mid(listfich.departamento.SelectedItem.ToString(), 1, pos)
                    Exit For
                End If
            Next invlog
            'ahora Sacamos la seccion
            idlog = Len(listfich.seccion.SelectedItem & "")
            ' Same first-space scan as for the department, applied to the section combo. secciones
            ' stays Nothing when no item is selected or the item has no space.
            For invlog = 1 To idlog
                resulttxt = Mid(listfich.seccion.SelectedItem.ToString(), invlog, 1)
                If resulttxt = " " Then
                    pos = invlog - 1
                    secciones = Mid(listfich.seccion.SelectedItem.ToString(), 1, pos)
                    Exit For
                End If
            Next invlog

            ' Index 0 is taken as the all-users entry. Otherwise the single selected user is used.
            If .usuarioslistados.SelectedIndex = 0 Then
                'comparamos si el valor del combo box usuarios es <todos los usuarios vamos a mostrar todas las horas trabajadas en el rango de fechas seleccionado
                Dim columna As String
                columna = "("
                ' Starts at 1 to skip the all-users entry, adding one OR term and one parameter
                ' per listed user. With items "<all>", "5 - Ana", "8 - Luis", columna ends as "(
                ' codusuario = @cod1  or codusuario = @cod2 )".
                For invusuario = 1 To .usuarioslistados.Items.Count - 1
                    idlog = Len(.usuarioslistados.Items(invusuario).ToString())
                    For invcodusuario = 1 To idlog
                        resulttxt = Mid(.usuarioslistados.Items(invusuario).ToString(), invcodusuario, 1)
                        If resulttxt = " " Then
                            pos = invcodusuario - 1
                            codusuario = Mid(.usuarioslistados.Items(invusuario).ToString(), 1, pos)
                            Exit For
                        End If
                    Next invcodusuario
                    ' Only the first term has no "or", so the parentheses hold a valid OR chain
                    ' whatever the item count.
                    If invusuario = 1 Then
                        columna = columna + " codusuario = @cod" & invusuario & " "
                    Else
                        columna = columna + " or codusuario = @cod" & invusuario & " "
                    End If
                    ' Each code is bound as its own @codN parameter rather than placed in the SQL
                    ' text. & "" turns a Nothing code into an empty string.
                    sqlQuery.Parameters.AddWithValue("@cod" & invusuario, codusuario & "")
                Next invusuario
                columna = columna + ")"
                ' "()" means the combo held only the all-users entry, so the user filter is left
                ' out and every record in the date range is returned.
                If columna = "()" Then
                    sqlQuery.CommandText = "SELECT usuario,fecha,hora,ES FROM fichajes where (fecha between @fecha1 And @fecha2) order by Fecha ASC, TIME(Hora) ASC"
                Else
                    sqlQuery.CommandText = "SELECT usuario,fecha,hora,ES FROM fichajes where " & columna & " and (fecha between @fecha1 And @fecha2)  order by Fecha ASC, TIME(Hora) ASC"
                End If
            Else
                'En este caso en el combo box usuarios se ha seleccionado un usuario en concreto y por eso devolveremos las horas trabajadas del mismo en el rango de fechas seleccionado
                'en primer lugar sacaremos el codusuario seleccionado en el combo box y a continuacion realizaremos la devolucion de datos
                idlog = Len(.usuarioslistados.SelectedItem.ToString())
                ' Takes the code of the selected user with the same first-space scan.
                For invlog = 1 To idlog
                    resulttxt = Mid(.usuarioslistados.SelectedItem.ToString(), invlog, 1)
                    If resulttxt = " " Then
                        pos = invlog - 1
                        codusuario2 = Mid(.usuarioslistados.SelectedItem.ToString(), 1, pos)
                        Exit For
                    End If
                Next invlog
                sqlQuery.Parameters.AddWithValue("@cod", codusuario2 & "")
                ' Unlike the all-users queries, this one has no ORDER BY, so rows come in whatever
                ' order the server returns them.
                sqlQuery.CommandText = "SELECT usuario,fecha,hora,ES FROM fichajes where (codusuario = @cod)and (fecha between @fecha1 And @fecha2)"
            End If
        End With

        sqlQuery.CommandType = CommandType.Text
        With listfich
            sqlQuery.Connection = DBCon
            DataAdapter = New MySqlDataAdapter(sqlQuery)
            DataSet = New DataSet()
            ' Fill runs on the already open DBCon. Tables(0) is the only table the single SELECT
            ' yields.
            DataAdapter.Fill(DataSet)
            .DataGrid4.DataSource = DataSet.Tables(0).DefaultView
            ' Only the local reference is dropped. The grid keeps the table alive through the
            ' bound DefaultView.
            DataSet = Nothing
            DBCon.Close()
            listado = .DataGrid4.RowCount
            ' reg is set to 1 above, so only the Else branch runs. Integer assignment rounds to
            ' even: 7 rows gives 4, and 8 rows gives (8+1)/2 = 4.5, which rounds to 4.
            If reg Mod 2 = 0 Then
                reg = listado / 2
            Else
                reg = (listado + 1) / 2
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same flow as showgrid4 but on listfich_Auto and the fichajes_automaticos table. It does not
    ''' parse the department or section combos, and none of its queries has an ORDER BY.
    ''' </summary>
    Public Sub showgrid4_auto()
        Dim reg As Integer
        reg = 1
        Dim DataAdapter As MySqlDataAdapter
        Dim DataSet As DataSet
        Dim sqlQuery As MySqlCommand
        sqlQuery = New MySqlCommand
        Dim idlog As Integer
        Dim invlog As Integer
        Dim resulttxt As String
        Dim codusuario As String
        Dim codusuario2 As String
        Dim invusuario As Integer
        Dim invcodusuario As Integer
        Dim pos As Integer
        Dim listado As Integer
        With listfich_Auto
            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()
            sqlQuery.Connection = DBCon
            sqlQuery.Parameters.AddWithValue("@fecha1", .fechalistados1.Text)
            sqlQuery.Parameters.AddWithValue("@fecha2", .fechalistados2.Text)

            ' Index 0 again means all users. The OR chain below is built the same way as in
            ' showgrid4.
            If .usuarioslistados.SelectedIndex = 0 Then
                'comparamos si el valor del combo box usuarios es <todos los usuarios vamos a mostrar todas las horas trabajadas en el rango de fechas seleccionado
                Dim columna As String
                columna = "("
                For invusuario = 1 To .usuarioslistados.Items.Count - 1
                    idlog = Len(.usuarioslistados.Items(invusuario).ToString())
                    For invcodusuario = 1 To idlog
                        resulttxt = Mid(.usuarioslistados.Items(invusuario).ToString(), invcodusuario, 1)
                        If resulttxt = " " Then
                            pos = invcodusuario - 1
                            codusuario = Mid(.usuarioslistados.Items(invusuario).ToString(), 1, pos)
                            Exit For
                        End If
                    Next invcodusuario
                    If invusuario = 1 Then
                        columna = columna + " codusuario = @cod" & invusuario & " "
                    Else
                        columna = columna + " or codusuario = @cod" & invusuario & " "
                    End If
                    sqlQuery.Parameters.AddWithValue("@cod" & invusuario, codusuario & "")
                Next invusuario
                columna = columna + ")"
                ' An empty "()" chain means no users are listed, so only the date range filters
                ' the rows.
                If columna = "()" Then
                    sqlQuery.CommandText = "SELECT usuario,fecha,hora,ES FROM fichajes_automaticos where (fecha between @fecha1 And @fecha2)"
                Else
                    sqlQuery.CommandText = "SELECT usuario,fecha,hora,ES FROM fichajes_automaticos where " & columna & " and (fecha between @fecha1 And @fecha2)"
                End If
            Else
                'En este caso en el combo box usuarios se ha seleccionado un usuario en concreto y por eso devolveremos las horas trabajadas del mismo en el rango de fechas seleccionado
                'en primer lugar sacaremos el codusuario seleccionado en el combo box y a continuacion realizaremos la devolucion de datos
                idlog = Len(.usuarioslistados.SelectedItem.ToString())
                For invlog = 1 To idlog
                    resulttxt = Mid(.usuarioslistados.SelectedItem.ToString(), invlog, 1)
                    If resulttxt = " " Then
                        pos = invlog - 1
                        codusuario2 = Mid(.usuarioslistados.SelectedItem.ToString(), 1, pos)
                        Exit For
                    End If
                Next invlog
                ' One user's code becomes the single @cod parameter.
                sqlQuery.Parameters.AddWithValue("@cod", codusuario2 & "")
                sqlQuery.CommandText = "SELECT usuario,fecha,hora,ES FROM fichajes_automaticos where (codusuario = @cod)and (fecha between @fecha1 And @fecha2)"
            End If
        End With

        sqlQuery.CommandType = CommandType.Text
        With listfich_Auto
            sqlQuery.Connection = DBCon
            DataAdapter = New MySqlDataAdapter(sqlQuery)
            DataSet = New DataSet()
            DataAdapter.Fill(DataSet)
            .DataGrid4.DataSource = DataSet.Tables(0).DefaultView
            DataSet = Nothing
            DBCon.Close()
            listado = .DataGrid4.RowCount
            If reg Mod 2 = 0 Then
                reg = listado / 2
            Else
                reg = (listado + 1) / 2
            End If
        End With
    End Sub

    Private Sub ListadoDeUsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Refills listusu.seccion with a language-specific placeholder followed by one "id - seccion"
    ''' entry per row of secciones.
    ''' </summary>
    Public Sub llenarseccioneslistado()
        Dim reader As IDataReader
        Dim sqlQuery As MySqlCommand

        With listusu
            .seccion.Items.Clear()

            ' Only idioma values 0 to 3 add a placeholder. Any other value leaves the combo with
            ' only the database rows, so indexes shift down by one.
            Select Case idioma
                Case 0 'idioma español
                    .seccion.Items.Add("0 - Escoja Seccion")
                Case 1 'idioma inglés
                    .seccion.Items.Add("0 - Select Section")
                Case 2 'idioma alemán
                    .seccion.Items.Add("0 - Wählen Sie Abschnitt")
                Case 3 'idioma catalan
                    .seccion.Items.Add("0 - Seleccioneu Secció")
            End Select
            If Not DBCon Is Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()
            sqlQuery = New MySqlCommand
            sqlQuery.Connection = DBCon
            sqlQuery.CommandText = "SELECT * FROM secciones"
            sqlQuery.CommandType = CommandType.Text
            Try
                reader = sqlQuery.ExecuteReader
            Catch
                ' On a failed read the error is logged and the method returns, leaving the combo
                ' with just the placeholder.
                ListBox1.Items.Add("Error " & Err.Description)
                Exit Sub
            End Try
            While reader.Read
                ' The "id - seccion" format is what SHOWDATA's prefix search and showgrid4's
                ' first-space scan expect.
                .seccion.Items.Add(reader!id & " - " & reader!seccion)
            End While
            reader = Nothing
            DBCon.Close()
        End With
    End Sub

    ''' <summary>
    ''' Reads every USUARIOS row into listusu's text boxes, combos and checkbox. Each row overwrites
    ''' the previous one, so with three rows the form ends up showing the third.
    ''' </summary>
    Private Sub SHOWDATA()
        Dim reader As IDataReader
        Dim sqlQuery As MySqlCommand
        Dim t As Integer
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        With listusu
            sqlQuery = New MySqlCommand
            sqlQuery.Connection = DBCon
            sqlQuery.CommandText = "SELECT * FROM USUARIOS"
            sqlQuery.CommandType = CommandType.Text
            Try
                reader = sqlQuery.ExecuteReader
            Catch
                ListBox1.Items.Add("Error " & Err.Description)
                Exit Sub
            End Try
            ' reader! fetches each field by column name. Fields other than APELLIDOS have no
            ' guard, so a value that cannot be turned into text stops the method.
            While reader.Read
                .cod.Text = reader!id
                .nombre.Text = reader!nombre
                ' If APELLIDOS cannot be read as text, for example a NULL, the error is ignored
                ' and the box is left empty.
                Try
                    .apellidos.Text = reader!APELLIDOS
                Catch ex As Exception
                    .apellidos.Text = ""
                End Try
                .telefono.Text = reader!telefono
                .email.Text = reader!email
                .falta.Text = reader!fechaalta
                .CARGO.Text = reader!CARGO
                .ANACIMIENTO.Text = reader!ANACIMIENTO
                .INFOEXTRA.Text = reader!INFOEXTRA
                ' Each combo selects the item that starts with the stored HORARIO, DEPARTAMENTO
                ' and seccion number. For seccion this relies on llenarseccioneslistado's
                ' placeholder starting with "0 - ".
                .horario.SelectedIndex = .horario.FindStringExact(reader!HORARIO)
                ' FindString matches a prefix, so " - " is appended to keep department 1 from
                ' matching an item such as "12 - X". If nothing matches, -1 is returned and the
                ' selection is cleared.
                .departamento.SelectedIndex = .departamento.FindString(reader!DEPARTAMENTO & " - ")
                .seccion.SelectedIndex = .seccion.FindString(reader!seccion & " - ")
                ' Only the value 1 ticks Activo. Any other number leaves it unticked.
                t = reader!activo
                If t = 1 Then
                    .Activo.Checked = True
                Else
                    .Activo.Checked = False
                End If
            End While
            reader = Nothing
            DBCon.Close()
        End With
    End Sub

    ''' <summary>
    ''' Fills usuarios.DataGrid1 with the main USUARIOS columns. When opcion2 is "1", it also
    ''' colours each row by whether a fingerprint has been stored.
    ''' </summary>
    Public Sub showgrid(ByVal opcion2 As String)
        Dim DataAdapter As MySqlDataAdapter
        Dim DataSet As DataSet
        Dim sqlQuery As MySqlCommand
        With usuarios
            sqlQuery = New MySqlCommand
            If Not DBCon Is Nothing Then
                DBCon.Close()

            End If
            DBCon.Open()
            sqlQuery.Connection = DBCon
            sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada FROM USUARIOS"
            sqlQuery.CommandType = CommandType.Text
            sqlQuery.Connection = DBCon
            DataAdapter = New MySqlDataAdapter(sqlQuery)
            DataSet = New DataSet()
            Try
                DataAdapter.Fill(DataSet)
                .DataGrid1.DataSource = DataSet.Tables(0).DefaultView
                ' Column 7 is huella_tomada, the eighth field of the SELECT counting from zero. It
                ' is shrunk to its minimum width rather than removed so its value can still be read for the
                ' row colouring. Adding or reordering fields before it moves this index.
                .DataGrid1.Columns(7).Width = .DataGrid1.Columns(7).MinimumWidth 'ocultamos la columna huella_tomada
                ' "1" turns colouring on. Any other value leaves the rows with their default
                ' style.
                If opcion2 = "1" Then
                    Dim c As Integer
                    c = .DataGrid1.RowCount - 1
                    Dim huellatomada As String
                    ' Reads the hidden huella_tomada cell as text. Only the exact value "1" counts
                    ' as stored; 0, empty or anything else marks the row red.
                    For a = 0 To c
                        huellatomada = .DataGrid1.Rows(a).Cells(7).Value.ToString()
                        If huellatomada = "1" Then
                            'entonces la huella está grabada y coloreamos la celda de blanco
                            .DataGrid1.Rows(a).DefaultCellStyle.BackColor = Color.White
                            .DataGrid1.Rows(a).DefaultCellStyle.ForeColor = Color.Black
                        Else
                            .DataGrid1.Rows(a).DefaultCellStyle.BackColor = Color.Red
                            .DataGrid1.Rows(a).DefaultCellStyle.ForeColor = Color.White
                        End If
                    Next
                Else

                End If
            Catch
                ' A failure while filling or colouring is logged, and the grid keeps whatever it
                ' had already bound.
                ListBox1.Items.Add("Error " & Err.Description)
            End Try
            ' Outside the Try, so the connection is closed even when the fill or colouring failed.
            DBCon.Close()
        End With
    End Sub

    ''' <summary>
    ''' Searches USUARIOS with que and shows the matches in usuarios.DataGrid1. opcion picks the
    ''' field, opcion2 "1" turns on fingerprint colouring, and opcion3 "1" limits the results to
    ''' active users.
    ''' </summary>
    Public Sub showgrid_que_usuarios(ByVal que As String, ByVal opcion As String, ByVal opcion2 As String, ByVal opcion3 As String)
        Dim DataAdapter As MySqlDataAdapter
        Dim DataSet As DataSet
        Dim sqlQuery As MySqlCommand
        With usuarios
            sqlQuery = New MySqlCommand
            If Not DBCon Is Nothing Then
                DBCon.Close()

            End If
            DBCon.Open()
            sqlQuery.Connection = DBCon
            ' Values of opcion other than "1" to "3" set no CommandText.
            Select Case opcion
                Case "1" 'buscamos por nombre
                    If Not opcion3 = "1" Then
                        ' The name search matches que anywhere in nombre or apellidos: "an" finds
                        ' both "Ana" and "Juan". An empty que gives "%%" and matches every row.
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada FROM USUARIOS where ((nombre like CONCAT('%', @que, '%')) or  (apellidos like CONCAT('%', @que, '%')));"
                    Else
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada FROM USUARIOS where ((nombre like CONCAT('%', @que, '%')) or  (apellidos like CONCAT('%', @que, '%'))) and activo ='1';"
                    End If


                Case "2" 'buscamos por el codigo de socio
                    If Not opcion3 = "1" Then
                        ' Member number and dni use an exact comparison, so partial values find
                        ' nothing.
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada FROM USUARIOS where (n_socio =@que)"

                    Else
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada FROM USUARIOS where (n_socio =@que) and activo ='1'"

                    End If
                Case "3" 'buscamos por dni
                    If Not opcion3 = "1" Then
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada FROM USUARIOS where (dni = @que)"

                    Else
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada FROM USUARIOS where (dni = @que) and activo ='1'"

                    End If


            End Select
            ' Added after the query text is chosen. Every CommandText above uses @que, and & ""
            ' turns a Nothing search into an empty string.
            sqlQuery.Parameters.AddWithValue("@que", que & "")
            sqlQuery.CommandType = CommandType.Text
            sqlQuery.Connection = DBCon
            DataAdapter = New MySqlDataAdapter(sqlQuery)
            DataSet = New DataSet()
            Try
                DataAdapter.Fill(DataSet)
                .DataGrid1.DataSource = DataSet.Tables(0).DefaultView
                .DataGrid1.Columns(7).Width = .DataGrid1.Columns(7).MinimumWidth 'ocultamos la columna huella_tomada
                If opcion2 = "1" Then
                    Dim c As Integer
                    c = .DataGrid1.RowCount - 1
                    Dim huellatomada As String

                    For a = 0 To c
                        huellatomada = .DataGrid1.Rows(a).Cells(7).Value.ToString()
                        If huellatomada = "1" Then
                            'entonces la huella está grabada y coloreamos la celda de blanco
                            .DataGrid1.Rows(a).DefaultCellStyle.BackColor = Color.White
                            .DataGrid1.Rows(a).DefaultCellStyle.ForeColor = Color.Black
                        Else
                            .DataGrid1.Rows(a).DefaultCellStyle.BackColor = Color.Red
                            .DataGrid1.Rows(a).DefaultCellStyle.ForeColor = Color.White
                        End If
                    Next
                Else

                End If
            Catch ex As Exception
                ' This method logs the full exception text, stack included, while showgrid logs
                ' only Err.Description.
                ListBox1.Items.Add("Error " & ex.ToString)
            End Try
            DBCon.Close()
        End With
    End Sub

    ''' <summary>
    ''' Same search as showgrid_que_usuarios but it also returns cargo, infoextra, anacimiento and
    ''' activo.
    ''' </summary>
    Public Sub showgrid_que_usuarios_todo(ByVal que As String, ByVal opcion As String, ByVal opcion2 As String, ByVal opcion3 As String)
        Dim DataAdapter As MySqlDataAdapter
        Dim DataSet As DataSet
        Dim sqlQuery As MySqlCommand
        With usuarios
            sqlQuery = New MySqlCommand
            If Not DBCon Is Nothing Then
                DBCon.Close()

            End If
            DBCon.Open()
            sqlQuery.Connection = DBCon
            Select Case opcion
                Case "1" 'buscamos por nombre
                    If Not opcion3 = "1" Then
                        ' The four extra fields come after huella_tomada, so it stays at index 7
                        ' for the width and colouring code below.
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada,cargo,infoextra,anacimiento,activo FROM USUARIOS where ((nombre like CONCAT('%', @que, '%')) or  (apellidos like CONCAT('%', @que, '%')));"

                    Else
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada,cargo,infoextra,anacimiento,activo FROM USUARIOS where ((nombre like CONCAT('%', @que, '%')) or  (apellidos like CONCAT('%', @que, '%'))) and activo ='1';"

                    End If
                Case "2" 'buscamos por el codigo de socio
                    If Not opcion3 = "1" Then
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada,cargo,infoextra,anacimiento,activo FROM USUARIOS where (n_socio =@que)"

                    Else
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada,cargo,infoextra,anacimiento,activo FROM USUARIOS where (n_socio =@que) and activo ='1'"

                    End If
                Case "3" 'buscamos por dni
                    If Not opcion3 = "1" Then
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada,cargo,infoextra,anacimiento,activo FROM USUARIOS where (dni = @que)"

                    Else
                        sqlQuery.CommandText = "SELECT ID,N_Socio,Nombre,Apellidos,Telefono,dni,email,huella_tomada,cargo,infoextra,anacimiento,activo FROM USUARIOS where (dni = @que) and activo ='1'"

                    End If


            End Select
            sqlQuery.Parameters.AddWithValue("@que", que & "")
            sqlQuery.CommandType = CommandType.Text
            sqlQuery.Connection = DBCon
            DataAdapter = New MySqlDataAdapter(sqlQuery)
            DataSet = New DataSet()
            Try
                DataAdapter.Fill(DataSet)
                .DataGrid1.DataSource = DataSet.Tables(0).DefaultView
                ' Shrinks the huella_tomada column the same way as the other grids, leaving the
                ' extra columns visible to its right.
                .DataGrid1.Columns(7).Width = .DataGrid1.Columns(7).MinimumWidth 'ocultamos la columna huella_tomada
                If opcion2 = "1" Then
                    Dim c As Integer
                    c = .DataGrid1.RowCount - 1
                    Dim huellatomada As String
                    For a = 0 To c
                        huellatomada = .DataGrid1.Rows(a).Cells(7).Value.ToString()
                        If huellatomada = "1" Then
                            'entonces la huella está grabada y coloreamos la celda de blanco
                            .DataGrid1.Rows(a).DefaultCellStyle.BackColor = Color.White
                            .DataGrid1.Rows(a).DefaultCellStyle.ForeColor = Color.Black
                        Else
                            .DataGrid1.Rows(a).DefaultCellStyle.BackColor = Color.Red
                            .DataGrid1.Rows(a).DefaultCellStyle.ForeColor = Color.White
                        End If
                    Next
                Else

                End If
            Catch ex As Exception
                ListBox1.Items.Add("Error " & ex.ToString)
            End Try

            DBCon.Close()
        End With
    End Sub

End Class
