Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as its users start it, once for all tests: a fresh working folder and a fresh
''' database, Form1 shown on one UI thread (the My.Forms default instances belong to the thread that
''' made them), and the windows that the start opens answered as a user would answer them.
''' </summary>
Public Module Programa
    Public ReadOnly Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "ralrotor-pruebas")
    Public Const Conexion As String = "server=localhost;uid=root;password=x;database=DCPR2"
    ''' <summary>Texts of the message boxes the program showed, in order.</summary>
    Public ReadOnly Mensajes As New List(Of String)
    ''' <summary>What to do when a window of that name is shown; the message box is "MessageBox".</summary>
    Public ReadOnly Respuestas As New Dictionary(Of String, Action(Of Form))
    Private marshal As Control
    Private ReadOnly atendidas As New HashSet(Of Form)
    Private ReadOnly fallos As New Dictionary(Of Form, Integer)

    ''' <summary>Runs accion on the UI thread, starting the program the first time.</summary>
    Public Sub EnUI(ByVal accion As Action)
        SyncLock Carpeta
            If marshal Is Nothing Then Arrancar()
        End SyncLock
        Dim fallo As Exception = Nothing
        marshal.Invoke(Sub()
                           Try
                               accion()
                           Catch ex As Exception
                               fallo = ex
                           End Try
                       End Sub)
        If fallo IsNot Nothing Then ExceptionDispatchInfo.Capture(fallo).Throw()
    End Sub

    ''' <summary>Runs abrir with the window of that name answered by respuesta; the answer before it is back afterwards.</summary>
    Public Sub Responder(ByVal nombre As String, ByVal respuesta As Action(Of Form), ByVal abrir As Action)
        Dim antes As Action(Of Form) = Nothing
        Dim habia = Respuestas.TryGetValue(nombre, antes)
        Respuestas(nombre) = respuesta
        Try
            abrir()
        Finally
            If habia Then Respuestas(nombre) = antes Else Respuestas.Remove(nombre)
        End Try
    End Sub

    Public Function Valor(ByVal sql As String, ParamArray parametros() As Object) As Object
        Using con As New MySqlConnection(Conexion)
            con.Open()
            Dim cmd As New MySqlCommand(sql, con)
            For i = 0 To parametros.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, parametros(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Sub Arrancar()
        If IO.Directory.Exists(Carpeta) Then IO.Directory.Delete(Carpeta, True)
        IO.Directory.CreateDirectory(Carpeta)
        Environment.CurrentDirectory = Carpeta
        ' Mono's file dialogs open in the folder they last showed: one with no image, as on Open a dialog can
        ' deadlock with the thread that makes its thumbnails.
        Dim sin_imagenes = IO.Directory.CreateDirectory(IO.Path.Combine(Carpeta, "sin_imagenes")).FullName
        GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", sin_imagenes})
        Using con As New MySqlConnection("server=localhost;uid=root;password=x")
            con.Open()
            Call New MySqlCommand("DROP DATABASE IF EXISTS DCPR2", con).ExecuteNonQuery()
        End Using
        Dim listo As New ManualResetEvent(False)
        Dim hilo As New Thread(Sub()
                                   marshal = New Control()
                                   marshal.CreateControl()
                                   Dim vigia As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                                   AddHandler vigia.Tick, AddressOf Vigilar
                                   listo.Set()
                                   System.Windows.Forms.Application.Run()
                               End Sub)
        hilo.SetApartmentState(ApartmentState.STA)
        hilo.IsBackground = True
        hilo.Start()
        listo.WaitOne()
        marshal.Invoke(Sub()
                           AjustesNuevos()
                           Respuestas("MessageBox") = Sub(f) f.Close()
                           Respuestas("CrearBD") = Sub(f)
                                                       Forms.CrearBD.serv.Text = "localhost"
                                                       Forms.CrearBD.pass.Text = "x"
                                                       Forms.CrearBD.Button1.PerformClick()
                                                   End Sub
                           Respuestas("registro") = Sub(f) Forms.registro.Button3.PerformClick()
                           Respuestas("configuracion") = Sub(f) Forms.configuracion.Button1.PerformClick()
                           Forms.Form1.Show()
                       End Sub)
    End Sub

    ''' <summary>The settings as a new install's, whatever an earlier run saved, and nothing sent to the maker.</summary>
    Public Sub AjustesNuevos()
        Dim ajustes = RalroTor.My.MySettings.Default
        For Each p As Configuration.SettingsProperty In ajustes.Properties
            ' One that holds its default is left unassigned, as on a user's start.
            If p.PropertyType Is GetType(String) AndAlso CStr(ajustes(p.Name)) <> CStr(p.DefaultValue) Then ajustes(p.Name) = CStr(p.DefaultValue)
        Next
        ajustes.noenviarnada = "1"
    End Sub

    ''' <summary>Answers the modal windows shown while the UI thread waits in one of them.</summary>
    Private Sub Vigilar(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            Dim nombre = If(f.GetType().Name.Contains("MessageBox"), "MessageBox", f.GetType().Name)
            If Not Respuestas.ContainsKey(nombre) OrElse atendidas.Contains(f) Then Continue For
            If nombre = "MessageBox" Then
                Dim campo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Mensajes.Add(If(campo Is Nothing, f.Text, CStr(campo.GetValue(f))))
            End If
            ' Answered after this tick returns, since a window it opens waits in its own loop.
            atendidas.Add(f)
            Dim respuesta = Respuestas(nombre)
            marshal.BeginInvoke(Sub()
                                    Try
                                        respuesta(f)
                                    Catch ex As Exception
                                        ' A window still setting itself up is answered again at the next tick;
                                        ' one that keeps failing is closed, so that its caller goes on.
                                        fallos(f) = If(fallos.ContainsKey(f), fallos(f), 0) + 1
                                        If fallos(f) > 20 Then f.Close()
                                    End Try
                                    atendidas.Remove(f)
                                End Sub)
        Next
    End Sub
End Module
