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
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Servidor"
        '
        'serv
        '
        Me.serv.Location = New System.Drawing.Point(25, 40)
        Me.serv.Name = "serv"
        Me.serv.Size = New System.Drawing.Size(235, 20)
        Me.serv.TabIndex = 1
        '
        'pass
        '
        Me.pass.Location = New System.Drawing.Point(25, 70)
        Me.pass.Name = "pass"
        Me.pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pass.Size = New System.Drawing.Size(235, 20)
        Me.pass.TabIndex = 2
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(25, 100)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(87, 17)
        Me.CheckBox2.TabIndex = 3
        Me.CheckBox2.Text = "Sistema Web"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'usu
        '
        Me.usu.Location = New System.Drawing.Point(25, 125)
        Me.usu.Name = "usu"
        Me.usu.Size = New System.Drawing.Size(235, 20)
        Me.usu.TabIndex = 4
        '
        'bd
        '
        Me.bd.Location = New System.Drawing.Point(25, 155)
        Me.bd.Name = "bd"
        Me.bd.Size = New System.Drawing.Size(235, 20)
        Me.bd.TabIndex = 5
        '
        'rut_ftp
        '
        Me.rut_ftp.Location = New System.Drawing.Point(25, 185)
        Me.rut_ftp.Name = "rut_ftp"
        Me.rut_ftp.Size = New System.Drawing.Size(235, 20)
        Me.rut_ftp.TabIndex = 6
        '
        'usu_ftp
        '
        Me.usu_ftp.Location = New System.Drawing.Point(25, 215)
        Me.usu_ftp.Name = "usu_ftp"
        Me.usu_ftp.Size = New System.Drawing.Size(235, 20)
        Me.usu_ftp.TabIndex = 7
        '
        'pass_ftp
        '
        Me.pass_ftp.Location = New System.Drawing.Point(25, 245)
        Me.pass_ftp.Name = "pass_ftp"
        Me.pass_ftp.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pass_ftp.Size = New System.Drawing.Size(235, 20)
        Me.pass_ftp.TabIndex = 8
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(160, 280)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 25)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Crear BD"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CrearBD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 320)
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
End Class
