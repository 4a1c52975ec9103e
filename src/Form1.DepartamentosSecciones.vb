' Keeps the form's department, section, user and schedule screens in step with the MySQL tables.
' Each routine closes and reopens the shared DBCon connection, runs one query or command, writes
' the result into controls on the departamentos, secciones, altausuario or Nhorario forms, then
' closes DBCon again. Saving a department closes the connection before it calls the refresh and
' next-id routines, since each of those opens DBCon for itself. Section queries and inserts take
' the department id from the text of the chosen list item. Two helpers turn a gap between two Date
' values into text.
Imports System.Deployment.Application
Imports system.Security.Cryptography
Imports MySql.Data.MySqlClient
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the next user code in altausuario.codalta. It is one more than the id of the last row
    ''' the reader returns: ids 1, 2 and 5 give 6, and an empty table leaves ult at 0, so the field
    ''' shows 1.
    ''' </summary>
    Public Sub ultid()
        Dim ult As Integer
        Dim dbc As MySqlCommand = New MySqlCommand
        ' DBCon is shared by every routine here, so it is closed before Open. Calling Open on a
        ' connection that is already open would throw.
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        dbc.Connection = DBCon
        dbc.CommandText = "SELECT * FROM USUARIOS"
        Dim mydata As IDataReader
        Try
            mydata = dbc.ExecuteReader

        Catch
            ListBox1.Items.Add("Error")
            ' If the query fails, the code falls back to 1 without reading any rows.
            altausuario.codalta.Text = "1"
            Exit Sub
        End Try
        While (mydata.Read())
            ult = Val(mydata("id"))
        End While
        mydata.Close()
        mydata = Nothing

        altausuario.codalta.Text = ult + 1

        DBCon.Close()

    End Sub

    ''' <summary>
    ''' Does the same as ultid, but for the Horarios table, and writes into Nhorario.Numnhorario.
    ''' </summary>
    Public Sub ulthorario()
        Dim ulth As Integer
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim DbCmd1 As MySqlCommand = New MySqlCommand()

        DbCmd1.Connection = DBCon
        DbCmd1.CommandText = "select * from Horarios"
        DbCmd1.CommandType = CommandType.Text
        Dim mydata1 As IDataReader
        mydata1 = DbCmd1.ExecuteReader

        While (mydata1.Read())
            ulth = Val(mydata1("id"))
        End While
        mydata1.Close()
        mydata1 = Nothing
        DBCon.Close()
        Nhorario.Numnhorario.Text = ulth + 1

    End Sub

    Private Sub UsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DepartametosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Fills a new DataSet from every DEPARTAMENTOS row and binds the first table's view to
    ''' DataGrid2. After that the grid shows a copy of the rows and no longer reads from DBCon.
    ''' </summary>
    Private Sub showgrid2()
        'agregar datos a datagrid
        Dim DbCmd As MySqlCommand = New MySqlCommand()
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()

        DbCmd.Connection = DBCon

        DbCmd.CommandText = "SELECT * FROM DEPARTAMENTOS"
        DbCmd.CommandType = CommandType.Text
        DbCmd.Connection = DBCon
        Dim DbAdp As New MySqlDataAdapter(DbCmd)
        Dim DbSet As New DataSet
        DbAdp.Fill(DbSet)
        departamentos.DataGrid2.DataSource = DbSet.Tables(0).DefaultView
        DBCon.Close()

    End Sub


    Sub showgrid3()
        'agregar datos a datagrid
        Dim DbCmd As MySqlCommand = New MySqlCommand()
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()

        DbCmd.Connection = DBCon
        ' ndepartamento is matched against the id of the chosen department, the text before the
        ' first space, which nuevaseccion saves too.
        DbCmd.CommandText = "SELECT * FROM secciones where ndepartamento = @ndepartamento"
        DbCmd.Parameters.AddWithValue("@ndepartamento", Split(CStr(secciones.depsec.SelectedItem), " ")(0))
        DbCmd.CommandType = CommandType.Text
        DbCmd.Connection = DBCon
        Dim DbAdp As New MySqlDataAdapter(DbCmd)
        Dim DbSet As New DataSet
        Try

            DbAdp.Fill(DbSet)
            secciones.DataGrid3.DataSource = DbSet.Tables(0).DefaultView
        Catch

            ' The message follows idioma, with values 0 to 3. Any other value shows no message.
            Select Case idioma
                Case 0
                    MsgBox("Por favor primero inserte Departamentos y Secciones")
                Case 1
                    MsgBox("Please insert the first departments and sections")
                Case 2
                    MsgBox("Bitte legen ersten Abteilungen und Fachbereiche")
                Case 3
                    MsgBox("Si us plau primer Inseriu Departaments i Seccions")
            End Select


            Exit Sub

        End Try

        DBCon.Close()

    End Sub

    ''' <summary>
    ''' Puts the last department id plus one in coddepartamento. Without Val, mydata("id") goes
    ''' through VB's implicit conversion to Integer.
    ''' </summary>
    Public Sub ultid2()
        Dim tabla As String
        Dim ult2 As Integer

        tabla = "DEPARTAMENTOS"

        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim dbc2 As MySqlCommand = New MySqlCommand
        dbc2.Connection = DBCon
        dbc2.CommandText = "select * from " & tabla & ";"
        Dim mydata As IDataReader
        Try
            mydata = dbc2.ExecuteReader
        Catch ex As Exception
            ' ex.ToString shows the exception type, its message and its stack trace.
            MsgBox("Error" & ex.ToString)
            Exit Sub
        End Try
        While (mydata.Read() = True)
            ult2 = mydata("id")
        End While
        mydata.Close()
        mydata = Nothing

        departamentos.coddepartamento.Text = ult2 + 1

        DBCon.Close()
    End Sub

    Public Sub nuevodepartamento()
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd1 As MySqlCommand = New MySqlCommand()
        ' Only descripcion is written, so the id comes from the table itself. ultid2 runs
        ' afterwards to show the number that follows.
        cmd1.CommandText = "INSERT INTO DEPARTAMENTOS (descripcion) values(@descripcion)"
        cmd1.Parameters.AddWithValue("@descripcion", departamentos.descdepartamento.Text)
        cmd1.CommandType = CommandType.Text
        cmd1.Connection = DBCon
        cmd1.ExecuteNonQuery()
        ' DBCon is closed before the refresh routines run, because each of them opens it again.
        DBCon.Close()
        showgrid2()
        llenardepartamentos()
        ultid2()
    End Sub

    ''' <summary>
    ''' Adds a section under the department chosen in depsec. Unlike nuevodepartamento, it refreshes
    ''' neither DataGrid3 nor codseccion.
    ''' </summary>
    Public Sub nuevaseccion()
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd1 As MySqlCommand = New MySqlCommand()
        cmd1.CommandText = "INSERT INTO secciones (ndepartamento, seccion) values(@ndepartamento, @seccion)"
        ' The department id is stored, the same value showgrid3 filters on.
        cmd1.Parameters.AddWithValue("@ndepartamento", Split(CStr(secciones.depsec.SelectedItem), " ")(0))
        cmd1.Parameters.AddWithValue("@seccion", secciones.descseccion.Text)
        cmd1.CommandType = CommandType.Text
        cmd1.Connection = DBCon
        cmd1.ExecuteNonQuery()
        DBCon.Close()

    End Sub


    ''' <summary>
    ''' Saves the section being edited: its text, its department (the first word of the depsecn
    ''' item) and the id in codseccionn. Disabling guarsec afterwards stops the same edit from being
    ''' saved twice.
    ''' </summary>
    Public Sub guardardseccion()
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd1 As MySqlCommand = New MySqlCommand()
        cmd1.CommandText = "update secciones set seccion= @seccion, ndepartamento= @ndepartamento Where ID = @id"
        cmd1.Parameters.AddWithValue("@seccion", secciones.descseccionn.Text)
        cmd1.Parameters.AddWithValue("@ndepartamento", Split(CStr(secciones.depsecn.SelectedItem), " ")(0))
        cmd1.Parameters.AddWithValue("@id", secciones.codseccionn.Text)
        cmd1.CommandType = CommandType.Text
        cmd1.Connection = DBCon
        cmd1.ExecuteNonQuery()
        DBCon.Close()
        secciones.guarsec.Enabled = False

    End Sub

    Public Sub guardardepartamento()
        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd1 As MySqlCommand = New MySqlCommand()
        cmd1.CommandText = "update DEPARTAMENTOS set descripcion= @descripcion Where ID = @id"
        cmd1.Parameters.AddWithValue("@descripcion", departamentos.descdepartamenton.Text)
        cmd1.Parameters.AddWithValue("@id", departamentos.coddepartamenton.Text)
        cmd1.CommandType = CommandType.Text
        cmd1.Connection = DBCon
        cmd1.ExecuteNonQuery()
        DBCon.Close()
        ' The update is committed and DBCon closed before SHOWDATA2 and showgrid2 run. The grid
        ' then binds to the changed rows.
        SHOWDATA2()
        showgrid2()
        departamentos.guardep.Enabled = False
    End Sub
    ''' <summary>
    ''' Resets horarioALTA so that its only item is a language prompt, selected as item 0. It then
    ''' reads every department.
    ''' </summary>
    Private Sub SHOWDATA2()
        altausuario.horarioALTA.Items.Clear()
        Select Case idioma

            Case 0
                altausuario.horarioALTA.Items.Add("Escoja Seccion")
            Case 1
                altausuario.horarioALTA.Items.Add("Select Section")
            Case 2
                altausuario.horarioALTA.Items.Add("Wählen Sie Abschnitt")
            Case 3
                altausuario.horarioALTA.Items.Add("Seleccioneu Secció")

        End Select
        altausuario.horarioALTA.SelectedIndex = 0
        'agregar datos a la lista

        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If

        DBCon.Open()
        Dim DbCmd As MySqlCommand = New MySqlCommand()

        DbCmd.Connection = DBCon
        DbCmd.CommandText = "SELECT * FROM DEPARTAMENTOS"
        DbCmd.CommandType = CommandType.Text
        Dim DbRead1 As IDataReader


        Try
            DbRead1 = DbCmd.ExecuteReader

        Catch
            ListBox1.Items.Add("Error " & Err.Description)
            Exit Sub
        End Try

        ' Each row overwrites the two edit fields, so they end up holding the last department the
        ' reader returned.
        While DbRead1.Read
            departamentos.coddepartamenton.Text = DbRead1!id
            departamentos.descdepartamenton.Text = DbRead1!descripcion
        End While

        DbRead1 = Nothing
        DBCon.Close()

    End Sub
    ''' <summary>
    ''' Does the same as ultid2 for the secciones table, with the result going into
    ''' secciones.codseccion.
    ''' </summary>
    Public Sub ultid3()
        Dim tabla As String
        Dim ult2 As Integer

        tabla = "secciones"

        If DBCon IsNot Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim dbc2 As MySqlCommand = New MySqlCommand
        dbc2.Connection = DBCon
        dbc2.CommandText = "select * from " & tabla & ";"
        Dim mydata As IDataReader
        Try
            mydata = dbc2.ExecuteReader
        Catch
            MsgBox("Error")
            Exit Sub
        End Try
        While (mydata.Read() = True)
            ult2 = mydata("id")
        End While
        mydata.Close()
        mydata = Nothing
        DBCon.Close()
        secciones.codseccion.Text = ult2 + 1
    End Sub

    Private Sub SeccionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComprobacionDeHuellasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ok_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
        GroupBox1.Visible = False
    End Sub

    ''' <summary>
    ''' Str adds a leading space to values that are not negative. From 10:00 to 11:30 gives " 90",
    ''' and swapping the two gives "-90".
    ''' </summary>
    Public Function sTiempo_minutos(ByVal dInicio As Date, ByVal dFin As Date) As String
        ' Devuelve la diferencia en minutos que hay entre dInicio y dFin
        Return Str(DateDiff(DateInterval.Minute, dInicio, dFin))
    End Function

    ''' <summary>
    ''' Counts days between the two values with DateDiff, and Str formats the result the same way.
    ''' Two values three days apart give " 3".
    ''' </summary>
    Public Function diassTiempo(ByVal dInicio As DateTime, ByVal dFin As DateTime) As String

        Return Str(DateDiff(DateInterval.Day, dInicio, dFin))
    End Function

End Class
