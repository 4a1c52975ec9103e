<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class acercade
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
        Me.version = New System.Windows.Forms.Label
        Me.versiondb = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.nserie = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(290, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Velnenix Control de Presencia Retail"
        '
        'version
        '
        Me.version.AutoSize = True
        Me.version.Location = New System.Drawing.Point(20, 45)
        Me.version.Name = "version"
        Me.version.Size = New System.Drawing.Size(0, 13)
        Me.version.TabIndex = 1
        '
        'versiondb
        '
        Me.versiondb.AutoSize = True
        Me.versiondb.Location = New System.Drawing.Point(20, 65)
        Me.versiondb.Name = "versiondb"
        Me.versiondb.Size = New System.Drawing.Size(0, 13)
        Me.versiondb.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Nº de Serie VELTEVIK Retail:"
        '
        'nserie
        '
        Me.nserie.AutoSize = True
        Me.nserie.Location = New System.Drawing.Point(20, 115)
        Me.nserie.Name = "nserie"
        Me.nserie.Size = New System.Drawing.Size(0, 13)
        Me.nserie.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(330, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Todos los Derechos Registrados por VelneNix Biometria  ©  2010"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(300, 170)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Cerrar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'acercade
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 205)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nserie)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.versiondb)
        Me.Controls.Add(Me.version)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "acercade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acerca de"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents version As System.Windows.Forms.Label
    Friend WithEvents versiondb As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nserie As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
