' Manages sections, which are rows of the `secciones` table. New sections are added through
' Form1.nuevaseccion, and a clicked grid row is loaded into an edit panel by querying its ID.
' Edits are saved through Form1.guardardseccion, and two controls hide this form to return to
' Form1. Every path shares the Form1.DBCon connection and Form1.idioma, which picks Spanish (0) or
' English (1) messages. Changes are followed by Form1.showgrid3 so the grid reflects them.
Imports MySql.Data.MySqlClient

Public Class secciones

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
    Private Sub depsec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles depsec.KeyPress
        '~~~~~~~~~~~~~~~~~~~Bloqueo teclara en combo y cuadro de texto del departamento~~~~~~~~~~~~
        e.KeyChar = ""
    End Sub
    Private Sub depsec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles depsec.SelectedIndexChanged
        '~~~~~~~~~~~~~~~~~~~Actualizo grid de seccion al cambiar departamento~~~~~~~~~~~~
        Form1.showgrid3()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        '~~~~~~~~~~~~~~~~~~~Añado una seccion en la tabla secciones~~~~~~~~~~~~
        If depsec.SelectedIndex = 0 Then
            ' Only idioma values 0 and 1 show a message; any other value skips validation feedback
            ' silently while still not inserting.
            Select Case Form1.idioma
                Case 0
                    MsgBox("Seleccione Departamento, por favor")
                Case 1
                    MsgBox("Please, Select Department")
            End Select
        ElseIf descseccion.Text = "" Then
            Select Case Form1.idioma
                Case 0
                    MsgBox("Introduzca Descripccion de la Seccion, por favor")
                Case 1
                    MsgBox("Please, Insert the Section Description")
            End Select
        Else
            ' The code and description fields are cleared only after nuevaseccion returns, then
            ' the grid is reloaded and ultid3 is called.
            Form1.nuevaseccion()
            codseccion.Text = ""
            descseccion.Text = ""
            Form1.showgrid3()
            Form1.ultid3()
        End If
    End Sub

    Private Sub DataGrid3_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid3.CellClick

        '~~~~~~~~~~~~~~~~~~~Rellonar Panel de Modificacion de grid seccion~~~~~~~~~~~~
        If e.RowIndex < 0 Then
            Return
        End If

        Dim selectedRowIndex As Integer
        Dim ID As Object

        selectedRowIndex = e.RowIndex
        ' The ID comes from the first column of the clicked row; Str turns a number such as 7 into
        ' " 7", with a leading space reserved for the sign.
        ID = DataGrid3.Rows(selectedRowIndex).Cells(0).Value

        Dim bandera = True

        ' Closing first means Open below does not fail on a connection left open by another
        ' handler; Close on an already closed connection does nothing.
        If Form1.DBCon Is Nothing = False Then
            Form1.DBCon.Close()
        End If

        Form1.DBCon.Open()

        Dim cmd As New MySqlCommand
        cmd.Connection = Form1.DBCon
        cmd.CommandText = "SELECT * FROM `secciones` WHERE `ID`=@id;"
        cmd.Parameters.AddWithValue("@id", Str(ID))
        cmd.CommandType = CommandType.Text

        Try
            Dim reader As IDataReader = cmd.ExecuteReader()

            ' A lookup by ID is expected to return one row; with several the last one wins, and
            ' with none the panel keeps its old values and guarsec is not enabled.
            While reader.Read()
                Try
                    codseccionn.Text = reader.Item("ID")
                    ' The item that starts with the department number is chosen; with none,
                    ' nothing is selected.
                    depsecn.SelectedIndex = depsecn.FindString(Val(reader.Item("ndepartamento")) & " - ")
                    descseccionn.Text = reader.Item("seccion")
                    guarsec.Enabled = True
                Catch ex As Exception
                    ' A failure while filling a field is logged in full through gestion_de_error,
                    ' shown briefly, and ends the handler after closing the connection, so no
                    ' later rows are read.
                    Form1.gestion_de_error(ex.ToString)
                    MessageBox.Show(ex.Message)
                    Form1.DBCon.Close()
                    Return
                End Try

            End While
        Catch
        End Try

        Form1.DBCon.Close()
    End Sub

    ''' <summary>
    ''' Identical to the CellClick handler; a click on a cell's content raises both events, so the
    ''' same row is queried and loaded twice.
    ''' </summary>
    Private Sub DataGrid3_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid3.CellContentClick

        '~~~~~~~~~~~~~~~~~~~Rellonar Panel de Modificacion de grid seccion~~~~~~~~~~~~
        If e.RowIndex < 0 Then
            Return
        End If

        Dim selectedRowIndex As Integer
        Dim ID As Object

        selectedRowIndex = e.RowIndex
        ID = DataGrid3.Rows(selectedRowIndex).Cells(0).Value

        Dim bandera = True

        If Form1.DBCon Is Nothing = False Then
            Form1.DBCon.Close()
        End If

        Form1.DBCon.Open()

        Dim cmd As New MySqlCommand
        cmd.Connection = Form1.DBCon
        cmd.CommandText = "SELECT * FROM `secciones` WHERE `ID`=@id;"
        cmd.Parameters.AddWithValue("@id", Str(ID))
        cmd.CommandType = CommandType.Text

        Try
            Dim reader As IDataReader = cmd.ExecuteReader()

            While reader.Read()
                Try
                    codseccionn.Text = reader.Item("ID")
                    ' Val makes the department a number, so for example 3 searches for "3 - ".
                    ' FindString matches the start of an item ignoring case, so "3 - Ventas" is
                    ' found but "13 - Compras" is not.
                    depsecn.SelectedIndex = depsecn.FindString(Val(reader.Item("ndepartamento")) & " - ")
                    descseccionn.Text = reader.Item("seccion")
                    guarsec.Enabled = True
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Form1.gestion_de_error(ex.ToString)
                    Form1.DBCon.Close()
                    Return
                End Try

            End While
        Catch
        End Try

        Form1.DBCon.Close()
    End Sub

    ''' <summary>
    ''' A double click on content also raises the single-click events, so this same query runs again
    ''' for one gesture.
    ''' </summary>
    Private Sub DataGrid3_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid3.CellContentDoubleClick


        '~~~~~~~~~~~~~~~~~~~Rellonar Panel de Modificacion de grid seccion~~~~~~~~~~~~
        If e.RowIndex < 0 Then
            Return
        End If
        Dim selectedRowIndex As Integer
        Dim ID As Object
        selectedRowIndex = e.RowIndex
        ID = DataGrid3.Rows(selectedRowIndex).Cells(0).Value
        Dim bandera = True
        If Form1.DBCon Is Nothing = False Then
            Form1.DBCon.Close()
        End If
        Form1.DBCon.Open()
        Dim cmd As New MySqlCommand
        cmd.Connection = Form1.DBCon
        cmd.CommandText = "SELECT * FROM `secciones` WHERE `ID`=@id;"
        cmd.Parameters.AddWithValue("@id", Str(ID))
        cmd.CommandType = CommandType.Text
        Try
            Dim reader As IDataReader = cmd.ExecuteReader()
            While reader.Read()
                Try
                    codseccionn.Text = reader.Item("ID")
                    depsecn.SelectedIndex = depsecn.FindString(Val(reader.Item("ndepartamento")) & " - ")
                    descseccionn.Text = reader.Item("seccion")
                    guarsec.Enabled = True
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Form1.gestion_de_error(ex.ToString)
                    Form1.DBCon.Close()
                    Return
                End Try
            End While
        Catch
        End Try
        Form1.DBCon.Close()
    End Sub

    Private Sub depsecn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles depsecn.KeyPress
        '~~~~~~~~~~~~~~~~~~~Bloqueo teclara en combo y cuadro de texto del departamento que voy a modificar~~~~~~~~~~~~
        e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' Left empty, so choosing a department in the edit panel has no effect until guarsec is
    ''' clicked.
    ''' </summary>
    Private Sub depsecn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles depsecn.SelectedIndexChanged

    End Sub

    Private Sub guarsec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles guarsec.Click

        '~~~~~~~~~~~~~~~~~~~Guardo la seccion ala que he cambiado su departamento o su descripccion~~~~~~~~~~~~
        If descseccionn.Text = "" Then
            Select Case Form1.idioma
                Case 0
                    MsgBox("Introduzca Descripccion de la Seccion, por favor")
                Case 1
                    MsgBox("Please, Insert the Section Description")
            End Select
        Else
            ' The grid is reloaded after saving, but the edit panel keeps the saved values and
            ' guarsec stays enabled.
            Form1.guardardseccion()
            Form1.showgrid3()
        End If

    End Sub

    Private Sub secciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Same row load as the click handlers, reached from a double click anywhere in the row.
    ''' </summary>
    Private Sub DataGrid3_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid3.CellDoubleClick

        '~~~~~~~~~~~~~~~~~~~Rellenar panel para hacer mofificaciones en la seccion elegidda~~~~~~~~~~~~
        If e.RowIndex < 0 Then
            Return
        End If

        Dim selectedRowIndex As Integer
        Dim ID As Object

        selectedRowIndex = e.RowIndex
        ID = DataGrid3.Rows(selectedRowIndex).Cells(0).Value

        Dim bandera = True

        If Form1.DBCon Is Nothing = False Then
            Form1.DBCon.Close()
        End If

        Form1.DBCon.Open()

        Dim cmd As New MySqlCommand
        cmd.Connection = Form1.DBCon
        cmd.CommandText = "SELECT * FROM `secciones` WHERE `ID`=@id;"
        cmd.Parameters.AddWithValue("@id", Str(ID))
        cmd.CommandType = CommandType.Text

        Try
            Dim reader As IDataReader = cmd.ExecuteReader()

            While reader.Read()
                Try
                    codseccionn.Text = reader.Item("ID")
                    depsecn.SelectedIndex = depsecn.FindString(Val(reader.Item("ndepartamento")) & " - ")
                    descseccionn.Text = reader.Item("seccion")
                    guarsec.Enabled = True
                Catch ex As Exception
                    Form1.gestion_de_error(ex.ToString)
                    MessageBox.Show(ex.Message)
                    Form1.DBCon.Close()
                    Return
                End Try

            End While
        Catch
        End Try

        Form1.DBCon.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Hiding rather than closing keeps this form instance and its field values for the next
        ' time it is shown.
        Me.Hide()
        Form1.Show()
    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click
        ' Same behaviour as Button2, so the label acts as a second way back to Form1.
        Me.Hide()
        Form1.Show()
    End Sub
End Class
