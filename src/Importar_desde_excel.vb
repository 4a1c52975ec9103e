' Loads an .xls worksheet into the form's grid, then inserts each grid row as a record in the
' USUARIOS table through the MySQL connection held by Form1. The user picks the file, types the
' sheet name and loads it, which fills the grid through OLE DB. For each database field, a text
' box gives the zero-based grid column to read, or a checkbox marks the field as having no column.
' Importing walks the grid row by row, reads the mapped cells, skips rows without a name and runs
' one parameterised INSERT per row. Failures are listed per row in ListBox1 and do not stop the
' import, and a help button shows instructions in the language chosen in Form1.
Imports System.Data.OleDb
Imports System.IO

Public Class Importar_desde_excel
    ''' <summary>
    ''' Fills the Ayuda form's title and text from Form1.idioma and shows it. idioma is an Integer
    ''' compared against string literals, so VB converts them for the comparison. The values 1, 2
    ''' and 3 each choose their own text, and any other value falls back to the last Spanish text.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim idioma As Integer
        idioma = Form1.idioma
        If idioma = "1" Then
            Ayuda.tema.Text = "¿ Como Importar usuarios desde un Archivo Excel ?"
            Ayuda.explicacion.Text = "1.- Lo primero que hay que hacer es buscar el archivo haciendo click en el boton 'Explorar'. ( Hay que tener en cuenta que solo se importa desde archivos Libros Excel 97 - 2003 con la extension .xls )" & vbCrLf & "" & vbCrLf & " 2.- Luego hacer clic sobre el boton 'Cargar Archivo Excel' para cargar el Archivo en el DataGrid." & vbCrLf & "" & vbCrLf & "3.- Una vez cargado, enlazar las columnas de la base de datos con las columnas del archivo Excel. ( por ejemplo si la 1º columna del excel es el nombre a importar, introducir en la casilla a enlazar el numero 0, si por ejemplo el apellido es la casilla 2, introducir en la casilla apellido el valor 1. Teniendo en cuenta siempre que empieza por el 0 ) " & vbCrLf & "" & vbCrLf & "4.- Revisar las opciones:" & vbCrLf & "  - Es importante ir luego ficha por ficha revisando campos como Horario / Calendario, Departamento, seccion, etc." & vbCrLf & "" & vbCrLf & "" & vbCrLf & "- Hacer clic en 'Importar' y esperar. Si algun dato a importar da un error lo anotara en una lista de 'Errores de importacion' que aparecera automaticamente si se detecta cualquier error. El sistema seguirá importando el resto de los datos." & vbCrLf & "Si desea mas informacion de porque no pudo importar esos datos en la pantalla principal del programa vaya a ->'CONFIGURACION' -> 'NOTIFICACIONES Internas' introduzca la fecha de hoy y alli recibira informacion extendidas con el asunto 'Error importando ... "

        ElseIf idioma = "2" Then
            Ayuda.tema.Text = "Familles Comment importer depuis un fichier Excel?"
            Ayuda.explicacion.Text = "1 -. La première chose à faire est de trouver le fichier en cliquant sur le bouton Parcourir (Gardez à l'esprit que seul importés depuis des fichiers Excel avec l'extension xls.)." & vbCrLf & "" & vbCrLf & "2 -. cliquez ensuite sur le bouton 'charger le fichier Excel'pour transférer le fichier dans le DataGrid." & vbCrLf & "" & vbCrLf & "3 -. Une fois chargé, lier les colonnes des colonnes de base de données dans le fichier Excel (Par exemple, si la 1ère colonne Excel est la description d'importer, entrez dans la boîte de lier l'. nombre 0, si par exemple le prix sans la TVA est encadré 2, entrez dans la boîte de precio_sin_iva la valeur 1 Considérant que commence toujours par 0) " & vbCrLf & "" & vbCrLf & " 4 - Examiner les options:.. " & vbCrLf & "-'Vider les familles précédentes' si vous souhaitez supprimer les familles actuelles et ne laissant que ceux qui sont importés. " & vbCrLf & "-'corrélative des colonnes'si vous voulez que le système d'entrer dans les indices lien en corrélation (0, 1, 2, 3 ...)" & vbCrLf & "" & vbCrLf & "5 -. Cliquez sur 'Importer »et d'attendre. Si certaines données à importer il donne une erreur de marquer sur une 'liste des erreurs d'importation' qui apparaissent automatiquement si elle détecte des erreurs. le système continuera à importer le reste des données." & vbCrLf & "Si vous voulez plus d'information, car il ne pouvait pas importer les données dans l'écran principal, allez à -> ' Paramètres' -> 'Notifications interne' la date du jour et y recevoir les informations étendues avec une erreur du sujet importation ... "

        ElseIf idioma = "3" Then
            Ayuda.tema.Text = "Families How to import from an Excel file?"
            Ayuda.explicacion.Text = "1. - The first thing to do is find the file by clicking the browse button. (Keep in mind that only imported from Excel files with the extension. Xls)" & vbCrLf & "" & vbCrLf & "2. - Then click on the button 'Load Excel File' to upload the file to the DataGrid." & vbCrLf & "" & vbCrLf & "3. - Once loaded, bind the columns of the database columns in the Excel file. (Eg if the 1st column of excel is the description to import, enter in the box to link the number 0, if for example the price without VAT is box 2, enter in the box precio_sin_iva the value 1. Considering that always begins with 0) " & vbCrLf & "" & vbCrLf & " 4. - Review options: " & vbCrLf & "- Empty previous families' if you want to delete the current families and leaving only those that are imported. " & vbCrLf & "- Columns correlative 'if you want the system to enter the link indices in correlation (0, 1, 2, 3 ...) " & vbCrLf & "" & vbCrLf & " 5. - Click on' Import 'and wait. If some data to import it gives an error to score on a list of' import errors' that appear automatically if it detects any errors. the system will continue to import the rest of the data. " & vbCrLf & "If you want more information because it could not import that data in the main screen go to -> 'Settings' ->' Notifications Internal 'insert today's date and there receive extended information with the subject' Error importing ... "

        Else

            Ayuda.tema.Text = "¿ Como Importar clientes desde un Archivo Excel ?"
            Ayuda.explicacion.Text = "1.- Lo primero que hay que hacer es buscar el archivo haciendo click en el boton 'Explorar'. ( Hay que tener en cuenta que solo se importa desde archivos Excel con la extension .xls )" & vbCrLf & "" & vbCrLf & " 2.- Luego hacer clic sobre el boton 'Cargar Archivo Excel' para cargar el Archivo en el DataGrid." & vbCrLf & "" & vbCrLf & "3.- Una vez cargado, enlazar las columnas de la base de datos con las columnas del archivo Excel. ( por ejemplo si la 1º columna del excel es la descripcion a importar, introducir en la casilla a enlazar el numero 0, si por ejemplo el precio sin iva es la casilla 2, introducir en la casilla precio_sin_iva el valor 1. Teniendo en cuenta siempre que empieza por el 0 ) " & vbCrLf & "" & vbCrLf & "4.- Revisar las opciones:" & vbCrLf & "  - 'Vaciar FAMILIAS previas' por si se desea borrar las FAMILIAS actuales y dejar solo las que se van a importar." & vbCrLf & "  -'Columnas correlativas' por si quiere que el sistema introduzca los indices a enlazar de forma correlativa ( 0, 1, 2, 3 ...)" & vbCrLf & "" & vbCrLf & "5.- Hacer clic en 'Importar' y esperar. Si algun dato a importar da un error lo anotara en una lista de 'Errores de importacion' que aparecera automaticamente si se detecta cualquier error. El sistema seguirá importando el resto de los datos." & vbCrLf & "Si desea mas informacion de porque no pudo importar esos datos en la pantalla principal del programa vaya a ->'CONFIGURACION' -> 'NOTIFICACIONES Internas' introduzca la fecha de hoy y alli recibira informacion extendidas con el asunto 'Error importando ... "
        End If

        ' ShowDialog blocks here until the help form is closed, so this form cannot be used while
        ' the help is open.
        Ayuda.ShowDialog()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Only .xls files are offered, matching the Excel 8.0 format named in the connection
        ' strings of CargarExcel.
        OpenFileDialog1.Filter = "Archivos xls|*.xls"
        OpenFileDialog1.ShowDialog()
        ' The dialog result is not checked, so the text box receives whatever FileName holds after
        ' the dialog closes, including when it is cancelled.
        TextBox1.Text = OpenFileDialog1.FileName

    End Sub

    ''' <summary>
    ''' Loads the named sheet from the path in TextBox1 into datagridview1. The grid must be loaded
    ''' this way before Importar is used, since the import reads only from the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim nombre_hoja As String
        nombre_hoja = InputBox("Hoja1", "Nombre de la Hoja donde se encuentran los datos")
        CargarExcel(datagridview1, TextBox1.Text, nombre_hoja)

    End Sub

    ''' <summary>
    ''' Reads the whole sheet vHoja of workbook vLibro into a DataSet, binds its first table to
    ''' dgDespacho and shows the row count in n_reg. The Jet 4.0 provider is tried first. Any
    ''' exception there, including a failed Fill, triggers one retry with the ACE 12.0 provider and
    ''' the same query, and only a failure of that retry shows an error.
    ''' </summary>
    Public Sub CargarExcel(ByVal dgDespacho As System.Windows.Forms.DataGridView, ByVal vLibro As String, ByVal vHoja As String)

        ' HDR=YES makes the first sheet row the column headers, so grid row 0 holds the sheet's
        ' second row. A row number written later to the error list is therefore two lower than the
        ' sheet's own row number: grid row 0 is sheet row 2.
        Dim vRutaConexion As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & vLibro & _
                ";Extended Properties=""Excel 8.0;HDR=YES"""
        Try

            Dim varConexion As New OleDbConnection(vRutaConexion)

            ' A missing file ends the method with a message from inside the Try, so it returns
            ' without reaching the ACE retry.
            If File.Exists(vLibro) = False Then
                MsgBox("No se encontro un libro válido en la ubicación especificada.", MsgBoxStyle.Exclamation)
                Return
            End If

            ' The sheet name is wrapped as [name$], the OLE DB table name for a whole worksheet;
            ' for example Hoja1 becomes [Hoja1$]. Fill opens and closes a connection itself from
            ' the connection string.
            Dim varDataAdapter As New OleDb.OleDbDataAdapter("select * from [" & vHoja & "$]", vRutaConexion)
            Dim varDataSet As New DataSet
            varDataAdapter.Fill(varDataSet)
            dgDespacho.DataSource = varDataSet.Tables(0)
            ' The count shown is RowCount - 1. When the grid shows its blank new-row line,
            ' RowCount includes it, so 10 data rows give RowCount 11 and the label shows 10.
            n_reg.Text = dgDespacho.RowCount - 1
        Catch
            ' Reached on any exception from the Jet attempt; the ACE provider is then tried with
            ' identical extended properties.
            vRutaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & vLibro & _
            ";Extended Properties=""Excel 8.0;HDR=YES"""

            Try

                Dim varConexion As New OleDbConnection(vRutaConexion)

                If File.Exists(vLibro) = False Then
                    MsgBox("No se encontro un libro válido en la ubicación especificada.", MsgBoxStyle.Exclamation)
                    Return
                End If

                Dim varDataAdapter As New OleDb.OleDbDataAdapter("select * from [" & vHoja & "$]", vRutaConexion)
                Dim varDataSet As New DataSet
                varDataAdapter.Fill(varDataSet)
                dgDespacho.DataSource = varDataSet.Tables(0)
                n_reg.Text = dgDespacho.RowCount - 1


            Catch ex As Exception
                ' Only this second failure is reported, with the exception message. The grid keeps
                ' whatever it was bound to before, because DataSource is assigned only after a
                ' successful Fill.
                MsgBox("No se encontro un libro válido en la ubicación especificada. " & ex.Message.ToString, MsgBoxStyle.Exclamation)

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Runs the import with Importar disabled. Row failures are caught inside
    ''' Guardaralta_importada, so this catch only sees errors outside the row loop. An example is a
    ''' grid whose RowCount is 0, where setting pb.Maximum to -1 throws.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Enabled = False
        Try
            Guardaralta_importada()


        Catch

            MsgBox("Error, por favor compruebe que enlazo correctamente el numero de columna o su valor 'Vacio'")
        End Try
        ' Re-enabled after either outcome, since both the Try and the Catch fall through to here.
        Button2.Enabled = True

    End Sub

    ''' <summary>
    ''' Imports every grid row from 0 to RowCount - 1 into USUARIOS. For each mapped field, a
    ''' checked checkbox gives the field an empty value, or today's date for the two date fields;
    ''' otherwise the mapping text box gives the column index. A row with an empty name is skipped
    ''' with no insert and no error entry. Any other exception in a row adds that row to ListBox1,
    ''' and the loop moves on to the next row.
    ''' </summary>
    Sub Guardaralta_importada()
        ' The bar's maximum equals the last row index, so pb.Value = tot1 reaches it exactly on
        ' the final row.
        pb.Maximum = datagridview1.RowCount - 1
        pb.Minimum = 0

        BARRA.Visible = True

        Dim tot1, tot2 As Integer
        Dim noms As String

        For tot1 = 0 To datagridview1.RowCount - 1

            Try

                pb.Value = tot1
                Me.Tabla.Text = tot1
                ' Percentage of the last row index, rounded to two decimals. With RowCount 11, row
                ' 5 shows 5 / 10 * 100 = 50 and the last row, 10, shows 100.
                Me.porctabla.Text = Math.Round((tot1 / (datagridview1.RowCount - 1)) * 100, 2)
                ' The loop runs on the UI thread. DoEvents lets the bar repaint, and it also lets
                ' button clicks run while the import is in progress; Importar stays off until it ends.
                Application.DoEvents()
                Me.Refresh()

                Dim activo, id, apell_importacion, tel_importacion, fechal_importacion, email_importacion, cargo_importacion, an_importacion, n_socio_importacion, info_extra_importacion, n_tarjeta_importacion, dni_importacion As String
                Dim fechas As Date

                ' activo is the same for every row, 1 when CheckBox1 is checked, and is
                ' concatenated into the INSERT text.
                If CheckBox1.Checked Then
                    activo = 1
                Else
                    activo = 0
                End If

                ' CheckBox2 also decides below whether the id column is part of the INSERT at all.
                If Not CheckBox2.Checked Then

                    Try
                        ' The mapping text is a column number, as for the other fields. Text that
                        ' is not a number, or a missing column, throws and leaves id empty.
                        tot2 = Int(I_ID.Text)
                        id = datagridview1.Rows.Item(tot1).Cells(tot2).Value

                    Catch oex As Exception
                        id = ""
                    End Try
                Else
                    id = ""
                End If
                'NOMBRE
                If Not CheckBox4.Checked Then
                    ' Here and for the other fields except id, Int is outside the inner Try.
                    ' Mapping text that is not a number therefore throws to the row's outer Catch,
                    ' and the row goes to the error list. Inside the Try, an out-of-range column
                    ' index, or an empty cell whose DBNull value cannot convert to String, leaves
                    ' the field empty.
                    tot2 = Int(I_NOM.Text)
                    Try
                        noms = datagridview1.Rows.Item(tot1).Cells(tot2).Value

                    Catch oex As Exception
                        noms = ""
                    End Try
                Else
                    noms = ""
                End If
                ' Without a name, the rest of the row is neither read nor inserted and nothing is
                ' logged. Rows whose name cell is blank, and the grid's new-row line if shown, are
                ' passed over silently.
                If noms = "" Then
                Else
                    'APELLIDO
                    If Not CheckBox5.Checked Then
                        tot2 = Int(I_APEL.Text)
                        Try
                            apell_importacion = datagridview1.Rows.Item(tot1).Cells(tot2).Value

                        Catch oex As Exception
                            apell_importacion = ""
                        End Try
                    Else
                        apell_importacion = ""
                    End If
                    'TELEFONO
                    If Not CheckBox6.Checked Then
                        tot2 = Int(I_TEL.Text)
                        Try
                            tel_importacion = datagridview1.Rows.Item(tot1).Cells(tot2).Value

                        Catch oex As Exception
                            tel_importacion = ""
                        End Try
                    Else
                        tel_importacion = ""
                    End If
                    'FECHA ALTA

                    If Not CheckBox7.Checked Then
                        ' There is no inner Try here, so a cell that does not convert to Date
                        ' throws to the row's Catch and the whole row is reported instead of
                        ' getting an empty date.
                        tot2 = Int(I_F_ALTA.Text)
                        fechas = datagridview1.Rows.Item(tot1).Cells(tot2).Value
                        ' In a custom format the / is replaced by the current culture's date
                        ' separator, so the stored text depends on the machine's regional
                        ' settings.
                        fechal_importacion = Format(fechas, "yyyy/MM/dd")
                    Else
                        fechas = Now
                        fechal_importacion = Format(fechas.Date, "yyyy/MM/dd")

                    End If
                    'CARGO

                    If Not CheckBox8.Checked Then
                        tot2 = Int(I_cargo.Text)
                        Try
                            cargo_importacion = datagridview1.Rows.Item(tot1).Cells(tot2).Value

                        Catch oex As Exception
                            cargo_importacion = ""
                        End Try
                    Else
                        cargo_importacion = ""
                    End If
                    'EMAIL

                    If Not CheckBox9.Checked Then
                        tot2 = Int(I_EMAIL.Text)
                        Try
                            email_importacion = datagridview1.Rows.Item(tot1).Cells(tot2).Value

                        Catch oex As Exception
                            email_importacion = ""
                        End Try
                    Else
                        email_importacion = ""
                    End If
                    'ANIVERSARIO

                    If Not CheckBox10.Checked Then
                        ' Unlike the other text fields, a failed read of this column falls back to
                        ' today's date instead of an empty value. A successful read stores the
                        ' cell's value converted straight to String, without the yyyy/MM/dd
                        ' formatting used for the fallback.
                        tot2 = Int(I_AN.Text)
                        Try
                            an_importacion = datagridview1.Rows.Item(tot1).Cells(tot2).Value

                        Catch oex As Exception
                            fechas = Now
                            an_importacion = Format(fechas.Date, "yyyy/MM/dd")
                        End Try
                    Else
                        fechas = Now
                        an_importacion = Format(fechas.Date, "yyyy/MM/dd")

                    End If
                    'NUMERO SOCIO

                    If Not CheckBox11.Checked Then
                        tot2 = Int(I_num_socio.Text)
                        Try
                            n_socio_importacion = datagridview1.Rows.Item(tot1).Cells(tot2).Value

                        Catch oex As Exception
                            n_socio_importacion = ""
                        End Try
                    Else
                        n_socio_importacion = ""
                    End If

                    'info extra

                    If Not CheckBox12.Checked Then
                        tot2 = Int(I_Info_Extra.Text)
                        Try
                            info_extra_importacion = datagridview1.Rows.Item(tot1).Cells(tot2).Value

                        Catch oex As Exception
                            info_extra_importacion = ""
                        End Try
                    Else
                        info_extra_importacion = ""
                    End If
                    'N tarjeta

                    If Not CheckBox13.Checked Then
                        tot2 = Int(I_TARJ.Text)
                        Try
                            n_tarjeta_importacion = datagridview1.Rows.Item(tot1).Cells(tot2).Value

                        Catch oex As Exception
                            n_tarjeta_importacion = ""
                        End Try
                    Else
                        n_tarjeta_importacion = ""
                    End If

                    'Dni

                    If Not CheckBox14.Checked Then
                        tot2 = Int(I_DNI.Text)
                        Try
                            dni_importacion = datagridview1.Rows.Item(tot1).Cells(tot2).Value

                        Catch oex As Exception
                            dni_importacion = ""
                        End Try
                    Else
                        dni_importacion = ""
                    End If

                    ' The connection is closed first so that Open does not fail on one that is
                    ' already open. It is closed again after the insert, so each row opens and
                    ' closes it once.
                    If Not Form1.DBCon Is Nothing Then Form1.DBCon.Close()
                    Form1.DBCon.Open()
                    Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
                    cmd.Connection = Form1.DBCon
                    Dim userfir As String
                    userfir = "0"
                    If noms = "" Then
                        GoTo siguiente
                    Else
                        ' With CheckBox2 checked, the id column is left out of the INSERT and its
                        ' value is left to the database. Otherwise @id receives the mapped cell
                        ' text, which is empty when the cell could not be read.
                        If CheckBox2.Checked Then
                            ' Department, section and schedule are stored as the ids their
                            ' items start with, 0 when nothing is chosen. The fixed columns
                            ' get the same constant values for every imported row.
                            cmd.CommandText = "INSERT INTO USUARIOS(fecha_baja,huella_tomada,n_socio,dni,filename,n_tarjeta,nombre,apellidos,telefono,fechaalta,EMAIL,ANACIMIENTO, CARGO, INFOEXTRA, DEPARTAMENTO, seccion,HORARIO,DF,ACTIVO,UserFIR) values('','0',@n_socio,@dni,'',@n_tarjeta,@nombre,@apellidos,@telefono,@fechaalta,@email,@anacimiento,@cargo,@infoextra,'" & Val(departamento.SelectedItem & "") & "','" & Val(seccion.SelectedItem & "") & "','" & Val(horario.SelectedItem & "") & "','f','" & activo & "','')"
                        Else
                            ' This column list differs from the one above only by id and its @id
                            ' placeholder, so a field added to one statement must be added to the
                            ' other.
                            cmd.CommandText = "INSERT INTO USUARIOS(id,fecha_baja,huella_tomada,n_socio,dni,filename,n_tarjeta,nombre,apellidos,telefono,fechaalta,EMAIL,ANACIMIENTO, CARGO, INFOEXTRA, DEPARTAMENTO, seccion,HORARIO,DF,ACTIVO,UserFIR) values(@id,'','0',@n_socio,@dni,'',@n_tarjeta,@nombre,@apellidos,@telefono,@fechaalta,@email,@anacimiento,@cargo,@infoextra,'" & Val(departamento.SelectedItem & "") & "','" & Val(seccion.SelectedItem & "") & "','" & Val(horario.SelectedItem & "") & "','f','" & activo & "','')"
                            cmd.Parameters.AddWithValue("@id", id)

                        End If
                        ' The mapped texts go in as parameters, while the combo box numbers and
                        ' activo are concatenated into the statement text.
                        cmd.Parameters.AddWithValue("@n_socio", n_socio_importacion)
                        cmd.Parameters.AddWithValue("@dni", dni_importacion)
                        cmd.Parameters.AddWithValue("@n_tarjeta", n_tarjeta_importacion)
                        cmd.Parameters.AddWithValue("@nombre", noms)
                        cmd.Parameters.AddWithValue("@apellidos", apell_importacion)
                        cmd.Parameters.AddWithValue("@telefono", tel_importacion)
                        cmd.Parameters.AddWithValue("@fechaalta", fechal_importacion)
                        cmd.Parameters.AddWithValue("@email", email_importacion)
                        cmd.Parameters.AddWithValue("@anacimiento", an_importacion)
                        cmd.Parameters.AddWithValue("@cargo", cargo_importacion)
                        cmd.Parameters.AddWithValue("@infoextra", info_extra_importacion)

                        cmd.CommandType = CommandType.Text
                        Try
                            ' A failed insert, for example a value the table rejects, is listed
                            ' with its grid row and name, and the loop continues with the next
                            ' row.
                            cmd.ExecuteNonQuery()
                        Catch oex As Exception
                            errores.Visible = True
                            ListBox1.Items.Add("Error Importando Fila Nº : " & tot1 & " Nombre: " & noms)

                        End Try
                        ' Reached after the insert whether or not it failed, since that error is
                        ' caught above. A failure earlier in the row skips this Close, and the
                        ' next row's Close before Open deals with the connection left open.
                        Form1.DBCon.Close()
                    End If
                End If

