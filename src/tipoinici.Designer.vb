<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tipoinici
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.t1 = New System.Windows.Forms.TextBox
        Me.t2 = New System.Windows.Forms.TextBox
        Me.t3 = New System.Windows.Forms.TextBox
        Me.t4 = New System.Windows.Forms.TextBox
        Me.t5 = New System.Windows.Forms.TextBox
        Me.t6 = New System.Windows.Forms.TextBox
        Me.t7 = New System.Windows.Forms.TextBox
        Me.t8 = New System.Windows.Forms.TextBox
        Me.t9 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(22, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tipo Nº"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(82, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Descripcion"
        '
        't1
        '
        Me.t1.Location = New System.Drawing.Point(85, 36)
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(250, 20)
        Me.t1.TabIndex = 2
        '
        't2
        '
        Me.t2.Location = New System.Drawing.Point(85, 62)
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(250, 20)
        Me.t2.TabIndex = 3
        '
        't3
        '
        Me.t3.Location = New System.Drawing.Point(85, 88)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(250, 20)
        Me.t3.TabIndex = 4
        '
        't4
        '
        Me.t4.Location = New System.Drawing.Point(85, 114)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(250, 20)
        Me.t4.TabIndex = 5
        '
        't5
        '
        Me.t5.Location = New System.Drawing.Point(85, 140)
        Me.t5.Name = "t5"
        Me.t5.Size = New System.Drawing.Size(250, 20)
        Me.t5.TabIndex = 6
        '
        't6
        '
        Me.t6.Location = New System.Drawing.Point(85, 166)
        Me.t6.Name = "t6"
        Me.t6.Size = New System.Drawing.Size(250, 20)
        Me.t6.TabIndex = 7
        '
        't7
        '
        Me.t7.Location = New System.Drawing.Point(85, 192)
        Me.t7.Name = "t7"
        Me.t7.Size = New System.Drawing.Size(250, 20)
        Me.t7.TabIndex = 8
        '
        't8
        '
        Me.t8.Location = New System.Drawing.Point(85, 218)
        Me.t8.Name = "t8"
        Me.t8.Size = New System.Drawing.Size(250, 20)
        Me.t8.TabIndex = 9
        '
        't9
        '
        Me.t9.Location = New System.Drawing.Point(85, 244)
        Me.t9.Name = "t9"
        Me.t9.Size = New System.Drawing.Size(250, 20)
        Me.t9.TabIndex = 10
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gainsboro
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(170, 275)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 25)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Guardar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gainsboro
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(255, 275)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 25)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'tipoinici
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(360, 315)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.t9)
        Me.Controls.Add(Me.t8)
        Me.Controls.Add(Me.t7)
        Me.Controls.Add(Me.t6)
        Me.Controls.Add(Me.t5)
        Me.Controls.Add(Me.t4)
        Me.Controls.Add(Me.t3)
        Me.Controls.Add(Me.t2)
        Me.Controls.Add(Me.t1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "tipoinici"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Tipos de Incidencia"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents t1 As System.Windows.Forms.TextBox
    Friend WithEvents t2 As System.Windows.Forms.TextBox
    Friend WithEvents t3 As System.Windows.Forms.TextBox
    Friend WithEvents t4 As System.Windows.Forms.TextBox
    Friend WithEvents t5 As System.Windows.Forms.TextBox
    Friend WithEvents t6 As System.Windows.Forms.TextBox
    Friend WithEvents t7 As System.Windows.Forms.TextBox
    Friend WithEvents t8 As System.Windows.Forms.TextBox
    Friend WithEvents t9 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
