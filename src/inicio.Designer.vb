<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class inicio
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
        Me.components = New System.ComponentModel.Container
        Me.version = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.REGISTRADOA = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.nmaquina = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.nserie = New System.Windows.Forms.Label
        Me.en_dk = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'version
        '
        Me.version.AutoSize = True
        Me.version.BackColor = System.Drawing.Color.Transparent
        Me.version.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.version.ForeColor = System.Drawing.Color.White
        Me.version.Location = New System.Drawing.Point(20, 15)
        Me.version.Name = "version"
        Me.version.Size = New System.Drawing.Size(0, 18)
        Me.version.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(20, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Registrado a"
        '
        'REGISTRADOA
        '
        Me.REGISTRADOA.AutoSize = True
        Me.REGISTRADOA.BackColor = System.Drawing.Color.Transparent
        Me.REGISTRADOA.ForeColor = System.Drawing.Color.White
        Me.REGISTRADOA.Location = New System.Drawing.Point(130, 55)
        Me.REGISTRADOA.Name = "REGISTRADOA"
        Me.REGISTRADOA.Size = New System.Drawing.Size(0, 13)
        Me.REGISTRADOA.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(20, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Nº de Maquina"
        '
        'nmaquina
        '
        Me.nmaquina.AutoSize = True
        Me.nmaquina.BackColor = System.Drawing.Color.Transparent
        Me.nmaquina.ForeColor = System.Drawing.Color.White
        Me.nmaquina.Location = New System.Drawing.Point(130, 80)
        Me.nmaquina.Name = "nmaquina"
        Me.nmaquina.Size = New System.Drawing.Size(0, 13)
        Me.nmaquina.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(20, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Nº de Serie"
        '
        'nserie
        '
        Me.nserie.AutoSize = True
        Me.nserie.BackColor = System.Drawing.Color.Transparent
        Me.nserie.ForeColor = System.Drawing.Color.White
        Me.nserie.Location = New System.Drawing.Point(130, 105)
        Me.nserie.Name = "nserie"
        Me.nserie.Size = New System.Drawing.Size(0, 13)
        Me.nserie.TabIndex = 6
        '
        'en_dk
        '
        Me.en_dk.AutoSize = True
        Me.en_dk.BackColor = System.Drawing.Color.Transparent
        Me.en_dk.ForeColor = System.Drawing.Color.White
        Me.en_dk.Location = New System.Drawing.Point(20, 130)
        Me.en_dk.Name = "en_dk"
        Me.en_dk.Size = New System.Drawing.Size(55, 13)
        Me.en_dk.TabIndex = 7
        Me.en_dk.Text = "DactilKey"
        Me.en_dk.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(20, 165)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(330, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Todos los Derechos Registrados por VelneNix Biometria  ©  2010"
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'inicio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(420, 190)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.en_dk)
        Me.Controls.Add(Me.nserie)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nmaquina)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.REGISTRADOA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.version)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "inicio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "inicio"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents version As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents REGISTRADOA As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nmaquina As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nserie As System.Windows.Forms.Label
    Friend WithEvents en_dk As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
