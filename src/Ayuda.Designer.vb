<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ayuda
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
        Me.tema = New System.Windows.Forms.Label
        Me.explicacion = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'tema
        '
        Me.tema.AutoSize = True
        Me.tema.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tema.Location = New System.Drawing.Point(12, 12)
        Me.tema.Name = "tema"
        Me.tema.Size = New System.Drawing.Size(0, 18)
        Me.tema.TabIndex = 0
        '
        'explicacion
        '
        Me.explicacion.Location = New System.Drawing.Point(15, 40)
        Me.explicacion.Multiline = True
        Me.explicacion.Name = "explicacion"
        Me.explicacion.ReadOnly = True
        Me.explicacion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.explicacion.Size = New System.Drawing.Size(590, 380)
        Me.explicacion.TabIndex = 1
        '
        'Ayuda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 435)
        Me.Controls.Add(Me.explicacion)
        Me.Controls.Add(Me.tema)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Ayuda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ayuda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tema As System.Windows.Forms.Label
    Friend WithEvents explicacion As System.Windows.Forms.TextBox
End Class
