<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CambiarContrasenaForm
    Inherits Recursos.Comun.ControlUX.IntecoForm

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
        Me.uxTextBoxContrasena = New System.Windows.Forms.TextBox()
        Me.uxButtonAceptar = New System.Windows.Forms.Button()
        Me.uxButtonCancelar = New System.Windows.Forms.Button()
        Me.uxTextBoxConfirmar = New System.Windows.Forms.TextBox()
        Me.uxLabelContraseña = New System.Windows.Forms.Label()
        Me.uxLabelConfirmar = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'uxTextBoxContrasena
        '
        Me.uxTextBoxContrasena.Location = New System.Drawing.Point(33, 25)
        Me.uxTextBoxContrasena.Name = "uxTextBoxContrasena"
        Me.uxTextBoxContrasena.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.uxTextBoxContrasena.Size = New System.Drawing.Size(228, 21)
        Me.uxTextBoxContrasena.TabIndex = 1
        '
        'uxButtonAceptar
        '
        Me.uxButtonAceptar.Location = New System.Drawing.Point(33, 102)
        Me.uxButtonAceptar.Name = "uxButtonAceptar"
        Me.uxButtonAceptar.Size = New System.Drawing.Size(75, 23)
        Me.uxButtonAceptar.TabIndex = 4
        Me.uxButtonAceptar.Text = "Aceptar"
        Me.uxButtonAceptar.UseVisualStyleBackColor = True
        '
        'uxButtonCancelar
        '
        Me.uxButtonCancelar.Location = New System.Drawing.Point(186, 102)
        Me.uxButtonCancelar.Name = "uxButtonCancelar"
        Me.uxButtonCancelar.Size = New System.Drawing.Size(75, 23)
        Me.uxButtonCancelar.TabIndex = 5
        Me.uxButtonCancelar.Text = "Cancelar"
        Me.uxButtonCancelar.UseVisualStyleBackColor = True
        '
        'uxTextBoxConfirmar
        '
        Me.uxTextBoxConfirmar.Location = New System.Drawing.Point(33, 64)
        Me.uxTextBoxConfirmar.Name = "uxTextBoxConfirmar"
        Me.uxTextBoxConfirmar.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.uxTextBoxConfirmar.Size = New System.Drawing.Size(228, 21)
        Me.uxTextBoxConfirmar.TabIndex = 3
        '
        'uxLabelContraseña
        '
        Me.uxLabelContraseña.AutoSize = True
        Me.uxLabelContraseña.Location = New System.Drawing.Point(33, 9)
        Me.uxLabelContraseña.Name = "uxLabelContraseña"
        Me.uxLabelContraseña.Size = New System.Drawing.Size(149, 13)
        Me.uxLabelContraseña.TabIndex = 0
        Me.uxLabelContraseña.Text = "Introduza o novo contrasinal:"
        '
        'uxLabelConfirmar
        '
        Me.uxLabelConfirmar.AutoSize = True
        Me.uxLabelConfirmar.Location = New System.Drawing.Point(33, 48)
        Me.uxLabelConfirmar.Name = "uxLabelConfirmar"
        Me.uxLabelConfirmar.Size = New System.Drawing.Size(60, 13)
        Me.uxLabelConfirmar.TabIndex = 2
        Me.uxLabelConfirmar.Text = "Confírmea:"
        '
        'CambiarContrasenaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 136)
        Me.Controls.Add(Me.uxLabelConfirmar)
        Me.Controls.Add(Me.uxLabelContraseña)
        Me.Controls.Add(Me.uxTextBoxConfirmar)
        Me.Controls.Add(Me.uxButtonCancelar)
        Me.Controls.Add(Me.uxButtonAceptar)
        Me.Controls.Add(Me.uxTextBoxContrasena)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "CambiarContrasenaForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambiar contrasinal"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents uxTextBoxContrasena As System.Windows.Forms.TextBox
    Friend WithEvents uxButtonAceptar As System.Windows.Forms.Button
    Friend WithEvents uxButtonCancelar As System.Windows.Forms.Button
    Friend WithEvents uxTextBoxConfirmar As System.Windows.Forms.TextBox
    Friend WithEvents uxLabelContraseña As System.Windows.Forms.Label
    Friend WithEvents uxLabelConfirmar As System.Windows.Forms.Label
End Class
