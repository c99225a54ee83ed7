<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents uxPictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents uxTextBoxUsuario As System.Windows.Forms.TextBox
    Friend WithEvents uxTextBoxContraseña As System.Windows.Forms.TextBox
    Friend WithEvents uxButtonAceptar As System.Windows.Forms.Button
    Friend WithEvents uxButtonCancelar As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginForm))
        Me.uxTextBoxUsuario = New System.Windows.Forms.TextBox
        Me.uxTextBoxContraseña = New System.Windows.Forms.TextBox
        Me.uxButtonAceptar = New System.Windows.Forms.Button
        Me.uxButtonCancelar = New System.Windows.Forms.Button
        Me.uxPictureBoxLogo = New System.Windows.Forms.PictureBox
        Me.uxContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.uxMenuCambiarFondo = New System.Windows.Forms.ToolStripMenuItem
        Me.uxButtonConfigurarConexion = New System.Windows.Forms.Button
        CType(Me.uxPictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'uxTextBoxUsuario
        '
        Me.uxTextBoxUsuario.Location = New System.Drawing.Point(153, 211)
        Me.uxTextBoxUsuario.Name = "uxTextBoxUsuario"
        Me.uxTextBoxUsuario.Size = New System.Drawing.Size(156, 21)
        Me.uxTextBoxUsuario.TabIndex = 0
        '
        'uxTextBoxContraseña
        '
        Me.uxTextBoxContraseña.Location = New System.Drawing.Point(153, 238)
        Me.uxTextBoxContraseña.Name = "uxTextBoxContraseña"
        Me.uxTextBoxContraseña.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.uxTextBoxContraseña.Size = New System.Drawing.Size(156, 21)
        Me.uxTextBoxContraseña.TabIndex = 1
        '
        'uxButtonAceptar
        '
        Me.uxButtonAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.uxButtonAceptar.Image = CType(resources.GetObject("uxButtonAceptar.Image"), System.Drawing.Image)
        Me.uxButtonAceptar.Location = New System.Drawing.Point(98, 276)
        Me.uxButtonAceptar.Name = "uxButtonAceptar"
        Me.uxButtonAceptar.Size = New System.Drawing.Size(79, 23)
        Me.uxButtonAceptar.TabIndex = 2
        '
        'uxButtonCancelar
        '
        Me.uxButtonCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.uxButtonCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.uxButtonCancelar.Image = CType(resources.GetObject("uxButtonCancelar.Image"), System.Drawing.Image)
        Me.uxButtonCancelar.Location = New System.Drawing.Point(207, 276)
        Me.uxButtonCancelar.Name = "uxButtonCancelar"
        Me.uxButtonCancelar.Size = New System.Drawing.Size(79, 23)
        Me.uxButtonCancelar.TabIndex = 3
        '
        'uxPictureBoxLogo
        '
        Me.uxPictureBoxLogo.ContextMenuStrip = Me.uxContextMenuStrip
        Me.uxPictureBoxLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxPictureBoxLogo.Location = New System.Drawing.Point(0, 0)
        Me.uxPictureBoxLogo.Name = "uxPictureBoxLogo"
        Me.uxPictureBoxLogo.Size = New System.Drawing.Size(368, 510)
        Me.uxPictureBoxLogo.TabIndex = 0
        Me.uxPictureBoxLogo.TabStop = False
        Me.uxPictureBoxLogo.WaitOnLoad = True
        '
        'uxContextMenuStrip
        '
        Me.uxContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxMenuCambiarFondo})
        Me.uxContextMenuStrip.Name = "uxContextMenuStrip"
        Me.uxContextMenuStrip.Size = New System.Drawing.Size(156, 26)
        '
        'uxMenuCambiarFondo
        '
        Me.uxMenuCambiarFondo.Name = "uxMenuCambiarFondo"
        Me.uxMenuCambiarFondo.Size = New System.Drawing.Size(155, 22)
        Me.uxMenuCambiarFondo.Text = "Cambiar fondo"
        '
        'uxButtonConfigurarConexion
        '
        Me.uxButtonConfigurarConexion.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.uxButtonConfigurarConexion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.uxButtonConfigurarConexion.Image = CType(resources.GetObject("uxButtonConfigurarConexion.Image"), System.Drawing.Image)
        Me.uxButtonConfigurarConexion.Location = New System.Drawing.Point(10, 400)
        Me.uxButtonConfigurarConexion.Name = "uxButtonConfigurarConexion"
        Me.uxButtonConfigurarConexion.Size = New System.Drawing.Size(83, 23)
        Me.uxButtonConfigurarConexion.TabIndex = 4
        '
        'LoginForm
        '
        Me.AcceptButton = Me.uxButtonAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.uxButtonCancelar
        Me.ClientSize = New System.Drawing.Size(368, 510)
        Me.ControlBox = False
        Me.Controls.Add(Me.uxButtonConfigurarConexion)
        Me.Controls.Add(Me.uxButtonCancelar)
        Me.Controls.Add(Me.uxButtonAceptar)
        Me.Controls.Add(Me.uxTextBoxContraseña)
        Me.Controls.Add(Me.uxTextBoxUsuario)
        Me.Controls.Add(Me.uxPictureBoxLogo)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginForm"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        CType(Me.uxPictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents uxButtonConfigurarConexion As System.Windows.Forms.Button
    Friend WithEvents uxContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents uxMenuCambiarFondo As System.Windows.Forms.ToolStripMenuItem
End Class
