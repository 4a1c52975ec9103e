<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CrearBD
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.serv = New System.Windows.Forms.TextBox
        Me.pass = New System.Windows.Forms.TextBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.usu = New System.Windows.Forms.TextBox
        Me.bd = New System.Windows.Forms.TextBox
        Me.rut_ftp = New System.Windows.Forms.TextBox
        Me.usu_ftp = New System.Windows.Forms.TextBox
        Me.pass_ftp = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Servidor"
        '
        'serv
        '
        Me.serv.Location = New System.Drawing.Point(120, 20)
        Me.serv.Name = "serv"
        Me.serv.Size = New System.Drawing.Size(150, 20)
        Me.serv.TabIndex = 1
        '
        'pass
        '
        Me.pass.Location = New System.Drawing.Point(120, 50)
        Me.pass.Name = "pass"
        Me.pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pass.Size = New System.Drawing.Size(150, 20)
        Me.pass.TabIndex = 2
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(120, 80)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(87, 17)
        Me.CheckBox2.TabIndex = 3
        Me.CheckBox2.Text = "Sistema Web"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'usu
        '
        Me.usu.Location = New System.Drawing.Point(120, 105)
        Me.usu.Name = "usu"
        Me.usu.Size = New System.Drawing.Size(150, 20)
        Me.usu.TabIndex = 4
        '
        'bd
        '
        Me.bd.Location = New System.Drawing.Point(120, 135)
        Me.bd.Name = "bd"
        Me.bd.Size = New System.Drawing.Size(150, 20)
        Me.bd.TabIndex = 5
        '
        'rut_ftp
        '
        Me.rut_ftp.Location = New System.Drawing.Point(120, 165)
        Me.rut_ftp.Name = "rut_ftp"
        Me.rut_ftp.Size = New System.Drawing.Size(150, 20)
        Me.rut_ftp.TabIndex = 6
        '
        'usu_ftp
        '
        Me.usu_ftp.Location = New System.Drawing.Point(120, 195)
        Me.usu_ftp.Name = "usu_ftp"
        Me.usu_ftp.Size = New System.Drawing.Size(150, 20)
        Me.usu_ftp.TabIndex = 7
        '
        'pass_ftp
        '
        Me.pass_ftp.Location = New System.Drawing.Point(120, 225)
        Me.pass_ftp.Name = "pass_ftp"
        Me.pass_ftp.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pass_ftp.Size = New System.Drawing.Size(150, 20)
        Me.pass_ftp.TabIndex = 8
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(170, 260)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 25)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Crear BD"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Contraseña"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Usuario"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Base de Datos"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Ruta FTP"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 198)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Usuario FTP"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 228)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Contraseña FTP"
        '
        'CrearBD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 300)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.pass_ftp)
        Me.Controls.Add(Me.usu_ftp)
        Me.Controls.Add(Me.rut_ftp)
        Me.Controls.Add(Me.bd)
        Me.Controls.Add(Me.usu)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.pass)
        Me.Controls.Add(Me.serv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CrearBD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Crear Base de Datos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents serv As System.Windows.Forms.TextBox
    Friend WithEvents pass As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents usu As System.Windows.Forms.TextBox
    Friend WithEvents bd As System.Windows.Forms.TextBox
    Friend WithEvents rut_ftp As System.Windows.Forms.TextBox
    Friend WithEvents usu_ftp As System.Windows.Forms.TextBox
    Friend WithEvents pass_ftp As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
