<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Actualizacion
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
        Me.soft = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ver = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.fech = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.mej = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Software:"
        '
        'soft
        '
        Me.soft.AutoSize = True
        Me.soft.Location = New System.Drawing.Point(120, 15)
        Me.soft.Name = "soft"
        Me.soft.Size = New System.Drawing.Size(0, 13)
        Me.soft.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nueva Version:"
        '
        'ver
        '
        Me.ver.AutoSize = True
        Me.ver.Location = New System.Drawing.Point(120, 38)
        Me.ver.Name = "ver"
        Me.ver.Size = New System.Drawing.Size(0, 13)
        Me.ver.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Fecha:"
        '
        'fech
        '
        Me.fech.AutoSize = True
        Me.fech.Location = New System.Drawing.Point(120, 61)
        Me.fech.Name = "fech"
        Me.fech.Size = New System.Drawing.Size(0, 13)
        Me.fech.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Mejoras:"
        '
        'mej
        '
        Me.mej.Location = New System.Drawing.Point(15, 104)
        Me.mej.Multiline = True
        Me.mej.Name = "mej"
        Me.mej.ReadOnly = True
        Me.mej.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.mej.Size = New System.Drawing.Size(390, 150)
        Me.mej.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(315, 265)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Cerrar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Actualizacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.mej)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.fech)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ver)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.soft)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Actualizacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Actualizacion"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents soft As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ver As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fech As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mej As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