' Target of the GoTo above. It sits at the end of the Try, so a jump skips the rest of the row's
' work.
siguiente:

            Catch oex As Exception
                ' Catches errors from reading the row, such as a mapping that is not a number or a
                ' cell that is not a date. tot1 is the zero-based grid row, not the sheet row.
                errores.Visible = True
                ListBox1.Items.Add("Error Importando Fila Nº : " & tot1 & " Nombre: " & noms)

            End Try

        Next
        ' Runs once after all rows, before the completion message is shown.
        usuarios.buscar()
        MsgBox("Importacion finalizada")
        BARRA.Visible = False

    End Sub

    ''' <summary>
    ''' When a department other than the first item is chosen, refreshes the section list through
    ''' Form1, passing the number at the start of the item text. A cleared selection has index -1,
    ''' so it passes the test and sends 0. Any exception is discarded.
    ''' </summary>
    Private Sub departamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles departamento.SelectedIndexChanged
        Try
            If departamento.SelectedIndex <> 0 Then

                Call Form1.llenarsecciones_list_fichajes(Val(departamento.SelectedItem & ""))

            End If
        Catch

        End Try

    End Sub


    Private Sub seccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seccion.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Hides instead of closing, so the form instance keeps its loaded grid, mappings and error
    ''' list for the next time it is shown.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Hide()
    End Sub
End Class
