<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AvisoActualizacionRemotoForm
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
        Me.components = New System.ComponentModel.Container()
        Me.uxButtonAceptar = New System.Windows.Forms.Button()
        Me.uxGroupBox = New System.Windows.Forms.GroupBox()
        Me.uxLabelContador = New System.Windows.Forms.Label()
        Me.uxLabelTiempo = New System.Windows.Forms.Label()
        Me.uxPictureBox = New System.Windows.Forms.PictureBox()
        Me.uxLabelTexto = New System.Windows.Forms.Label()
        Me.uxErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.uxToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.uxGroupBox.SuspendLayout()
        CType(Me.uxPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'uxButtonAceptar
        '
        Me.uxButtonAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonAceptar.Location = New System.Drawing.Point(89, 246)
        Me.uxButtonAceptar.Name = "uxButtonAceptar"
        Me.uxButtonAceptar.Size = New System.Drawing.Size(120, 40)
        Me.uxButtonAceptar.TabIndex = 1
        Me.uxButtonAceptar.Tag = ""
        Me.uxButtonAceptar.Text = "Aceptar"
        Me.uxButtonAceptar.UseVisualStyleBackColor = True
        '
        'uxGroupBox
        '
        Me.uxGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBox.Controls.Add(Me.uxLabelContador)
        Me.uxGroupBox.Controls.Add(Me.uxLabelTiempo)
        Me.uxGroupBox.Controls.Add(Me.uxPictureBox)
        Me.uxGroupBox.Controls.Add(Me.uxLabelTexto)
        Me.uxGroupBox.Location = New System.Drawing.Point(15, 6)
        Me.uxGroupBox.Name = "uxGroupBox"
        Me.uxGroupBox.Size = New System.Drawing.Size(268, 234)
        Me.uxGroupBox.TabIndex = 0
        Me.uxGroupBox.TabStop = False
        '
        'uxLabelContador
        '
        Me.uxLabelContador.AutoSize = True
        Me.uxLabelContador.Location = New System.Drawing.Point(162, 194)
        Me.uxLabelContador.Name = "uxLabelContador"
        Me.uxLabelContador.Size = New System.Drawing.Size(43, 13)
        Me.uxLabelContador.TabIndex = 2
        Me.uxLabelContador.Text = "30 seg."
        '
        'uxLabelTiempo
        '
        Me.uxLabelTiempo.AutoSize = True
        Me.uxLabelTiempo.Location = New System.Drawing.Point(63, 194)
        Me.uxLabelTiempo.Name = "uxLabelTiempo"
        Me.uxLabelTiempo.Size = New System.Drawing.Size(89, 13)
        Me.uxLabelTiempo.TabIndex = 1
        Me.uxLabelTiempo.Text = "Tiempo restante:"
        '
        'uxPictureBox
        '
        Me.uxPictureBox.Location = New System.Drawing.Point(118, 19)
        Me.uxPictureBox.Name = "uxPictureBox"
        Me.uxPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.uxPictureBox.TabIndex = 1
        Me.uxPictureBox.TabStop = False
        '
        'uxLabelTexto
        '
        Me.uxLabelTexto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelTexto.Location = New System.Drawing.Point(6, 62)
        Me.uxLabelTexto.Name = "uxLabelTexto"
        Me.uxLabelTexto.Size = New System.Drawing.Size(257, 127)
        Me.uxLabelTexto.TabIndex = 0
        Me.uxLabelTexto.Text = "Se requiere que cierre la aplicación para poder actualizarla en el servidor remot" & _
            "o. Se cerrará automáticamente pasados unos instantes. Guarde su trabajo. Si desea" & _
            " cerrar ahora presione Aceptar."
        '
        'uxErrorProvider
        '
        Me.uxErrorProvider.BlinkRate = 200
        Me.uxErrorProvider.ContainerControl = Me
        '
        'AvisoActualizacionRemotoForm
        '
        Me.AcceptButton = Me.uxButtonAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 298)
        Me.ControlBox = False
        Me.Controls.Add(Me.uxGroupBox)
        Me.Controls.Add(Me.uxButtonAceptar)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "AvisoActualizacionRemotoForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Atención"
        Me.TopMost = True
        Me.uxGroupBox.ResumeLayout(False)
        Me.uxGroupBox.PerformLayout()
        CType(Me.uxPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uxButtonAceptar As System.Windows.Forms.Button
    Friend WithEvents uxGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents uxLabelTexto As System.Windows.Forms.Label
    Friend WithEvents uxErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents uxToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents uxPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents uxLabelContador As System.Windows.Forms.Label
    Friend WithEvents uxLabelTiempo As System.Windows.Forms.Label
End Class
