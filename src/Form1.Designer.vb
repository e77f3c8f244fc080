<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBoxRonda1 = New System.Windows.Forms.TextBox()
        Me.TextBoxRonda2 = New System.Windows.Forms.TextBox()
        Me.TextBoxRonda3 = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ButtonReubicarR2 = New System.Windows.Forms.Button()
        Me.NumericUpDownTolerancia = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonReubicarR1 = New System.Windows.Forms.Button()
        Me.ButtonReubicarR3 = New System.Windows.Forms.Button()
        Me.ButtonFijar1 = New System.Windows.Forms.Button()
        Me.ButtonFijar2 = New System.Windows.Forms.Button()
        Me.ButtonFijar3 = New System.Windows.Forms.Button()
        Me.ButtonFijar4 = New System.Windows.Forms.Button()
        Me.ButtonReubicarR4 = New System.Windows.Forms.Button()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.TextBoxRonda4 = New System.Windows.Forms.TextBox()
        Me.ButtonReubicacionAutomatica = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ListBoxLibre = New System.Windows.Forms.ListBox()
        Me.TextBoxLibre = New System.Windows.Forms.TextBox()
        Me.ButtonCotejarLibre = New System.Windows.Forms.Button()
        CType(Me.NumericUpDownTolerancia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(18, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(198, 67)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Cotejar Rondas"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBoxRonda1
        '
        Me.TextBoxRonda1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRonda1.Location = New System.Drawing.Point(18, 92)
        Me.TextBoxRonda1.Multiline = True
        Me.TextBoxRonda1.Name = "TextBoxRonda1"
        Me.TextBoxRonda1.Size = New System.Drawing.Size(198, 422)
        Me.TextBoxRonda1.TabIndex = 1
        '
        'TextBoxRonda2
        '
        Me.TextBoxRonda2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRonda2.Location = New System.Drawing.Point(235, 92)
        Me.TextBoxRonda2.Multiline = True
        Me.TextBoxRonda2.Name = "TextBoxRonda2"
        Me.TextBoxRonda2.Size = New System.Drawing.Size(205, 422)
        Me.TextBoxRonda2.TabIndex = 2
        '
        'TextBoxRonda3
        '
        Me.TextBoxRonda3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRonda3.Location = New System.Drawing.Point(457, 92)
        Me.TextBoxRonda3.Multiline = True
        Me.TextBoxRonda3.Name = "TextBoxRonda3"
        Me.TextBoxRonda3.Size = New System.Drawing.Size(209, 422)
        Me.TextBoxRonda3.TabIndex = 3
        '
        'ListBox1
        '
        Me.ListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(18, 530)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(198, 95)
        Me.ListBox1.TabIndex = 7
        '
        'ListBox2
        '
        Me.ListBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(235, 530)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(205, 95)
        Me.ListBox2.TabIndex = 8
        '
        'ListBox3
        '
        Me.ListBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.Location = New System.Drawing.Point(457, 530)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(209, 95)
        Me.ListBox3.TabIndex = 9
        '
        'ButtonReubicarR2
        '
        Me.ButtonReubicarR2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonReubicarR2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonReubicarR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonReubicarR2.Location = New System.Drawing.Point(235, 631)
        Me.ButtonReubicarR2.Name = "ButtonReubicarR2"
        Me.ButtonReubicarR2.Size = New System.Drawing.Size(138, 34)
        Me.ButtonReubicarR2.TabIndex = 10
        Me.ButtonReubicarR2.Text = "Reubicar Gallo R2"
        Me.ButtonReubicarR2.UseVisualStyleBackColor = True
        '
        'NumericUpDownTolerancia
        '
        Me.NumericUpDownTolerancia.DecimalPlaces = 3
        Me.NumericUpDownTolerancia.Increment = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.NumericUpDownTolerancia.Location = New System.Drawing.Point(509, 31)
        Me.NumericUpDownTolerancia.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDownTolerancia.Minimum = New Decimal(New Integer() {20, 0, 0, 196608})
        Me.NumericUpDownTolerancia.Name = "NumericUpDownTolerancia"
        Me.NumericUpDownTolerancia.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDownTolerancia.TabIndex = 11
        Me.NumericUpDownTolerancia.Value = New Decimal(New Integer() {80, 0, 0, 196608})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(559, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Tolerancia"
        '
        'ButtonReubicarR1
        '
        Me.ButtonReubicarR1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonReubicarR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonReubicarR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonReubicarR1.Location = New System.Drawing.Point(18, 631)
        Me.ButtonReubicarR1.Name = "ButtonReubicarR1"
        Me.ButtonReubicarR1.Size = New System.Drawing.Size(141, 34)
        Me.ButtonReubicarR1.TabIndex = 13
        Me.ButtonReubicarR1.Text = "Reubicar Gallo R1"
        Me.ButtonReubicarR1.UseVisualStyleBackColor = True
        '
        'ButtonReubicarR3
        '
        Me.ButtonReubicarR3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonReubicarR3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonReubicarR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonReubicarR3.Location = New System.Drawing.Point(457, 631)
        Me.ButtonReubicarR3.Name = "ButtonReubicarR3"
        Me.ButtonReubicarR3.Size = New System.Drawing.Size(155, 34)
        Me.ButtonReubicarR3.TabIndex = 14
        Me.ButtonReubicarR3.Text = "Reubicar Gallo R3"
        Me.ButtonReubicarR3.UseVisualStyleBackColor = True
        '
        'ButtonFijar1
        '
        Me.ButtonFijar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFijar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonFijar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFijar1.Location = New System.Drawing.Point(165, 631)
        Me.ButtonFijar1.Name = "ButtonFijar1"
        Me.ButtonFijar1.Size = New System.Drawing.Size(51, 34)
        Me.ButtonFijar1.TabIndex = 15
        Me.ButtonFijar1.Text = "Fijar1"
        Me.ButtonFijar1.UseVisualStyleBackColor = True
        '
        'ButtonFijar2
        '
        Me.ButtonFijar2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFijar2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonFijar2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFijar2.Location = New System.Drawing.Point(389, 631)
        Me.ButtonFijar2.Name = "ButtonFijar2"
        Me.ButtonFijar2.Size = New System.Drawing.Size(51, 34)
        Me.ButtonFijar2.TabIndex = 16
        Me.ButtonFijar2.Text = "Fijar2"
        Me.ButtonFijar2.UseVisualStyleBackColor = True
        '
        'ButtonFijar3
        '
        Me.ButtonFijar3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFijar3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonFijar3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFijar3.Location = New System.Drawing.Point(618, 631)
        Me.ButtonFijar3.Name = "ButtonFijar3"
        Me.ButtonFijar3.Size = New System.Drawing.Size(51, 34)
        Me.ButtonFijar3.TabIndex = 17
        Me.ButtonFijar3.Text = "Fijar3"
        Me.ButtonFijar3.UseVisualStyleBackColor = True
        '
        'ButtonFijar4
        '
        Me.ButtonFijar4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFijar4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonFijar4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonFijar4.Location = New System.Drawing.Point(852, 631)
        Me.ButtonFijar4.Name = "ButtonFijar4"
        Me.ButtonFijar4.Size = New System.Drawing.Size(51, 34)
        Me.ButtonFijar4.TabIndex = 21
        Me.ButtonFijar4.Text = "Fijar4"
        Me.ButtonFijar4.UseVisualStyleBackColor = True
        '
        'ButtonReubicarR4
        '
        Me.ButtonReubicarR4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonReubicarR4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonReubicarR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonReubicarR4.Location = New System.Drawing.Point(691, 631)
        Me.ButtonReubicarR4.Name = "ButtonReubicarR4"
        Me.ButtonReubicarR4.Size = New System.Drawing.Size(155, 34)
        Me.ButtonReubicarR4.TabIndex = 20
        Me.ButtonReubicarR4.Text = "Reubicar Gallo R4"
        Me.ButtonReubicarR4.UseVisualStyleBackColor = True
        '
        'ListBox4
        '
        Me.ListBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.Location = New System.Drawing.Point(691, 530)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(209, 95)
        Me.ListBox4.TabIndex = 19
        '
        'TextBoxRonda4
        '
        Me.TextBoxRonda4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRonda4.Location = New System.Drawing.Point(691, 92)
        Me.TextBoxRonda4.Multiline = True
        Me.TextBoxRonda4.Name = "TextBoxRonda4"
        Me.TextBoxRonda4.Size = New System.Drawing.Size(209, 422)
        Me.TextBoxRonda4.TabIndex = 18
        '
        'ButtonReubicacionAutomatica
        '
        Me.ButtonReubicacionAutomatica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonReubicacionAutomatica.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonReubicacionAutomatica.Location = New System.Drawing.Point(691, 19)
        Me.ButtonReubicacionAutomatica.Name = "ButtonReubicacionAutomatica"
        Me.ButtonReubicacionAutomatica.Size = New System.Drawing.Size(212, 67)
        Me.ButtonReubicacionAutomatica.TabIndex = 22
        Me.ButtonReubicacionAutomatica.Text = "Reubicación Automatica"
        Me.ButtonReubicacionAutomatica.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(1169, 631)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(61, 34)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "Fijar Libre"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(1018, 631)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(145, 34)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "Reubicar Gallo Libre"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ListBoxLibre
        '
        Me.ListBoxLibre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxLibre.FormattingEnabled = True
        Me.ListBoxLibre.Location = New System.Drawing.Point(1018, 530)
        Me.ListBoxLibre.Name = "ListBoxLibre"
        Me.ListBoxLibre.Size = New System.Drawing.Size(209, 95)
        Me.ListBoxLibre.TabIndex = 24
        '
        'TextBoxLibre
        '
        Me.TextBoxLibre.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxLibre.Location = New System.Drawing.Point(1018, 92)
        Me.TextBoxLibre.Multiline = True
        Me.TextBoxLibre.Name = "TextBoxLibre"
        Me.TextBoxLibre.Size = New System.Drawing.Size(209, 422)
        Me.TextBoxLibre.TabIndex = 23
        '
        'ButtonCotejarLibre
        '
        Me.ButtonCotejarLibre.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonCotejarLibre.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCotejarLibre.Location = New System.Drawing.Point(1018, 19)
        Me.ButtonCotejarLibre.Name = "ButtonCotejarLibre"
        Me.ButtonCotejarLibre.Size = New System.Drawing.Size(209, 67)
        Me.ButtonCotejarLibre.TabIndex = 27
        Me.ButtonCotejarLibre.Text = "Cotejar"
        Me.ButtonCotejarLibre.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1249, 696)
        Me.Controls.Add(Me.ButtonCotejarLibre)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ListBoxLibre)
        Me.Controls.Add(Me.TextBoxLibre)
        Me.Controls.Add(Me.ButtonReubicacionAutomatica)
        Me.Controls.Add(Me.ButtonFijar4)
        Me.Controls.Add(Me.ButtonReubicarR4)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.TextBoxRonda4)
        Me.Controls.Add(Me.ButtonFijar3)
        Me.Controls.Add(Me.ButtonFijar2)
        Me.Controls.Add(Me.ButtonFijar1)
        Me.Controls.Add(Me.ButtonReubicarR3)
        Me.Controls.Add(Me.ButtonReubicarR1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumericUpDownTolerancia)
        Me.Controls.Add(Me.ButtonReubicarR2)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.TextBoxRonda3)
        Me.Controls.Add(Me.TextBoxRonda2)
        Me.Controls.Add(Me.TextBoxRonda1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.NumericUpDownTolerancia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents TextBoxRonda1 As TextBox
    Friend WithEvents TextBoxRonda2 As TextBox
    Friend WithEvents TextBoxRonda3 As TextBox
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents ButtonReubicarR2 As Button
    Friend WithEvents NumericUpDownTolerancia As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents ButtonReubicarR1 As Button
    Friend WithEvents ButtonReubicarR3 As Button
    Friend WithEvents ButtonFijar1 As Button
    Friend WithEvents ButtonFijar2 As Button
    Friend WithEvents ButtonFijar3 As Button
    Friend WithEvents ButtonFijar4 As Button
    Friend WithEvents ButtonReubicarR4 As Button
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents TextBoxRonda4 As TextBox
    Friend WithEvents ButtonReubicacionAutomatica As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents ListBoxLibre As ListBox
    Friend WithEvents TextBoxLibre As TextBox
    Friend WithEvents ButtonCotejarLibre As Button
End Class
