<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParrillasModiForm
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.uxButtonSalir = New System.Windows.Forms.Button()
        Me.uxButtonGuardar = New System.Windows.Forms.Button()
        Me.uxGroupBoxParrilla = New System.Windows.Forms.GroupBox()
        Me.uxLabelTarifa = New System.Windows.Forms.Label()
        Me.uxComboBoxTarifa = New System.Windows.Forms.ComboBox()
        Me.uxTextBoxNombreParrilla = New System.Windows.Forms.TextBox()
        Me.uxLabelNombre = New System.Windows.Forms.Label()
        Me.uxGroupBoxSectores = New System.Windows.Forms.GroupBox()
        Me.uxButtonEliminarSector = New System.Windows.Forms.Button()
        Me.uxButtonAñadirSector = New System.Windows.Forms.Button()
        Me.uxLabelSectoresIncluidos = New System.Windows.Forms.Label()
        Me.uxLabelSectores = New System.Windows.Forms.Label()
        Me.uxListBoxSectoresIncluidos = New System.Windows.Forms.ListBox()
        Me.uxListBoxSectores = New System.Windows.Forms.ListBox()
        Me.uxGroupBoxTiposPlan = New System.Windows.Forms.GroupBox()
        Me.uxButtonEliminarTipoPlan = New System.Windows.Forms.Button()
        Me.uxButtonAñadirTipoPlan = New System.Windows.Forms.Button()
        Me.uxLabelTiposPlanIncluidos = New System.Windows.Forms.Label()
        Me.uxLabelTiposPlan = New System.Windows.Forms.Label()
        Me.uxListBoxTiposPlanIncluidos = New System.Windows.Forms.ListBox()
        Me.uxListBoxTiposPlan = New System.Windows.Forms.ListBox()
        Me.uxGroupBoxClientes = New System.Windows.Forms.GroupBox()
        Me.uxComboBoxClientesLetra = New System.Windows.Forms.ComboBox()
        Me.uxButtonEliminarCliente = New System.Windows.Forms.Button()
        Me.uxButtonAñadirCliente = New System.Windows.Forms.Button()
        Me.uxLabelClientesIncluidos = New System.Windows.Forms.Label()
        Me.uxLabelClientes = New System.Windows.Forms.Label()
        Me.uxListBoxClientesIncluidos = New System.Windows.Forms.ListBox()
        Me.uxListBoxClientes = New System.Windows.Forms.ListBox()
        Me.uxGroupBoxPlantillasAccion = New System.Windows.Forms.GroupBox()
        Me.uxGroupBoxPlantillasIncluidas = New System.Windows.Forms.GroupBox()
        Me.uxButtonEliminarPlantilla = New System.Windows.Forms.Button()
        Me.uxDataGridViewPlantillasIncluidas = New System.Windows.Forms.DataGridView()
        Me.uxMenuGrid = New Recursos.MenuGrid(Me.components)
        Me.uxMenuEspecífico = New System.Windows.Forms.ToolStripMenuItem()
        Me.uxMenuExportarExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.uxGroupBoxPlantillas = New System.Windows.Forms.GroupBox()
        Me.uxButtonAñadirPlantilla = New System.Windows.Forms.Button()
        Me.uxComboBoxModalidadPlantilla = New System.Windows.Forms.ComboBox()
        Me.uxCheckBoxModalidad = New System.Windows.Forms.CheckBox()
        Me.uxCheckBoxDenominacion = New System.Windows.Forms.CheckBox()
        Me.uxTextBoxDenominacionPlantilla = New System.Windows.Forms.TextBox()
        Me.uxComboBoxAñoPlantilla = New System.Windows.Forms.ComboBox()
        Me.uxCheckBoxCodigo = New System.Windows.Forms.CheckBox()
        Me.uxTextBoxCodigoPlantilla = New System.Windows.Forms.TextBox()
        Me.uxCheckBoxAño = New System.Windows.Forms.CheckBox()
        Me.uxDataGridViewPlantillas = New System.Windows.Forms.DataGridView()
        Me.uxButtonBuscar = New System.Windows.Forms.Button()
        Me.uxErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.uxColumnIdPlantillaAccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnAño = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnDenominacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnModalidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnIdPlantillaAccionParrilla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnIdPlantillaAccionInc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnIdParrilla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnPrioridad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnCompetencia = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.uxColumnNombreAñoInc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnCodAccionInc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnDenominacionInc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnModalidadInc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnHoras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnTarifaPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnTipoTarifaPC = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.uxColumnTarifaPCS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnTipoTarifaPCS = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.uxGroupBoxParrilla.SuspendLayout()
        Me.uxGroupBoxSectores.SuspendLayout()
        Me.uxGroupBoxTiposPlan.SuspendLayout()
        Me.uxGroupBoxClientes.SuspendLayout()
        Me.uxGroupBoxPlantillasAccion.SuspendLayout()
        Me.uxGroupBoxPlantillasIncluidas.SuspendLayout()
        CType(Me.uxDataGridViewPlantillasIncluidas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxMenuGrid.SuspendLayout()
        Me.uxGroupBoxPlantillas.SuspendLayout()
        CType(Me.uxDataGridViewPlantillas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'uxButtonSalir
        '
        Me.uxButtonSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.uxButtonSalir.Location = New System.Drawing.Point(949, 672)
        Me.uxButtonSalir.Name = "uxButtonSalir"
        Me.uxButtonSalir.Size = New System.Drawing.Size(60, 55)
        Me.uxButtonSalir.TabIndex = 6
        Me.uxButtonSalir.Tag = "Salir"
        Me.uxButtonSalir.Text = "Salir"
        Me.uxButtonSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonSalir.UseVisualStyleBackColor = True
        '
        'uxButtonGuardar
        '
        Me.uxButtonGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonGuardar.Location = New System.Drawing.Point(883, 672)
        Me.uxButtonGuardar.Name = "uxButtonGuardar"
        Me.uxButtonGuardar.Size = New System.Drawing.Size(60, 55)
        Me.uxButtonGuardar.TabIndex = 5
        Me.uxButtonGuardar.Tag = "Guardar"
        Me.uxButtonGuardar.Text = "Guardar"
        Me.uxButtonGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonGuardar.UseVisualStyleBackColor = True
        '
        'uxGroupBoxParrilla
        '
        Me.uxGroupBoxParrilla.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBoxParrilla.Controls.Add(Me.uxLabelTarifa)
        Me.uxGroupBoxParrilla.Controls.Add(Me.uxComboBoxTarifa)
        Me.uxGroupBoxParrilla.Controls.Add(Me.uxTextBoxNombreParrilla)
        Me.uxGroupBoxParrilla.Controls.Add(Me.uxLabelNombre)
        Me.uxGroupBoxParrilla.Location = New System.Drawing.Point(12, 4)
        Me.uxGroupBoxParrilla.Name = "uxGroupBoxParrilla"
        Me.uxGroupBoxParrilla.Size = New System.Drawing.Size(995, 44)
        Me.uxGroupBoxParrilla.TabIndex = 0
        Me.uxGroupBoxParrilla.TabStop = False
        Me.uxGroupBoxParrilla.Text = "Datos da parrilla"
        '
        'uxLabelTarifa
        '
        Me.uxLabelTarifa.AutoSize = True
        Me.uxLabelTarifa.Location = New System.Drawing.Point(740, 17)
        Me.uxLabelTarifa.Name = "uxLabelTarifa"
        Me.uxLabelTarifa.Size = New System.Drawing.Size(35, 13)
        Me.uxLabelTarifa.TabIndex = 2
        Me.uxLabelTarifa.Text = "Tarifa"
        '
        'uxComboBoxTarifa
        '
        Me.uxComboBoxTarifa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxComboBoxTarifa.FormattingEnabled = True
        Me.uxComboBoxTarifa.Items.AddRange(New Object() {"No", "Sí"})
        Me.uxComboBoxTarifa.Location = New System.Drawing.Point(781, 14)
        Me.uxComboBoxTarifa.Name = "uxComboBoxTarifa"
        Me.uxComboBoxTarifa.Size = New System.Drawing.Size(45, 21)
        Me.uxComboBoxTarifa.TabIndex = 3
        '
        'uxTextBoxNombreParrilla
        '
        Me.uxTextBoxNombreParrilla.Location = New System.Drawing.Point(224, 14)
        Me.uxTextBoxNombreParrilla.MaxLength = 250
        Me.uxTextBoxNombreParrilla.Name = "uxTextBoxNombreParrilla"
        Me.uxTextBoxNombreParrilla.Size = New System.Drawing.Size(483, 21)
        Me.uxTextBoxNombreParrilla.TabIndex = 1
        '
        'uxLabelNombre
        '
        Me.uxLabelNombre.AutoSize = True
        Me.uxLabelNombre.Location = New System.Drawing.Point(139, 17)
        Me.uxLabelNombre.Name = "uxLabelNombre"
        Me.uxLabelNombre.Size = New System.Drawing.Size(69, 13)
        Me.uxLabelNombre.TabIndex = 0
        Me.uxLabelNombre.Text = "Nome parrilla"
        '
        'uxGroupBoxSectores
        '
        Me.uxGroupBoxSectores.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBoxSectores.Controls.Add(Me.uxButtonEliminarSector)
        Me.uxGroupBoxSectores.Controls.Add(Me.uxButtonAñadirSector)
        Me.uxGroupBoxSectores.Controls.Add(Me.uxLabelSectoresIncluidos)
        Me.uxGroupBoxSectores.Controls.Add(Me.uxLabelSectores)
        Me.uxGroupBoxSectores.Controls.Add(Me.uxListBoxSectoresIncluidos)
        Me.uxGroupBoxSectores.Controls.Add(Me.uxListBoxSectores)
        Me.uxGroupBoxSectores.Location = New System.Drawing.Point(12, 54)
        Me.uxGroupBoxSectores.Name = "uxGroupBoxSectores"
        Me.uxGroupBoxSectores.Size = New System.Drawing.Size(995, 96)
        Me.uxGroupBoxSectores.TabIndex = 1
        Me.uxGroupBoxSectores.TabStop = False
        Me.uxGroupBoxSectores.Text = "Datos dos sectores"
        '
        'uxButtonEliminarSector
        '
        Me.uxButtonEliminarSector.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.uxButtonEliminarSector.Location = New System.Drawing.Point(478, 66)
        Me.uxButtonEliminarSector.Name = "uxButtonEliminarSector"
        Me.uxButtonEliminarSector.Size = New System.Drawing.Size(39, 23)
        Me.uxButtonEliminarSector.TabIndex = 3
        Me.uxButtonEliminarSector.Tag = "Anterior16"
        Me.uxButtonEliminarSector.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonEliminarSector.UseVisualStyleBackColor = True
        '
        'uxButtonAñadirSector
        '
        Me.uxButtonAñadirSector.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.uxButtonAñadirSector.Location = New System.Drawing.Point(478, 33)
        Me.uxButtonAñadirSector.Name = "uxButtonAñadirSector"
        Me.uxButtonAñadirSector.Size = New System.Drawing.Size(39, 23)
        Me.uxButtonAñadirSector.TabIndex = 2
        Me.uxButtonAñadirSector.Tag = "Siguiente16"
        Me.uxButtonAñadirSector.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonAñadirSector.UseVisualStyleBackColor = True
        '
        'uxLabelSectoresIncluidos
        '
        Me.uxLabelSectoresIncluidos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxLabelSectoresIncluidos.AutoSize = True
        Me.uxLabelSectoresIncluidos.Location = New System.Drawing.Point(521, 17)
        Me.uxLabelSectoresIncluidos.Name = "uxLabelSectoresIncluidos"
        Me.uxLabelSectoresIncluidos.Size = New System.Drawing.Size(142, 13)
        Me.uxLabelSectoresIncluidos.TabIndex = 4
        Me.uxLabelSectoresIncluidos.Text = "Sectores incluídos na parrilla"
        '
        'uxLabelSectores
        '
        Me.uxLabelSectores.AutoSize = True
        Me.uxLabelSectores.Location = New System.Drawing.Point(6, 17)
        Me.uxLabelSectores.Name = "uxLabelSectores"
        Me.uxLabelSectores.Size = New System.Drawing.Size(104, 13)
        Me.uxLabelSectores.TabIndex = 0
        Me.uxLabelSectores.Text = "Sectores dispoñibles"
        '
        'uxListBoxSectoresIncluidos
        '
        Me.uxListBoxSectoresIncluidos.AllowDrop = True
        Me.uxListBoxSectoresIncluidos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxListBoxSectoresIncluidos.FormattingEnabled = True
        Me.uxListBoxSectoresIncluidos.Location = New System.Drawing.Point(522, 33)
        Me.uxListBoxSectoresIncluidos.Name = "uxListBoxSectoresIncluidos"
        Me.uxListBoxSectoresIncluidos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.uxListBoxSectoresIncluidos.Size = New System.Drawing.Size(467, 56)
        Me.uxListBoxSectoresIncluidos.TabIndex = 5
        '
        'uxListBoxSectores
        '
        Me.uxListBoxSectores.AllowDrop = True
        Me.uxListBoxSectores.FormattingEnabled = True
        Me.uxListBoxSectores.Location = New System.Drawing.Point(6, 33)
        Me.uxListBoxSectores.Name = "uxListBoxSectores"
        Me.uxListBoxSectores.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.uxListBoxSectores.Size = New System.Drawing.Size(467, 56)
        Me.uxListBoxSectores.TabIndex = 1
        '
        'uxGroupBoxTiposPlan
        '
        Me.uxGroupBoxTiposPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBoxTiposPlan.Controls.Add(Me.uxButtonEliminarTipoPlan)
        Me.uxGroupBoxTiposPlan.Controls.Add(Me.uxButtonAñadirTipoPlan)
        Me.uxGroupBoxTiposPlan.Controls.Add(Me.uxLabelTiposPlanIncluidos)
        Me.uxGroupBoxTiposPlan.Controls.Add(Me.uxLabelTiposPlan)
        Me.uxGroupBoxTiposPlan.Controls.Add(Me.uxListBoxTiposPlanIncluidos)
        Me.uxGroupBoxTiposPlan.Controls.Add(Me.uxListBoxTiposPlan)
        Me.uxGroupBoxTiposPlan.Location = New System.Drawing.Point(12, 156)
        Me.uxGroupBoxTiposPlan.Name = "uxGroupBoxTiposPlan"
        Me.uxGroupBoxTiposPlan.Size = New System.Drawing.Size(995, 96)
        Me.uxGroupBoxTiposPlan.TabIndex = 2
        Me.uxGroupBoxTiposPlan.TabStop = False
        Me.uxGroupBoxTiposPlan.Text = "Datos dos tipos de plan"
        '
        'uxButtonEliminarTipoPlan
        '
        Me.uxButtonEliminarTipoPlan.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.uxButtonEliminarTipoPlan.Location = New System.Drawing.Point(478, 66)
        Me.uxButtonEliminarTipoPlan.Name = "uxButtonEliminarTipoPlan"
        Me.uxButtonEliminarTipoPlan.Size = New System.Drawing.Size(39, 23)
        Me.uxButtonEliminarTipoPlan.TabIndex = 3
        Me.uxButtonEliminarTipoPlan.Tag = "Anterior16"
        Me.uxButtonEliminarTipoPlan.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonEliminarTipoPlan.UseVisualStyleBackColor = True
        '
        'uxButtonAñadirTipoPlan
        '
        Me.uxButtonAñadirTipoPlan.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.uxButtonAñadirTipoPlan.Location = New System.Drawing.Point(478, 33)
        Me.uxButtonAñadirTipoPlan.Name = "uxButtonAñadirTipoPlan"
        Me.uxButtonAñadirTipoPlan.Size = New System.Drawing.Size(39, 23)
        Me.uxButtonAñadirTipoPlan.TabIndex = 2
        Me.uxButtonAñadirTipoPlan.Tag = "Siguiente16"
        Me.uxButtonAñadirTipoPlan.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonAñadirTipoPlan.UseVisualStyleBackColor = True
        '
        'uxLabelTiposPlanIncluidos
        '
        Me.uxLabelTiposPlanIncluidos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxLabelTiposPlanIncluidos.AutoSize = True
        Me.uxLabelTiposPlanIncluidos.Location = New System.Drawing.Point(521, 17)
        Me.uxLabelTiposPlanIncluidos.Name = "uxLabelTiposPlanIncluidos"
        Me.uxLabelTiposPlanIncluidos.Size = New System.Drawing.Size(163, 13)
        Me.uxLabelTiposPlanIncluidos.TabIndex = 4
        Me.uxLabelTiposPlanIncluidos.Text = "Tipos de plan incluídos na parrilla"
        '
        'uxLabelTiposPlan
        '
        Me.uxLabelTiposPlan.AutoSize = True
        Me.uxLabelTiposPlan.Location = New System.Drawing.Point(6, 17)
        Me.uxLabelTiposPlan.Name = "uxLabelTiposPlan"
        Me.uxLabelTiposPlan.Size = New System.Drawing.Size(125, 13)
        Me.uxLabelTiposPlan.TabIndex = 0
        Me.uxLabelTiposPlan.Text = "Tipos de plan dispoñibles"
        '
        'uxListBoxTiposPlanIncluidos
        '
        Me.uxListBoxTiposPlanIncluidos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxListBoxTiposPlanIncluidos.FormattingEnabled = True
        Me.uxListBoxTiposPlanIncluidos.Location = New System.Drawing.Point(522, 33)
        Me.uxListBoxTiposPlanIncluidos.Name = "uxListBoxTiposPlanIncluidos"
        Me.uxListBoxTiposPlanIncluidos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.uxListBoxTiposPlanIncluidos.Size = New System.Drawing.Size(467, 56)
        Me.uxListBoxTiposPlanIncluidos.TabIndex = 5
        '
        'uxListBoxTiposPlan
        '
        Me.uxListBoxTiposPlan.FormattingEnabled = True
        Me.uxListBoxTiposPlan.Location = New System.Drawing.Point(6, 33)
        Me.uxListBoxTiposPlan.Name = "uxListBoxTiposPlan"
        Me.uxListBoxTiposPlan.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.uxListBoxTiposPlan.Size = New System.Drawing.Size(467, 56)
        Me.uxListBoxTiposPlan.TabIndex = 1
        '
        'uxGroupBoxClientes
        '
        Me.uxGroupBoxClientes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBoxClientes.Controls.Add(Me.uxComboBoxClientesLetra)
        Me.uxGroupBoxClientes.Controls.Add(Me.uxButtonEliminarCliente)
        Me.uxGroupBoxClientes.Controls.Add(Me.uxButtonAñadirCliente)
        Me.uxGroupBoxClientes.Controls.Add(Me.uxLabelClientesIncluidos)
        Me.uxGroupBoxClientes.Controls.Add(Me.uxLabelClientes)
        Me.uxGroupBoxClientes.Controls.Add(Me.uxListBoxClientesIncluidos)
        Me.uxGroupBoxClientes.Controls.Add(Me.uxListBoxClientes)
        Me.uxGroupBoxClientes.Location = New System.Drawing.Point(12, 258)
        Me.uxGroupBoxClientes.Name = "uxGroupBoxClientes"
        Me.uxGroupBoxClientes.Size = New System.Drawing.Size(995, 106)
        Me.uxGroupBoxClientes.TabIndex = 3
        Me.uxGroupBoxClientes.TabStop = False
        Me.uxGroupBoxClientes.Text = "Datos dos clientes"
        '
        'uxComboBoxClientesLetra
        '
        Me.uxComboBoxClientesLetra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxComboBoxClientesLetra.FormattingEnabled = True
        Me.uxComboBoxClientesLetra.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "Ñ", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z", "Otros"})
        Me.uxComboBoxClientesLetra.Location = New System.Drawing.Point(399, 17)
        Me.uxComboBoxClientesLetra.Name = "uxComboBoxClientesLetra"
        Me.uxComboBoxClientesLetra.Size = New System.Drawing.Size(74, 21)
        Me.uxComboBoxClientesLetra.TabIndex = 1
        '
        'uxButtonEliminarCliente
        '
        Me.uxButtonEliminarCliente.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.uxButtonEliminarCliente.Location = New System.Drawing.Point(478, 74)
        Me.uxButtonEliminarCliente.Name = "uxButtonEliminarCliente"
        Me.uxButtonEliminarCliente.Size = New System.Drawing.Size(39, 23)
        Me.uxButtonEliminarCliente.TabIndex = 4
        Me.uxButtonEliminarCliente.Tag = "Anterior16"
        Me.uxButtonEliminarCliente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonEliminarCliente.UseVisualStyleBackColor = True
        '
        'uxButtonAñadirCliente
        '
        Me.uxButtonAñadirCliente.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.uxButtonAñadirCliente.Location = New System.Drawing.Point(478, 41)
        Me.uxButtonAñadirCliente.Name = "uxButtonAñadirCliente"
        Me.uxButtonAñadirCliente.Size = New System.Drawing.Size(39, 23)
        Me.uxButtonAñadirCliente.TabIndex = 3
        Me.uxButtonAñadirCliente.Tag = "Siguiente16"
        Me.uxButtonAñadirCliente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonAñadirCliente.UseVisualStyleBackColor = True
        '
        'uxLabelClientesIncluidos
        '
        Me.uxLabelClientesIncluidos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxLabelClientesIncluidos.AutoSize = True
        Me.uxLabelClientesIncluidos.Location = New System.Drawing.Point(521, 25)
        Me.uxLabelClientesIncluidos.Name = "uxLabelClientesIncluidos"
        Me.uxLabelClientesIncluidos.Size = New System.Drawing.Size(138, 13)
        Me.uxLabelClientesIncluidos.TabIndex = 5
        Me.uxLabelClientesIncluidos.Text = "Clientes incluídos na parrilla"
        '
        'uxLabelClientes
        '
        Me.uxLabelClientes.AutoSize = True
        Me.uxLabelClientes.Location = New System.Drawing.Point(6, 25)
        Me.uxLabelClientes.Name = "uxLabelClientes"
        Me.uxLabelClientes.Size = New System.Drawing.Size(100, 13)
        Me.uxLabelClientes.TabIndex = 0
        Me.uxLabelClientes.Text = "Clientes dispoñibles"
        '
        'uxListBoxClientesIncluidos
        '
        Me.uxListBoxClientesIncluidos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxListBoxClientesIncluidos.FormattingEnabled = True
        Me.uxListBoxClientesIncluidos.Location = New System.Drawing.Point(522, 41)
        Me.uxListBoxClientesIncluidos.Name = "uxListBoxClientesIncluidos"
        Me.uxListBoxClientesIncluidos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.uxListBoxClientesIncluidos.Size = New System.Drawing.Size(467, 56)
        Me.uxListBoxClientesIncluidos.TabIndex = 6
        '
        'uxListBoxClientes
        '
        Me.uxListBoxClientes.FormattingEnabled = True
        Me.uxListBoxClientes.Location = New System.Drawing.Point(6, 41)
        Me.uxListBoxClientes.Name = "uxListBoxClientes"
        Me.uxListBoxClientes.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.uxListBoxClientes.Size = New System.Drawing.Size(467, 56)
        Me.uxListBoxClientes.TabIndex = 2
        '
        'uxGroupBoxPlantillasAccion
        '
        Me.uxGroupBoxPlantillasAccion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBoxPlantillasAccion.Controls.Add(Me.uxGroupBoxPlantillasIncluidas)
        Me.uxGroupBoxPlantillasAccion.Controls.Add(Me.uxGroupBoxPlantillas)
        Me.uxGroupBoxPlantillasAccion.Location = New System.Drawing.Point(12, 370)
        Me.uxGroupBoxPlantillasAccion.Name = "uxGroupBoxPlantillasAccion"
        Me.uxGroupBoxPlantillasAccion.Size = New System.Drawing.Size(995, 294)
        Me.uxGroupBoxPlantillasAccion.TabIndex = 4
        Me.uxGroupBoxPlantillasAccion.TabStop = False
        Me.uxGroupBoxPlantillasAccion.Text = "Datos das plantillas de acción"
        '
        'uxGroupBoxPlantillasIncluidas
        '
        Me.uxGroupBoxPlantillasIncluidas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBoxPlantillasIncluidas.Controls.Add(Me.uxButtonEliminarPlantilla)
        Me.uxGroupBoxPlantillasIncluidas.Controls.Add(Me.uxDataGridViewPlantillasIncluidas)
        Me.uxGroupBoxPlantillasIncluidas.Location = New System.Drawing.Point(6, 177)
        Me.uxGroupBoxPlantillasIncluidas.Name = "uxGroupBoxPlantillasIncluidas"
        Me.uxGroupBoxPlantillasIncluidas.Size = New System.Drawing.Size(983, 111)
        Me.uxGroupBoxPlantillasIncluidas.TabIndex = 1
        Me.uxGroupBoxPlantillasIncluidas.TabStop = False
        Me.uxGroupBoxPlantillasIncluidas.Text = "Plantillas incluidas na parrilla"
        '
        'uxButtonEliminarPlantilla
        '
        Me.uxButtonEliminarPlantilla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonEliminarPlantilla.Location = New System.Drawing.Point(919, 15)
        Me.uxButtonEliminarPlantilla.Name = "uxButtonEliminarPlantilla"
        Me.uxButtonEliminarPlantilla.Size = New System.Drawing.Size(60, 22)
        Me.uxButtonEliminarPlantilla.TabIndex = 1
        Me.uxButtonEliminarPlantilla.Tag = "Subir16"
        Me.uxButtonEliminarPlantilla.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonEliminarPlantilla.UseVisualStyleBackColor = True
        '
        'uxDataGridViewPlantillasIncluidas
        '
        Me.uxDataGridViewPlantillasIncluidas.AllowUserToAddRows = False
        Me.uxDataGridViewPlantillasIncluidas.AllowUserToDeleteRows = False
        Me.uxDataGridViewPlantillasIncluidas.AllowUserToResizeRows = False
        Me.uxDataGridViewPlantillasIncluidas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxDataGridViewPlantillasIncluidas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.uxDataGridViewPlantillasIncluidas.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(184, Byte), Integer))
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.uxDataGridViewPlantillasIncluidas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.uxDataGridViewPlantillasIncluidas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.uxDataGridViewPlantillasIncluidas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.uxColumnIdPlantillaAccionParrilla, Me.uxColumnIdPlantillaAccionInc, Me.uxColumnIdParrilla, Me.uxColumnPrioridad, Me.uxColumnCompetencia, Me.uxColumnNombreAñoInc, Me.uxColumnCodAccionInc, Me.uxColumnDenominacionInc, Me.uxColumnModalidadInc, Me.uxColumnHoras, Me.uxColumnTarifaPC, Me.uxColumnTipoTarifaPC, Me.uxColumnTarifaPCS, Me.uxColumnTipoTarifaPCS})
        Me.uxDataGridViewPlantillasIncluidas.ContextMenuStrip = Me.uxMenuGrid
        Me.uxDataGridViewPlantillasIncluidas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnF2
        Me.uxDataGridViewPlantillasIncluidas.GridColor = System.Drawing.Color.LightSkyBlue
        Me.uxDataGridViewPlantillasIncluidas.Location = New System.Drawing.Point(6, 15)
        Me.uxDataGridViewPlantillasIncluidas.Name = "uxDataGridViewPlantillasIncluidas"
        Me.uxDataGridViewPlantillasIncluidas.RowHeadersVisible = False
        Me.uxDataGridViewPlantillasIncluidas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.uxDataGridViewPlantillasIncluidas.Size = New System.Drawing.Size(905, 90)
        Me.uxDataGridViewPlantillasIncluidas.TabIndex = 0
        '
        'uxMenuGrid
        '
        Me.uxMenuGrid.Grid = Me.uxDataGridViewPlantillasIncluidas
        Me.uxMenuGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxMenuEspecífico})
        Me.uxMenuGrid.Name = "uxMenuGrid"
        Me.uxMenuGrid.Size = New System.Drawing.Size(133, 26)
        '
        'uxMenuEspecífico
        '
        Me.uxMenuEspecífico.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxMenuExportarExcel})
        Me.uxMenuEspecífico.Name = "uxMenuEspecífico"
        Me.uxMenuEspecífico.Size = New System.Drawing.Size(132, 22)
        Me.uxMenuEspecífico.Text = "Específico"
        '
        'uxMenuExportarExcel
        '
        Me.uxMenuExportarExcel.Name = "uxMenuExportarExcel"
        Me.uxMenuExportarExcel.Size = New System.Drawing.Size(225, 22)
        Me.uxMenuExportarExcel.Text = "Exportar a Excel con formato"
        '
        'uxGroupBoxPlantillas
        '
        Me.uxGroupBoxPlantillas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBoxPlantillas.Controls.Add(Me.uxButtonAñadirPlantilla)
        Me.uxGroupBoxPlantillas.Controls.Add(Me.uxComboBoxModalidadPlantilla)
        Me.uxGroupBoxPlantillas.Controls.Add(Me.uxCheckBoxModalidad)
        Me.uxGroupBoxPlantillas.Controls.Add(Me.uxCheckBoxDenominacion)
        Me.uxGroupBoxPlantillas.Controls.Add(Me.uxTextBoxDenominacionPlantilla)
        Me.uxGroupBoxPlantillas.Controls.Add(Me.uxComboBoxAñoPlantilla)
        Me.uxGroupBoxPlantillas.Controls.Add(Me.uxCheckBoxCodigo)
        Me.uxGroupBoxPlantillas.Controls.Add(Me.uxTextBoxCodigoPlantilla)
        Me.uxGroupBoxPlantillas.Controls.Add(Me.uxCheckBoxAño)
        Me.uxGroupBoxPlantillas.Controls.Add(Me.uxDataGridViewPlantillas)
        Me.uxGroupBoxPlantillas.Controls.Add(Me.uxButtonBuscar)
        Me.uxGroupBoxPlantillas.Location = New System.Drawing.Point(6, 14)
        Me.uxGroupBoxPlantillas.Name = "uxGroupBoxPlantillas"
        Me.uxGroupBoxPlantillas.Size = New System.Drawing.Size(983, 163)
        Me.uxGroupBoxPlantillas.TabIndex = 0
        Me.uxGroupBoxPlantillas.TabStop = False
        Me.uxGroupBoxPlantillas.Text = "Buscar plantillas dispoñibles"
        '
        'uxButtonAñadirPlantilla
        '
        Me.uxButtonAñadirPlantilla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonAñadirPlantilla.Location = New System.Drawing.Point(919, 135)
        Me.uxButtonAñadirPlantilla.Name = "uxButtonAñadirPlantilla"
        Me.uxButtonAñadirPlantilla.Size = New System.Drawing.Size(60, 22)
        Me.uxButtonAñadirPlantilla.TabIndex = 10
        Me.uxButtonAñadirPlantilla.Tag = "Bajar16"
        Me.uxButtonAñadirPlantilla.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonAñadirPlantilla.UseVisualStyleBackColor = True
        '
        'uxComboBoxModalidadPlantilla
        '
        Me.uxComboBoxModalidadPlantilla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxComboBoxModalidadPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxComboBoxModalidadPlantilla.FormattingEnabled = True
        Me.uxComboBoxModalidadPlantilla.Items.AddRange(New Object() {"Presencial", "Distancia", "Mixta", "Teleformación"})
        Me.uxComboBoxModalidadPlantilla.Location = New System.Drawing.Point(776, 20)
        Me.uxComboBoxModalidadPlantilla.Name = "uxComboBoxModalidadPlantilla"
        Me.uxComboBoxModalidadPlantilla.Size = New System.Drawing.Size(137, 21)
        Me.uxComboBoxModalidadPlantilla.TabIndex = 7
        Me.uxComboBoxModalidadPlantilla.Visible = False
        '
        'uxCheckBoxModalidad
        '
        Me.uxCheckBoxModalidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxCheckBoxModalidad.AutoSize = True
        Me.uxCheckBoxModalidad.Location = New System.Drawing.Point(690, 22)
        Me.uxCheckBoxModalidad.Name = "uxCheckBoxModalidad"
        Me.uxCheckBoxModalidad.Size = New System.Drawing.Size(80, 17)
        Me.uxCheckBoxModalidad.TabIndex = 6
        Me.uxCheckBoxModalidad.Text = "Modalidade"
        Me.uxCheckBoxModalidad.UseVisualStyleBackColor = True
        '
        'uxCheckBoxDenominacion
        '
        Me.uxCheckBoxDenominacion.AutoSize = True
        Me.uxCheckBoxDenominacion.Location = New System.Drawing.Point(302, 22)
        Me.uxCheckBoxDenominacion.Name = "uxCheckBoxDenominacion"
        Me.uxCheckBoxDenominacion.Size = New System.Drawing.Size(92, 17)
        Me.uxCheckBoxDenominacion.TabIndex = 4
        Me.uxCheckBoxDenominacion.Text = "Denominación"
        Me.uxCheckBoxDenominacion.UseVisualStyleBackColor = True
        '
        'uxTextBoxDenominacionPlantilla
        '
        Me.uxTextBoxDenominacionPlantilla.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxTextBoxDenominacionPlantilla.Location = New System.Drawing.Point(400, 20)
        Me.uxTextBoxDenominacionPlantilla.MaxLength = 200
        Me.uxTextBoxDenominacionPlantilla.Name = "uxTextBoxDenominacionPlantilla"
        Me.uxTextBoxDenominacionPlantilla.Size = New System.Drawing.Size(276, 21)
        Me.uxTextBoxDenominacionPlantilla.TabIndex = 5
        Me.uxTextBoxDenominacionPlantilla.Visible = False
        '
        'uxComboBoxAñoPlantilla
        '
        Me.uxComboBoxAñoPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxComboBoxAñoPlantilla.FormattingEnabled = True
        Me.uxComboBoxAñoPlantilla.Location = New System.Drawing.Point(60, 20)
        Me.uxComboBoxAñoPlantilla.Name = "uxComboBoxAñoPlantilla"
        Me.uxComboBoxAñoPlantilla.Size = New System.Drawing.Size(78, 21)
        Me.uxComboBoxAñoPlantilla.TabIndex = 1
        Me.uxComboBoxAñoPlantilla.Visible = False
        '
        'uxCheckBoxCodigo
        '
        Me.uxCheckBoxCodigo.AutoSize = True
        Me.uxCheckBoxCodigo.Location = New System.Drawing.Point(163, 22)
        Me.uxCheckBoxCodigo.Name = "uxCheckBoxCodigo"
        Me.uxCheckBoxCodigo.Size = New System.Drawing.Size(59, 17)
        Me.uxCheckBoxCodigo.TabIndex = 2
        Me.uxCheckBoxCodigo.Text = "Código"
        Me.uxCheckBoxCodigo.UseVisualStyleBackColor = True
        '
        'uxTextBoxCodigoPlantilla
        '
        Me.uxTextBoxCodigoPlantilla.Location = New System.Drawing.Point(228, 20)
        Me.uxTextBoxCodigoPlantilla.MaxLength = 200
        Me.uxTextBoxCodigoPlantilla.Name = "uxTextBoxCodigoPlantilla"
        Me.uxTextBoxCodigoPlantilla.Size = New System.Drawing.Size(50, 21)
        Me.uxTextBoxCodigoPlantilla.TabIndex = 3
        Me.uxTextBoxCodigoPlantilla.Visible = False
        '
        'uxCheckBoxAño
        '
        Me.uxCheckBoxAño.AutoSize = True
        Me.uxCheckBoxAño.Location = New System.Drawing.Point(9, 22)
        Me.uxCheckBoxAño.Name = "uxCheckBoxAño"
        Me.uxCheckBoxAño.Size = New System.Drawing.Size(45, 17)
        Me.uxCheckBoxAño.TabIndex = 0
        Me.uxCheckBoxAño.Text = "Ano"
        Me.uxCheckBoxAño.UseVisualStyleBackColor = True
        '
        'uxDataGridViewPlantillas
        '
        Me.uxDataGridViewPlantillas.AllowUserToAddRows = False
        Me.uxDataGridViewPlantillas.AllowUserToDeleteRows = False
        Me.uxDataGridViewPlantillas.AllowUserToResizeRows = False
        Me.uxDataGridViewPlantillas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxDataGridViewPlantillas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.uxDataGridViewPlantillas.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.uxDataGridViewPlantillas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.uxDataGridViewPlantillas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.uxColumnIdPlantillaAccion, Me.uxColumnAño, Me.uxColumnCodigo, Me.uxColumnDenominacion, Me.uxColumnModalidad})
        Me.uxDataGridViewPlantillas.GridColor = System.Drawing.Color.LightSkyBlue
        Me.uxDataGridViewPlantillas.Location = New System.Drawing.Point(6, 47)
        Me.uxDataGridViewPlantillas.Name = "uxDataGridViewPlantillas"
        Me.uxDataGridViewPlantillas.ReadOnly = True
        Me.uxDataGridViewPlantillas.RowHeadersVisible = False
        Me.uxDataGridViewPlantillas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.uxDataGridViewPlantillas.Size = New System.Drawing.Size(905, 110)
        Me.uxDataGridViewPlantillas.TabIndex = 9
        '
        'uxButtonBuscar
        '
        Me.uxButtonBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonBuscar.Location = New System.Drawing.Point(917, 20)
        Me.uxButtonBuscar.Name = "uxButtonBuscar"
        Me.uxButtonBuscar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.uxButtonBuscar.Size = New System.Drawing.Size(60, 55)
        Me.uxButtonBuscar.TabIndex = 8
        Me.uxButtonBuscar.Tag = "Buscar"
        Me.uxButtonBuscar.Text = "Buscar"
        Me.uxButtonBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonBuscar.UseVisualStyleBackColor = True
        '
        'uxErrorProvider
        '
        Me.uxErrorProvider.BlinkRate = 200
        Me.uxErrorProvider.ContainerControl = Me
        '
        'uxColumnIdPlantillaAccion
        '
        Me.uxColumnIdPlantillaAccion.DataPropertyName = "IdPlantillaAccion"
        Me.uxColumnIdPlantillaAccion.HeaderText = "IdPlantillaAccion"
        Me.uxColumnIdPlantillaAccion.Name = "uxColumnIdPlantillaAccion"
        Me.uxColumnIdPlantillaAccion.ReadOnly = True
        Me.uxColumnIdPlantillaAccion.Visible = False
        '
        'uxColumnAño
        '
        Me.uxColumnAño.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.uxColumnAño.DataPropertyName = "NombreAño"
        Me.uxColumnAño.HeaderText = "Ano"
        Me.uxColumnAño.Name = "uxColumnAño"
        Me.uxColumnAño.ReadOnly = True
        Me.uxColumnAño.Width = 51
        '
        'uxColumnCodigo
        '
        Me.uxColumnCodigo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.uxColumnCodigo.DataPropertyName = "CodAccion"
        Me.uxColumnCodigo.HeaderText = "Código"
        Me.uxColumnCodigo.Name = "uxColumnCodigo"
        Me.uxColumnCodigo.ReadOnly = True
        Me.uxColumnCodigo.Width = 65
        '
        'uxColumnDenominacion
        '
        Me.uxColumnDenominacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.uxColumnDenominacion.DataPropertyName = "Denominacion"
        Me.uxColumnDenominacion.HeaderText = "Denominación"
        Me.uxColumnDenominacion.Name = "uxColumnDenominacion"
        Me.uxColumnDenominacion.ReadOnly = True
        '
        'uxColumnModalidad
        '
        Me.uxColumnModalidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnModalidad.DataPropertyName = "Modalidad"
        Me.uxColumnModalidad.HeaderText = "Modalidade"
        Me.uxColumnModalidad.Name = "uxColumnModalidad"
        Me.uxColumnModalidad.ReadOnly = True
        Me.uxColumnModalidad.Width = 90
        '
        'uxColumnIdPlantillaAccionParrilla
        '
        Me.uxColumnIdPlantillaAccionParrilla.DataPropertyName = "IdPlantillaAccionParrilla"
        Me.uxColumnIdPlantillaAccionParrilla.HeaderText = "IdPlantillaAccionParrilla"
        Me.uxColumnIdPlantillaAccionParrilla.Name = "uxColumnIdPlantillaAccionParrilla"
        Me.uxColumnIdPlantillaAccionParrilla.ReadOnly = True
        Me.uxColumnIdPlantillaAccionParrilla.Visible = False
        '
        'uxColumnIdPlantillaAccionInc
        '
        Me.uxColumnIdPlantillaAccionInc.DataPropertyName = "IdPlantillaAccion"
        Me.uxColumnIdPlantillaAccionInc.HeaderText = "IdPlantillaAccion"
        Me.uxColumnIdPlantillaAccionInc.Name = "uxColumnIdPlantillaAccionInc"
        Me.uxColumnIdPlantillaAccionInc.ReadOnly = True
        Me.uxColumnIdPlantillaAccionInc.Visible = False
        '
        'uxColumnIdParrilla
        '
        Me.uxColumnIdParrilla.DataPropertyName = "IdParrilla"
        Me.uxColumnIdParrilla.HeaderText = "IdParrilla"
        Me.uxColumnIdParrilla.Name = "uxColumnIdParrilla"
        Me.uxColumnIdParrilla.ReadOnly = True
        Me.uxColumnIdParrilla.Visible = False
        '
        'uxColumnPrioridad
        '
        Me.uxColumnPrioridad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnPrioridad.DataPropertyName = "Prioridad"
        DataGridViewCellStyle7.NullValue = "0"
        Me.uxColumnPrioridad.DefaultCellStyle = DataGridViewCellStyle7
        Me.uxColumnPrioridad.HeaderText = "Prioridade"
        Me.uxColumnPrioridad.MaxInputLength = 6
        Me.uxColumnPrioridad.Name = "uxColumnPrioridad"
        Me.uxColumnPrioridad.Width = 60
        '
        'uxColumnCompetencia
        '
        Me.uxColumnCompetencia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.uxColumnCompetencia.DataPropertyName = "IdCompetencia"
        Me.uxColumnCompetencia.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.uxColumnCompetencia.DropDownWidth = 500
        Me.uxColumnCompetencia.HeaderText = "Competencia"
        Me.uxColumnCompetencia.Name = "uxColumnCompetencia"
        Me.uxColumnCompetencia.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.uxColumnCompetencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'uxColumnNombreAñoInc
        '
        Me.uxColumnNombreAñoInc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnNombreAñoInc.DataPropertyName = "NombreAño"
        Me.uxColumnNombreAñoInc.HeaderText = "Ano"
        Me.uxColumnNombreAñoInc.Name = "uxColumnNombreAñoInc"
        Me.uxColumnNombreAñoInc.ReadOnly = True
        Me.uxColumnNombreAñoInc.Width = 40
        '
        'uxColumnCodAccionInc
        '
        Me.uxColumnCodAccionInc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnCodAccionInc.DataPropertyName = "CodAccion"
        Me.uxColumnCodAccionInc.HeaderText = "Código"
        Me.uxColumnCodAccionInc.Name = "uxColumnCodAccionInc"
        Me.uxColumnCodAccionInc.ReadOnly = True
        Me.uxColumnCodAccionInc.Width = 50
        '
        'uxColumnDenominacionInc
        '
        Me.uxColumnDenominacionInc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.uxColumnDenominacionInc.DataPropertyName = "Denominacion"
        Me.uxColumnDenominacionInc.HeaderText = "Denominación"
        Me.uxColumnDenominacionInc.Name = "uxColumnDenominacionInc"
        Me.uxColumnDenominacionInc.ReadOnly = True
        '
        'uxColumnModalidadInc
        '
        Me.uxColumnModalidadInc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnModalidadInc.DataPropertyName = "Modalidad"
        Me.uxColumnModalidadInc.HeaderText = "Modalidade"
        Me.uxColumnModalidadInc.Name = "uxColumnModalidadInc"
        Me.uxColumnModalidadInc.ReadOnly = True
        Me.uxColumnModalidadInc.Width = 65
        '
        'uxColumnHoras
        '
        Me.uxColumnHoras.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnHoras.DataPropertyName = "Horas"
        DataGridViewCellStyle8.NullValue = "0"
        Me.uxColumnHoras.DefaultCellStyle = DataGridViewCellStyle8
        Me.uxColumnHoras.HeaderText = "Horas"
        Me.uxColumnHoras.MaxInputLength = 6
        Me.uxColumnHoras.Name = "uxColumnHoras"
        Me.uxColumnHoras.Width = 45
        '
        'uxColumnTarifaPC
        '
        Me.uxColumnTarifaPC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnTarifaPC.DataPropertyName = "TarifaPC"
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0,00"
        Me.uxColumnTarifaPC.DefaultCellStyle = DataGridViewCellStyle9
        Me.uxColumnTarifaPC.HeaderText = "Tarifa P+C"
        Me.uxColumnTarifaPC.MaxInputLength = 14
        Me.uxColumnTarifaPC.Name = "uxColumnTarifaPC"
        Me.uxColumnTarifaPC.Width = 80
        '
        'uxColumnTipoTarifaPC
        '
        Me.uxColumnTipoTarifaPC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnTipoTarifaPC.DataPropertyName = "TipoTarifaPC"
        Me.uxColumnTipoTarifaPC.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.uxColumnTipoTarifaPC.HeaderText = "Tipo"
        Me.uxColumnTipoTarifaPC.Name = "uxColumnTipoTarifaPC"
        Me.uxColumnTipoTarifaPC.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.uxColumnTipoTarifaPC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.uxColumnTipoTarifaPC.Width = 90
        '
        'uxColumnTarifaPCS
        '
        Me.uxColumnTarifaPCS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnTarifaPCS.DataPropertyName = "TarifaPCS"
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0,00"
        Me.uxColumnTarifaPCS.DefaultCellStyle = DataGridViewCellStyle10
        Me.uxColumnTarifaPCS.HeaderText = "Tarifa P+C+S"
        Me.uxColumnTarifaPCS.MaxInputLength = 14
        Me.uxColumnTarifaPCS.Name = "uxColumnTarifaPCS"
        Me.uxColumnTarifaPCS.Width = 80
        '
        'uxColumnTipoTarifaPCS
        '
        Me.uxColumnTipoTarifaPCS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnTipoTarifaPCS.DataPropertyName = "TipoTarifaPCS"
        Me.uxColumnTipoTarifaPCS.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.uxColumnTipoTarifaPCS.HeaderText = "Tipo"
        Me.uxColumnTipoTarifaPCS.Name = "uxColumnTipoTarifaPCS"
        Me.uxColumnTipoTarifaPCS.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.uxColumnTipoTarifaPCS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.uxColumnTipoTarifaPCS.Width = 90
        '
        'ParrillasModiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BotonSalir = Me.uxButtonSalir
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.uxGroupBoxPlantillasAccion)
        Me.Controls.Add(Me.uxGroupBoxClientes)
        Me.Controls.Add(Me.uxGroupBoxTiposPlan)
        Me.Controls.Add(Me.uxGroupBoxSectores)
        Me.Controls.Add(Me.uxGroupBoxParrilla)
        Me.Controls.Add(Me.uxButtonGuardar)
        Me.Controls.Add(Me.uxButtonSalir)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(1024, 768)
        Me.Name = "ParrillasModiForm"
        Me.NombreId = "@IdParrilla"
        Me.NombreIdRegistro = "IdParrilla"
        Me.ProcDelete = ""
        Me.ProcInsert = "up_fx_Parrillas_Insert"
        Me.ProcSelect = "up_fx_Parrillas_Select"
        Me.ProcUpdate = "up_fx_Parrillas_Update"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Pizarra16"
        Me.Text = "Engadir / modificar parrillas"
        Me.uxGroupBoxParrilla.ResumeLayout(False)
        Me.uxGroupBoxParrilla.PerformLayout()
        Me.uxGroupBoxSectores.ResumeLayout(False)
        Me.uxGroupBoxSectores.PerformLayout()
        Me.uxGroupBoxTiposPlan.ResumeLayout(False)
        Me.uxGroupBoxTiposPlan.PerformLayout()
        Me.uxGroupBoxClientes.ResumeLayout(False)
        Me.uxGroupBoxClientes.PerformLayout()
        Me.uxGroupBoxPlantillasAccion.ResumeLayout(False)
        Me.uxGroupBoxPlantillasIncluidas.ResumeLayout(False)
        CType(Me.uxDataGridViewPlantillasIncluidas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxMenuGrid.ResumeLayout(False)
        Me.uxGroupBoxPlantillas.ResumeLayout(False)
        Me.uxGroupBoxPlantillas.PerformLayout()
        CType(Me.uxDataGridViewPlantillas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uxButtonSalir As System.Windows.Forms.Button
    Friend WithEvents uxButtonGuardar As System.Windows.Forms.Button
    Friend WithEvents uxGroupBoxParrilla As System.Windows.Forms.GroupBox
    Friend WithEvents uxLabelNombre As System.Windows.Forms.Label
    Friend WithEvents uxLabelTarifa As System.Windows.Forms.Label
    Friend WithEvents uxComboBoxTarifa As System.Windows.Forms.ComboBox
    Friend WithEvents uxTextBoxNombreParrilla As System.Windows.Forms.TextBox
    Friend WithEvents uxGroupBoxSectores As System.Windows.Forms.GroupBox
    Friend WithEvents uxListBoxSectoresIncluidos As System.Windows.Forms.ListBox
    Friend WithEvents uxListBoxSectores As System.Windows.Forms.ListBox
    Friend WithEvents uxLabelSectores As System.Windows.Forms.Label
    Friend WithEvents uxLabelSectoresIncluidos As System.Windows.Forms.Label
    Friend WithEvents uxButtonAñadirSector As System.Windows.Forms.Button
    Friend WithEvents uxButtonEliminarSector As System.Windows.Forms.Button
    Friend WithEvents uxGroupBoxTiposPlan As System.Windows.Forms.GroupBox
    Friend WithEvents uxButtonEliminarTipoPlan As System.Windows.Forms.Button
    Friend WithEvents uxButtonAñadirTipoPlan As System.Windows.Forms.Button
    Friend WithEvents uxLabelTiposPlanIncluidos As System.Windows.Forms.Label
    Friend WithEvents uxLabelTiposPlan As System.Windows.Forms.Label
    Friend WithEvents uxListBoxTiposPlanIncluidos As System.Windows.Forms.ListBox
    Friend WithEvents uxListBoxTiposPlan As System.Windows.Forms.ListBox
    Friend WithEvents uxGroupBoxClientes As System.Windows.Forms.GroupBox
    Friend WithEvents uxButtonEliminarCliente As System.Windows.Forms.Button
    Friend WithEvents uxButtonAñadirCliente As System.Windows.Forms.Button
    Friend WithEvents uxLabelClientesIncluidos As System.Windows.Forms.Label
    Friend WithEvents uxLabelClientes As System.Windows.Forms.Label
    Friend WithEvents uxListBoxClientesIncluidos As System.Windows.Forms.ListBox
    Friend WithEvents uxListBoxClientes As System.Windows.Forms.ListBox
    Friend WithEvents uxComboBoxClientesLetra As System.Windows.Forms.ComboBox
    Friend WithEvents uxGroupBoxPlantillasAccion As System.Windows.Forms.GroupBox
    Friend WithEvents uxDataGridViewPlantillas As System.Windows.Forms.DataGridView
    Friend WithEvents uxGroupBoxPlantillas As System.Windows.Forms.GroupBox
    Friend WithEvents uxButtonBuscar As System.Windows.Forms.Button
    Friend WithEvents uxComboBoxAñoPlantilla As System.Windows.Forms.ComboBox
    Friend WithEvents uxCheckBoxCodigo As System.Windows.Forms.CheckBox
    Friend WithEvents uxTextBoxCodigoPlantilla As System.Windows.Forms.TextBox
    Friend WithEvents uxCheckBoxAño As System.Windows.Forms.CheckBox
    Friend WithEvents uxCheckBoxDenominacion As System.Windows.Forms.CheckBox
    Friend WithEvents uxTextBoxDenominacionPlantilla As System.Windows.Forms.TextBox
    Friend WithEvents uxComboBoxModalidadPlantilla As System.Windows.Forms.ComboBox
    Friend WithEvents uxCheckBoxModalidad As System.Windows.Forms.CheckBox
    Friend WithEvents uxButtonAñadirPlantilla As System.Windows.Forms.Button
    Friend WithEvents uxGroupBoxPlantillasIncluidas As System.Windows.Forms.GroupBox
    Friend WithEvents uxButtonEliminarPlantilla As System.Windows.Forms.Button
    Friend WithEvents uxDataGridViewPlantillasIncluidas As System.Windows.Forms.DataGridView
    Friend WithEvents uxErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents uxMenuGrid As Recursos.MenuGrid
    Friend WithEvents uxMenuEspecífico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuExportarExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxColumnIdPlantillaAccionParrilla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnIdPlantillaAccionInc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnIdParrilla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnPrioridad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnCompetencia As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents uxColumnNombreAñoInc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnCodAccionInc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnDenominacionInc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnModalidadInc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnHoras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnTarifaPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnTipoTarifaPC As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents uxColumnTarifaPCS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnTipoTarifaPCS As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents uxColumnIdPlantillaAccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnAño As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnDenominacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnModalidad As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
