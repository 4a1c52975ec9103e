' Holds part of the main form's code: filling and loading schedule data from the MySQL Horarios
' table into the listhorarios form, a confirmation-gated command that drops the whole database,
' building a machine code and registration string from disk and network-adapter identifiers,
' exporting any DataGridView to a semicolon-separated CSV file, and tray-icon and menu handlers.
' The database methods share the form-level DBCon connection: each closes it if it exists, opens
' it, runs one command and closes it again. VolumeSerialNumber drives the identifier chain,
' calling PasaANumerosH, which itself calls saca_mac first.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports MySql.Data.MySqlClient
Imports System.Net.Mail

Imports System.Net.Sockets
Imports System.Text
Imports System.Math
Imports System.IO
Imports System.IO.Ports
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below, such as NotifyIcon1.MouseDoubleClick,
    ''' attach to this icon.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label

    ''' <summary>
    ''' Fills the schedule combo box with a localized placeholder at index 0 followed by every id in
    ''' Horarios, so index 0 never maps to a real schedule.
    ''' </summary>
    Public Sub llenarnumhorarios()
        listhorarios.snhorario.Items.Clear()
        Select Case idioma

            Case 0
                listhorarios.snhorario.Items.Add("Escoja Horario")
            Case 1
                listhorarios.snhorario.Items.Add("Select Schedule")
            Case 2
                listhorarios.snhorario.Items.Add("Select Schedule")
            Case 3
                listhorarios.snhorario.Items.Add("Escolliu Horari")
        End Select

        ' The placeholder is selected before any ids are added, so the combo always starts on the
        ' prompt text.
        listhorarios.snhorario.SelectedIndex = 0
        ' Closing first means Open below never runs on a connection that an earlier method left
        ' open.
        If DBCon IsNot Nothing Then
            DBCon.Close()

        End If
        DBCon.Open()
        Dim Readerc As IDataReader
        Dim command As MySqlCommand

        command = New MySqlCommand()
        command.Connection = DBCon
        command.CommandText = "SELECT * FROM Horarios"
        command.CommandType = CommandType.Text

        ' On a query failure the error text goes to ListBox1 and the method returns before any
        ' rows are read.
        Try
            Readerc = command.ExecuteReader()
        Catch exception As Exception
            ListBox1.Items.Add("Error " & Err.Description)
            Return
        End Try
        While Readerc.Read

            listhorarios.snhorario.Items.Add(Readerc.Item("id"))

        End While
        Readerc.Close()
        Readerc = Nothing


        DBCon.Close()

    End Sub
    ''' <summary>
    ''' Loads one Horarios row into the seven day groups of listhorarios; if no row matches, the
    ''' controls keep whatever they showed before.
    ''' </summary>
    Public Sub showdatahorarios(ByVal id As Integer)
        If DBCon IsNot Nothing Then
            DBCon.Close()

        End If
        DBCon.Open()
        Dim Readerc As IDataReader
        Dim command As MySqlCommand

        command = New MySqlCommand()
        command.Connection = DBCon
        command.CommandText = "SELECT * FROM Horarios where id = @id"
        ' The id is sent as a bound parameter in string form rather than spliced into the SQL
        ' text.
        command.Parameters.AddWithValue("@id", CStr(id))
        command.CommandType = CommandType.Text

        Try
            Readerc = command.ExecuteReader()
        Catch exception As Exception
            ListBox1.Items.Add("Error " & Err.Description)
            Return
        End Try
        ' The column prefixes l, m, x, j, v, s and d map in order to control suffixes _0 to _6;
        ' each has he1/hs1 and he2/hs2 text pairs and a flag column where 1 checks labo_N and any
        ' other value unchecks it. Each row read overwrites the same controls, so the last row
        ' wins.
        While Readerc.Read
            With listhorarios
                .hentr1_0.Text = Readerc.Item("lhe1")
                .hsal1_0.Text = Readerc.Item("lhs1")

                .hentr2_0.Text = Readerc.Item("lhe2")
                .hsal2_0.Text = Readerc.Item("lhs2")

                Dim ll As Integer = Readerc.Item("ll")
                If ll = 1 Then
                    .labo_0.Checked = True
                Else
                    .labo_0.Checked = False
                End If
                .hentr1_1.Text = Readerc.Item("mhe1")
                .hsal1_1.Text = Readerc.Item("mhs1")

                .hentr2_1.Text = Readerc.Item("mhe2")
                .hsal2_1.Text = Readerc.Item("mhs2")

                Dim ml As Integer = Readerc.Item("ml")
                If ml = 1 Then
                    .labo_1.Checked = True
                Else
                    .labo_1.Checked = False
                End If

                .hentr1_2.Text = Readerc.Item("xhe1")
                .hsal1_2.Text = Readerc.Item("xhs1")

                .hentr2_2.Text = Readerc.Item("xhe2")
                .hsal2_2.Text = Readerc.Item("xhs2")

                Dim xl As Integer = Readerc.Item("xl")
                If xl = 1 Then
                    .labo_2.Checked = True
                Else
                    .labo_2.Checked = False
                End If

                .hentr1_3.Text = Readerc.Item("jhe1")
                .hsal1_3.Text = Readerc.Item("jhs1")

                .hentr2_3.Text = Readerc.Item("jhe2")
                .hsal2_3.Text = Readerc.Item("jhs2")
                Dim jl As Integer = Readerc.Item("jl")
                If jl = 1 Then
                    .labo_3.Checked = True
                Else
                    .labo_3.Checked = False
                End If
                .hentr1_4.Text = Readerc.Item("vhe1")
                .hsal1_4.Text = Readerc.Item("vhs1")

                .hentr2_4.Text = Readerc.Item("vhe2")
                .hsal2_4.Text = Readerc.Item("vhs2")
                Dim vl As Integer = Readerc.Item("vl")
                If vl = 1 Then
                    .labo_4.Checked = True
                Else
                    .labo_4.Checked = False
                End If
                .hentr1_5.Text = Readerc.Item("she1")
                .hsal1_5.Text = Readerc.Item("shs1")

                .hentr2_5.Text = Readerc.Item("she2")
                .hsal2_5.Text = Readerc.Item("shs2")
                Dim sl As Integer = Readerc.Item("sl")
                If sl = 1 Then
                    .labo_5.Checked = True
                Else
                    .labo_5.Checked = False
                End If
                .hentr1_6.Text = Readerc.Item("dhe1")
                .hsal1_6.Text = Readerc.Item("dhs1")

                .hentr2_6.Text = Readerc.Item("dhe2")
                .hsal2_6.Text = Readerc.Item("dhs2")
                Dim dl As Integer = Readerc.Item("dl")
                If dl = 1 Then
                    .labo_6.Checked = True
                Else
                    .labo_6.Checked = False
                End If
            End With
        End While
        Readerc.Close()
        Readerc = Nothing


        DBCon.Close()

    End Sub


    ''' <summary>
    ''' Asks for a confirmation code in the current language and compares it with
    ''' inicio.nserie.Text; only on a match is anything deleted.
    ''' </summary>
    Private Sub ElimiarBaseDeDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim code As String
        Select idioma
            Case 0
                code = InputBox("Por favor introduzca el codigo de confirmacion", "Password")
            Case 1
                code = InputBox("Please enter the confirmation code", "Password")
            Case 2
                code = InputBox("Bitte geben Sie den Bestätigungs-Code", "Passwort", "")

            Case 3
                code = InputBox("Introduïu el codi de confirmació", "Password")
        End Select
        If code = inicio.nserie.Text Then
            If DBCon IsNot Nothing Then
                DBCon.Close()
            End If
            DBCon.Open()
            Dim str As String
            ' Drops the entire dcpr schema, not just its tables, and the local fingerprint file is
            ' then removed with Kill.
            str = "Drop database dcpr;"
            Dim comand As New MySqlCommand()
            comand.CommandText = str
            comand.CommandType = CommandType.Text
            comand.Connection = DBCon
            comand.ExecuteNonQuery()
            Kill("c:\infoDCPR2\dcprhubc.fdb")

            Select Case idioma
                Case 0
                    MsgBox("Base de Datos y Huellas Borrada")
                Case 1
                    MsgBox("Database and Fingerprints Deleted")
                Case 2
                    MsgBox("Datenbank-und Fußabdrücke gelöscht")
                Case 3
                    code = MsgBox("base de dades i Empremtes Esborrada")
            End Select

            End

        Else
            ' On a mismatch only an error box appears, and the connection is closed at the end;
            ' the matching path never gets there because End stops the program first.
            Select Case idioma
                Case 0
                    MsgBox("Identificacion Erronea", MsgBoxStyle.Critical)
                Case 1
                    MsgBox("Identification Error", MsgBoxStyle.Critical)
                Case 2
                    MsgBox("Verwechslung", MsgBoxStyle.Critical)

                Case 3
                    MsgBox("identificació errònia", MsgBoxStyle.Critical)
            End Select
        End If

        DBCon.Close()

    End Sub

    ''' <summary>
    ''' Queries WMI for disk drives, stores serial plus model in modelo_disco, and passes it to
    ''' PasaANumerosH to build the machine and registration codes.
    ''' </summary>
    Public Sub VolumeSerialNumber()
    Dim Wmi As System.Management.ManagementObjectSearcher
    Dim Cursor As System.Management.ManagementObject
    Dim i As discoduro
    Try
      Wmi = New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
      ' Stops at the first drive that reports a non-empty model; any exception, such as a missing
      ' property, is swallowed and modelo_disco keeps its last assigned value.
      For Each Cursor In Wmi.Get
        i = New discoduro()
        i.Tipo = Cursor("InterfaceType").ToString
        i.Modelo = Cursor("Model").ToString
        i.Serial = Cursor("SerialNumber").ToString
            modelo_disco = Cursor("SerialNumber").ToString & i.Modelo
            If i.Modelo <> "" Then
                Exit For
            End If
      Next

    Catch
    End Try
        PasaANumerosH(modelo_disco)
    End Sub
    ''' <summary>
    ''' Returns a physical adapter address and shows it in configuracion.mac; if no adapter
    ''' qualifies, or an exception occurs, the implicit return variable stays Nothing.
    ''' </summary>
    Private Function saca_mac() As String
        Try
            Dim ad As NetworkInformation.NetworkInterface = Nothing
            Dim Physical As String = ""
            Dim adapters As NetworkInformation.NetworkInterface() = NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            For Each ad In adapters
                Physical = ad.GetPhysicalAddress.ToString

                ' Adapters with no address, or whose first eight hex digits are all zero, are
                ' skipped.
                If Physical <> "" Then
                    If Mid(Physical, 1, 8) <> "00000000" Then

                        saca_mac = Physical
                        If configuracion.mac.Text <> "-" Then
                            configuracion.mac.Text &= " - "
                        End If
                        ' This assignment replaces the whole label text, including the separator
                        ' just appended, so the label and the result end up holding the last
                        ' qualifying adapter's address.
                        configuracion.mac.Text = saca_mac

                    End If

                End If

            Next
            ad = Nothing
        Catch ex As Exception

        End Try
        Return saca_mac
    End Function
    ''' <summary>
    ''' Prefixes the adapter address to the disk text, hex-encodes it, and from fixed hex positions
    ''' derives the eight-part machine number and the DCPR2 registration string; it returns the hex
    ''' text.
    ''' </summary>
    Function PasaANumerosH(ByVal texto As String) As String
        texto = saca_mac() + texto
        Dim cadena_hex As String = ""
        Dim text_hexadecimal_final As String
        Dim PRIMER_CARACTER As Long = 1
        Dim LONGITUD_CADENA As Long
        Dim bucle_letras As Long
        Dim caracter As String
        Dim valor_hex As String
        LONGITUD_CADENA = Len(texto)
        For bucle_letras = PRIMER_CARACTER To LONGITUD_CADENA
            caracter = Mid$(texto, bucle_letras, 1)
            ' Each character becomes its Asc code in hex, padded to two digits, so "A" (65) gives
            ' "41"; keeping 30 hex digits afterwards means only the first 15 characters count.
            valor_hex = Hex(Asc(caracter))
            If Len(valor_hex) = 1 Then valor_hex = "0" + valor_hex
            cadena_hex = cadena_hex + valor_hex
        Next bucle_letras
        text_hexadecimal_final = Mid$(cadena_hex, 1, 30)

        Dim txthexa As String
        Dim pate1 As String
        Dim pate2 As String
        Dim pate3 As String
        Dim pate4 As String

        Dim patet1 As Integer = 9399
        Dim patet2 As Integer = 9499
        Dim patet3 As Integer = 9299
        Dim patet4 As Integer = 9099
        Dim patet5 As Integer = 9929
        Dim patet6 As Integer = 9199
        Dim patet7 As Integer = 9299
        Dim patet8 As Integer = 9899

        txthexa = text_hexadecimal_final

        ' Val reads a single hex digit as its number only for 0–9; A–F, and a position past the
        ' end of the string, give 0. Example: if digit 1 is "4", patet1 = 9399 - 4*72 = 9111.
        patet1 -= Val(Mid(txthexa, 1, 1)) * 72
        patet2 -= Val(Mid(txthexa, 12, 1)) * 54
        patet3 -= Val(Mid(txthexa, 3, 1)) * 5

        patet4 -= Val(Mid(txthexa, 14, 1)) * 85
        patet5 -= Val(Mid(txthexa, 25, 1)) * 13
        patet6 -= Val(Mid(txthexa, 6, 1)) * 69
        patet7 -= Val(Mid(txthexa, 27, 1)) * 91
        patet8 -= Val(Mid(txthexa, 18, 1)) * 59
        registro.nmaquina.Text = patet1 & "-" & patet2 & "-" & patet3 & "-" & patet4 & "-" & patet5 & "-" & patet6 & "-" & patet7 & "-" & patet8

        ' The pate values are strings holding the arithmetic results, and Hex converts them back;
        ' continuing the example, pate1 = 9111 - 77 = 9034, which shows as "234A".
        pate1 = patet1 - 77
        pate2 = (patet2 * 7 + (patet3 - 51)) * 2
        pate3 = (patet4 + 52 + (patet6 - 811))
        pate4 = (patet7 * 15 + (patet8 * 7))
        registro.Label9.Text = "DCPR2-" + Hex(pate1) + "-" + Hex(pate2) + "-" + Hex(pate3) + "-" + Hex(pate4)

        Return txthexa

    End Function
   

    Private Sub AcercaDeVELTEVIKRetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MinimizarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
       
        
    End Sub

    Private Sub NotifyIcon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon1.Click

    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon toggles the form: a visible form shows the balloon tip with a
    ''' 30 ms timeout and then hides, and a hidden form is shown again.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        If Me.Visible = True Then
            NotifyIcon1.ShowBalloonTip(30)
            Me.Visible = False
        Else
            Me.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the compiled help file under AppPath\Resources; any failure is logged through
    ''' gestion_de_error and reported in a message box.
    ''' </summary>
    Private Sub AyudaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            System.Windows.Forms.Help.ShowHelp(Me, AppPath + "\Resources\Ayuda VELTEVIK Retail.chm")

        Catch ex As Exception
            gestion_de_error(ex.ToString)
            MessageBox.Show(ex.Message, "Error al Cargar ayuda", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub AcercaDeVELTEVIKRetailToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        acercade.Show()
        

    End Sub

    ''' <summary>
    ''' Does the same as AyudaToolStripMenuItem_Click.
    ''' </summary>
    Private Sub AyudaToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            System.Windows.Forms.Help.ShowHelp(Me, AppPath & "\Resources\Ayuda VELTEVIK Retail.chm")

        Catch ex As Exception
            gestion_de_error(ex.ToString)
            MessageBox.Show(ex.Message, "Error al Cargar ayuda", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Button3 on registro is disabled before the dialog opens modally, so the form starts with
    ''' that button unavailable.
    ''' </summary>
    Private Sub RegistrarVELTEVIKRetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        registro.Button3.Enabled = False
        registro.ShowDialog()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Writes the grid as a UTF-8 CSV file in c:\Informes, with ";" as the separator and the column
    ''' names as the header row, then opens it with the default associated program.
    ''' </summary>
    Public Function Exportar(ByVal datgr As DataGridView)
        Dim file As String
        Dim filas, columnas As Integer
        filas = datgr.RowCount
        columnas = datgr.ColumnCount

        Dim fechanow As String
        ' Slashes and colons are replaced so the default name is valid in a file path, e.g. a time
        ' of 10:15:30 becomes 10-15-30.
        fechanow = Now.ToString
        fechanow = Replace(fechanow, "/", "-")
        fechanow = Replace(fechanow, ":", "-")
        Dim n As String

        n = InputBox("Introduzca nombre de Archivo." & vbCrLf, "Nombre de Archivo - VELTEVIK Retail 2", fechanow)
        ' An empty answer, including a cancelled InputBox, falls back to the timestamp name.
        If n = "" Then
            n = fechanow
        End If
        file = "c:\Informes\Informe - " + n + ".csv"
        Try

            ' Deleting first matters because OpenWrite does not truncate an existing file, so a
            ' shorter report would leave old bytes at its end; failures here and from MkDir on an
            ' existing folder are ignored.
            IO.File.Delete(file)
        Catch
        End Try
        Try
            MkDir("c:\informes")
        Catch
        End Try

        Dim stream As IO.Stream = IO.File.OpenWrite(file)
        Dim sw As New IO.StreamWriter(stream, System.Text.Encoding.UTF8)


        Dim i, j As Object
        Dim x As Object

        For i = 0 To columnas - 1 Step 1

            x = x & datgr.Columns.Item(i).Name & ";"


        Next

        ' Each line is built with a trailing ";" after every field, and Mid drops that last
        ' character before the line is written.
        x = Mid(x, 1, x.ToString.Length - 1)

        sw.WriteLine(x)
        x = Nothing

        For j = 0 To filas - 1 Step 1
            For i = 0 To columnas - 1 Step 1

                ' Concatenating with "" turns an empty cell value into an empty string rather than
                ' failing.
                Dim celda As String = "" & datgr.Item(i, j).Value
                ' A field holding the separator or a line break is quoted, so it stays one cell.
                If celda.Contains(";") Or celda.Contains(vbCr) Or celda.Contains(vbLf) Then celda = """" & celda.Replace("""", """""") & """"
                x = x & celda & ";"

            Next
            x = Mid(x, 1, x.ToString.Length - 1)
            sw.WriteLine(x)
            x = Nothing


        Next

        sw.Close()
        Try
            ' The confirmation message appears only if opening the file succeeds; if it fails, the
            ' error is logged and shown, and the file stays on disk.
            System.Diagnostics.Process.Start(file)
            Select Case idioma


                Case 0
                    MsgBox("El informe se guardo en la carpeta 'C:\Informes'")
                Case 1
                    MsgBox("The report was saved in the folder 'C:\Informes'")
                Case 2
                    MsgBox("Der Bericht wird in dem Ordner gespeichert 'C:\Informes'")

                Case 3
                    MsgBox("L'informe es guardo a la carpeta 'C:\Informes'")

            End Select
        Catch ex As Exception
            gestion_de_error(ex.ToString)
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Function

    Private Sub BindingSource1_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

  
    Private Sub ReportViewer2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub reportDocument1_InitReport(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
      
    End Sub

    ''' <summary>
    ''' Clears textcompro and sets the shared tipo to "Fichaje" before the fingerprint string from
    ''' NSDK_GetHuella is passed to UserIdentify, so identification runs with that mode already set.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        textcompro.Text = ""
        tipo = "Fichaje"

        Dim huella As String = ""

        huella = NSDK.NSDK_GetHuella

        UserIdentify(huella)


    End Sub

    ''' <summary>
    ''' llenarincidencias runs before listinci opens modally, so the list is filled when the dialog
    ''' appears.
    ''' </summary>
    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        llenarincidencias()
        listinci.ShowDialog()

    End Sub

    ''' <summary>
    ''' Does the same show and hide toggle as double-clicking the tray icon.
    ''' </summary>
    Private Sub RestaurarVELTEVIKRetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestaurarVELTEVIKRetailToolStripMenuItem.Click
        If Me.Visible = True Then
            NotifyIcon1.ShowBalloonTip(30)
            Me.Visible = False
        Else
            Me.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Does the same as Button1_Click_2, starting a "Fichaje" identification from the tray menu.
    ''' </summary>
    Private Sub MarcarFichajeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarcarFichajeToolStripMenuItem.Click
        textcompro.Text = ""
        tipo = "Fichaje"
        Dim huella As String = ""
        huella = NSDK.NSDK_GetHuella

        UserIdentify(huella)
    End Sub

    ''' <summary>
    ''' Does the same as Button2_Click_2.
    ''' </summary>
    Private Sub MarcarIncidenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarcarIncidenciaToolStripMenuItem.Click
        llenarincidencias()
        listinci.ShowDialog()
    End Sub

    Private Sub ArchivoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub InglesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
