' Form1 code that reads and writes MySQL tables through the form-level connection DBCon and shows
' the results on other forms' default instances (fichemp, empleact, tipoinici), plus a helper that
' adds clock times. Each database routine closes DBCon if it exists, reopens it, runs its command
' and closes it again, so DBCon must already be assigned before any of them is called. Read errors
' are written to this form's ListBox1 and stop the routine. SHOWDATAinci and actualizarinci work
' as a pair over the same nine text boxes t1 to t9.
Imports MySql.Data.MySqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the df column of the row last read by empleadostrabajando; it is a form-level field,
    ''' so its value remains after the loop ends.
    ''' </summary>
    Dim Estado As String

    ''' <summary>
    ''' Both inputs are "H:mm" strings. h1 builds a time on a fixed date, and h2's hours and minutes
    ''' are added to it; only the time part is returned, so the sum wraps past midnight. For
    ''' example, "22:30" plus "03:45" gives 01:30 of the next day after the hours, then 02:15. The
    ''' output format follows the current culture. An h1 hour outside 0–23 or minutes outside 0–59
    ''' make the DateTime constructor throw, and a string with no colon fails on index 1.
    ''' </summary>
    Public Function SumarHoras(ByVal h1 As String, ByVal h2 As String) As String
        Dim ArrH1() As String = h1.Split(":")
        Dim ArrH2() As String = h2.Split(":")

        Dim Resultado As New DateTime(1900, 1, 1, Integer.Parse(ArrH1(0)), Integer.Parse(ArrH1(1)), 0)
        Resultado = Resultado.AddHours(Integer.Parse(ArrH2(0)))
        Resultado = Resultado.AddMinutes(Integer.Parse(ArrH2(1)))
        SumarHoras = Resultado.ToShortTimeString
    End Function


    ''' <summary>
    ''' Loads every row of temporal into fichemp's DataGrid4 through a DataSet, then runs the same
    ''' query again through a reader.
    ''' </summary>
    Private Sub showgrid5()

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim listado As fichemp = fichemp
        'Code to fill the grid
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand()
        cmd.Connection = DBCon
        cmd.CommandText = ("SELECT * FROM temporal")
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        ' The adapter fills the DataSet using the connection DBCon has just opened.
        Dim da As New MySqlDataAdapter(cmd)
        Dim ds As New DataSet()
        Try
            da.Fill(ds)
            ' Tables(0) is the single result set of the SELECT; binding its DefaultView lets the
            ' grid show it.
            listado.DataGrid4.DataSource = ds.Tables(0).DefaultView
        Catch
            ListBox1.Items.Add("Error " + Err.Description)
        End Try
        DBCon.Close()

        'OPCION 2

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        ' The second pass reopens the connection and runs the query with ExecuteReader. The
        ' returned reader is never read; Close at the end of the routine ends it.
        DBCon.Open()
        Dim cmd1 As MySqlCommand
        cmd1 = New MySqlCommand()
        cmd1.Connection = DBCon
        cmd1.CommandText = ("SELECT * FROM temporal")
        cmd1.CommandType = CommandType.Text
        Try
            cmd1.ExecuteReader()
        Catch
            ListBox1.Items.Add("Error " + Err.Description)
            DBCon.Close()
            Exit Sub
        End Try


        DBCon.Close()
        ' Clearing listado drops only this local reference; the default form instance stays alive.
        listado = Nothing
    End Sub

    Private Sub CrearBaseDeDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub EmpleadosTrabajandoActualmenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Lists active users (activo = '1') on empleact: rows whose df is "d" go to ListBox1, all
    ''' others to ListBox2. Each list's count is then written to a label. For example, df values d,
    ''' d, x give emplet "2" and emplea "1".
    ''' </summary>
    Sub empleadostrabajando()
        Dim dr As Data.IDataReader
        Dim empleados As empleact = empleact

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()

        ' Both lists are cleared first, so a repeated call does not append duplicates.
        empleados.ListBox1.Items.Clear()
        empleados.ListBox2.Items.Clear()
        Dim command1 As MySqlCommand
        'OPCION 2
        command1 = New MySqlCommand()
        command1.Connection = DBCon

        command1.CommandText = ("SELECT * FROM USUARIOS where activo ='1'")
        command1.CommandType = CommandType.Text
        Try
            dr = command1.ExecuteReader()
        Catch
            ListBox1.Items.Add("Error " + Err.Description)
            DBCon.Close()
            Exit Sub
        End Try
        While dr.Read
            Estado = dr("df")
            If Estado = "d" Then
                empleados.ListBox1.Items.Add(dr("nombre") & " " & dr("apellidos"))
            Else
                empleados.ListBox2.Items.Add(dr("nombre") & " " & dr("apellidos"))
            End If
        End While
        dr.Close()
        dr = Nothing
        DBCon.Close()
        ' Items.Count is an Integer and is converted implicitly to the label text.
        empleados.emplet.Text = (empleados.ListBox1.Items.Count)
        empleados.emplea.Text = (empleados.ListBox2.Items.Count)
        empleados = Nothing
    End Sub

    Private Sub FichajesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TiposDeIncidenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies each description from Tipos_Incidencia into tipoinici's text box t1 to t9, matched by
    ''' id. Rows with any other id are skipped, and a box whose id has no row keeps its earlier
    ''' text.
    ''' </summary>
    Private Sub SHOWDATAinci() ' TIPOS DE INCIDENCIAS
        Dim dr As Data.IDataReader

        Dim tipos As tipoinici = tipoinici

        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()


        Dim command1 As MySqlCommand
        'OPCION 2
        command1 = New MySqlCommand()
        command1.Connection = DBCon

        command1.CommandText = ("SELECT * FROM Tipos_Incidencia")
        command1.CommandType = CommandType.Text
        Try
            dr = command1.ExecuteReader()
        Catch
            ListBox1.Items.Add("Error " + Err.Description)
            DBCon.Close()
            Exit Sub
        End Try
        While dr.Read

            Select Case dr("id")
                Case 1
                    tipos.t1.Text = dr("descripcion")
                Case 2
                    tipos.t2.Text = dr("descripcion")
                Case 3
                    tipos.t3.Text = dr("descripcion")
                Case 4
                    tipos.t4.Text = dr("descripcion")
                Case 5
                    tipos.t5.Text = dr("descripcion")
                Case 6
                    tipos.t6.Text = dr("descripcion")
                Case 7
                    tipos.t7.Text = dr("descripcion")
                Case 8
                    tipos.t8.Text = dr("descripcion")
                Case 9
                    tipos.t9.Text = dr("descripcion")

            End Select
        End While
        dr.Close()
        dr = Nothing
        DBCon.Close()
        tipos = Nothing
    End Sub
    ''' <summary>
    ''' Writes t1 to t9 back to the rows with ID 1 to 9, as nine separate UPDATEs on one open
    ''' connection. There is no Catch here, so a failing update propagates to the caller, and the
    ''' later updates and the Close are skipped.
    ''' </summary>
    Sub actualizarinci() ' TIPOS DE INCIDENCIAS
        If Not DBCon Is Nothing Then
            DBCon.Close()
        End If
        DBCon.Open()
        Dim cmd As MySqlCommand
        Dim tipos As tipoinici = tipoinici
        cmd = New MySqlCommand()
        cmd.CommandText = ("update Tipos_Incidencia set descripcion= @descripcion Where ID = '1'")
        cmd.Parameters.AddWithValue("@descripcion", tipos.t1.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        cmd.ExecuteNonQuery()
        ' A new command is made for each row; reusing cmd would add a second @descripcion
        ' parameter to its collection.
        cmd = New MySqlCommand()
        cmd.CommandText = ("update Tipos_Incidencia set descripcion= @descripcion Where ID = '2'")
        cmd.Parameters.AddWithValue("@descripcion", tipos.t2.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        cmd.ExecuteNonQuery()
        cmd = New MySqlCommand()
        cmd.CommandText = ("update Tipos_Incidencia set descripcion= @descripcion Where ID = '3'")
        cmd.Parameters.AddWithValue("@descripcion", tipos.t3.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        cmd.ExecuteNonQuery()
        cmd = New MySqlCommand()
        cmd.CommandText = ("update Tipos_Incidencia set descripcion= @descripcion Where ID = '4'")
        cmd.Parameters.AddWithValue("@descripcion", tipos.t4.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        cmd.ExecuteNonQuery()
        cmd = New MySqlCommand()
        cmd.CommandText = ("update Tipos_Incidencia set descripcion= @descripcion Where ID = '5'")
        cmd.Parameters.AddWithValue("@descripcion", tipos.t5.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        cmd.ExecuteNonQuery()
        cmd = New MySqlCommand()
        cmd.CommandText = ("update Tipos_Incidencia set descripcion= @descripcion Where ID = '6'")
        cmd.Parameters.AddWithValue("@descripcion", tipos.t6.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        cmd.ExecuteNonQuery()
        cmd = New MySqlCommand()
        cmd.CommandText = ("update Tipos_Incidencia set descripcion= @descripcion Where ID = '7'")
        cmd.Parameters.AddWithValue("@descripcion", tipos.t7.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        cmd.ExecuteNonQuery()
        cmd = New MySqlCommand()
        cmd.CommandText = ("update Tipos_Incidencia set descripcion= @descripcion Where ID = '8'")
        cmd.Parameters.AddWithValue("@descripcion", tipos.t8.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        cmd.ExecuteNonQuery()
        cmd = New MySqlCommand()
        cmd.CommandText = ("update Tipos_Incidencia set descripcion= @descripcion Where ID = '9'")
        cmd.Parameters.AddWithValue("@descripcion", tipos.t9.Text)
        cmd.CommandType = CommandType.Text
        cmd.Connection = DBCon
        cmd.ExecuteNonQuery()
        DBCon.Close()
        tipos = Nothing
    End Sub

    Private Sub ListadoDeIncidenciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


End Class
