' Relabels the main window and a set of other windows in Spanish or English, and separately starts
' an external program. idioma0 writes the Spanish captions and idioma1 the English ones. Each
' routine first checks the matching language radio button on configuracion and moves a row of
' picture boxes so that only the chosen language's box sits higher. It then assigns fixed strings
' to the Text of many controls, mostly grouped by target object in With blocks. No language state
' is kept apart from the controls themselves, so the screen shows whichever routine ran last, and
' a caption written by only one routine would keep its old text after a switch. lee_orden runs a
' fixed executable with a caller-supplied argument and waits for it to finish.
Option Strict Off
Option Explicit On
Imports System.Management
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs an external executable at a fixed absolute path, with cadena appended after a single
    ''' space as its command-line text. Shell is called with Wait set to True, so the calling thread
    ''' is blocked until that process exits; when this runs from a form event, the whole window
    ''' stops responding for that time. The new window starts minimized but takes focus, and the
    ''' process id that Shell returns is discarded.
    ''' </summary>
    Public Sub lee_orden(ByVal cadena As String)
        ' Any exception from Shell, for example when the executable cannot be found, is caught and
        ' dropped, so the caller gets no indication that nothing was run.
        Try
            ' Worked example: cadena = "abc" produces the path, then one space, then abc. cadena
            ' goes in exactly as given, so any quoting of its parts must already be inside it.
            Shell("C:\Archivos de programa\Sodels\SodelsCot Profesional\sdcot " & cadena, AppWinStyle.MinimizedFocus, True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Spanish captions. Each line writes directly into a control of the main window or of
    ''' one of the objects named in the With blocks, so those objects must exist when this is
    ''' called. An exception partway through is not caught here and would leave the captions partly
    ''' switched, since the assignments run one after another.
    ''' </summary>
    Public Sub idioma0()
        ' Checking RadioButton1 keeps the language picker in step with the captions even when this
        ' routine is called from somewhere other than the picker. Assigning Checked raises
        ' CheckedChanged when the value actually changes, so any handler attached to that event
        ' runs at this point, before any caption below has been rewritten.
        configuracion.RadioButton1.Checked = True 'establece idioma
        ' The selected-language marker is shown by height alone. The marker's picture box goes to
        ' Y = 0 and all the others go to Y = 7, and each box keeps its own X. For Spanish,
        ' PictureBox2 is the raised one; idioma1 raises PictureBox3 instead.
        PictureBox2.Location = New System.Drawing.Point(PictureBox2.Location.X, 0) 'mueve la palomita a español
        ' Lowering PictureBox3 here undoes the raise that idioma1 applies. Because both routines
        ' position all nine boxes, switching back and forth leaves exactly one of PictureBox2 to
        ' PictureBox10 at Y = 0.
        PictureBox3.Location = New System.Drawing.Point(PictureBox3.Location.X, 7)
        ' PictureBox4 through PictureBox10 are put at Y = 7 in both routines, so neither language
        ' raises any of them.
        PictureBox4.Location = New System.Drawing.Point(PictureBox4.Location.X, 7)
        PictureBox5.Location = New System.Drawing.Point(PictureBox5.Location.X, 7)
        PictureBox6.Location = New System.Drawing.Point(PictureBox6.Location.X, 7)
        PictureBox7.Location = New System.Drawing.Point(PictureBox7.Location.X, 7)
        PictureBox8.Location = New System.Drawing.Point(PictureBox8.Location.X, 7)
        PictureBox9.Location = New System.Drawing.Point(PictureBox9.Location.X, 7)
        PictureBox10.Location = New System.Drawing.Point(PictureBox10.Location.X, 7)

        'inicia configuracion
        'idioma
        'Inicio
        GroupBox4.Text = "Identificacion" 'primera
        ' Both identification group boxes get the same caption, and idioma1 likewise relabels
        ' GroupBox4 and GroupBox2 as a pair.
        GroupBox2.Text = "Identificacion" 'segunda
        ' Only the captions of the two role choices change here; which of Rb1 and Rb2 is checked
        ' is left as it was.
        Rb1.Text = "Administrador"
        Rb2.Text = "Usuario"

        'toolstrip1-----------------------------------------------------------------
        'usuarios
        ToolStripLabel1.Text = "Usuarios"
        ' The toolstrip captions are grouped under the ToolStripLabel that heads each section. A
        ' button added to a section needs its caption written both here and in idioma1, or it will
        ' keep one language after a switch.
        ToolStripButton2.Text = "Nuevo Usuario"
        ToolStripButton3.Text = "Listado de Usuarios"
        ToolStripButton4.Text = "Comprobar huella de Usuarios"
        '-------------------------------------------------------------------------------
        'departamentos y secciones
        ToolStripLabel2.Text = "Departamentos y Secciones"
        ToolStripButton5.Text = "Departamentos"
        ToolStripButton6.Text = "Secciones"
        '------------------------------------------------------------------------------
        'fichajes
        ToolStripLabel3.Text = "Fichajes"
        ' ToolStripButton9, which idioma1 writes inside this group, is set near the end of this
        ' routine along with the lower toolstrip buttons. Each line only replaces one caption, so
        ' where it is assigned does not change the result.
        ToolStripButton7.Text = "Listado de Fichajes"
        ToolStripButton8.Text = "Listado de Fichajes Emparejados"
        ToolStripButton10.Text = "Empleados Actualmente Trabajando"
        '------------------------------------------------------------------------------------
        'Base de Datos
        ToolStripLabel7.Text = "Base de Datos"
        ' ToolStripButton19 and the CrearBD window further down carry the same Spanish wording, so
        ' a change to one wording may need the same change in the other.
        ToolStripButton19.Text = "Crear Base de Datos"
        '--------------------------------------------------------------------
        'incidencias
        ToolStripLabel4.Text = "Incidencias"
        ToolStripButton11.Text = "Tipo de Incidencias"
        ToolStripButton12.Text = "Listado de Incidencias"
        ToolStripButton13.Text = "Empleados en Incidencia Actualmente"
        'horarios
        ToolStripLabel5.Text = "Horarios"
        ToolStripButton14.Text = "Nuevo Horario"
        ToolStripButton15.Text = "Lista de Horarios"
        'acerca de
        ToolStripButton24.Text = "Acerca de VELTEVIK Retail 2"
        ToolStripButton23.Text = "Ayuda"
        ToolStripButton26.Text = "Registrar VELTEVIK Retail"
        'boton nuevo fichaje, abajo esquina dcha
        Button1.Text = "Nuevo Fichaje"
        Button2.Text = "Nueva Incidencia"
        'cuadro comprobacion de huellas
        GroupBox1.Text = "Comprobacion de Huellas"
        Label1.Text = "Codigo de Usuario"
        Label2.Text = "Nombre de Usuario"

        'modificacion de codigos 
        GroupBox3.Text = "Codigo de Administrador y Usuario"
        Label12.Text = "Codigo de Administrador"
        Label11.Text = "Codigo de Usuario"
        Label10.Text = "Repetir"
        ' Label6 copies Label10 instead of holding its own literal, so it has to stay after the
        ' Label10 assignment. If it were moved above it, Label6 would take whatever caption
        ' Label10 had before, for example the English "Repeat" left by idioma1.
        Label6.Text = Label10.Text

        Button4.Text = "Guardar Cambios"

        'Gestion de fichajes e incidencias manuales--------------------------------------------------
        With fich_man
            ' Inside a With block the leading dot refers to the object named on the With line,
            ' here fich_man. So this Label1 belongs to fich_man, not to the main window's Label1
            ' set further up.
            .Label1.Text = "Usuario"
            .Label2.Text = "Estado Actual"
            .Label5.Text = "Desde Dia"
            .Label4.Text = "Hasta Dia"

            .Button1.Text = "Fichar"
            .Button2.Text = "Incidencia"
            .Button6.Text = "Cargar Fichajes"
            .Button3.Text = "Guardar Cambios"
            .Button4.Text = "Eliminar Fichaje"
            .Button5.Text = "Cerrar"

            .Label7.Text = "Fichajes e Incidencias Manuales"


        End With
        '--------------------------------------------------------------------------------
        'primera parte listado usuarios---------altausuario-------------------------
        With altausuario
            ' altausuario puts the code caption on Label1b and the image path caption on Label1.
            ' listusu puts the code on Label1 and the path on Label16. The same text therefore
            ' goes to differently named controls in the two windows.
            .Label1b.Text = "Codigo"
            ' The (*) marks refer to the footnote set on Label14 at the end of this block. In the
            ' Spanish captions, Departamento, Seccion and Horario carry the mark as well.
            .Label2.Text = "Nombre (*)"
            .Label3.Text = "Apellido"
            .Label4.Text = "Telefono"
            .Label5.Text = "Fecha Alta"
            .Label7.Text = "Año nacimiento"
            .Label8.Text = "Cargo"
            .Label9.Text = "Informacion Extra"
            .Label10.Text = "Departamento (*)"
            .Label11.Text = "Seccion (*)"
            .Label12.Text = "Horario (*)"
            .CheckBox1.Text = "Activo"
            .Button1.Text = "Tomar Huella Dactilar"
            ' Label13 says that saving waits for a fingerprint capture or its cancellation. This
            ' routine only sets that text and enforces nothing.
            .Label13.Text = "No se podra guardar hasta haber tomado la huella del empleado o cancelado su operacion."
            .Button2.Text = "Guardar Usuario"
            .Button3.Text = "Cancelar"
            .Button4.Text = "Seleccionar Imagen"
            .Label17.Text = "Tarjeta Nº"
            .Label1.Text = "Ruta Imagen"
            .Label14.Text = "( * ) = Campos obligatorios"
        End With
        '------------------------------------------------------------------------

        With listusu
            'seciones copiadas del boton guardusu---------------
            .Label14.Text = "( * ) = Campos obligatorios"
            ' listusu repeats most of the altausuario captions without the required-field marks,
            ' while still showing the Label14 footnote set just above.
            .Label1.Text = "Codigo"
            .Label2.Text = "Nombre"
            .Label3.Text = "Apellido"
            .Label4.Text = "Telefono"
            .Label5.Text = "Fecha Alta"
            .Label7.Text = "Año nacimiento"
            .Label8.Text = "Cargo"
            .Label9.Text = "Informacion Extra"
            .Label10.Text = "Departamento"
            .Label11.Text = "Seccion"
            .Label12.Text = "Horario"
            .Activo.Text = "Activo"
            .Button4.Text = "Seleccionar Imagen"
            .Label17.Text = "Tarjeta Nº"
            .Label16.Text = "Ruta Imagen"
            .modi.Text = "Modificar Usuario"
            .guar.Text = "Guardar Usuario"
            .Button1.Text = "Cancelar"
            .Button5.Text = "Exportar Listado"
            .Button2.Text = "Borrar Usuario"
            .Button3.Text = "Tomar Huella"
        End With
        'listado incidencias------------------
        With listinci
            ' Assigning .Text on the With target itself, rather than on one of its controls,
            ' changes that object's own caption. For a form, that is its title bar text.
            .Text = "Registrar Incidencia"
            .Label1.Text = "Incidencia"
            .Button1.Text = "Aceptar"
            .Button2.Text = "Cancelar"

        End With
        '-----------------------------
        'departamentos
        With departamentos
            .Text = "Departmentos"
            ' departamentos has two pairs of code and description labels, Label1/Label2 and
            ' Label4/Label3, and both pairs receive the same words in each language.
            .Label1.Text = "Codigo de Departamento"
            .Label2.Text = "Descripcion de Departamento"
            .Button1.Text = "Añadir"
            .Label4.Text = "Codigo de Departamento"
            .Label3.Text = "Descripcion de Departamento"
            .guardep.Text = "Modificar Departamento"
            .Button2.Text = "Cerrar"
        End With
        '------------------------
        'secciones
        With secciones
            ' secciones follows the same pattern with three labels per set. The second set is
            ' Label6, Label5 and Label4, written in reverse number order to the first.
            .Text = "Secciones"
            .Label1.Text = "Departamento"
            .Label2.Text = "Codigo de Seccion"
            .Label3.Text = "Decripcion de Seccion"
            .Button1.Text = "Añadir"
            .Label6.Text = "Departamento"
            .Label5.Text = "Codigo de Seccion"
            .Label4.Text = "Descripcion de Seccion"
            .guarsec.Text = "Modificar Seccion"
            .Button2.Text = "Cerrar"
        End With
        '-----------------------------------------
        'empiezo a traducir fichajes
        With listfich
            ' listfich, fichemp, fichtotal and Listadoinci use the same control names for their
            ' shared captions: Label2 and Label3 for the date range, Button1 search, Button2
            ' export, Button3 print and Button5 close. A renamed control in one of these windows
            ' breaks only that window's lines.
            .Text = "Listado de Fichajes"
            .Label1.Text = "Mostrar Fichajes de"
            .Label2.Text = "Desde el"
            .Label3.Text = "Hasta el"
            .Button1.Text = "Buscar"
            .Button2.Text = "Exportar a Excel"
            .Button5.Text = "Cerrar"
            .Button3.Text = "Imprimir"
        End With
        '-------------------------------
        'listado de fichajes emparejados
        With fichemp
            .Text = "Listado de Fichajes Emparejados"
            .Label1.Text = "Mostrar Fichajes de"
            .Label2.Text = "Desde el"
            .Label3.Text = "Hasta el"
            .Button1.Text = "Buscar"
            .Button2.Text = "Exportar a Excel"
            ' thoras, tretraso and tanticipo receive only their fixed caption text here; this
            ' routine computes and shows no hour totals.
            .thoras.Text = "Total Horas Trabajadas:"
            .tretraso.Text = "Total Horas perdidas del horario:"
            .tanticipo.Text = "Total Horas Añadidas al Horario:"
            .Button5.Text = "Cerrar"
            .Button3.Text = "Imprimir"
            ' Label4 and Label8 caption the normal-hour and overtime amounts. configuracion labels
            ' the corresponding hour prices on Label9 and Label12.
            .Label4.Text = "Importe horas normales"
            .Label8.Text = "Importe horas extra"
        End With
        '-------------------------
        'listado de fichajes totales
        With fichtotal
            ' Unlike listfich and fichemp, fichtotal gets no Label1 caption in either routine, so
            ' its block starts with the date range.
            .Text = "Listado de Fichajes Totales"
            .Label2.Text = "Desde el"
            .Label3.Text = "Hasta el"
            .Button1.Text = "Buscar"
            .Button2.Text = "Exportar a Excel"
            .Button5.Text = "Cerrar"
            .Button3.Text = "Imprimir"
        End With
        '-------------------------------------
        'empleados actualmente trabajando
        With empleact
            .Label1.Text = "Empleados Trabajando Actualemente"
            .Label2.Text = "Empleados Ausentes Actualmente"
            .Button1.Text = "Actualizar"
            .Button2.Text = "Cerrar"
        End With
        '-----------------------------------------------
        'crear BD
        With CrearBD
            ' CrearBD gets a title, a server label and the button caption in both languages.
            ' Nothing else in that window is relabelled here.
            .Text = "Crear Base de Datos"
            .Label1.Text = "Servidor"

            .Button1.Text = "Crear BD"
        End With
        '------------------------------------------
        'tipo-incidencia
        With tipoinici
            .Text = "Tipos de Incidencia"
            .Label1.Text = "Tipo Nº"
            .Label2.Text = "Descripcion"
            .Button1.Text = "Guardar"
            .Button2.Text = "Cancelar"
        End With
        '-----------------------------------------------
        'listado de incidencias
        With Listadoinci
            .Text = "Listado de Incidencias"
            .Label1.Text = "Mostrar Incidencias de"
            .Label2.Text = "Desde el"
            .Label3.Text = "Hasta el"
            .Button1.Text = "Buscar"
            .Button2.Text = "Exportar a Excel"
            .thoras.Text = "Total Horas en Incidencias"
            .Button5.Text = "Cerrar"
            .Button3.Text = "Imprimir"
        End With
        '---------------------------------------------------
        'empleados en incidencia
        With empleinci
            .Text = "Empleados en Incidencia Actualmente"
            .Label1.Text = "Empleado - Incidencia"
            .Button1.Text = "Actualizar"
            .Button2.Text = "Cerrar"
        End With
        '-------------------------------------------------
        'nuevo-horario
        With Nhorario
            .Text = "Nuevo Horario"
            ' Nhorario and listhorarios share the weekday and entry/exit captions on Label2 to
            ' Label12. The schedule number and working-day captions are on different labels:
            ' Label1 and Label13 in Nhorario, but Label13 and Label14 in listhorarios.
            .Label1.Text = "Horario Nº"
            .Label2.Text = "Lunes"
            .Label3.Text = "Martes"
            .Label4.Text = "Miercoles"
            .Label5.Text = "Jueves"
            .Label6.Text = "Viernes"
            .Label7.Text = "Sabado"
            .Label8.Text = "Domingo"
            ' Label12 holds the second entry and Label11 the second exit, which is the reverse of
            ' their number order. The same mapping is used in listhorarios and in idioma1.
            .Label9.Text = "Primera Entrada"
            .Label10.Text = "Primera Salida"
            .Label12.Text = "Segunda Entrada"
            .Label11.Text = "Segunda Salida"
            .Label13.Text = "Dia Laborable"
            .Button1.Text = "Guardar"
            .Button2.Text = "Cancelar"
        End With
        '-----------------------------------------------------
        'listado de horarios
        With listhorarios
            'form
            .Text = "Listado de Horarios"
            'objetos
            .Label13.Text = "Horario Nº"
            .Label2.Text = "Lunes"
            .Label3.Text = "Martes"
            .Label4.Text = "Miercoles"
            .Label5.Text = "Jueves"
            .Label6.Text = "Viernes"
            .Label7.Text = "Sabado"
            .Label8.Text = "Domingo"
            .Label9.Text = "Primera Entrada"
            .Label10.Text = "Primera Salida"
            .Label12.Text = "Segunda Entrada"
            .Label11.Text = "Segunda Salida"
            .Label14.Text = "Dia Laborable"
            ' In listhorarios, GroupBox1, Label15 and Button5 carry the select and next captions,
            ' and GroupBox2, Button2 and Button4 carry the schedule info, save and back captions.
            .GroupBox1.Text = "Seleccione"
            .Label15.Text = "Seleccione Horario"
            .Button5.Text = "Siguiente"
            .GroupBox2.Text = "Informacion del Horario"
            .Button2.Text = "Guardar Cambios"
            .Button4.Text = "Atras"
            .Button3.Text = "Cancelar"

            'fin de form
        End With
        '------------------------------------------------------------------------------
        'acerca de
        'Form
        With acercade
            'objetos
            .Label1.Text = "Velnenix Control de Presencia Retail"
            .Label8.Text = "Nº de Serie VELTEVIK Retail:"
            ' acercade and inicio show the same rights notice, set as a separate literal in each.
            ' A wording change therefore has to be made in four places across the two routines.
            .Label6.Text = "Todos los Derechos Registrados por VelneNix Biometria  ©  2010"
            .Button1.Text = "Cerrar"

        End With
        '--------------------------------------------
        'inicio.Vb
        With inicio
            ' inicio only gets its field captions here. The registration, machine and serial
            ' values shown next to them are not set by this routine.
            .Label2.Text = "Registrado a"
            .Label4.Text = "Nº de Maquina"
            .Label6.Text = "Nº de Serie"
            .Label9.Text = "Todos los Derechos Registrados por VelneNix Biometria  ©  2010"
        End With
        '--------------------------------------------
        'Lista de Form1
        RestaurarVELTEVIKRetailToolStripMenuItem.Text = "Restaurar / Ocultar VELTEVIK Retail"
        MarcarFichajeToolStripMenuItem.Text = "Añadir Nuevo Fichaje"
        MarcarIncidenciaToolStripMenuItem.Text = "Añadir Nueva Incidencia"
        'de fondo
        NotifyIcon1.BalloonTipText = "Haga doble click en el icono para restaurar VELTEVIK Retail"
        ' BalloonTipText and BalloonTipTitle take effect the next time NotifyIcon1 shows a
        ' balloon. Setting them does not show one.
        NotifyIcon1.BalloonTipTitle = "VELTEVIK Retail se minimizo"

        '-------------------
        'Botones expander inferior toolstrip2
        ToolStripButton16.Text = "Configuracion"
        ToolStripButton20.Text = "Copia de Seguridad"
        ToolStripLabel6.Text = "Configuracion"
        ToolStripButton9.Text = "Listado de Fichajes Totales"
        ToolStripButton17.Text = "Fichaje e incidencias Manuales"
        ToolStripButton18.Text = "Impresora de partes"
        '----------------------------------------------------

        'botones de la derecha login
        Button6.Text = "Empleados Trabajando"
        Button7.Text = "Empleados Incidencia"
        Button5.Text = "Cambiar de usuario"
        Button3.Text = "Identificarse"
        '--------------------------------------------------------------
        ''primera parte de configuracion
        With configuracion
            .CheckBox1.Text = "Habilitar Identificaciones Administrador/Usuario"
            .CheckBox2.Text = "Utiliza Hamster II"

            ' The language choices are themselves captioned in the current language, so after
            ' idioma1 runs these same two radio buttons read Spanish and English in English.
            .RadioButton1.Text = "Español"
            .RadioButton2.Text = "Ingles"
            .Label8.Text = "Idioma"
            ' Button7 carries the set-language caption. This routine sets RadioButton1.Checked but
            ' never reads either radio button.
            .Button7.Text = "Establecer Idioma"


            .CheckBox4.Text = "Mostrar Ventana Bienvenida"
            .CheckBox3.Text = "Temporizar ventana"
            .Label7.Text = "Segundos"
            .Button5.Text = "Memorizar Tiempo"

            .Label5.Text = "Empresa"
            .Label3.Text = "Direccion"
            .Label4.Text = "Telefono"
            .Button6.Text = "Guardar Cambios Empresa"

            .Button1.Text = "Cerrar"
            .Button3.Text = "Guardar Cambios Ruta"
            .Button4.Text = "Examinar"
            .Label1.Text = "Ruta BD huellas"
            .Label9.Text = "Precio Hora Normal"
            .Label12.Text = "Precio Hora Extra"
            .Button10.Text = "Guardar Cambios"

            ' The feedback captions, GroupBox1, Label13 to Label18 and Button11, are translated
            ' like the rest. Nothing in this routine sends any message.
            .GroupBox1.Text = "¿ Error de Traduccion ?"
            .Label13.Text = "Ayudenos a Mejorar la Traduccion."
            .Label17.Text = "¿ En que ventana se encuentra el error ?"
            .Label15.Text = "Palabra incorrecta:"
            .Label16.Text = "Traduccion Correcta:"
            .Button11.Text = "Enviar"
            .Label18.Text = "Si falla el envio mandar a: info@velnenix.com"

        End With
        '------Termina Configuracion-----

        ToolStripButton29.Text = "Solicitar Asistencia Tecnica"
        ' These three toolstrip buttons and lgrat are set after the configuracion block, while
        ' idioma1 sets lgrat first. Since each assignment only replaces one caption, this order
        ' across blocks does not change the result.
        ToolStripButton27.Text = "Introducir Nª de Licencia"
        ToolStripButton28.Text = "Notificar de un error"
        lgrat.Text = "Licencia Gratuita"


    End Sub

    ''' <summary>
    ''' Sets the English captions using the same steps as idioma0: it checks RadioButton2, raises
    ''' PictureBox3 while lowering the other boxes, then rewrites the captions, though its blocks
    ''' come in a different order. The order between blocks does not matter, since each line only
    ''' replaces one caption. Within a block, the Label6 copy below still has to follow the Label10
    ''' assignment.
    ''' </summary>
    Public Sub idioma1()
        ' Setting Checked to True on RadioButton2 with AutoCheck on clears RadioButton1 when both
        ' are in the same container. This also raises CheckedChanged on each button whose value
        ' changes.
        configuracion.RadioButton2.Checked = True 'establece ingles idioma
        ' PictureBox2, raised by idioma0, drops back to Y = 7, while PictureBox3 becomes the only
        ' box at Y = 0.
        PictureBox2.Location = New System.Drawing.Point(PictureBox2.Location.X, 7)
        PictureBox3.Location = New System.Drawing.Point(PictureBox3.Location.X, 0) 'mueve la palomita a ingles
        PictureBox4.Location = New System.Drawing.Point(PictureBox4.Location.X, 7)
        PictureBox5.Location = New System.Drawing.Point(PictureBox5.Location.X, 7)
        PictureBox6.Location = New System.Drawing.Point(PictureBox6.Location.X, 7)
        PictureBox7.Location = New System.Drawing.Point(PictureBox7.Location.X, 7)
        PictureBox8.Location = New System.Drawing.Point(PictureBox8.Location.X, 7)
        PictureBox9.Location = New System.Drawing.Point(PictureBox9.Location.X, 7)
        PictureBox10.Location = New System.Drawing.Point(PictureBox10.Location.X, 7)

        lgrat.Text = "Free License"

        With configuracion

            ' configuracion comes first here and last in idioma0. Both routines write the same set
            ' of its controls, from CheckBox1 through Label18.
            .CheckBox1.Text = "Enable Login"
            .CheckBox2.Text = "Use Hamster II"


            .RadioButton1.Text = "Spanish"
            .RadioButton2.Text = "English"
            .Label8.Text = "Languaje"
            .Button7.Text = "Set Languaje"

            .CheckBox4.Text = "Show Welcome Window"
            .CheckBox3.Text = "Use Autoclose Timer"
            .Label7.Text = "Seconds"
            .Button5.Text = "Set Timer"

            .Label5.Text = "Company"
            .Label3.Text = "Address"
            .Label4.Text = "Phone"
            .Button6.Text = "Save Company Changes"

            .Button1.Text = "Close"
            .Button3.Text = "Save Path Changes"
            .Button4.Text = "Seach"
            .Label1.Text = "FP DB Path"
            .Label9.Text = "Price Check Normal"
            .Label12.Text = "Price Check Extra"
            .Button10.Text = "Save Changes"

            .GroupBox1.Text = "Translation Error?"
            .Label13.Text = "Help us to improve the translation."
            .Label17.Text = "In what is the error window?"
            .Label15.Text = "wrong word"
            .Label16.Text = "Correct lyric:"
            .Button11.Text = "Submit"
            .Label18.Text = "Failure sending sent to: info@velnenix.com"


        End With
        'Inicio
        GroupBox4.Text = "ID" 'primera
        GroupBox2.Text = "ID" 'segunda
        Rb1.Text = "Administrator"
        Rb2.Text = "User"

        'Botones arriba----------------------------------------------------------
        ToolStripButton29.Text = "Online support"
        ToolStripButton27.Text = "Inser License Number"
        Button3.Text = "Loging"
        ToolStripButton28.Text = "Send Error msg"
        '-------------------
        'botones de la derecha login
        Button6.Text = "Users Working"
        Button7.Text = "Users In Incidence"
        Button5.Text = "Log Out"
        '--------------
        'Botones expander inferior toolstrip2
        ToolStripButton18.Text = "Printer"
        ToolStripButton17.Text = "Create Check in and Incidence"
        ToolStripButton16.Text = "Settings"
        ToolStripLabel6.Text = "Settings"
        ToolStripButton20.Text = "Database Backup"
        '----------------------------------------------------

        'modificacion de codigos
        GroupBox3.Text = "Code Administrator and User"
        Label12.Text = "Code Administrator"
        Label11.Text = "User Code"
        Label10.Text = "Repeat"
        ' As in idioma0, Label6 takes its caption by copying Label10, so both repeat labels show
        ' the same English word; this line must stay below the Label10 assignment.
        Label6.Text = Label10.Text

        Button4.Text = "Save Changes"

        'toolstrip1-----------------------------------------------------------------
        'usuarios
        ToolStripLabel1.Text = "Users"
        ToolStripButton2.Text = "New User"
        ToolStripButton3.Text = "Users List"
        ToolStripButton4.Text = "Check User Fingerprints"
        '-------------------------------------------------------------------------------
        'departamentos y secciones
        ToolStripLabel2.Text = "Departments & Sections"
        ToolStripButton5.Text = "Departments"
        ToolStripButton6.Text = "Sections"
        '------------------------------------------------------------------------------
        'fichajes
        ToolStripLabel3.Text = "Check in List"
        ToolStripButton7.Text = "Users Check in List"
        ToolStripButton9.Text = "Global Users Check in List"
        ToolStripButton8.Text = "Users Check in Paired List"
        ToolStripButton10.Text = "Users Actually Working"
        '------------------------------------------------------------------------------------
        'Base de Datos
        ToolStripLabel7.Text = "Database"
        ToolStripButton19.Text = "Build the Database"
        '--------------------------------------------------------------------
        'incidencias
        ToolStripLabel4.Text = "Incidences"
        ToolStripButton11.Text = "Types of Incidences"
        ToolStripButton12.Text = "Users Incidences List"
        ToolStripButton13.Text = "Users in Incidence Actually"
        'horarios
        ToolStripLabel5.Text = "Schedule"
        ToolStripButton14.Text = "New Schedule"
        ToolStripButton15.Text = "List Scheduling"
        'acerca de
        ToolStripButton24.Text = "About VELTEVIK Retail 2"
        ToolStripButton23.Text = "Help"
        ToolStripButton26.Text = "Register VELTEVIK Retail 2"
        'boton nuevo fichaje
        Button1.Text = "Add User Check in"
        Button2.Text = "Add User Incidence"
        'cuadro comprobacion de huellas
        GroupBox1.Text = "Check User Fingerprints"
        Label1.Text = "User Code"
        Label2.Text = "User Name"
        'primera parte listado usuarios---------altausuario-------------------------
        With altausuario
            .Label1b.Text = "User Code"
            .Label2.Text = "User Name"
            .Label3.Text = "last name"
            .Label4.Text = "Telephone"
            .Label5.Text = "Date From"
            .Label7.Text = "Birth year"
            .Label8.Text = "Position"
            .Label9.Text = "Extra Information"
            .Label10.Text = "Department"
            .Label11.Text = "Section"
            .Label12.Text = "Schedule"
            .CheckBox1.Text = "Active"
            .Button1.Text = "Take Fingerprint"
            .Label13.Text = "Can not save until you have taken the track of the employee or terminated its operation."
            .Button2.Text = "Save User"
            .Button3.Text = "Cancel"
            .Button4.Text = "Select Image"
            .Label17.Text = "Card ID"
            .Label1.Text = "Image Path"
            .Label14.Text = "(*) = Required Fields"
        End With
        '------------------------------------------------------------------------

        With listusu
            'seciones copiadas del boton guardusu---------------
            .Button5.Text = "Export List"
            .Button2.Text = "Delete User"

            .Label16.Text = "Image Path"
            .Label1.Text = "User Code"
            .Label2.Text = "User Name"
            .Label3.Text = "last name"
            .Label4.Text = "Telephone"
            .Label5.Text = "Date From"
            .Label7.Text = "Birth year"
            .Label8.Text = "Position"
            .Label9.Text = "Extra Information"
            .Label10.Text = "Department"
            .Label11.Text = "Section"
            .Label12.Text = "Schedule"
            .Activo.Text = "Active"
            .Button1.Text = "Take Fingerprint"
            .Button4.Text = "Select Image"
            .Label17.Text = "Card ID"
            .modi.Text = "Modify User"
            .guar.Text = "Save User"
            .Button1.Text = "Cancel"
            .Button3.Text = "Take Fingerprint"
            .Label14.Text = "(*) = Required Fields"
        End With
        'listado incidencias------------------
        With listinci
            .Text = "Add User Incidence"
            .Label1.Text = "Incidence"
            .Button1.Text = "Ok"
            .Button2.Text = "Cancel"
        End With
        '----------------------
        'Gestion de fichajes e incidencias manuales--------------------------------------------------
        With fich_man
            ' fich_man receives the same controls as in idioma0: Label1, Label2, Label4, Label5
            ' and Label7, and Button1 to Button6.
            .Label1.Text = "User"
            .Label2.Text = "Current"
            .Label5.Text = "From Day"
            .Label4.Text = "Up Day"

            .Button1.Text = "Profiling"
            .Button2.Text = "Impact"
            .Button6.Text = "Load Transfers"
            .Button3.Text = "Save Changes"
            .Button4.Text = "Delete Transfers"
            .Button5.Text = "Close"

            .Label7.Text = "Transfers and Incidents Manuals"


        End With
        '--------------------------------------------------------------------------------
        'departamentos
        With departamentos
            .Text = "Departments"
            .Label1.Text = "Department Code"
            .Label2.Text = "Department Description"
            .Button1.Text = "Add"
            .Label4.Text = "Department Code"
            .Label3.Text = "Department Description"
            .guardep.Text = "Modify Department"
            .Button2.Text = "Close"
        End With
        '------------------------
        'secciones
        With secciones
            .Text = "Sections"
            .Label1.Text = "Department"
            .Label2.Text = "Section Code"
            .Label3.Text = "Section Description"
            .Button1.Text = "Add"
            .Label6.Text = "Department"
            .Label5.Text = "Section Code"
            .Label4.Text = "Section Description"
            .guarsec.Text = "Modify Section"
            .Button2.Text = "Close"
        End With
        '-----------------------------------------
        'empiezo a traducir fichajes
        With listfich
            .Text = "Users Check in List"
            .Label1.Text = "Show Check in of"
            .Label2.Text = "From day"
            .Label3.Text = "To day"
            .Button1.Text = "Search"
            .Button2.Text = "Export to Excel"
            .Button5.Text = "Close"
            .Button3.Text = "Print"
        End With
        '-----------------------------------
        'listado de fichajes emparejados
        With fichemp
            .Text = "Users Check in Paired List"
            .Label1.Text = "Show Check in of"
            .Label2.Text = "From day"
            .Label3.Text = "To day"
            .Button1.Text = "Search"
            .Button2.Text = "Export to Excel"
            .thoras.Text = "Total Hours Worked:"
            .tretraso.Text = "Total Hours Lost Time:"
            .tanticipo.Text = "Total Overtime:"
            .Button5.Text = "Close"
            .Button3.Text = "Print"
            .Label4.Text = "Amount normal hours"
            .Label8.Text = "Amount overtime"

        End With
        '-------------------------
        With fichtotal
            ' fichtotal keeps the shared control names listed for these list windows in idioma0,
            ' so its English captions map onto the same buttons.
            .Text = "Global Users Check in"
            .Label2.Text = "From day"
            .Label3.Text = "To day"
            .Button1.Text = "Search"
            .Button2.Text = "Export to Excel"
            .Button5.Text = "Close"
            .Button3.Text = "Print"
        End With
        '-------------------
        'empleados actualmente trabajando
        With empleact
            .Label1.Text = "Users Working"
            .Label2.Text = "Users Absent"
            .Button1.Text = "Update"
            .Button2.Text = "Close"
        End With

        '-----------------------------------------------
        'crear BD
        With CrearBD
            .Text = "Build Database"
            .Label1.Text = "Server"
            .Button1.Text = "Build DB"
        End With
        '------------------------------------------
        'tipo-incidencia
        With tipoinici
            .Text = "Types of Incidence"
            .Label1.Text = "Type #"
            .Label2.Text = "Description"
            .Button1.Text = "Save"
            .Button2.Text = "Cancel"
        End With
        '-----------------------------------------------

        'listado de incidencias
        With Listadoinci
            .Text = "Users Incidences List"
            .Label1.Text = "Show Incidences of"
            .Label2.Text = "From day"
            .Label3.Text = "To day"
            .Button1.Text = "Search"
            .Button2.Text = "Export to Excel"
            .thoras.Text = "Total Hours in Incidence"
            .Button5.Text = "Close"
            .Button3.Text = "Print"
        End With
        '---------------------------------------------------
        'empleados en incidencia
        With empleinci
            .Text = "Users in Incidence Actually"
            .Label1.Text = "User - Incidence"
            .Button1.Text = "Update"
            .Button2.Text = "Close"
        End With
        '-------------------------------------------------
        'nuevo-horario
        With Nhorario
            .Text = "New Schedule"
            ' In Nhorario the schedule number caption stays on Label1 and the working-day caption
            ' on Label13. listhorarios below uses Label13 and Label14 for these.
            .Label1.Text = "Schedule #"
            .Label2.Text = "Monday"
            .Label3.Text = "Tuesday"
            .Label4.Text = "Wednesday"
            .Label5.Text = "Thursday"
            .Label6.Text = "Friday"
            .Label7.Text = "Sathurday"
            .Label8.Text = "Sunday"
            .Label9.Text = "First Entry"
            .Label10.Text = "First Exit"
            .Label12.Text = "Second Entry"
            .Label11.Text = "Second Exit"
            .Label13.Text = "Business Day"
            .Button1.Text = "Save"
            .Button2.Text = "Cancel"
        End With
        '-----------------------------------------------------
        'listado de horarios
        With listhorarios
            'form
            .Text = "Schedule List"
            'objetos
            .Label13.Text = "Schedule #"
            .Label2.Text = "Monday"
            .Label3.Text = "Tuesday"
            .Label4.Text = "Wednesday"
            .Label5.Text = "Thursday"
            .Label6.Text = "Friday"
            .Label7.Text = "Sathurday"
            .Label8.Text = "Sunday"
            .Label9.Text = "First Entry"
            .Label10.Text = "First Exit"
            .Label12.Text = "Second Entry"
            .Label11.Text = "Second Exit"
            .Label14.Text = "Business Day"
            .GroupBox1.Text = "Select"
            .Label15.Text = "Select Schedule"
            .Button5.Text = "Next"
            .GroupBox2.Text = "Schedule Info"
            .Button2.Text = "Save Changes"
            .Button4.Text = "Back"
            .Button3.Text = "Cancel"

            'fin de form
        End With
        'acerca de
        'Form
        With acercade
            'objetos
            .Label1.Text = "VELTEVIK Retail - Time and Attendance"
            .Label8.Text = "VELTEVIK Retail´s Serial #:"
            ' Like its Spanish counterpart, this rights notice is repeated as a literal on
            ' inicio.Label9 further down.
            .Label6.Text = "All rights reserved © 2010 by VelneNix Biometry"
            .Button1.Text = "Close"

        End With
        '-------------------------------------------------------
        'inicio.Vb
        With inicio
            .Label2.Text = "Registered to"
            .Label4.Text = "Machine Number"
            .Label6.Text = "Serial Number"
            .Label9.Text = "All rights reserved © 2010 by VelneNix Biometry"
        End With
        '--------------------------------------------
        'Lista de Form1
        RestaurarVELTEVIKRetailToolStripMenuItem.Text = "Restore / Hide VELTEVIK Retail"
        MarcarFichajeToolStripMenuItem.Text = "Add New User Check in"
        MarcarIncidenciaToolStripMenuItem.Text = "Add New User Incidence"
        'de fondo
        NotifyIcon1.BalloonTipText = "Double click on the icon to restore VELTEVIK Retail"
        ' As in idioma0, these balloon strings only matter the next time NotifyIcon1 shows a
        ' balloon. The routine ends without showing one or changing whether the window is visible.
        NotifyIcon1.BalloonTipTitle = "VELTEVIK Retail was minimized"

    End Sub

End Class
