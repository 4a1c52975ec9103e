' Part of the main form: it turns smart-card and reader result codes into message text and saves
' the language chosen by clicking one of four pictures. It also starts card lookups from two text
' boxes and switches the user zone on and off. Other handlers open web pages, including a
' prefilled renewal request. Several timers blink controls, hide a notice, set startup visibility,
' and compare this machine's MAC text with the one stored on a remote MySQL server. Much of this
' goes through form-level state (tipo, idioma, zona_Activa) and user settings saved with
' My.Settings.Save.
Imports MySql.Data.MySqlClient
Imports System.Management
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO.Ports
Imports System.Security.Cryptography


Imports System
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drag state for moving the borderless window by PictureBox15: the point inside the picture
    ''' box where the left button went down.
    ''' </summary>
    Dim xm, ym As Integer
    ''' <summary>
    ''' True only between a left-button MouseDown and the next MouseUp on PictureBox15; MouseMove
    ''' repositions the form only while it is set.
    ''' </summary>
    Dim mover As Boolean




    Friend WithEvents Label7 As System.Windows.Forms.Label

    ''' <summary>
    ''' Tool-strip text box holding the card number or code that BuscarToolStripMenuItem looks up;
    ''' it is cleared after each lookup.
    ''' </summary>
    Friend WithEvents tarjetaa_buscar As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents MostrarEnPrincipalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Card number typed into the GroupBox5 panel; Button9 uses it, then clears it and puts the
    ''' focus back for the next entry.
    ''' </summary>
    Friend WithEvents n_tarj_abuscar As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Chooses the mode Button9 uses: checked gives "Fichaje", unchecked gives "Comprobacion".
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox


    ''' <summary>
    ''' Maps a numeric result code to readable text. Each If is tested on its own with no early
    ''' return, but every listed value is distinct, so at most one matches. Any code not listed
    ''' keeps the initial "Unknown Error". For example, rc = -2146435060 returns the "no Smart Card
    ''' is currently in the device" text, and rc = 5 returns "Unknown Error". Only the return value
    ''' changes; nothing is shown or logged here.
    ''' </summary>
    Private Function HandleError(ByVal rc As Integer) As String
        Dim MessageText As String = "Unknown Error"

        ' SCARD_S_SUCCESS is a constant declared elsewhere in the class; matching it gives "No
        ' Error".
        If rc = SCARD_S_SUCCESS Then
            MessageText = "No Error"
        End If

        If rc = -2146435070 Then
            MessageText = "The action was cancelled by an SCardCancel request"
        End If

        If rc = -2146435069 Then
            MessageText = "The supplied handle was invalid"
        End If

        If rc = -2146435068 Then
            MessageText = "One or more of the supplied parameters could not be properly interpreted"
        End If

        If rc = -2146435067 Then
            MessageText = "Registry startup information is missing or invalid"
        End If

        If rc = -2146435066 Then
            MessageText = "Not enough memory available to complete this command"
        End If

        If rc = -2146435065 Then
            MessageText = "An internal consistency timer has expired"
        End If

        If rc = -2146435064 Then
            MessageText = "The data buffer to receive returned data is too small for the returned data"
        End If

        If rc = -2146435063 Then
            MessageText = "The specified reader name is not recognized"
        End If

        If rc = -2146435062 Then
            MessageText = "The user-specified timeout value has expired"
        End If

        If rc = -2146435061 Then
            MessageText = "The smart card cannot be accessed because of other connections outstanding"
        End If

        If rc = -2146435060 Then
            MessageText = "The operation requires a Smart Card, but no Smart Card is currently in the device"
        End If

        If rc = -2146435059 Then
            MessageText = "The specified smart card name is not recognized"
        End If

        If rc = -2146435058 Then
            MessageText = "The system could not dispose of the media in the requested manner"
        End If

        If rc = -2146435057 Then
            MessageText = "The requested protocols are incompatible with the protocol currently in use with the smart card"
        End If

        If rc = -2146435056 Then
            MessageText = "The reader or smart card is not ready to accept commands"
        End If

        If rc = -2146435055 Then
            MessageText = "One or more of the supplied parameters values could not be properly interpreted"
        End If

        If rc = -2146435054 Then
            MessageText = "The action was cancelled by the system, presumably to log off or shut down"
        End If

        If rc = -2146435053 Then
            MessageText = "An internal communications error has been detected"
        End If

        If rc = -2146435052 Then
            MessageText = "An internal error has been detected, but the source is unknown"
        End If

        If rc = -2146435051 Then
            MessageText = "An ATR obtained from the registry is not a valid ATR string"
        End If

        If rc = -2146435050 Then
            MessageText = "An attempt was made to end a non-existent transaction"
        End If

        If rc = -2146435049 Then
            MessageText = "The specified reader is not currently available for use"
        End If

        If rc = -2146435048 Then
            MessageText = "The operation has been aborted to allow the server application to exit"
        End If

        If rc = -2146435047 Then
            MessageText = "The PCI Receive buffer was too small"
        End If

        If rc = -2146435046 Then
            MessageText = "The reader driver does not meet minimal requirements for support"
        End If

        If rc = -2146435045 Then
            MessageText = "The reader driver did not produce a unique reader name"
        End If

        If rc = -2146435044 Then
            MessageText = "The smart card does not meet minimal requirements for support"
        End If

        If rc = -2146435043 Then
            MessageText = "The Smart card resource manager is not running"
        End If

        If rc = -2146435042 Then
            MessageText = "The Smart card resource manager has shut down"
        End If

        If rc = -2146435041 Then
            MessageText = "An unexpected card error has occurred"
        End If

        If rc = -2146435040 Then
            MessageText = "No Primary Provider can be found for the smart card"
        End If

        If rc = -2146435039 Then
            MessageText = "The requested order of object creation is not supported"
        End If

        If rc = -2146435038 Then
            MessageText = "This smart card does not support the requested feature"
        End If

        If rc = -2146435037 Then
            MessageText = "The identified directory does not exist in the smart card"
        End If

        If rc = -2146435036 Then
            MessageText = "The identified file does not exist in the smart card"
        End If

        If rc = -2146435035 Then
            MessageText = "The supplied path does not represent a smart card directory"
        End If

        If rc = -2146435034 Then
            MessageText = "The supplied path does not represent a smart card file"
        End If

        If rc = -2146435033 Then
            MessageText = "Access is denied to this file"
        End If

        If rc = -2146435032 Then
            MessageText = "An attempt was made to write more data than would fit in the target object"
        End If

        If rc = -2146435031 Then
            MessageText = "There was an error trying to set the smart card file object pointer"
        End If

        If rc = -2146435030 Then
            MessageText = "The supplied PIN is incorrect"
        End If

        If rc = -2146435029 Then
            MessageText = "An unrecognized error code was returned from a layered component"
        End If

        If rc = -2146435028 Then
            MessageText = "The requested certificate does not exist"
        End If

        If rc = -2146435027 Then
            MessageText = "The requested certificate could not be obtained"
        End If

        If rc = -2146435026 Then
            MessageText = "Cannot find a smart card reader"
        End If

        If rc = -2146435025 Then
            MessageText = "A communications error with the smart card has been detected"
        End If

        If rc = -2146434971 Then
            MessageText = "The reader cannot communicate with the smart card, due to ATR configuration conflicts"
        End If

        If rc = -2146434970 Then
            MessageText = "The smart card is not responding to a reset"
        End If

        If rc = -2146434969 Then
            MessageText = "Power has been removed from the smart card, so that further communication is not possible"
        End If

        If rc = -2146434968 Then
            MessageText = "The smart card has been reset, so any shared state information is invalid"
        End If

        If rc = -2146434967 Then
            MessageText = "The smart card has been removed, so that further communication is not possible"
        End If

        If rc = -2146434966 Then
            MessageText = "Access was denied because of a security violation"
        End If

        If rc = -2146434965 Then
            MessageText = "The card cannot be accessed because the wrong PIN was presented"
        End If

        If rc = -2146434964 Then
            MessageText = "The card cannot be accessed because the maximum number of PIN entry attempts has been reached"
        End If

        If rc = -2146434963 Then
            MessageText = "The end of the smart card file has been reached"
        End If

        If rc = -2146434962 Then
            MessageText = "The action was cancelled by the user"
        End If

        ' From here on the codes fall in separate numeric blocks (parameter errors, password
        ' errors, item and configuration errors, general and device errors). A new code only needs
        ' another If with its own value.
        If rc = -2130706432 Then
            MessageText = "Error in parameter 1"
        End If

        If rc = -2130706431 Then
            MessageText = "Error in parameter 2"
        End If

        If rc = -2130706430 Then
            MessageText = "Error in parameter 3"
        End If

        If rc = -2130706429 Then
            MessageText = "Error in parameter 4"
        End If

        If rc = -2130706428 Then
            MessageText = "Error in parameter 5"
        End If

        If rc = -2130706427 Then
            MessageText = "Error in parameter 6"
        End If

        If rc = -2130706426 Then
            MessageText = "Error in parameter 7"
        End If

        If rc = -2130706425 Then
            MessageText = "Error in parameter 8"
        End If

        If rc = -2130706424 Then
            MessageText = "Error in parameter 9"
        End If

        If rc = -2130706423 Then
            MessageText = "Error in parameter 10"
        End If

        If rc = -2130706422 Then
            MessageText = "Error in parameter 11"
        End If

        If rc = -2130706421 Then
            MessageText = "Error in parameter 12"
        End If

        If rc = -2130706420 Then
            MessageText = "Error in parameter 13"
        End If

        If rc = -2130706419 Then
            MessageText = "Error in parameter 14"
        End If

        If rc = -2130706418 Then
            MessageText = "Error in parameter 15"
        End If

        If rc = -2130706417 Then
            MessageText = "Error in parameter 16"
        End If

        If rc = -2130706416 Then
            MessageText = "Error in parameter 17"
        End If

        If rc = -2130706415 Then
            MessageText = "Error in parameter 18"
        End If

        If rc = -2130706414 Then
            MessageText = "Error in parameter 19"
        End If

        If rc = -2129657856 Then
            MessageText = "You currently do not have the rights to execute the requested action. Usually a password has to be presented in advance."
        End If

        If rc = -2129657855 Then
            MessageText = "The presented password is wrong"
        End If

        If rc = -2129657854 Then
            MessageText = "The password has been presented several times wrong and is therefore locked. Usually use some administrator tool to unblock it."
        End If

        If rc = -2129657853 Then
            MessageText = "The lenght of the password was too short."
        End If

        If rc = -2129657852 Then
            MessageText = "The length of the password was too long."
        End If

        If rc = -2129657851 Then
            MessageText = "The password is not locked"
        End If

        If rc = -2128609280 Then
            MessageText = "An item (e.g. a key of a specific name) could not be found"
        End If

        If rc = -2128609279 Then
            MessageText = "There are still items left, therefore e.g. the directory / structure etc. can't be deleted."
        End If

        If rc = -2128609278 Then
            MessageText = "Invalid configuration file"
        End If

        If rc = -2128609277 Then
            MessageText = "Section not found"
        End If

        If rc = -2128609276 Then
            MessageText = "Entry not found"
        End If

        If rc = -2128609275 Then
            MessageText = "No more sections"
        End If

        If rc = -2128609274 Then
            MessageText = "The specified item alread exists."
        End If

        If rc = -2128609273 Then
            MessageText = "Some item (e.g. a certificate) has expired."
        End If

        If rc = -2127560704 Then
            MessageText = "Unexpected return value"
        End If

        If rc = -2127560703 Then
            MessageText = "General communication error"
        End If

        If rc = -2127560702 Then
            MessageText = "Not enough memory"
        End If

        If rc = -2127560701 Then
            MessageText = "Buffer overflow"
        End If

        If rc = -2127560700 Then
            MessageText = "A timeout has occurred"
        End If

        If rc = -2127560699 Then
            MessageText = "The requested functionality is not supported at this time / under this OS / in this situation etc."
        End If

        If rc = -2127560698 Then
            MessageText = "Illegal argument"
        End If

        If rc = -2127560697 Then
            MessageText = "File IO read error"
        End If

        If rc = -2127560696 Then
            MessageText = "File IO write error"
        End If

        If rc = -2127560695 Then
            MessageText = "Invalid handle"
        End If

        If rc = -2127560694 Then
            MessageText = "General failure."
        End If

        If rc = -2127560693 Then
            MessageText = "File not found"
        End If

        If rc = -2127560692 Then
            MessageText = "File opening failed"
        End If

        If rc = -2127560691 Then
            MessageText = "The semaphore is currently use by an other process"
        End If

        If rc = -2114977791 Then
            MessageText = "No operation done"
        End If

        If rc = -2114977790 Then
            MessageText = "Function not executed"
        End If

        If rc = -2114977789 Then
            MessageText = "Internal error detected"
        End If

        If rc = -2114977788 Then
            MessageText = "Module not initialized"
        End If

        If rc = -2114977787 Then
            MessageText = "File IO error detected"
        End If

        If rc = -2114977786 Then
            MessageText = "Cannot allocate memory"
        End If

        If rc = -2114977785 Then
            MessageText = "General error"
        End If

        If rc = -2114977784 Then
            MessageText = "Access not allowed"
        End If

        If rc = -2114977783 Then
            MessageText = "An open command was not successful"
        End If

        If rc = -2114977782 Then
            MessageText = "Card is not powered"
        End If

        If rc = -2114977781 Then
            MessageText = "Illegal cardtype"
        End If

        If rc = -2114977780 Then
            MessageText = "Card not inserted"
        End If

        If rc = -2114977779 Then
            MessageText = "No device driver installed"
        End If

        If rc = -2114977778 Then
            MessageText = "The service is currently not available"
        End If

        If rc = -2114977777 Then
            MessageText = "End of file reached"
        End If

        If rc = -2114977776 Then
            MessageText = "The ID is on a blacklist, the requested action is therefore not allowed."
        End If

        If rc = -2114977775 Then
            MessageText = "Error during consistency check"
        End If

        If rc = -2114977774 Then
            MessageText = "The identity does not match a defined cross-check identity"
        End If

        If rc = -2114977773 Then
            MessageText = "Multiple errors have occurred. Use this if there is only the possibility to return one error code, but there happened different errors before (e.g. each thread returned a different error and the controlling thread may only report one)."
        End If

        If rc = -2114977772 Then
            MessageText = "Illegal driver"
        End If

        If rc = -2114977771 Then
            MessageText = "The connected hardware whose firmware is not useable by this software"
        End If

        If rc = -2114977770 Then
            MessageText = "No cardreader attached"
        End If

        If rc = -2114977769 Then
            MessageText = "General failure of inter process communication"
        End If

        If rc = -2114977768 Then
            MessageText = "The service currently does not take calls. The task has to go back to the message loop and try again at a later time (Windows 3.1 only). The code may also be used, in every situation where a ‘  wait and retry ’  action is requested."
        End If

        Return MessageText
    End Function
    ''' <summary>
    ''' Each of the four language pictures sets idioma (0 to 3) and writes that number as text to
    ''' the language file, then applies the language with the matching idiomaN routine. Any failure
    ''' opening or writing the file is swallowed, so the interface still switches language even if
    ''' the choice is not saved.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        idioma = 0
        Try
            'SI NO EXISTE EL ARCHIVO LO CREA
            Dim filestream As FileStream
            Dim streamWriter As StreamWriter
            Dim ruta As String

            ruta = "c:\infoDCPR2\idiomadcpr.dp"

            ' OpenOrCreate creates the file when it is missing; an existing file is opened and
            ' written from its start without being truncated first.
            filestream = File.Open(ruta, FileMode.OpenOrCreate, FileAccess.Write)
            streamWriter = New StreamWriter(filestream)
            ' StreamWriter.Write of an Integer writes its decimal text, so idioma = 0 stores the
            ' single character "0".
            streamWriter.Write(idioma)
            streamWriter.Close()
        Catch
        End Try
        ' Runs outside the Try, so the language change happens whether or not the file write
        ' succeeded.
        idioma0()
    End Sub

    ''' <summary>
    ''' Same steps as PictureBox2_Click, with idioma = 1 and idioma1().
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        idioma = 1
        Try
            'SI NO EXISTE EL ARCHIVO LO CREA
            Dim filestream As FileStream
            Dim streamWriter As StreamWriter
            Dim ruta As String

            ruta = "c:\infoDCPR2\idiomadcpr.dp"

            filestream = File.Open(ruta, FileMode.OpenOrCreate, FileAccess.Write)
            streamWriter = New StreamWriter(filestream)
            streamWriter.Write(idioma)
            streamWriter.Close()
        Catch
        End Try
        idioma1()

    End Sub

    ''' <summary>
    ''' Same steps as PictureBox2_Click, with idioma = 2 and idioma2().
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        idioma = 2
        Try
            'SI NO EXISTE EL ARCHIVO LO CREA
            Dim filestream As FileStream
            Dim streamWriter As StreamWriter
            Dim ruta As String

            ruta = "c:\infoDCPR2\idiomadcpr.dp"

            filestream = File.Open(ruta, FileMode.OpenOrCreate, FileAccess.Write)
            streamWriter = New StreamWriter(filestream)
            streamWriter.Write(idioma)
            streamWriter.Close()
        Catch
        End Try
        idioma2()

    End Sub

    ''' <summary>
    ''' Same steps as PictureBox2_Click, with idioma = 3 and idioma3().
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        idioma = 3
        Try
            'SI NO EXISTE EL ARCHIVO LO CREA
            Dim filestream As FileStream
            Dim streamWriter As StreamWriter
            Dim ruta As String

            ruta = "c:\infoDCPR2\idiomadcpr.dp"

            filestream = File.Open(ruta, FileMode.OpenOrCreate, FileAccess.Write)
            streamWriter = New StreamWriter(filestream)
            streamWriter.Write(idioma)
            streamWriter.Close()
        Catch
        End Try
        idioma3()
    End Sub

    ''' <summary>
    ''' Each tick flips iad's visibility, so it blinks at the timer's interval for as long as Timer5
    ''' is enabled.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        If iad.Visible = True Then
            iad.Visible = False
        Else
            iad.Visible = True
        End If
    End Sub

    Private Sub msgIAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msgIAD.Click

    End Sub



    ''' <summary>
    ''' Looks up the card typed in the tool-strip box in "Comprobacion" mode. An empty box shows a
    ''' prompt instead and makes no call.
    ''' </summary>
    Private Sub BuscarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripMenuItem.Click
        If tarjetaa_buscar.Text <> "" Then

            ' tipo is form-level state; it is assigned before the call so it already holds the
            ' mode while UserIdentifytarjeta runs.
            tipo = "Comprobacion"
            UserIdentifytarjeta(tarjetaa_buscar.Text)
            tarjetaa_buscar.Text = ""
        Else
            MsgBox("Por favor introduzca el Nº ó Codigo de Tarjeta")
        End If
    End Sub

    ''' <summary>
    ''' Panel version of the card lookup. CheckBox2 decides whether the lookup runs as "Fichaje" or
    ''' "Comprobacion"; tipo is set before UserIdentifytarjeta is called, and an empty box only
    ''' shows the prompt.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If n_tarj_abuscar.Text <> "" Then
            If CheckBox2.Checked = True Then
                tipo = "Fichaje"
            Else

                tipo = "Comprobacion"
            End If

            UserIdentifytarjeta(n_tarj_abuscar.Text)
            n_tarj_abuscar.Text = ""
            ' Returning the focus to the text box lets the next card be entered straight away.
            n_tarj_abuscar.Select()
        Else
            MsgBox("Por favor introduzca el Nº ó Codigo de Tarjeta")
        End If

    End Sub

    ''' <summary>
    ''' Keeps the menu check mark and GroupBox5's visibility in step: each click flips both
    ''' together.
    ''' </summary>
    Private Sub MostrarEnPrincipalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarEnPrincipalToolStripMenuItem.Click
        If MostrarEnPrincipalToolStripMenuItem.Checked = False Then
            MostrarEnPrincipalToolStripMenuItem.Checked = True

            GroupBox5.Visible = True

        Else
            MostrarEnPrincipalToolStripMenuItem.Checked = False
            GroupBox5.Visible = False
        End If
    End Sub


    Private Sub n_tarj_abuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles n_tarj_abuscar.TextChanged

    End Sub


    ''' <summary>
    ''' Opens Ventana_emergente only when GroupBox5 is showing and CheckBox3 is checked, placed at
    ''' the position saved in the V_E_X and V_E_Y settings. In every other case it is hidden and
    ''' TopMost is cleared.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If GroupBox5.Visible = True And CheckBox3.Checked = True Then
            Ventana_emergente.TopMost = True
            Ventana_emergente.Location = New Point(My.Settings.V_E_X, My.Settings.V_E_Y)

            ' ShowDialog is modal, so this handler does not return until the pop-up is closed.
            Ventana_emergente.ShowDialog()
        Else
            Ventana_emergente.TopMost = False
            Ventana_emergente.Hide()
        End If


    End Sub





    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

    End Sub

    ''' <summary>
    ''' Double-clicking clears the saved ID_IAE and resets Label7 to its bare "+IAD:" caption. Save
    ''' persists the cleared value so it stays empty after a restart.
    ''' </summary>
    Private Sub PictureBox11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.DoubleClick
        My.Settings.ID_IAE = ""
        Label7.Text = "+IAD:"
        My.Settings.Save()
    End Sub

    Private Sub Reconexion_huellas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Reconexion_huellas.Tick

    End Sub

    ''' <summary>
    ''' Opens the renewal request for the yearly support period in the default browser, with the
    ''' licence, company and contact details in the query string. It only goes ahead when the
    ''' registrado setting is "1"; any other value shows the free-licence message and stops.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        If My.MySettings.Default.registrado <> "1" Then
            MsgBox("Lo sentimos, pero solo puede renovar la asistencia tecnica y actualizaciones cuando compro el programa, su licencia es Gratuita")
        Else


            ' Spaces inside these fields become underscores here. The final Replace on the whole
            ' address removes every other space, so without this step words would run together.
            Dim empresaw As String = Replace(configuracion.nempresa.Text, " ", "_")
            Dim direccionw As String = Replace(configuracion.direccion.Text, " ", "_")
            Dim nifw As String = Replace(configuracion.nif.Text, " ", "_")
            Dim telefonow As String = Replace(configuracion.telefono.Text, " ", "_")

            ' Implicit String-to-Date conversion of the expiry shown in f_hasta_Asis; text that
            ' cannot be read as a date throws here.
            Dim dias_randa As Date = f_hasta_Asis.Text
            ' Days from today to the expiry date: negative once it has passed. For example, an
            ' expiry 10 days ago gives -10.
            Dim dias_r As Long = DateDiff(DateInterval.Day, Now.Date, dias_randa)
            ' avi_inter stays visible until Timer11 next ticks and hides it.
            avi_inter.Visible = True

            'send
            Dim precio As String
            ' The lower price applies while the expiry is less than 30 days in the past. -10 gives
            ' "124,95"; -30 or -45 gives "237,40". An expiry still in the future also gives
            ' "124,95".
            If dias_r > -30 Then
                precio = "124,95"
            Else
                precio = "237,40"
            End If

            Dim enc As New encriptador

            Dim submitForm As New System.Diagnostics.Process
            With submitForm
                ' Process.Start on a web address opens it in the default browser. The outer
                ' Replace removes every space from the finished address, including any in fields
                ' that were not converted to underscores.
                .StartInfo.FileName = Replace("http://www.vendor.example/gestion/Recepcion_cobro.php?IAD=" & My.Settings.ID_IAE & "&USU_IAD=" & id_usuario_licencia & "&EMP=" & empresaw & "-" & configuracion.mac.Text & "&N_SER=" & My.Settings.n_serie & "&N_MAQ=" & My.Settings.maquina & "&F_HASTA=" & f_hasta_Asis.Text & "&REF=Asist_A_DCPR2&ART=Renovacion_Asistencia_Tecnica_Online_Anual_VELTEVIK_RETAIL_2&MESES=12&PRECIO=" & precio & "&SOFT=BS-PRO2&EMAIL=" & configuracion.email.Text & "&DIRECC=" & direccionw & "&CIF=" & nifw & "&TELE=" & telefonow, " ", "")
                .Start()
            End With
            ' Starts the timer whose single tick hides avi_inter again.
            Timer11.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' This handler and the three after it share the same two steps: revisar_Actualizacion runs
    ''' first, then the Actualizacion form is shown without blocking. They differ only in the
    ''' control that triggers them.
    ''' </summary>
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        revisar_Actualizacion()
        Actualizacion.Show()

    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click
        revisar_Actualizacion()
        Actualizacion.Show()
    End Sub

    Private Sub Label15_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click
        revisar_Actualizacion()
        Actualizacion.Show()
    End Sub
    Private Sub P_Act_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P_Act.Click
        revisar_Actualizacion()
        Actualizacion.Show()

    End Sub

    Private Sub ver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ver.Click

    End Sub

    Private Sub ToolStripButton30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("asi")

    End Sub

    ''' <summary>
    ''' Toggles the user zone. When it is off, it sends the value returned by NSDK.NSDK_GetHuella to
    ''' UserIdentify with tipo set to "Zona". When it is on, it clears the zone user, hides the user
    ''' panel, re-enables the tool-strip items and resets the button caption.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Select Case zona_Activa
            Case False


                textcompro.Text = ""
                ' tipo is "Zona" only while UserIdentify runs; the assignment after End Select
                ' puts it back to "Fichaje".
                tipo = "Zona"
                Dim str, res As String
                str = ""

                str = NSDK.NSDK_GetHuella

                res = UserIdentify(str)

            Case True
                ' Clearing the zone user's id and name together with zona_Activa means the next
                ' click takes the False branch again.
                id_usuario_z = ""
                nombre_usuario_z = ""
                zona_Activa = False

                Usuario_z.Text = ""
                pusuario.Visible = False
                ToolStripLabel6.Enabled = True
                ToolStripLabel5.Enabled = True
                ToolStripLabel2.Enabled = True
                ToolStripLabel1.Enabled = True
                ToolStripLabel7.Enabled = True
                ToolStripButton10.Enabled = True
                ToolStripButton11.Enabled = True
                ToolStripButton13.Enabled = True
                ToolStripButton17.Enabled = True
                ToolStripButton16.Enabled = True
                ToolStrip1.Enabled = False
                Button12.Text = "Entrar en 'Zona Usuario'"
        End Select
        ' Runs for both branches, so after any click tipo is back to "Fichaje", the mode the card
        ' and other lookups expect by default.
        tipo = "Fichaje"

    End Sub

    ''' <summary>
    ''' Opens a fixed web page in the default browser through the shell; ToolStripButton31 and
    ''' Button18 follow the same pattern with other pages.
    ''' </summary>
    Private Sub ToolStripButton30_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton30.Click
        Dim submitForm As New System.Diagnostics.Process
        With submitForm
            .StartInfo.FileName = "http://www.vendor.example/foro/index.php?board=1.0"
            .Start()
        End With

    End Sub

    Private Sub ToolStripButton31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton31.Click
        Dim submitForm As New System.Diagnostics.Process
        With submitForm
            .StartInfo.FileName = "http://www.vendor.example/veltevik-retail-2.php"
            .Start()
        End With

    End Sub

    Private Sub f_hasta_Asis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_hasta_Asis.Click
    End Sub

    Private Sub ayu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ayu.Click

    End Sub

    ''' <summary>
    ''' One-way switch: once checked, the help panel and the check box itself are hidden, and
    ''' n_m_mas = "1" is saved. Unchecking is ignored here, and the hidden box cannot be reached
    ''' anyway.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            ayu.Visible = False
            My.Settings.n_m_mas = "1"
            CheckBox4.Visible = False
            My.Settings.Save()
        End If

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

    End Sub

    Private Sub GroupBox5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox5.Enter

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim submitForm As New System.Diagnostics.Process
        With submitForm
            .StartInfo.FileName = "http://www.vendor.example/renovar-asistencia-tecnica.php"
            .Start()
        End With


    End Sub

    ''' <summary>
    ''' One-shot timer: hides the notice shown by Button15_Click and then disables itself.
    ''' </summary>
    Private Sub Timer11_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer11.Tick
        avi_inter.Visible = False
        Timer11.Enabled = False
    End Sub

    ''' <summary>
    ''' Blinks the renewal button and the expiry date. Button15's color is the only state checked:
    ''' black switches both to the alert colors, anything else switches both back to black.
    ''' </summary>
    Private Sub Timer10_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer10.Tick
        If Button15.ForeColor = Color.Black Then
            Button15.ForeColor = Color.Red
            f_hasta_Asis.ForeColor = Color.White
        Else
            Button15.ForeColor = Color.Black
            f_hasta_Asis.ForeColor = Color.Black
        End If
    End Sub

    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click

    End Sub

    ''' <summary>
    ''' Records where the left button went down inside PictureBox15 and switches to the move cursor;
    ''' other buttons do not start a drag.
    ''' </summary>
    Private Sub PictureBox15_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox15.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            mover = True
            xm = e.X
            ym = e.Y
            Me.Cursor = Cursors.NoMove2D
        End If

    End Sub

    ''' <summary>
    ''' Moves the form by how far the pointer has moved from the grab point. Pressing at (10,5) and
    ''' moving to (14,8) shifts the form 4 right and 3 down. Because the picture box moves with the
    ''' form, the pointer sits back at the grab point afterwards, so each move applies only the new
    ''' offset.
    ''' </summary>
    Private Sub PictureBox15_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox15.MouseMove
        If mover Then Me.Location = New System.Drawing.Point(Me.Left + e.X - xm, Me.Top + e.Y - ym)
    End Sub

    ''' <summary>
    ''' Ends the drag on any button release and restores the normal cursor.
    ''' </summary>
    Private Sub PictureBox15_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox15.MouseUp
        mover = False
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Periodic licence check: it reads the MAC stored on the remote server for the licence id in
    ''' ID_L and compares it with this machine's. When the two differ, the timer stops and the
    ''' application shuts down. Any connection or query failure simply ends this tick, and the check
    ''' runs again on the next one.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        Conexion_externa()


        If dbCon_ext IsNot Nothing Then

            ' Closing first means Open below always starts from a closed connection; Open on one
            ' that is already open throws.
            dbCon_ext.Close()
        End If
        Try
            dbCon_ext.Open()
        Catch ex As Exception
            Exit Sub
        End Try

        Dim mac_servidor As String
        Try
            Dim Datos_Lic As MySqlCommand
            Datos_Lic = New MySqlCommand
            Datos_Lic.Connection = dbCon_ext
            Const cite As String = "`"
            ' The licence id goes in as the @id parameter rather than being pasted into the SQL
            ' text; the table name is quoted with backticks.
            Datos_Lic.CommandText = "SELECT * FROM " & cite & "n_licenciabdc946111b3" & cite & " where id = @id;"
            Datos_Lic.Parameters.AddWithValue("@id", ID_L.Text)


            Datos_Lic.CommandType = CommandType.Text
            Dim lee_licencia As IDataReader = Datos_Lic.ExecuteReader()

            ' If several rows share the id, the last one read decides mac_servidor.
            While lee_licencia.Read()
                mac_servidor = CStr(lee_licencia("MAC"))

            End While
            lee_licencia.Close()
            lee_licencia = Nothing

        Catch ex As Exception

        End Try
        dbCon_ext.Close()

        ' With no row or a failed query, mac_servidor is still Nothing, and in VB a Nothing string
        ' compares equal to "", so the check ends without closing the application.
        If mac_servidor = "" Then
            Exit Sub

        End If

        If configuracion.mac.Text <> mac_servidor Then
            ' The timer is stopped before the message box so no further tick can run the check
            ' again while the box is open.
            Timer6.Enabled = False
            MsgBox("Se inicio esta licencia de software en otro equipo, se cerrará la aplicacion")
            salir()
            Me.Close()
        End If


    End Sub

    Private Sub P_Act_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles P_Act.Paint

    End Sub

    ''' <summary>
    ''' One-shot startup step: if arrancar_minimizado is "1", the form is hidden and only the tray
    ''' balloon appears; otherwise the form is shown. The timer is disabled after the Try, so it
    ''' runs once whether or not this succeeds.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        Try


            If My.MySettings.Default.arrancar_minimizado = "1" Then
                Me.Visible = False
                ' The argument is the balloon timeout in milliseconds.
                NotifyIcon1.ShowBalloonTip(30)
            Else
                Me.Visible = True
                Me.Show()
            End If


        Catch ee As Exception
            MsgBox("Vuelva a reiniciar la aplicación, por favor")


        End Try

        Timer7.Enabled = False
    End Sub


End Class
