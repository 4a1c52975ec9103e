<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'components, Dispose and Sub New are in Form1.vb.
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer10 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer11 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Reconexion_huellas = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RestaurarVELTEVIKRetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MarcarFichajeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MarcarIncidenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PrtDialog = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton21 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton23 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton24 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton25 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton26 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton27 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton28 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton29 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton30 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton31 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.tarjetaa_buscar = New System.Windows.Forms.ToolStripTextBox
        Me.BuscarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MostrarEnPrincipalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.impre = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.avi_inter = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.pwa1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.pwa2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.pwy1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.pwu2 = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ReaderList = New System.Windows.Forms.ListBox
        Me.OutPutList = New System.Windows.Forms.ListBox
        Me.ATRText = New System.Windows.Forms.TextBox
        Me.UIDText = New System.Windows.Forms.TextBox
        Me.CardNameText = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.est_Sis = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.checkbd = New System.Windows.Forms.Label
        Me.ver = New System.Windows.Forms.Label
        Me.lgrat = New System.Windows.Forms.Label
        Me.en_dk = New System.Windows.Forms.Label
        Me.usuDK = New System.Windows.Forms.Label
        Me.ayu = New System.Windows.Forms.Label
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.textcompro = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.textcompro2 = New System.Windows.Forms.TextBox
        Me.ok = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Usuario_z = New System.Windows.Forms.Label
        Me.pusuario = New System.Windows.Forms.Panel
        Me.aviso = New System.Windows.Forms.Label
        Me.msgIAD = New System.Windows.Forms.Label
        Me.iad = New System.Windows.Forms.Label
        Me.iadok = New System.Windows.Forms.Label
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.la_ID_IAD = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ID_L = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.est_Asis = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.f_hasta_Asis = New System.Windows.Forms.Label
        Me.asis_si = New System.Windows.Forms.PictureBox
        Me.asis_no = New System.Windows.Forms.PictureBox
        Me.asis_nose = New System.Windows.Forms.PictureBox
        Me.asis_cuidado = New System.Windows.Forms.PictureBox
        Me.comen_asis = New System.Windows.Forms.Label
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.ultima_version_Autorizada = New System.Windows.Forms.Label
        Me.Rb1 = New System.Windows.Forms.RadioButton
        Me.Rb2 = New System.Windows.Forms.RadioButton
        Me.pass_usu_Ad = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.id = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.n_tarj_abuscar = New System.Windows.Forms.TextBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.P_Act = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.pass_Ad = New System.Windows.Forms.TextBox
        Me.pass_usu = New System.Windows.Forms.TextBox
        Me.server = New System.Windows.Forms.TextBox
        Me.password = New System.Windows.Forms.TextBox
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.asis_si, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.asis_no, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.asis_nose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.asis_cuidado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.avi_inter.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pusuario.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.P_Act.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 1000
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Timer5
        '
        Me.Timer5.Interval = 500
        '
        'Timer6
        '
        Me.Timer6.Interval = 60000
        '
        'Timer7
        '
        Me.Timer7.Interval = 500
        '
        'Timer10
        '
        Me.Timer10.Interval = 500
        '
        'Timer11
        '
        Me.Timer11.Interval = 5000
        '
        'Timer_Reconexion_huellas
        '
        Me.Timer_Reconexion_huellas.Interval = 60000
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestaurarVELTEVIKRetailToolStripMenuItem, Me.MarcarFichajeToolStripMenuItem, Me.MarcarIncidenciaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(260, 70)
        '
        'RestaurarVELTEVIKRetailToolStripMenuItem
        '
        Me.RestaurarVELTEVIKRetailToolStripMenuItem.Name = "RestaurarVELTEVIKRetailToolStripMenuItem"
        Me.RestaurarVELTEVIKRetailToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.RestaurarVELTEVIKRetailToolStripMenuItem.Text = "Restaurar / Ocultar VELTEVIK Retail"
        '
        'MarcarFichajeToolStripMenuItem
        '
        Me.MarcarFichajeToolStripMenuItem.Name = "MarcarFichajeToolStripMenuItem"
        Me.MarcarFichajeToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.MarcarFichajeToolStripMenuItem.Text = "Añadir Nuevo Fichaje"
        '
        'MarcarIncidenciaToolStripMenuItem
        '
        Me.MarcarIncidenciaToolStripMenuItem.Name = "MarcarIncidenciaToolStripMenuItem"
        Me.MarcarIncidenciaToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.MarcarIncidenciaToolStripMenuItem.Text = "Añadir Nueva Incidencia"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.BalloonTipText = "Haga doble click en el icono para restaurar VELTEVIK Retail"
        Me.NotifyIcon1.BalloonTipTitle = "VELTEVIK Retail se minimizo"
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = System.Drawing.SystemIcons.Application
        Me.NotifyIcon1.Text = "VELTEVIK Retail 2"
        Me.NotifyIcon1.Visible = True
        '
        'PrtDialog
        '
        Me.PrtDialog.UseEXDialog = True
        '
        'PrintDocument1
        '
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripLabel1.Text = "Usuarios"
        Me.ToolStripLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton1.Text = ""
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton2.Text = "Nuevo Usuario"
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton2.Visible = False
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton3.Text = "Listado de Usuarios"
        Me.ToolStripButton3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton3.Visible = False
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton4.Text = "Comprobar huella de Usuarios"
        Me.ToolStripButton4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton4.Visible = False
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripLabel2.Text = "Departamentos y Secciones"
        Me.ToolStripLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton5.Text = "Departamentos"
        Me.ToolStripButton5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton5.Visible = False
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton6.Text = "Secciones"
        Me.ToolStripButton6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton6.Visible = False
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripLabel3.Text = "Fichajes"
        Me.ToolStripLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton7.Text = "Listado de Fichajes"
        Me.ToolStripButton7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton7.Visible = False
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton8.Text = "Listado de Fichajes Emparejados"
        Me.ToolStripButton8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton8.Visible = False
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton9.Text = "Listado de Fichajes Totales"
        Me.ToolStripButton9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton9.Visible = False
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton10.Text = "Empleados Actualmente Trabajando"
        Me.ToolStripButton10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton10.Visible = False
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripLabel4.Text = "Incidencias"
        Me.ToolStripLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton11.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton11.Text = "Tipo de Incidencias"
        Me.ToolStripButton11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton11.Visible = False
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton12.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton12.Text = "Listado de Incidencias"
        Me.ToolStripButton12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton12.Visible = False
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton13.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton13.Text = "Empleados en Incidencia Actualmente"
        Me.ToolStripButton13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton13.Visible = False
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripLabel5.Text = "Horarios"
        Me.ToolStripLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton14.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton14.Text = "Nuevo Horario"
        Me.ToolStripButton14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton14.Visible = False
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton15.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton15.Text = "Lista de Horarios"
        Me.ToolStripButton15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton15.Visible = False
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripLabel7.Text = "Base de Datos"
        Me.ToolStripLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton19.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton19.Text = "Crear Base de Datos"
        Me.ToolStripButton19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton19.Visible = False
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton20.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton20.Text = "Copia de Seguridad"
        Me.ToolStripButton20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton20.Visible = False
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripLabel6.Text = "Configuracion"
        Me.ToolStripLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton16.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton16.Text = "Configuracion"
        Me.ToolStripButton16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton16.Visible = False
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton17.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton17.Text = "Fichaje e incidencias Manuales"
        Me.ToolStripButton17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton17.Visible = False
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton18.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton18.Text = "Impresora de partes"
        Me.ToolStripButton18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton18.Visible = False
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripLabel8.Text = "Otros"
        Me.ToolStripLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLabel8.Visible = False
        '
        'ToolStripButton21
        '
        Me.ToolStripButton21.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton21.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton21.Name = "ToolStripButton21"
        Me.ToolStripButton21.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton21.Text = ""
        Me.ToolStripButton21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton21.Visible = False
        '
        'ToolStripButton22
        '
        Me.ToolStripButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton22.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton22.Text = ""
        Me.ToolStripButton22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton22.Visible = False
        '
        'ToolStripButton23
        '
        Me.ToolStripButton23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton23.Name = "ToolStripButton23"
        Me.ToolStripButton23.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripButton23.Text = "Ayuda"
        Me.ToolStripButton23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton24
        '
        Me.ToolStripButton24.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton24.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton24.Name = "ToolStripButton24"
        Me.ToolStripButton24.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton24.Text = "Acerca de VELTEVIK Retail 2"
        Me.ToolStripButton24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton24.Visible = False
        '
        'ToolStripButton25
        '
        Me.ToolStripButton25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton25.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton25.Name = "ToolStripButton25"
        Me.ToolStripButton25.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton25.Text = "Manual de Ayuda"
        Me.ToolStripButton25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton25.Visible = False
        '
        'ToolStripButton26
        '
        Me.ToolStripButton26.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton26.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton26.Name = "ToolStripButton26"
        Me.ToolStripButton26.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton26.Text = "Registrar VELTEVIK Retail"
        Me.ToolStripButton26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton26.Visible = False
        '
        'ToolStripButton27
        '
        Me.ToolStripButton27.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton27.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton27.Name = "ToolStripButton27"
        Me.ToolStripButton27.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton27.Text = "Introducir Nª de Licencia"
        Me.ToolStripButton27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton27.Visible = False
        '
        'ToolStripButton28
        '
        Me.ToolStripButton28.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton28.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton28.Name = "ToolStripButton28"
        Me.ToolStripButton28.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton28.Text = "Notificar de un error"
        Me.ToolStripButton28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton28.Visible = False
        '
        'ToolStripButton29
        '
        Me.ToolStripButton29.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton29.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton29.Name = "ToolStripButton29"
        Me.ToolStripButton29.Size = New System.Drawing.Size(186, 19)
        Me.ToolStripButton29.Text = "Solicitar Asistencia Tecnica"
        Me.ToolStripButton29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton29.Visible = False
        '
        'ToolStripButton30
        '
        Me.ToolStripButton30.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton30.Name = "ToolStripButton30"
        Me.ToolStripButton30.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripButton30.Text = "Foro VELTEVIK"
        Me.ToolStripButton30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripButton31
        '
        Me.ToolStripButton31.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton31.Name = "ToolStripButton31"
        Me.ToolStripButton31.Size = New System.Drawing.Size(200, 19)
        Me.ToolStripButton31.Text = "Web VELTEVIK Retail 2"
        Me.ToolStripButton31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripLabel2, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripLabel3, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripLabel4, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripLabel5, Me.ToolStripButton14, Me.ToolStripButton15, Me.ToolStripLabel7, Me.ToolStripButton19, Me.ToolStripButton20, Me.ToolStripLabel6, Me.ToolStripButton16, Me.ToolStripButton17, Me.ToolStripButton18, Me.ToolStripLabel8, Me.ToolStripButton21, Me.ToolStripButton22, Me.ToolStripButton23, Me.ToolStripButton24, Me.ToolStripButton25, Me.ToolStripButton26, Me.ToolStripButton27, Me.ToolStripButton28, Me.ToolStripButton29, Me.ToolStripButton30, Me.ToolStripButton31})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(209, 553)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton1, Me.ToolStripStatusLabel1, Me.impre, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tarjetaa_buscar, Me.BuscarToolStripMenuItem, Me.MostrarEnPrincipalToolStripMenuItem})
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(70, 20)
        Me.ToolStripSplitButton1.Text = "Consola"
        '
        'tarjetaa_buscar
        '
        Me.tarjetaa_buscar.Name = "tarjetaa_buscar"
        Me.tarjetaa_buscar.Size = New System.Drawing.Size(150, 23)
        Me.tarjetaa_buscar.ToolTipText = "Nº ó Codigo de Tarjeta"
        '
        'BuscarToolStripMenuItem
        '
        Me.BuscarToolStripMenuItem.Name = "BuscarToolStripMenuItem"
        Me.BuscarToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.BuscarToolStripMenuItem.Text = "Buscar Tarjeta"
        '
        'MostrarEnPrincipalToolStripMenuItem
        '
        Me.MostrarEnPrincipalToolStripMenuItem.Name = "MostrarEnPrincipalToolStripMenuItem"
        Me.MostrarEnPrincipalToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.MostrarEnPrincipalToolStripMenuItem.Text = "Mostrar en principal"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(500, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'impre
        '
        Me.impre.Name = "impre"
        Me.impre.Size = New System.Drawing.Size(50, 17)
        Me.impre.Text = "Ninguna"
        Me.impre.ToolTipText = "Impresora de partes"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Gold
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Location = New System.Drawing.Point(500, 7)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(22, 16)
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Navy
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Location = New System.Drawing.Point(526, 7)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(22, 16)
        Me.PictureBox3.TabIndex = 4
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Location = New System.Drawing.Point(552, 7)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(22, 16)
        Me.PictureBox4.TabIndex = 5
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.OrangeRed
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Location = New System.Drawing.Point(578, 7)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(22, 16)
        Me.PictureBox5.TabIndex = 6
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Gray
        Me.PictureBox6.Location = New System.Drawing.Point(604, 7)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(22, 16)
        Me.PictureBox6.TabIndex = 7
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Gray
        Me.PictureBox7.Location = New System.Drawing.Point(630, 7)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(22, 16)
        Me.PictureBox7.TabIndex = 8
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Gray
        Me.PictureBox8.Location = New System.Drawing.Point(656, 7)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(22, 16)
        Me.PictureBox8.TabIndex = 9
        Me.PictureBox8.TabStop = False
        Me.PictureBox8.Visible = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Gray
        Me.PictureBox9.Location = New System.Drawing.Point(682, 7)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(22, 16)
        Me.PictureBox9.TabIndex = 10
        Me.PictureBox9.TabStop = False
        Me.PictureBox9.Visible = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Gray
        Me.PictureBox10.Location = New System.Drawing.Point(708, 7)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(22, 16)
        Me.PictureBox10.TabIndex = 11
        Me.PictureBox10.TabStop = False
        Me.PictureBox10.Visible = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.SteelBlue
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(740, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 25)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "_"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.SteelBlue
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(770, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 25)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "X"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox15
        '
        Me.PictureBox15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox15.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox15.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(740, 25)
        Me.PictureBox15.TabIndex = 14
        Me.PictureBox15.TabStop = False
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(5, 2)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(343, 26)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "Se abrira su navegador para completar la renovacion de la Asistencia Tecnica."
        '
        'avi_inter
        '
        Me.avi_inter.Controls.Add(Me.Label37)
        Me.avi_inter.BackColor = System.Drawing.Color.LightYellow
        Me.avi_inter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.avi_inter.Location = New System.Drawing.Point(215, 416)
        Me.avi_inter.Name = "avi_inter"
        Me.avi_inter.Size = New System.Drawing.Size(355, 32)
        Me.avi_inter.TabIndex = 16
        Me.avi_inter.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Codigo de Administrador"
        '
        'pwa1
        '
        Me.pwa1.Location = New System.Drawing.Point(160, 22)
        Me.pwa1.Name = "pwa1"
        Me.pwa1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pwa1.Size = New System.Drawing.Size(180, 20)
        Me.pwa1.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Repetir"
        '
        'pwa2
        '
        Me.pwa2.Location = New System.Drawing.Point(160, 47)
        Me.pwa2.Name = "pwa2"
        Me.pwa2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pwa2.Size = New System.Drawing.Size(180, 20)
        Me.pwa2.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Codigo de Usuario"
        '
        'pwy1
        '
        Me.pwy1.Location = New System.Drawing.Point(160, 72)
        Me.pwy1.Name = "pwy1"
        Me.pwy1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pwy1.Size = New System.Drawing.Size(180, 20)
        Me.pwy1.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Repetir"
        '
        'pwu2
        '
        Me.pwu2.Location = New System.Drawing.Point(160, 97)
        Me.pwu2.Name = "pwu2"
        Me.pwu2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pwu2.Size = New System.Drawing.Size(180, 20)
        Me.pwu2.TabIndex = 20
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(190, 122)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(150, 23)
        Me.Button4.TabIndex = 21
        Me.Button4.Text = "Guardar Cambios"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.pwa1)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.pwa2)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.pwy1)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.pwu2)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Location = New System.Drawing.Point(215, 286)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(355, 152)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Codigo de Administrador y Usuario"
        Me.GroupBox3.Visible = False
        '
        'ReaderList
        '
        Me.ReaderList.FormattingEnabled = True
        Me.ReaderList.Location = New System.Drawing.Point(10, 20)
        Me.ReaderList.Name = "ReaderList"
        Me.ReaderList.Size = New System.Drawing.Size(160, 56)
        Me.ReaderList.TabIndex = 23
        '
        'OutPutList
        '
        Me.OutPutList.FormattingEnabled = True
        Me.OutPutList.Location = New System.Drawing.Point(180, 20)
        Me.OutPutList.Name = "OutPutList"
        Me.OutPutList.Size = New System.Drawing.Size(165, 134)
        Me.OutPutList.TabIndex = 24
        '
        'ATRText
        '
        Me.ATRText.Location = New System.Drawing.Point(10, 85)
        Me.ATRText.Name = "ATRText"
        Me.ATRText.Size = New System.Drawing.Size(160, 20)
        Me.ATRText.TabIndex = 25
        '
        'UIDText
        '
        Me.UIDText.Location = New System.Drawing.Point(10, 110)
        Me.UIDText.Name = "UIDText"
        Me.UIDText.Size = New System.Drawing.Size(160, 20)
        Me.UIDText.TabIndex = 26
        '
        'CardNameText
        '
        Me.CardNameText.Location = New System.Drawing.Point(10, 135)
        Me.CardNameText.Name = "CardNameText"
        Me.CardNameText.Size = New System.Drawing.Size(160, 20)
        Me.CardNameText.TabIndex = 27
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ReaderList)
        Me.GroupBox6.Controls.Add(Me.OutPutList)
        Me.GroupBox6.Controls.Add(Me.ATRText)
        Me.GroupBox6.Controls.Add(Me.UIDText)
        Me.GroupBox6.Controls.Add(Me.CardNameText)
        Me.GroupBox6.Location = New System.Drawing.Point(215, 286)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(355, 165)
        Me.GroupBox6.TabIndex = 28
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Lector de Tarjetas"
        Me.GroupBox6.Visible = False
        '
        'est_Sis
        '
        Me.est_Sis.AutoSize = True
        Me.est_Sis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.est_Sis.Location = New System.Drawing.Point(215, 30)
        Me.est_Sis.Name = "est_Sis"
        Me.est_Sis.Text = ""
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(400, 29)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(14, 14)
        Me.Panel2.TabIndex = 29
        Me.Panel2.Visible = False
        '
        'checkbd
        '
        Me.checkbd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkbd.Location = New System.Drawing.Point(420, 30)
        Me.checkbd.Name = "checkbd"
        Me.checkbd.Size = New System.Drawing.Size(150, 13)
        Me.checkbd.Text = ""
        '
        'ver
        '
        Me.ver.AutoSize = True
        Me.ver.Location = New System.Drawing.Point(215, 46)
        Me.ver.Name = "ver"
        Me.ver.Text = ""
        '
        'lgrat
        '
        Me.lgrat.AutoSize = True
        Me.lgrat.ForeColor = System.Drawing.Color.Red
        Me.lgrat.Visible = False
        Me.lgrat.Location = New System.Drawing.Point(280, 46)
        Me.lgrat.Name = "lgrat"
        Me.lgrat.Text = "Licencia Gratuita"
        '
        'en_dk
        '
        Me.en_dk.AutoSize = True
        Me.en_dk.Visible = False
        Me.en_dk.Location = New System.Drawing.Point(400, 46)
        Me.en_dk.Name = "en_dk"
        Me.en_dk.Text = "DactilKey"
        '
        'usuDK
        '
        Me.usuDK.AutoSize = True
        Me.usuDK.Location = New System.Drawing.Point(460, 46)
        Me.usuDK.Name = "usuDK"
        Me.usuDK.Text = ""
        '
        'ayu
        '
        Me.ayu.ForeColor = System.Drawing.Color.DimGray
        Me.ayu.Location = New System.Drawing.Point(215, 62)
        Me.ayu.Name = "ayu"
        Me.ayu.Size = New System.Drawing.Size(250, 28)
        Me.ayu.Text = "Pulse sobre los titulos de la barra de la izquierda para ver sus opciones."
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(470, 66)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(98, 17)
        Me.CheckBox4.TabIndex = 30
        Me.CheckBox4.Text = "No mostrar mas"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.IntegralHeight = False
        Me.ListBox1.Location = New System.Drawing.Point(215, 92)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(355, 190)
        Me.ListBox1.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Codigo de Usuario"
        '
        'textcompro
        '
        Me.textcompro.Location = New System.Drawing.Point(130, 19)
        Me.textcompro.Name = "textcompro"
        Me.textcompro.ReadOnly = True
        Me.textcompro.Size = New System.Drawing.Size(80, 20)
        Me.textcompro.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Nombre de Usuario"
        '
        'textcompro2
        '
        Me.textcompro2.Location = New System.Drawing.Point(130, 45)
        Me.textcompro2.Name = "textcompro2"
        Me.textcompro2.ReadOnly = True
        Me.textcompro2.Size = New System.Drawing.Size(215, 20)
        Me.textcompro2.TabIndex = 33
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(270, 71)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(75, 23)
        Me.ok.TabIndex = 34
        Me.ok.Text = "OK"
        Me.ok.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.textcompro)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.textcompro2)
        Me.GroupBox1.Controls.Add(Me.ok)
        Me.GroupBox1.Location = New System.Drawing.Point(215, 286)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(355, 100)
        Me.GroupBox1.TabIndex = 35
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Comprobacion de Huellas"
        Me.GroupBox1.Visible = False
        '
        'Usuario_z
        '
        Me.Usuario_z.AutoSize = True
        Me.Usuario_z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Usuario_z.Location = New System.Drawing.Point(5, 5)
        Me.Usuario_z.Name = "Usuario_z"
        Me.Usuario_z.Text = ""
        '
        'pusuario
        '
        Me.pusuario.Controls.Add(Me.Usuario_z)
        Me.pusuario.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pusuario.Location = New System.Drawing.Point(215, 390)
        Me.pusuario.Name = "pusuario"
        Me.pusuario.Size = New System.Drawing.Size(355, 24)
        Me.pusuario.TabIndex = 36
        Me.pusuario.Visible = False
        '
        'aviso
        '
        Me.aviso.Visible = False
        Me.aviso.Location = New System.Drawing.Point(215, 418)
        Me.aviso.Name = "aviso"
        Me.aviso.Size = New System.Drawing.Size(355, 13)
        Me.aviso.Text = ""
        '
        'msgIAD
        '
        Me.msgIAD.ForeColor = System.Drawing.Color.Red
        Me.msgIAD.Visible = False
        Me.msgIAD.Location = New System.Drawing.Point(215, 433)
        Me.msgIAD.Name = "msgIAD"
        Me.msgIAD.Size = New System.Drawing.Size(355, 13)
        Me.msgIAD.Text = ""
        '
        'iad
        '
        Me.iad.Location = New System.Drawing.Point(215, 450)
        Me.iad.Name = "iad"
        Me.iad.Size = New System.Drawing.Size(330, 13)
        Me.iad.Text = "I.A.D.:"
        '
        'iadok
        '
        Me.iadok.ForeColor = System.Drawing.Color.Green
        Me.iadok.Visible = False
        Me.iadok.Location = New System.Drawing.Point(215, 450)
        Me.iadok.Name = "iadok"
        Me.iadok.Size = New System.Drawing.Size(330, 13)
        Me.iadok.Text = "I.A.D.: Operativo"
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Gold
        Me.PictureBox12.Location = New System.Drawing.Point(552, 448)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox12.TabIndex = 37
        Me.PictureBox12.TabStop = False
        Me.PictureBox12.Visible = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.LimeGreen
        Me.PictureBox11.Location = New System.Drawing.Point(552, 448)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox11.TabIndex = 38
        Me.PictureBox11.TabStop = False
        Me.PictureBox11.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(215, 468)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "IAD:"
        '
        'la_ID_IAD
        '
        Me.la_ID_IAD.AutoSize = True
        Me.la_ID_IAD.Location = New System.Drawing.Point(250, 468)
        Me.la_ID_IAD.Name = "la_ID_IAD"
        Me.la_ID_IAD.Text = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(330, 468)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Licencia:"
        '
        'ID_L
        '
        Me.ID_L.AutoSize = True
        Me.ID_L.Location = New System.Drawing.Point(385, 468)
        Me.ID_L.Name = "ID_L"
        Me.ID_L.Text = ""
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(215, 488)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Asistencia Tecnica:"
        '
        'est_Asis
        '
        Me.est_Asis.AutoSize = True
        Me.est_Asis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.est_Asis.Location = New System.Drawing.Point(320, 488)
        Me.est_Asis.Name = "est_Asis"
        Me.est_Asis.Text = ""
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(430, 488)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Hasta:"
        '
        'f_hasta_Asis
        '
        Me.f_hasta_Asis.AutoSize = True
        Me.f_hasta_Asis.Location = New System.Drawing.Point(470, 488)
        Me.f_hasta_Asis.Name = "f_hasta_Asis"
        Me.f_hasta_Asis.Text = "Sin determinar"
        '
        'asis_si
        '
        Me.asis_si.BackColor = System.Drawing.Color.Green
        Me.asis_si.Location = New System.Drawing.Point(552, 486)
        Me.asis_si.Name = "asis_si"
        Me.asis_si.Size = New System.Drawing.Size(16, 16)
        Me.asis_si.TabIndex = 39
        Me.asis_si.TabStop = False
        Me.asis_si.Visible = False
        '
        'asis_no
        '
        Me.asis_no.BackColor = System.Drawing.Color.Red
        Me.asis_no.Location = New System.Drawing.Point(552, 486)
        Me.asis_no.Name = "asis_no"
        Me.asis_no.Size = New System.Drawing.Size(16, 16)
        Me.asis_no.TabIndex = 40
        Me.asis_no.TabStop = False
        Me.asis_no.Visible = False
        '
        'asis_nose
        '
        Me.asis_nose.BackColor = System.Drawing.Color.Gray
        Me.asis_nose.Location = New System.Drawing.Point(552, 486)
        Me.asis_nose.Name = "asis_nose"
        Me.asis_nose.Size = New System.Drawing.Size(16, 16)
        Me.asis_nose.TabIndex = 41
        Me.asis_nose.TabStop = False
        Me.asis_nose.Visible = False
        '
        'asis_cuidado
        '
        Me.asis_cuidado.BackColor = System.Drawing.Color.Orange
        Me.asis_cuidado.Location = New System.Drawing.Point(552, 486)
        Me.asis_cuidado.Name = "asis_cuidado"
        Me.asis_cuidado.Size = New System.Drawing.Size(16, 16)
        Me.asis_cuidado.TabIndex = 42
        Me.asis_cuidado.TabStop = False
        Me.asis_cuidado.Visible = False
        '
        'comen_asis
        '
        Me.comen_asis.Location = New System.Drawing.Point(215, 506)
        Me.comen_asis.Name = "comen_asis"
        Me.comen_asis.Size = New System.Drawing.Size(355, 28)
        Me.comen_asis.Text = ""
        '
        'Button15
        '
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(215, 538)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(120, 25)
        Me.Button15.TabIndex = 43
        Me.Button15.Text = "Renovar Asistencia"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(340, 538)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(120, 25)
        Me.Button18.TabIndex = 44
        Me.Button18.Text = "Mas informacion"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'ultima_version_Autorizada
        '
        Me.ultima_version_Autorizada.AutoSize = True
        Me.ultima_version_Autorizada.Location = New System.Drawing.Point(470, 544)
        Me.ultima_version_Autorizada.Name = "ultima_version_Autorizada"
        Me.ultima_version_Autorizada.Text = ""
        '
        'Rb1
        '
        Me.Rb1.AutoSize = True
        Me.Rb1.Checked = True
        Me.Rb1.Location = New System.Drawing.Point(10, 20)
        Me.Rb1.Name = "Rb1"
        Me.Rb1.Size = New System.Drawing.Size(88, 17)
        Me.Rb1.TabIndex = 45
        Me.Rb1.TabStop = True
        Me.Rb1.Text = "Administrador"
        Me.Rb1.UseVisualStyleBackColor = True
        '
        'Rb2
        '
        Me.Rb2.AutoSize = True
        Me.Rb2.Location = New System.Drawing.Point(115, 20)
        Me.Rb2.Name = "Rb2"
        Me.Rb2.Size = New System.Drawing.Size(61, 17)
        Me.Rb2.TabIndex = 46
        Me.Rb2.Text = "Usuario"
        Me.Rb2.UseVisualStyleBackColor = True
        '
        'pass_usu_Ad
        '
        Me.pass_usu_Ad.Location = New System.Drawing.Point(10, 46)
        Me.pass_usu_Ad.Name = "pass_usu_Ad"
        Me.pass_usu_Ad.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pass_usu_Ad.Size = New System.Drawing.Size(190, 20)
        Me.pass_usu_Ad.TabIndex = 47
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(10, 78)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(190, 28)
        Me.Button3.TabIndex = 48
        Me.Button3.Text = "Identificarse"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Rb1)
        Me.GroupBox2.Controls.Add(Me.Rb2)
        Me.GroupBox2.Controls.Add(Me.pass_usu_Ad)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Location = New System.Drawing.Point(580, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(210, 120)
        Me.GroupBox2.TabIndex = 49
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Identificacion"
        '
        'id
        '
        Me.id.AutoSize = True
        Me.id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.id.Location = New System.Drawing.Point(10, 25)
        Me.id.Name = "id"
        Me.id.Text = ""
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(10, 78)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(190, 28)
        Me.Button5.TabIndex = 50
        Me.Button5.Text = "Cambiar de usuario"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.id)
        Me.GroupBox4.Controls.Add(Me.Button5)
        Me.GroupBox4.Location = New System.Drawing.Point(580, 30)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(210, 120)
        Me.GroupBox4.TabIndex = 51
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Identificacion"
        Me.GroupBox4.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(580, 158)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(210, 28)
        Me.Button6.TabIndex = 52
        Me.Button6.Text = "Empleados Trabajando"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(580, 190)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(210, 28)
        Me.Button7.TabIndex = 53
        Me.Button7.Text = "Empleados Incidencia"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(580, 222)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(210, 28)
        Me.Button12.TabIndex = 54
        Me.Button12.Text = "Entrar en 'Zona Usuario'"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(580, 256)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(160, 17)
        Me.CheckBox1.TabIndex = 55
        Me.CheckBox1.Text = "Lectura continua (Hamster II)"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'n_tarj_abuscar
        '
        Me.n_tarj_abuscar.Location = New System.Drawing.Point(10, 20)
        Me.n_tarj_abuscar.Name = "n_tarj_abuscar"
        Me.n_tarj_abuscar.Size = New System.Drawing.Size(120, 20)
        Me.n_tarj_abuscar.TabIndex = 56
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(135, 18)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(65, 23)
        Me.Button9.TabIndex = 57
        Me.Button9.Text = "Buscar"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(10, 48)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox2.TabIndex = 58
        Me.CheckBox2.Text = "Fichar con tarjeta"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(10, 72)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox3.TabIndex = 59
        Me.CheckBox3.Text = "Ventana emergente"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.n_tarj_abuscar)
        Me.GroupBox5.Controls.Add(Me.Button9)
        Me.GroupBox5.Controls.Add(Me.CheckBox2)
        Me.GroupBox5.Controls.Add(Me.CheckBox3)
        Me.GroupBox5.Location = New System.Drawing.Point(580, 280)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(210, 100)
        Me.GroupBox5.TabIndex = 60
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Nº de Tarjeta"
        Me.GroupBox5.Visible = False
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.SteelBlue
        Me.PictureBox13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox13.Location = New System.Drawing.Point(580, 388)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox13.TabIndex = 61
        Me.PictureBox13.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(600, 390)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Buscar actualizaciones"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(5, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Nueva version disponible"
        '
        'P_Act
        '
        Me.P_Act.Controls.Add(Me.Label15)
        Me.P_Act.BackColor = System.Drawing.Color.Gold
        Me.P_Act.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P_Act.Location = New System.Drawing.Point(580, 410)
        Me.P_Act.Name = "P_Act"
        Me.P_Act.Size = New System.Drawing.Size(210, 26)
        Me.P_Act.TabIndex = 62
        Me.P_Act.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(580, 445)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(210, 60)
        Me.Button1.TabIndex = 63
        Me.Button1.Text = "Nuevo Fichaje"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(580, 511)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(210, 60)
        Me.Button2.TabIndex = 64
        Me.Button2.Text = "Nueva Incidencia"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'pass_Ad
        '
        Me.pass_Ad.Location = New System.Drawing.Point(215, 560)
        Me.pass_Ad.Name = "pass_Ad"
        Me.pass_Ad.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pass_Ad.Size = New System.Drawing.Size(80, 20)
        Me.pass_Ad.TabIndex = 65
        Me.pass_Ad.Visible = False
        '
        'pass_usu
        '
        Me.pass_usu.Location = New System.Drawing.Point(305, 560)
        Me.pass_usu.Name = "pass_usu"
        Me.pass_usu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pass_usu.Size = New System.Drawing.Size(80, 20)
        Me.pass_usu.TabIndex = 66
        Me.pass_usu.Visible = False
        '
        'server
        '
        Me.server.Location = New System.Drawing.Point(395, 560)
        Me.server.Name = "server"
        Me.server.Size = New System.Drawing.Size(80, 20)
        Me.server.TabIndex = 67
        Me.server.Visible = False
        '
        'password
        '
        Me.password.Location = New System.Drawing.Point(485, 560)
        Me.password.Name = "password"
        Me.password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.password.Size = New System.Drawing.Size(80, 20)
        Me.password.TabIndex = 68
        Me.password.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox15)
        Me.Controls.Add(Me.avi_inter)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.est_Sis)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.checkbd)
        Me.Controls.Add(Me.ver)
        Me.Controls.Add(Me.lgrat)
        Me.Controls.Add(Me.en_dk)
        Me.Controls.Add(Me.usuDK)
        Me.Controls.Add(Me.ayu)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pusuario)
        Me.Controls.Add(Me.aviso)
        Me.Controls.Add(Me.msgIAD)
        Me.Controls.Add(Me.iad)
        Me.Controls.Add(Me.iadok)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.la_ID_IAD)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ID_L)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.est_Asis)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.f_hasta_Asis)
        Me.Controls.Add(Me.asis_si)
        Me.Controls.Add(Me.asis_no)
        Me.Controls.Add(Me.asis_nose)
        Me.Controls.Add(Me.asis_cuidado)
        Me.Controls.Add(Me.comen_asis)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.ultima_version_Autorizada)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.P_Act)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.pass_Ad)
        Me.Controls.Add(Me.pass_usu)
        Me.Controls.Add(Me.server)
        Me.Controls.Add(Me.password)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VELTEVIK Retail 2"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.asis_si, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.asis_no, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.asis_nose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.asis_cuidado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.avi_inter.ResumeLayout(False)
        Me.avi_inter.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pusuario.ResumeLayout(False)
        Me.pusuario.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.P_Act.ResumeLayout(False)
        Me.P_Act.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer_Reconexion_huellas As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RestaurarVELTEVIKRetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarcarFichajeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarcarIncidenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton19 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton20 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton18 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton30 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton31 As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents BuscarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pwa1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pwa2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pwy1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pwu2 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents est_Sis As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents checkbd As System.Windows.Forms.Label
    Friend WithEvents lgrat As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents iadok As System.Windows.Forms.Label
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents Rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents pass_usu_Ad As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents pass_Ad As System.Windows.Forms.TextBox
    Friend WithEvents pass_usu As System.Windows.Forms.TextBox

    ' Form1 fields the code uses that no other file declares.
    Public Automatico As Boolean
    Public caputurando_huella As Boolean
    Dim CancelCapture As Boolean
    Public inci As String
    Dim inciden As String
    Dim retraso As Date
    Dim anticipo As Date
    Dim LDK As String
    Dim UDK As String
    Dim versionbd As String
    Dim bdnec As String
End Class
