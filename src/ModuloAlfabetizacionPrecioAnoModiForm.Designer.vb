<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModuloAlfabetizacionPrecioAnoModiForm
    Inherits Recursos.Comun.ControlUX.GalvaraFormModi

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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.uxbtnGuardar = New System.Windows.Forms.Button()
        Me.uxbtnSalir = New System.Windows.Forms.Button()
        Me.uxGroupBox = New System.Windows.Forms.GroupBox()
        Me.uxlblPrecio = New System.Windows.Forms.Label()
        Me.uxlblAno = New System.Windows.Forms.Label()
        Me.uxbtnEliminarAsignacionPrecio = New System.Windows.Forms.Button()
        Me.uxbtnAñadirAsignacionPrecio = New System.Windows.Forms.Button()
        Me.uxbtnModificarAsignacionPrecio = New System.Windows.Forms.Button()
        Me.uxtxtPrecio = New Recursos.TextBoxI()
        Me.uxcmbAno = New Recursos.ComboBoxI()
        Me.uxgrd = New System.Windows.Forms.DataGridView()
        Me.uxMenuGrid = New Recursos.MenuGrid(Me.components)
        Me.uxErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.uxColumnIdModuloTransversalPrecioAno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnIdModuloAlfabetizacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnIdAno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnAno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxGroupBox.SuspendLayout()
        CType(Me.uxgrd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'uxbtnGuardar
        '
        Me.uxbtnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxbtnGuardar.Location = New System.Drawing.Point(164, 381)
        Me.uxbtnGuardar.Name = "uxbtnGuardar"
        Me.uxbtnGuardar.Size = New System.Drawing.Size(60, 55)
        Me.uxbtnGuardar.TabIndex = 1
        Me.uxbtnGuardar.Tag = "Guardar"
        Me.uxbtnGuardar.Text = "Gardar"
        Me.uxbtnGuardar.UseVisualStyleBackColor = True
        '
        'uxbtnSalir
        '
        Me.uxbtnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxbtnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.uxbtnSalir.Location = New System.Drawing.Point(230, 381)
        Me.uxbtnSalir.Name = "uxbtnSalir"
        Me.uxbtnSalir.Size = New System.Drawing.Size(60, 55)
        Me.uxbtnSalir.TabIndex = 2
        Me.uxbtnSalir.Tag = "Salir"
        Me.uxbtnSalir.Text = "Saír"
        Me.uxbtnSalir.UseVisualStyleBackColor = True
        '
        'uxGroupBox
        '
        Me.uxGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBox.Controls.Add(Me.uxlblPrecio)
        Me.uxGroupBox.Controls.Add(Me.uxlblAno)
        Me.uxGroupBox.Controls.Add(Me.uxbtnEliminarAsignacionPrecio)
        Me.uxGroupBox.Controls.Add(Me.uxbtnAñadirAsignacionPrecio)
        Me.uxGroupBox.Controls.Add(Me.uxbtnModificarAsignacionPrecio)
        Me.uxGroupBox.Controls.Add(Me.uxtxtPrecio)
        Me.uxGroupBox.Controls.Add(Me.uxcmbAno)
        Me.uxGroupBox.Controls.Add(Me.uxgrd)
        Me.uxGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.uxGroupBox.Name = "uxGroupBox"
        Me.uxGroupBox.Size = New System.Drawing.Size(277, 358)
        Me.uxGroupBox.TabIndex = 0
        Me.uxGroupBox.TabStop = False
        Me.uxGroupBox.Tag = "Dinero16"
        Me.uxGroupBox.Text = "Prezo  por ano"
        '
        'uxlblPrecio
        '
        Me.uxlblPrecio.AutoSize = True
        Me.uxlblPrecio.Location = New System.Drawing.Point(19, 50)
        Me.uxlblPrecio.Name = "uxlblPrecio"
        Me.uxlblPrecio.Size = New System.Drawing.Size(34, 13)
        Me.uxlblPrecio.TabIndex = 13
        Me.uxlblPrecio.Text = "Prezo"
        '
        'uxlblAno
        '
        Me.uxlblAno.AutoSize = True
        Me.uxlblAno.Location = New System.Drawing.Point(19, 23)
        Me.uxlblAno.Name = "uxlblAno"
        Me.uxlblAno.Size = New System.Drawing.Size(26, 13)
        Me.uxlblAno.TabIndex = 12
        Me.uxlblAno.Text = "Ano"
        '
        'uxbtnEliminarAsignacionPrecio
        '
        Me.uxbtnEliminarAsignacionPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxbtnEliminarAsignacionPrecio.Location = New System.Drawing.Point(234, 75)
        Me.uxbtnEliminarAsignacionPrecio.Name = "uxbtnEliminarAsignacionPrecio"
        Me.uxbtnEliminarAsignacionPrecio.Size = New System.Drawing.Size(32, 28)
        Me.uxbtnEliminarAsignacionPrecio.TabIndex = 11
        Me.uxbtnEliminarAsignacionPrecio.Tag = "CheckNo16"
        Me.uxbtnEliminarAsignacionPrecio.UseVisualStyleBackColor = True
        '
        'uxbtnAñadirAsignacionPrecio
        '
        Me.uxbtnAñadirAsignacionPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxbtnAñadirAsignacionPrecio.Location = New System.Drawing.Point(162, 75)
        Me.uxbtnAñadirAsignacionPrecio.Name = "uxbtnAñadirAsignacionPrecio"
        Me.uxbtnAñadirAsignacionPrecio.Size = New System.Drawing.Size(32, 28)
        Me.uxbtnAñadirAsignacionPrecio.TabIndex = 9
        Me.uxbtnAñadirAsignacionPrecio.Tag = "Anadir16"
        Me.uxbtnAñadirAsignacionPrecio.UseVisualStyleBackColor = True
        '
        'uxbtnModificarAsignacionPrecio
        '
        Me.uxbtnModificarAsignacionPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxbtnModificarAsignacionPrecio.Location = New System.Drawing.Point(198, 75)
        Me.uxbtnModificarAsignacionPrecio.Name = "uxbtnModificarAsignacionPrecio"
        Me.uxbtnModificarAsignacionPrecio.Size = New System.Drawing.Size(32, 28)
        Me.uxbtnModificarAsignacionPrecio.TabIndex = 10
        Me.uxbtnModificarAsignacionPrecio.Tag = "Modificar16"
        Me.uxbtnModificarAsignacionPrecio.UseVisualStyleBackColor = True
        '
        'uxtxtPrecio
        '
        Me.uxtxtPrecio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtPrecio.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxtxtPrecio.Decimales = 4
        Me.uxtxtPrecio.ForzarCero = True
        Me.uxtxtPrecio.Location = New System.Drawing.Point(96, 47)
        Me.uxtxtPrecio.Name = "uxtxtPrecio"
        Me.uxtxtPrecio.Size = New System.Drawing.Size(170, 21)
        Me.uxtxtPrecio.TabIndex = 4
        Me.uxtxtPrecio.Text = "0"
        Me.uxtxtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.uxtxtPrecio.TipoDatosValidacion = Recursos.TextBoxI.TipoDatos.Moneda
        Me.uxtxtPrecio.ValorMinimo = 0
        '
        'uxcmbAno
        '
        Me.uxcmbAno.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxcmbAno.AutoCargarDatos = True
        Me.uxcmbAno.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxcmbAno.FormattingEnabled = True
        Me.uxcmbAno.Location = New System.Drawing.Point(96, 20)
        Me.uxcmbAno.MiembroMostrar = "nombreaño"
        Me.uxcmbAno.MiembroValor = "idaño"
        Me.uxcmbAno.Name = "uxcmbAno"
        Me.uxcmbAno.ProcSelect = "up_fx_Anos_Select"
        Me.uxcmbAno.Size = New System.Drawing.Size(170, 21)
        Me.uxcmbAno.TabIndex = 3
        Me.uxcmbAno.UsarComboEscribe = True
        '
        'uxgrd
        '
        Me.uxgrd.AllowUserToAddRows = False
        Me.uxgrd.AllowUserToDeleteRows = False
        Me.uxgrd.AllowUserToResizeRows = False
        Me.uxgrd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxgrd.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.uxgrd.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.uxgrd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.uxgrd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.uxColumnIdModuloTransversalPrecioAno, Me.ColumnIdModuloAlfabetizacion, Me.uxColumnIdAno, Me.uxColumnAno, Me.uxColumnPrecio})
        Me.uxgrd.ContextMenuStrip = Me.uxMenuGrid
        Me.uxgrd.GridColor = System.Drawing.Color.LightSkyBlue
        Me.uxgrd.Location = New System.Drawing.Point(6, 109)
        Me.uxgrd.Name = "uxgrd"
        Me.uxgrd.ReadOnly = True
        Me.uxgrd.Size = New System.Drawing.Size(260, 238)
        Me.uxgrd.TabIndex = 5
        '
        'uxMenuGrid
        '
        Me.uxMenuGrid.AllowMerge = False
        Me.uxMenuGrid.Grid = Nothing
        Me.uxMenuGrid.Name = "uxMenuGrid"
        Me.uxMenuGrid.Size = New System.Drawing.Size(61, 4)
        '
        'uxErrorProvider
        '
        Me.uxErrorProvider.BlinkRate = 200
        Me.uxErrorProvider.ContainerControl = Me
        '
        'uxColumnIdModuloTransversalPrecioAno
        '
        Me.uxColumnIdModuloTransversalPrecioAno.DataPropertyName = "IdModuloTransversalPrecioAno"
        Me.uxColumnIdModuloTransversalPrecioAno.HeaderText = "IdModuloTransversalPrecioAno"
        Me.uxColumnIdModuloTransversalPrecioAno.Name = "uxColumnIdModuloTransversalPrecioAno"
        Me.uxColumnIdModuloTransversalPrecioAno.ReadOnly = True
        Me.uxColumnIdModuloTransversalPrecioAno.Visible = False
        '
        'ColumnIdModuloAlfabetizacion
        '
        Me.ColumnIdModuloAlfabetizacion.DataPropertyName = "IdModuloAlfabetizacion"
        Me.ColumnIdModuloAlfabetizacion.HeaderText = "IdModuloAlfabetizacion"
        Me.ColumnIdModuloAlfabetizacion.Name = "ColumnIdModuloAlfabetizacion"
        Me.ColumnIdModuloAlfabetizacion.ReadOnly = True
        Me.ColumnIdModuloAlfabetizacion.Visible = False
        '
        'uxColumnIdAno
        '
        Me.uxColumnIdAno.DataPropertyName = "IdAno"
        Me.uxColumnIdAno.HeaderText = "IdAno"
        Me.uxColumnIdAno.Name = "uxColumnIdAno"
        Me.uxColumnIdAno.ReadOnly = True
        Me.uxColumnIdAno.Visible = False
        '
        'uxColumnAno
        '
        Me.uxColumnAno.DataPropertyName = "Ano"
        Me.uxColumnAno.HeaderText = "Ano"
        Me.uxColumnAno.Name = "uxColumnAno"
        Me.uxColumnAno.ReadOnly = True
        '
        'uxColumnPrecio
        '
        Me.uxColumnPrecio.DataPropertyName = "Precio"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "0.0000"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.uxColumnPrecio.DefaultCellStyle = DataGridViewCellStyle2
        Me.uxColumnPrecio.HeaderText = "Prezo"
        Me.uxColumnPrecio.Name = "uxColumnPrecio"
        Me.uxColumnPrecio.ReadOnly = True
        '
        'ModuloAlfabetizacionPrecioAnoModiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BotonSalir = Me.uxbtnSalir
        Me.ClientSize = New System.Drawing.Size(302, 446)
        Me.Controls.Add(Me.uxGroupBox)
        Me.Controls.Add(Me.uxbtnGuardar)
        Me.Controls.Add(Me.uxbtnSalir)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(310, 480)
        Me.Name = "ModuloAlfabetizacionPrecioAnoModiForm"
        Me.NombreId = "@IdModuloTransversalPrecioAno"
        Me.NombreIdRegistro = "IdModuloTransversalPrecioAno"
        Me.ProcDelete = "up_fx_ModulosTransversalesPrecioAno_Delete"
        Me.ProcInsert = "up_fx_ModulosTransversalesPrecioAno_Insert"
        Me.ProcSelect = "up_fx_ModulosTransversalesPrecioAno_Select"
        Me.ProcUpdate = "up_fx_ModulosTransversalesPrecioAno_Update"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Dinero16"
        Me.Text = "Asignar prezo do módulo transversal por a no"
        Me.uxGroupBox.ResumeLayout(False)
        Me.uxGroupBox.PerformLayout()
        CType(Me.uxgrd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uxbtnSalir As System.Windows.Forms.Button
    Friend WithEvents uxbtnGuardar As System.Windows.Forms.Button
    Friend WithEvents uxGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents uxErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents uxMenuGrid As Recursos.MenuGrid
    Friend WithEvents uxtxtPrecio As Recursos.TextBoxI
    Friend WithEvents uxcmbAno As Recursos.ComboBoxI
    Friend WithEvents uxgrd As System.Windows.Forms.DataGridView
    Friend WithEvents uxbtnEliminarAsignacionPrecio As System.Windows.Forms.Button
    Friend WithEvents uxbtnAñadirAsignacionPrecio As System.Windows.Forms.Button
    Friend WithEvents uxbtnModificarAsignacionPrecio As System.Windows.Forms.Button
    Friend WithEvents uxlblPrecio As System.Windows.Forms.Label
    Friend WithEvents uxlblAno As System.Windows.Forms.Label
    Friend WithEvents uxColumnIdModuloTransversalPrecioAno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnIdModuloAlfabetizacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnIdAno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnAno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnPrecio As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
