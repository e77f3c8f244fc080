<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormSeleccionarRonda
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.NumericUpDownRonda = New System.Windows.Forms.NumericUpDown()
        Me.ButtonAceptar = New System.Windows.Forms.Button()
        CType(Me.NumericUpDownRonda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NumericUpDownRonda
        '
        Me.NumericUpDownRonda.Font = New System.Drawing.Font("Microsoft Sans Serif", 40.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownRonda.Location = New System.Drawing.Point(109, 85)
        Me.NumericUpDownRonda.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDownRonda.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownRonda.Name = "NumericUpDownRonda"
        Me.NumericUpDownRonda.Size = New System.Drawing.Size(197, 68)
        Me.NumericUpDownRonda.TabIndex = 0
        Me.NumericUpDownRonda.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ButtonAceptar
        '
        Me.ButtonAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAceptar.Image = Global.WindowsAppAlgoritmoTipoHanoiDerby.My.Resources.Resources.OK32
        Me.ButtonAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAceptar.Location = New System.Drawing.Point(251, 193)
        Me.ButtonAceptar.Name = "ButtonAceptar"
        Me.ButtonAceptar.Size = New System.Drawing.Size(123, 58)
        Me.ButtonAceptar.TabIndex = 1
        Me.ButtonAceptar.Text = "Aceptar"
        Me.ButtonAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAceptar.UseVisualStyleBackColor = True
        '
        'FormSeleccionarRonda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(418, 283)
        Me.Controls.Add(Me.ButtonAceptar)
        Me.Controls.Add(Me.NumericUpDownRonda)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSeleccionarRonda"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleccionar Ronda"
        CType(Me.NumericUpDownRonda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonAceptar As Button
    Public WithEvents NumericUpDownRonda As NumericUpDown
End Class
