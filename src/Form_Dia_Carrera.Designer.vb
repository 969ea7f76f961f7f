<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Dia_Carrera
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Dia1 = New System.Windows.Forms.RadioButton()
        Me.Dia2 = New System.Windows.Forms.RadioButton()
        Me.B_Aceptar = New System.Windows.Forms.Button()
        Me.Dia0 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NO = New System.Windows.Forms.RadioButton()
        Me.Bar_Dom = New System.Windows.Forms.ProgressBar()
        Me.Bar_Lun = New System.Windows.Forms.ProgressBar()
        Me.Bar_Ind = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Dia1
        '
        Me.Dia1.AutoSize = True
        Me.Dia1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia1.Location = New System.Drawing.Point(35, 51)
        Me.Dia1.Name = "Dia1"
        Me.Dia1.Size = New System.Drawing.Size(90, 20)
        Me.Dia1.TabIndex = 0
        Me.Dia1.Text = "DOMINGO"
        Me.Dia1.UseVisualStyleBackColor = True
        '
        'Dia2
        '
        Me.Dia2.AutoSize = True
        Me.Dia2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia2.Location = New System.Drawing.Point(35, 77)
        Me.Dia2.Name = "Dia2"
        Me.Dia2.Size = New System.Drawing.Size(71, 20)
        Me.Dia2.TabIndex = 1
        Me.Dia2.Text = "LUNES"
        Me.Dia2.UseVisualStyleBackColor = True
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(120, 173)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(83, 28)
        Me.B_Aceptar.TabIndex = 3
        Me.B_Aceptar.Text = "Aceptar"
        Me.B_Aceptar.UseVisualStyleBackColor = True
        '
        'Dia0
        '
        Me.Dia0.AutoSize = True
        Me.Dia0.Checked = True
        Me.Dia0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dia0.ForeColor = System.Drawing.Color.Green
        Me.Dia0.Location = New System.Drawing.Point(35, 103)
        Me.Dia0.Name = "Dia0"
        Me.Dia0.Size = New System.Drawing.Size(116, 20)
        Me.Dia0.TabIndex = 4
        Me.Dia0.TabStop = True
        Me.Dia0.Text = "INDIFERENTE"
        Me.Dia0.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Elige día para la carrera:"
        '
        'NO
        '
        Me.NO.AutoSize = True
        Me.NO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NO.Location = New System.Drawing.Point(35, 136)
        Me.NO.Name = "NO"
        Me.NO.Size = New System.Drawing.Size(130, 20)
        Me.NO.TabIndex = 7
        Me.NO.Text = "SIN ASISTENCIA"
        Me.NO.UseVisualStyleBackColor = True
        '
        'Bar_Dom
        '
        Me.Bar_Dom.Location = New System.Drawing.Point(172, 53)
        Me.Bar_Dom.Name = "Bar_Dom"
        Me.Bar_Dom.Size = New System.Drawing.Size(111, 17)
        Me.Bar_Dom.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.Bar_Dom.TabIndex = 10
        '
        'Bar_Lun
        '
        Me.Bar_Lun.Location = New System.Drawing.Point(172, 79)
        Me.Bar_Lun.Name = "Bar_Lun"
        Me.Bar_Lun.Size = New System.Drawing.Size(111, 17)
        Me.Bar_Lun.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.Bar_Lun.TabIndex = 11
        '
        'Bar_Ind
        '
        Me.Bar_Ind.BackColor = System.Drawing.SystemColors.Control
        Me.Bar_Ind.Location = New System.Drawing.Point(172, 105)
        Me.Bar_Ind.Name = "Bar_Ind"
        Me.Bar_Ind.Size = New System.Drawing.Size(111, 17)
        Me.Bar_Ind.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.Bar_Ind.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(191, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Votaciones"
        '
        'Form_Dia_Carrera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(301, 219)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Bar_Ind)
        Me.Controls.Add(Me.Bar_Lun)
        Me.Controls.Add(Me.Bar_Dom)
        Me.Controls.Add(Me.NO)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Dia0)
        Me.Controls.Add(Me.B_Aceptar)
        Me.Controls.Add(Me.Dia2)
        Me.Controls.Add(Me.Dia1)
        Me.Name = "Form_Dia_Carrera"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dia de Carrera Oficial"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Dia1 As System.Windows.Forms.RadioButton
    Friend WithEvents Dia2 As System.Windows.Forms.RadioButton
    Friend WithEvents B_Aceptar As System.Windows.Forms.Button
    Friend WithEvents Dia0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NO As System.Windows.Forms.RadioButton
    Friend WithEvents Bar_Dom As ProgressBar
    Friend WithEvents Bar_Lun As ProgressBar
    Friend WithEvents Bar_Ind As ProgressBar
    Friend WithEvents Label1 As Label
End Class
