Namespace Conexion

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ConexionForm
        Inherits System.Windows.Forms.Form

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

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.uxLabelConexiones = New System.Windows.Forms.Label()
            Me.uxDataGridViewConexiones = New System.Windows.Forms.DataGridView()
            Me.uxLabelConexionActual = New System.Windows.Forms.Label()
            Me.uxComboBoxConexionActual = New System.Windows.Forms.ComboBox()
            Me.uxButtonEngadir = New System.Windows.Forms.Button()
            Me.uxButtonAceptar = New System.Windows.Forms.Button()
            Me.uxButtonCancelar = New System.Windows.Forms.Button()
            CType(Me.uxDataGridViewConexiones, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'uxLabelConexiones
            '
            Me.uxLabelConexiones.AutoSize = True
            Me.uxLabelConexiones.Location = New System.Drawing.Point(12, 9)
            Me.uxLabelConexiones.Name = "uxLabelConexiones"
            Me.uxLabelConexiones.Text = "Conexións gardadas (nome e servidor):"
            '
            'uxDataGridViewConexiones
            '
            Me.uxDataGridViewConexiones.Location = New System.Drawing.Point(12, 28)
            Me.uxDataGridViewConexiones.Name = "uxDataGridViewConexiones"
            Me.uxDataGridViewConexiones.RowHeadersWidth = 24
            Me.uxDataGridViewConexiones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
            Me.uxDataGridViewConexiones.Size = New System.Drawing.Size(436, 150)
            Me.uxDataGridViewConexiones.TabIndex = 0
            '
            'uxLabelConexionActual
            '
            Me.uxLabelConexionActual.AutoSize = True
            Me.uxLabelConexionActual.Location = New System.Drawing.Point(12, 192)
            Me.uxLabelConexionActual.Name = "uxLabelConexionActual"
            Me.uxLabelConexionActual.Text = "Conexión actual:"
            '
            'uxComboBoxConexionActual
            '
            Me.uxComboBoxConexionActual.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.uxComboBoxConexionActual.Location = New System.Drawing.Point(120, 189)
            Me.uxComboBoxConexionActual.Name = "uxComboBoxConexionActual"
            Me.uxComboBoxConexionActual.Size = New System.Drawing.Size(328, 21)
            Me.uxComboBoxConexionActual.TabIndex = 1
            '
            'uxButtonEngadir
            '
            Me.uxButtonEngadir.Location = New System.Drawing.Point(12, 228)
            Me.uxButtonEngadir.Name = "uxButtonEngadir"
            Me.uxButtonEngadir.Size = New System.Drawing.Size(75, 23)
            Me.uxButtonEngadir.TabIndex = 2
            Me.uxButtonEngadir.Text = "Engadir"
            '
            'uxButtonAceptar
            '
            Me.uxButtonAceptar.Location = New System.Drawing.Point(292, 228)
            Me.uxButtonAceptar.Name = "uxButtonAceptar"
            Me.uxButtonAceptar.Size = New System.Drawing.Size(75, 23)
            Me.uxButtonAceptar.TabIndex = 3
            Me.uxButtonAceptar.Text = "Aceptar"
            '
            'uxButtonCancelar
            '
            Me.uxButtonCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.uxButtonCancelar.Location = New System.Drawing.Point(373, 228)
            Me.uxButtonCancelar.Name = "uxButtonCancelar"
            Me.uxButtonCancelar.Size = New System.Drawing.Size(75, 23)
            Me.uxButtonCancelar.TabIndex = 4
            Me.uxButtonCancelar.Text = "Cancelar"
            '
            'ConexionForm
            '
            Me.CancelButton = Me.uxButtonCancelar
            Me.ClientSize = New System.Drawing.Size(460, 263)
            Me.Controls.Add(Me.uxLabelConexiones)
            Me.Controls.Add(Me.uxDataGridViewConexiones)
            Me.Controls.Add(Me.uxLabelConexionActual)
            Me.Controls.Add(Me.uxComboBoxConexionActual)
            Me.Controls.Add(Me.uxButtonEngadir)
            Me.Controls.Add(Me.uxButtonAceptar)
            Me.Controls.Add(Me.uxButtonCancelar)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "ConexionForm"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Configurar conexión"
            CType(Me.uxDataGridViewConexiones, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        Friend WithEvents uxLabelConexiones As System.Windows.Forms.Label
        Friend WithEvents uxDataGridViewConexiones As System.Windows.Forms.DataGridView
        Friend WithEvents uxLabelConexionActual As System.Windows.Forms.Label
        Friend WithEvents uxComboBoxConexionActual As System.Windows.Forms.ComboBox
        Friend WithEvents uxButtonEngadir As System.Windows.Forms.Button
        Friend WithEvents uxButtonAceptar As System.Windows.Forms.Button
        Friend WithEvents uxButtonCancelar As System.Windows.Forms.Button
    End Class

End Namespace
