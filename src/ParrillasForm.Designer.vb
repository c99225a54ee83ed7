<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParrillasForm
    Inherits Recursos.Comun.ControlUX.GalvaraFormBusqueda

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ParrillasForm))
        Me.uxToolStripContainer = New System.Windows.Forms.ToolStripContainer()
        Me.uxStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.uxToolStripStatusLabelFiltro = New System.Windows.Forms.ToolStripStatusLabel()
        Me.uxToolStripStatusLabelRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.uxToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.uxGroupBoxLeyenda = New System.Windows.Forms.GroupBox()
        Me.uxLabelLeyendaRestricciones = New System.Windows.Forms.Label()
        Me.uxButtonBuscar = New System.Windows.Forms.Button()
        Me.uxDataGridView = New System.Windows.Forms.DataGridView()
        Me.uxColumnIdParrilla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnRestricciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnNombreParrilla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnTarifa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnPlantillas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnSectores = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnClientes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxColumnTiposPlan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uxMenuGrid = New Recursos.MenuGrid(Me.components)
        Me.uxTabControlFiltros = New System.Windows.Forms.TabControl()
        Me.uxTabPageFiltrosParrillas = New System.Windows.Forms.TabPage()
        Me.uxListBoxTiposPlan = New System.Windows.Forms.ListBox()
        Me.uxCheckBoxTiposPlan = New System.Windows.Forms.CheckBox()
        Me.uxListBoxSectores = New System.Windows.Forms.ListBox()
        Me.uxCheckBoxSectores = New System.Windows.Forms.CheckBox()
        Me.uxListBoxLetras = New System.Windows.Forms.ListBox()
        Me.uxListBoxClientes = New System.Windows.Forms.ListBox()
        Me.uxCheckBoxClientes = New System.Windows.Forms.CheckBox()
        Me.uxComboBoxTarifa = New System.Windows.Forms.ComboBox()
        Me.uxCheckBoxTarifa = New System.Windows.Forms.CheckBox()
        Me.uxTextBoxNombreParrilla = New System.Windows.Forms.TextBox()
        Me.uxCheckBoxNombreParrilla = New System.Windows.Forms.CheckBox()
        Me.uxTabPageFiltrosPlantillas = New System.Windows.Forms.TabPage()
        Me.uxComboBoxModalidadPlantilla = New System.Windows.Forms.ComboBox()
        Me.uxCheckBoxModalidadPlantilla = New System.Windows.Forms.CheckBox()
        Me.uxCheckBoxDenominacionPlantilla = New System.Windows.Forms.CheckBox()
        Me.uxTextBoxDenominacionPlantilla = New System.Windows.Forms.TextBox()
        Me.uxComboBoxAñoPlantilla = New System.Windows.Forms.ComboBox()
        Me.uxCheckBoxCodigoPlantilla = New System.Windows.Forms.CheckBox()
        Me.uxTextBoxCodigoPlantilla = New System.Windows.Forms.TextBox()
        Me.uxCheckBoxAñoPlantilla = New System.Windows.Forms.CheckBox()
        Me.uxToolStripDatos = New System.Windows.Forms.ToolStrip()
        Me.uxToolStripButtonFiltrar = New System.Windows.Forms.ToolStripButton()
        Me.uxToolStripButtonBuscar = New System.Windows.Forms.ToolStripButton()
        Me.uxToolStripGeneral = New System.Windows.Forms.ToolStrip()
        Me.uxToolStripButtonNuevo = New System.Windows.Forms.ToolStripButton()
        Me.uxToolStripButtonVer = New System.Windows.Forms.ToolStripButton()
        Me.uxToolStripButtonModificar = New System.Windows.Forms.ToolStripButton()
        Me.uxToolStripButtonEliminar = New System.Windows.Forms.ToolStripButton()
        Me.uxToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.uxToolStripButtonSalir = New System.Windows.Forms.ToolStripButton()
        Me.uxToolStripOtros = New System.Windows.Forms.ToolStrip()
        Me.uxToolStripButtonVerRestricciones = New System.Windows.Forms.ToolStripButton()
        Me.uxToolStripButtonExcel = New System.Windows.Forms.ToolStripButton()
        Me.uxToolStripContainer.BottomToolStripPanel.SuspendLayout()
        Me.uxToolStripContainer.ContentPanel.SuspendLayout()
        Me.uxToolStripContainer.TopToolStripPanel.SuspendLayout()
        Me.uxToolStripContainer.SuspendLayout()
        Me.uxStatusStrip.SuspendLayout()
        Me.uxGroupBoxLeyenda.SuspendLayout()
        CType(Me.uxDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxTabControlFiltros.SuspendLayout()
        Me.uxTabPageFiltrosParrillas.SuspendLayout()
        Me.uxTabPageFiltrosPlantillas.SuspendLayout()
        Me.uxToolStripDatos.SuspendLayout()
        Me.uxToolStripGeneral.SuspendLayout()
        Me.uxToolStripOtros.SuspendLayout()
        Me.SuspendLayout()
        '
        'uxToolStripContainer
        '
        Me.uxToolStripContainer.BottomToolStripPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.uxToolStripContainer.BottomToolStripPanel.Controls.Add(Me.uxStatusStrip)
        Me.uxToolStripContainer.BottomToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'uxToolStripContainer.ContentPanel
        '
        Me.uxToolStripContainer.ContentPanel.BackColor = System.Drawing.SystemColors.Control
        Me.uxToolStripContainer.ContentPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.uxToolStripContainer.ContentPanel.Controls.Add(Me.uxGroupBoxLeyenda)
        Me.uxToolStripContainer.ContentPanel.Controls.Add(Me.uxButtonBuscar)
        Me.uxToolStripContainer.ContentPanel.Controls.Add(Me.uxDataGridView)
        Me.uxToolStripContainer.ContentPanel.Controls.Add(Me.uxTabControlFiltros)
        Me.uxToolStripContainer.ContentPanel.Size = New System.Drawing.Size(1016, 658)
        Me.uxToolStripContainer.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'uxToolStripContainer.LeftToolStripPanel
        '
        Me.uxToolStripContainer.LeftToolStripPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.uxToolStripContainer.LeftToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.uxToolStripContainer.LeftToolStripPanelVisible = False
        Me.uxToolStripContainer.Location = New System.Drawing.Point(0, 0)
        Me.uxToolStripContainer.Name = "uxToolStripContainer"
        '
        'uxToolStripContainer.RightToolStripPanel
        '
        Me.uxToolStripContainer.RightToolStripPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.uxToolStripContainer.RightToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.uxToolStripContainer.RightToolStripPanelVisible = False
        Me.uxToolStripContainer.Size = New System.Drawing.Size(1016, 734)
        Me.uxToolStripContainer.TabIndex = 0
        Me.uxToolStripContainer.Text = "ToolStripContainer1"
        '
        'uxToolStripContainer.TopToolStripPanel
        '
        Me.uxToolStripContainer.TopToolStripPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.uxToolStripContainer.TopToolStripPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.uxToolStripContainer.TopToolStripPanel.Controls.Add(Me.uxToolStripDatos)
        Me.uxToolStripContainer.TopToolStripPanel.Controls.Add(Me.uxToolStripGeneral)
        Me.uxToolStripContainer.TopToolStripPanel.Controls.Add(Me.uxToolStripOtros)
        Me.uxToolStripContainer.TopToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'uxStatusStrip
        '
        Me.uxStatusStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.uxStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxToolStripStatusLabelFiltro, Me.uxToolStripStatusLabelRegistros, Me.uxToolStripProgressBar})
        Me.uxStatusStrip.Location = New System.Drawing.Point(0, 0)
        Me.uxStatusStrip.Name = "uxStatusStrip"
        Me.uxStatusStrip.ShowItemToolTips = True
        Me.uxStatusStrip.Size = New System.Drawing.Size(1016, 22)
        Me.uxStatusStrip.TabIndex = 0
        '
        'uxToolStripStatusLabelFiltro
        '
        Me.uxToolStripStatusLabelFiltro.AutoToolTip = True
        Me.uxToolStripStatusLabelFiltro.BackColor = System.Drawing.SystemColors.Control
        Me.uxToolStripStatusLabelFiltro.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.uxToolStripStatusLabelFiltro.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.uxToolStripStatusLabelFiltro.Name = "uxToolStripStatusLabelFiltro"
        Me.uxToolStripStatusLabelFiltro.Size = New System.Drawing.Size(719, 17)
        Me.uxToolStripStatusLabelFiltro.Spring = True
        Me.uxToolStripStatusLabelFiltro.Text = "Sin filtro"
        Me.uxToolStripStatusLabelFiltro.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'uxToolStripStatusLabelRegistros
        '
        Me.uxToolStripStatusLabelRegistros.AutoSize = False
        Me.uxToolStripStatusLabelRegistros.BackColor = System.Drawing.SystemColors.Control
        Me.uxToolStripStatusLabelRegistros.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.uxToolStripStatusLabelRegistros.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.uxToolStripStatusLabelRegistros.Name = "uxToolStripStatusLabelRegistros"
        Me.uxToolStripStatusLabelRegistros.Size = New System.Drawing.Size(180, 17)
        Me.uxToolStripStatusLabelRegistros.Text = "Mostrando 0 registro(s)"
        Me.uxToolStripStatusLabelRegistros.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'uxToolStripProgressBar
        '
        Me.uxToolStripProgressBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.uxToolStripProgressBar.AutoSize = False
        Me.uxToolStripProgressBar.Name = "uxToolStripProgressBar"
        Me.uxToolStripProgressBar.Size = New System.Drawing.Size(100, 16)
        '
        'uxGroupBoxLeyenda
        '
        Me.uxGroupBoxLeyenda.Controls.Add(Me.uxLabelLeyendaRestricciones)
        Me.uxGroupBoxLeyenda.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.uxGroupBoxLeyenda.Location = New System.Drawing.Point(0, 609)
        Me.uxGroupBoxLeyenda.Name = "uxGroupBoxLeyenda"
        Me.uxGroupBoxLeyenda.Size = New System.Drawing.Size(1012, 45)
        Me.uxGroupBoxLeyenda.TabIndex = 8
        Me.uxGroupBoxLeyenda.TabStop = False
        Me.uxGroupBoxLeyenda.Text = "Lenda"
        '
        'uxLabelLeyendaRestricciones
        '
        Me.uxLabelLeyendaRestricciones.AutoSize = True
        Me.uxLabelLeyendaRestricciones.BackColor = System.Drawing.SystemColors.Control
        Me.uxLabelLeyendaRestricciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.uxLabelLeyendaRestricciones.ForeColor = System.Drawing.Color.Red
        Me.uxLabelLeyendaRestricciones.Location = New System.Drawing.Point(11, 17)
        Me.uxLabelLeyendaRestricciones.Name = "uxLabelLeyendaRestricciones"
        Me.uxLabelLeyendaRestricciones.Size = New System.Drawing.Size(294, 15)
        Me.uxLabelLeyendaRestricciones.TabIndex = 1
        Me.uxLabelLeyendaRestricciones.Text = "Parrillas que inclúen algunha plantilla con restricións de uso."
        '
        'uxButtonBuscar
        '
        Me.uxButtonBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonBuscar.Location = New System.Drawing.Point(936, 95)
        Me.uxButtonBuscar.Name = "uxButtonBuscar"
        Me.uxButtonBuscar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.uxButtonBuscar.Size = New System.Drawing.Size(60, 55)
        Me.uxButtonBuscar.TabIndex = 7
        Me.uxButtonBuscar.Tag = "Buscar"
        Me.uxButtonBuscar.Text = "Buscar"
        Me.uxButtonBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonBuscar.UseVisualStyleBackColor = True
        '
        'uxDataGridView
        '
        Me.uxDataGridView.AllowUserToAddRows = False
        Me.uxDataGridView.AllowUserToDeleteRows = False
        Me.uxDataGridView.AllowUserToResizeRows = False
        Me.uxDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.uxDataGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(184, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.uxDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.uxDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.uxDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.uxColumnIdParrilla, Me.uxColumnRestricciones, Me.uxColumnNombreParrilla, Me.uxColumnTarifa, Me.uxColumnPlantillas, Me.uxColumnSectores, Me.uxColumnClientes, Me.uxColumnTiposPlan})
        Me.uxDataGridView.ContextMenuStrip = Me.uxMenuGrid
        Me.uxDataGridView.GridColor = System.Drawing.Color.LightSkyBlue
        Me.uxDataGridView.Location = New System.Drawing.Point(3, 171)
        Me.uxDataGridView.Name = "uxDataGridView"
        Me.uxDataGridView.ReadOnly = True
        Me.uxDataGridView.Size = New System.Drawing.Size(1006, 435)
        Me.uxDataGridView.TabIndex = 5
        '
        'uxColumnIdParrilla
        '
        Me.uxColumnIdParrilla.DataPropertyName = "idparrilla"
        Me.uxColumnIdParrilla.HeaderText = "IdParrilla"
        Me.uxColumnIdParrilla.Name = "uxColumnIdParrilla"
        Me.uxColumnIdParrilla.ReadOnly = True
        Me.uxColumnIdParrilla.Visible = False
        '
        'uxColumnRestricciones
        '
        Me.uxColumnRestricciones.DataPropertyName = "Restricciones"
        Me.uxColumnRestricciones.HeaderText = "Restricciones"
        Me.uxColumnRestricciones.Name = "uxColumnRestricciones"
        Me.uxColumnRestricciones.ReadOnly = True
        Me.uxColumnRestricciones.Visible = False
        '
        'uxColumnNombreParrilla
        '
        Me.uxColumnNombreParrilla.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.uxColumnNombreParrilla.DataPropertyName = "nombreparrilla"
        Me.uxColumnNombreParrilla.FillWeight = 50.0!
        Me.uxColumnNombreParrilla.HeaderText = "Nome parrilla"
        Me.uxColumnNombreParrilla.Name = "uxColumnNombreParrilla"
        Me.uxColumnNombreParrilla.ReadOnly = True
        Me.uxColumnNombreParrilla.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'uxColumnTarifa
        '
        Me.uxColumnTarifa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnTarifa.DataPropertyName = "TarifaSiNo"
        Me.uxColumnTarifa.HeaderText = "Tarifa"
        Me.uxColumnTarifa.Name = "uxColumnTarifa"
        Me.uxColumnTarifa.ReadOnly = True
        Me.uxColumnTarifa.Width = 45
        '
        'uxColumnPlantillas
        '
        Me.uxColumnPlantillas.DataPropertyName = "Plantillas"
        Me.uxColumnPlantillas.HeaderText = "Plantilla(s)"
        Me.uxColumnPlantillas.Name = "uxColumnPlantillas"
        Me.uxColumnPlantillas.ReadOnly = True
        '
        'uxColumnSectores
        '
        Me.uxColumnSectores.DataPropertyName = "Sectores"
        Me.uxColumnSectores.HeaderText = "Sector(es)"
        Me.uxColumnSectores.Name = "uxColumnSectores"
        Me.uxColumnSectores.ReadOnly = True
        '
        'uxColumnClientes
        '
        Me.uxColumnClientes.DataPropertyName = "Clientes"
        Me.uxColumnClientes.HeaderText = "Cliente(s)"
        Me.uxColumnClientes.Name = "uxColumnClientes"
        Me.uxColumnClientes.ReadOnly = True
        '
        'uxColumnTiposPlan
        '
        Me.uxColumnTiposPlan.DataPropertyName = "TiposPlan"
        Me.uxColumnTiposPlan.HeaderText = "Tipo(s) plan"
        Me.uxColumnTiposPlan.Name = "uxColumnTiposPlan"
        Me.uxColumnTiposPlan.ReadOnly = True
        '
        'uxMenuGrid
        '
        Me.uxMenuGrid.Grid = Me.uxDataGridView
        Me.uxMenuGrid.IntegrarMenuAcciones = True
        Me.uxMenuGrid.Name = "uxMenuGrid"
        Me.uxMenuGrid.Size = New System.Drawing.Size(61, 4)
        '
        'uxTabControlFiltros
        '
        Me.uxTabControlFiltros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxTabControlFiltros.Controls.Add(Me.uxTabPageFiltrosParrillas)
        Me.uxTabControlFiltros.Controls.Add(Me.uxTabPageFiltrosPlantillas)
        Me.uxTabControlFiltros.Location = New System.Drawing.Point(3, 3)
        Me.uxTabControlFiltros.Name = "uxTabControlFiltros"
        Me.uxTabControlFiltros.SelectedIndex = 0
        Me.uxTabControlFiltros.Size = New System.Drawing.Size(1008, 162)
        Me.uxTabControlFiltros.TabIndex = 6
        '
        'uxTabPageFiltrosParrillas
        '
        Me.uxTabPageFiltrosParrillas.Controls.Add(Me.uxListBoxTiposPlan)
        Me.uxTabPageFiltrosParrillas.Controls.Add(Me.uxCheckBoxTiposPlan)
        Me.uxTabPageFiltrosParrillas.Controls.Add(Me.uxListBoxSectores)
        Me.uxTabPageFiltrosParrillas.Controls.Add(Me.uxCheckBoxSectores)
        Me.uxTabPageFiltrosParrillas.Controls.Add(Me.uxListBoxLetras)
        Me.uxTabPageFiltrosParrillas.Controls.Add(Me.uxListBoxClientes)
        Me.uxTabPageFiltrosParrillas.Controls.Add(Me.uxCheckBoxClientes)
        Me.uxTabPageFiltrosParrillas.Controls.Add(Me.uxComboBoxTarifa)
        Me.uxTabPageFiltrosParrillas.Controls.Add(Me.uxCheckBoxTarifa)
        Me.uxTabPageFiltrosParrillas.Controls.Add(Me.uxTextBoxNombreParrilla)
        Me.uxTabPageFiltrosParrillas.Controls.Add(Me.uxCheckBoxNombreParrilla)
        Me.uxTabPageFiltrosParrillas.Location = New System.Drawing.Point(4, 22)
        Me.uxTabPageFiltrosParrillas.Name = "uxTabPageFiltrosParrillas"
        Me.uxTabPageFiltrosParrillas.Padding = New System.Windows.Forms.Padding(3)
        Me.uxTabPageFiltrosParrillas.Size = New System.Drawing.Size(1000, 136)
        Me.uxTabPageFiltrosParrillas.TabIndex = 0
        Me.uxTabPageFiltrosParrillas.Text = "Filtros de parrillas"
        Me.uxTabPageFiltrosParrillas.UseVisualStyleBackColor = True
        '
        'uxListBoxTiposPlan
        '
        Me.uxListBoxTiposPlan.FormattingEnabled = True
        Me.uxListBoxTiposPlan.Location = New System.Drawing.Point(91, 70)
        Me.uxListBoxTiposPlan.Name = "uxListBoxTiposPlan"
        Me.uxListBoxTiposPlan.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.uxListBoxTiposPlan.Size = New System.Drawing.Size(208, 56)
        Me.uxListBoxTiposPlan.TabIndex = 5
        Me.uxListBoxTiposPlan.Visible = False
        '
        'uxCheckBoxTiposPlan
        '
        Me.uxCheckBoxTiposPlan.AutoSize = True
        Me.uxCheckBoxTiposPlan.Location = New System.Drawing.Point(10, 71)
        Me.uxCheckBoxTiposPlan.Name = "uxCheckBoxTiposPlan"
        Me.uxCheckBoxTiposPlan.Size = New System.Drawing.Size(82, 17)
        Me.uxCheckBoxTiposPlan.TabIndex = 4
        Me.uxCheckBoxTiposPlan.Text = "Tipo(s) plan"
        Me.uxCheckBoxTiposPlan.UseVisualStyleBackColor = True
        '
        'uxListBoxSectores
        '
        Me.uxListBoxSectores.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxListBoxSectores.FormattingEnabled = True
        Me.uxListBoxSectores.Location = New System.Drawing.Point(393, 70)
        Me.uxListBoxSectores.Name = "uxListBoxSectores"
        Me.uxListBoxSectores.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.uxListBoxSectores.Size = New System.Drawing.Size(529, 56)
        Me.uxListBoxSectores.TabIndex = 10
        Me.uxListBoxSectores.Visible = False
        '
        'uxCheckBoxSectores
        '
        Me.uxCheckBoxSectores.AutoSize = True
        Me.uxCheckBoxSectores.Location = New System.Drawing.Point(312, 71)
        Me.uxCheckBoxSectores.Name = "uxCheckBoxSectores"
        Me.uxCheckBoxSectores.Size = New System.Drawing.Size(76, 17)
        Me.uxCheckBoxSectores.TabIndex = 9
        Me.uxCheckBoxSectores.Text = "Sector(es)"
        Me.uxCheckBoxSectores.UseVisualStyleBackColor = True
        '
        'uxListBoxLetras
        '
        Me.uxListBoxLetras.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxListBoxLetras.FormattingEnabled = True
        Me.uxListBoxLetras.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "Ñ", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z", "Otros"})
        Me.uxListBoxLetras.Location = New System.Drawing.Point(928, 8)
        Me.uxListBoxLetras.Name = "uxListBoxLetras"
        Me.uxListBoxLetras.Size = New System.Drawing.Size(61, 56)
        Me.uxListBoxLetras.TabIndex = 8
        Me.uxListBoxLetras.Visible = False
        '
        'uxListBoxClientes
        '
        Me.uxListBoxClientes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxListBoxClientes.FormattingEnabled = True
        Me.uxListBoxClientes.Location = New System.Drawing.Point(393, 8)
        Me.uxListBoxClientes.Name = "uxListBoxClientes"
        Me.uxListBoxClientes.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.uxListBoxClientes.Size = New System.Drawing.Size(529, 56)
        Me.uxListBoxClientes.TabIndex = 7
        Me.uxListBoxClientes.Visible = False
        '
        'uxCheckBoxClientes
        '
        Me.uxCheckBoxClientes.AutoSize = True
        Me.uxCheckBoxClientes.Location = New System.Drawing.Point(312, 10)
        Me.uxCheckBoxClientes.Name = "uxCheckBoxClientes"
        Me.uxCheckBoxClientes.Size = New System.Drawing.Size(72, 17)
        Me.uxCheckBoxClientes.TabIndex = 6
        Me.uxCheckBoxClientes.Text = "Cliente(s)"
        Me.uxCheckBoxClientes.UseVisualStyleBackColor = True
        '
        'uxComboBoxTarifa
        '
        Me.uxComboBoxTarifa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxComboBoxTarifa.FormattingEnabled = True
        Me.uxComboBoxTarifa.Items.AddRange(New Object() {"No", "Sí"})
        Me.uxComboBoxTarifa.Location = New System.Drawing.Point(91, 39)
        Me.uxComboBoxTarifa.Name = "uxComboBoxTarifa"
        Me.uxComboBoxTarifa.Size = New System.Drawing.Size(45, 21)
        Me.uxComboBoxTarifa.TabIndex = 3
        Me.uxComboBoxTarifa.Visible = False
        '
        'uxCheckBoxTarifa
        '
        Me.uxCheckBoxTarifa.AutoSize = True
        Me.uxCheckBoxTarifa.Location = New System.Drawing.Point(10, 41)
        Me.uxCheckBoxTarifa.Name = "uxCheckBoxTarifa"
        Me.uxCheckBoxTarifa.Size = New System.Drawing.Size(54, 17)
        Me.uxCheckBoxTarifa.TabIndex = 2
        Me.uxCheckBoxTarifa.Text = "Tarifa"
        Me.uxCheckBoxTarifa.UseVisualStyleBackColor = True
        '
        'uxTextBoxNombreParrilla
        '
        Me.uxTextBoxNombreParrilla.Location = New System.Drawing.Point(91, 8)
        Me.uxTextBoxNombreParrilla.MaxLength = 200
        Me.uxTextBoxNombreParrilla.Name = "uxTextBoxNombreParrilla"
        Me.uxTextBoxNombreParrilla.Size = New System.Drawing.Size(208, 21)
        Me.uxTextBoxNombreParrilla.TabIndex = 1
        Me.uxTextBoxNombreParrilla.Visible = False
        '
        'uxCheckBoxNombreParrilla
        '
        Me.uxCheckBoxNombreParrilla.AutoSize = True
        Me.uxCheckBoxNombreParrilla.Location = New System.Drawing.Point(10, 10)
        Me.uxCheckBoxNombreParrilla.Name = "uxCheckBoxNombreParrilla"
        Me.uxCheckBoxNombreParrilla.Size = New System.Drawing.Size(53, 17)
        Me.uxCheckBoxNombreParrilla.TabIndex = 0
        Me.uxCheckBoxNombreParrilla.Text = "Nome"
        Me.uxCheckBoxNombreParrilla.UseVisualStyleBackColor = True
        '
        'uxTabPageFiltrosPlantillas
        '
        Me.uxTabPageFiltrosPlantillas.Controls.Add(Me.uxComboBoxModalidadPlantilla)
        Me.uxTabPageFiltrosPlantillas.Controls.Add(Me.uxCheckBoxModalidadPlantilla)
        Me.uxTabPageFiltrosPlantillas.Controls.Add(Me.uxCheckBoxDenominacionPlantilla)
        Me.uxTabPageFiltrosPlantillas.Controls.Add(Me.uxTextBoxDenominacionPlantilla)
        Me.uxTabPageFiltrosPlantillas.Controls.Add(Me.uxComboBoxAñoPlantilla)
        Me.uxTabPageFiltrosPlantillas.Controls.Add(Me.uxCheckBoxCodigoPlantilla)
        Me.uxTabPageFiltrosPlantillas.Controls.Add(Me.uxTextBoxCodigoPlantilla)
        Me.uxTabPageFiltrosPlantillas.Controls.Add(Me.uxCheckBoxAñoPlantilla)
        Me.uxTabPageFiltrosPlantillas.Location = New System.Drawing.Point(4, 22)
        Me.uxTabPageFiltrosPlantillas.Name = "uxTabPageFiltrosPlantillas"
        Me.uxTabPageFiltrosPlantillas.Padding = New System.Windows.Forms.Padding(3)
        Me.uxTabPageFiltrosPlantillas.Size = New System.Drawing.Size(1000, 136)
        Me.uxTabPageFiltrosPlantillas.TabIndex = 1
        Me.uxTabPageFiltrosPlantillas.Text = "Filtros por plantillas incluidas"
        Me.uxTabPageFiltrosPlantillas.UseVisualStyleBackColor = True
        '
        'uxComboBoxModalidadPlantilla
        '
        Me.uxComboBoxModalidadPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxComboBoxModalidadPlantilla.FormattingEnabled = True
        Me.uxComboBoxModalidadPlantilla.Items.AddRange(New Object() {"Presencial", "Distancia", "Mixta", "Teleformación"})
        Me.uxComboBoxModalidadPlantilla.Location = New System.Drawing.Point(166, 100)
        Me.uxComboBoxModalidadPlantilla.Name = "uxComboBoxModalidadPlantilla"
        Me.uxComboBoxModalidadPlantilla.Size = New System.Drawing.Size(143, 21)
        Me.uxComboBoxModalidadPlantilla.TabIndex = 7
        Me.uxComboBoxModalidadPlantilla.Visible = False
        '
        'uxCheckBoxModalidadPlantilla
        '
        Me.uxCheckBoxModalidadPlantilla.AutoSize = True
        Me.uxCheckBoxModalidadPlantilla.Location = New System.Drawing.Point(10, 102)
        Me.uxCheckBoxModalidadPlantilla.Name = "uxCheckBoxModalidadPlantilla"
        Me.uxCheckBoxModalidadPlantilla.Size = New System.Drawing.Size(113, 17)
        Me.uxCheckBoxModalidadPlantilla.TabIndex = 6
        Me.uxCheckBoxModalidadPlantilla.Text = "Modalidad plantilla"
        Me.uxCheckBoxModalidadPlantilla.UseVisualStyleBackColor = True
        '
        'uxCheckBoxDenominacionPlantilla
        '
        Me.uxCheckBoxDenominacionPlantilla.AutoSize = True
        Me.uxCheckBoxDenominacionPlantilla.Location = New System.Drawing.Point(10, 71)
        Me.uxCheckBoxDenominacionPlantilla.Name = "uxCheckBoxDenominacionPlantilla"
        Me.uxCheckBoxDenominacionPlantilla.Size = New System.Drawing.Size(131, 17)
        Me.uxCheckBoxDenominacionPlantilla.TabIndex = 4
        Me.uxCheckBoxDenominacionPlantilla.Text = "Denominación plantilla"
        Me.uxCheckBoxDenominacionPlantilla.UseVisualStyleBackColor = True
        '
        'uxTextBoxDenominacionPlantilla
        '
        Me.uxTextBoxDenominacionPlantilla.Location = New System.Drawing.Point(166, 69)
        Me.uxTextBoxDenominacionPlantilla.MaxLength = 200
        Me.uxTextBoxDenominacionPlantilla.Name = "uxTextBoxDenominacionPlantilla"
        Me.uxTextBoxDenominacionPlantilla.Size = New System.Drawing.Size(405, 21)
        Me.uxTextBoxDenominacionPlantilla.TabIndex = 5
        Me.uxTextBoxDenominacionPlantilla.Visible = False
        '
        'uxComboBoxAñoPlantilla
        '
        Me.uxComboBoxAñoPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxComboBoxAñoPlantilla.FormattingEnabled = True
        Me.uxComboBoxAñoPlantilla.Location = New System.Drawing.Point(166, 8)
        Me.uxComboBoxAñoPlantilla.Name = "uxComboBoxAñoPlantilla"
        Me.uxComboBoxAñoPlantilla.Size = New System.Drawing.Size(102, 21)
        Me.uxComboBoxAñoPlantilla.TabIndex = 1
        Me.uxComboBoxAñoPlantilla.Visible = False
        '
        'uxCheckBoxCodigoPlantilla
        '
        Me.uxCheckBoxCodigoPlantilla.AutoSize = True
        Me.uxCheckBoxCodigoPlantilla.Location = New System.Drawing.Point(10, 41)
        Me.uxCheckBoxCodigoPlantilla.Name = "uxCheckBoxCodigoPlantilla"
        Me.uxCheckBoxCodigoPlantilla.Size = New System.Drawing.Size(98, 17)
        Me.uxCheckBoxCodigoPlantilla.TabIndex = 2
        Me.uxCheckBoxCodigoPlantilla.Text = "Código plantilla"
        Me.uxCheckBoxCodigoPlantilla.UseVisualStyleBackColor = True
        '
        'uxTextBoxCodigoPlantilla
        '
        Me.uxTextBoxCodigoPlantilla.Location = New System.Drawing.Point(166, 39)
        Me.uxTextBoxCodigoPlantilla.MaxLength = 200
        Me.uxTextBoxCodigoPlantilla.Name = "uxTextBoxCodigoPlantilla"
        Me.uxTextBoxCodigoPlantilla.Size = New System.Drawing.Size(102, 21)
        Me.uxTextBoxCodigoPlantilla.TabIndex = 3
        Me.uxTextBoxCodigoPlantilla.Visible = False
        '
        'uxCheckBoxAñoPlantilla
        '
        Me.uxCheckBoxAñoPlantilla.AutoSize = True
        Me.uxCheckBoxAñoPlantilla.Location = New System.Drawing.Point(10, 10)
        Me.uxCheckBoxAñoPlantilla.Name = "uxCheckBoxAñoPlantilla"
        Me.uxCheckBoxAñoPlantilla.Size = New System.Drawing.Size(84, 17)
        Me.uxCheckBoxAñoPlantilla.TabIndex = 0
        Me.uxCheckBoxAñoPlantilla.Text = "Ano plantilla"
        Me.uxCheckBoxAñoPlantilla.UseVisualStyleBackColor = True
        '
        'uxToolStripDatos
        '
        Me.uxToolStripDatos.BackgroundImage = CType(resources.GetObject("uxToolStripDatos.BackgroundImage"), System.Drawing.Image)
        Me.uxToolStripDatos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.uxToolStripDatos.Dock = System.Windows.Forms.DockStyle.None
        Me.uxToolStripDatos.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.uxToolStripDatos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxToolStripButtonFiltrar, Me.uxToolStripButtonBuscar})
        Me.uxToolStripDatos.Location = New System.Drawing.Point(99, 0)
        Me.uxToolStripDatos.Name = "uxToolStripDatos"
        Me.uxToolStripDatos.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.uxToolStripDatos.Size = New System.Drawing.Size(51, 27)
        Me.uxToolStripDatos.TabIndex = 1
        Me.uxToolStripDatos.Text = "Datos"
        '
        'uxToolStripButtonFiltrar
        '
        Me.uxToolStripButtonFiltrar.AutoSize = False
        Me.uxToolStripButtonFiltrar.AutoToolTip = False
        Me.uxToolStripButtonFiltrar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonFiltrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.uxToolStripButtonFiltrar.Name = "uxToolStripButtonFiltrar"
        Me.uxToolStripButtonFiltrar.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonFiltrar.Text = "CheckSi16"
        Me.uxToolStripButtonFiltrar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.uxToolStripButtonFiltrar.ToolTipText = "Mostrar/Ocultar Filtros/Lenda"
        '
        'uxToolStripButtonBuscar
        '
        Me.uxToolStripButtonBuscar.AutoSize = False
        Me.uxToolStripButtonBuscar.AutoToolTip = False
        Me.uxToolStripButtonBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.uxToolStripButtonBuscar.Name = "uxToolStripButtonBuscar"
        Me.uxToolStripButtonBuscar.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonBuscar.Text = "Buscar16"
        Me.uxToolStripButtonBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.uxToolStripButtonBuscar.ToolTipText = "Buscar"
        '
        'uxToolStripGeneral
        '
        Me.uxToolStripGeneral.BackgroundImage = CType(resources.GetObject("uxToolStripGeneral.BackgroundImage"), System.Drawing.Image)
        Me.uxToolStripGeneral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.uxToolStripGeneral.Dock = System.Windows.Forms.DockStyle.None
        Me.uxToolStripGeneral.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.uxToolStripGeneral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxToolStripButtonNuevo, Me.uxToolStripButtonVer, Me.uxToolStripButtonModificar, Me.uxToolStripButtonEliminar, Me.uxToolStripSeparator, Me.uxToolStripButtonSalir})
        Me.uxToolStripGeneral.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.uxToolStripGeneral.Location = New System.Drawing.Point(3, 27)
        Me.uxToolStripGeneral.Name = "uxToolStripGeneral"
        Me.uxToolStripGeneral.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.uxToolStripGeneral.Size = New System.Drawing.Size(128, 27)
        Me.uxToolStripGeneral.TabIndex = 3
        Me.uxToolStripGeneral.Text = "General"
        '
        'uxToolStripButtonNuevo
        '
        Me.uxToolStripButtonNuevo.AutoSize = False
        Me.uxToolStripButtonNuevo.AutoToolTip = False
        Me.uxToolStripButtonNuevo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.uxToolStripButtonNuevo.Name = "uxToolStripButtonNuevo"
        Me.uxToolStripButtonNuevo.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonNuevo.Text = "Nuevo16"
        Me.uxToolStripButtonNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.uxToolStripButtonNuevo.ToolTipText = "Novo"
        '
        'uxToolStripButtonVer
        '
        Me.uxToolStripButtonVer.AutoSize = False
        Me.uxToolStripButtonVer.AutoToolTip = False
        Me.uxToolStripButtonVer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonVer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.uxToolStripButtonVer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.uxToolStripButtonVer.Name = "uxToolStripButtonVer"
        Me.uxToolStripButtonVer.Size = New System.Drawing.Size(23, 24)
        Me.uxToolStripButtonVer.Text = "Ver16"
        Me.uxToolStripButtonVer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.uxToolStripButtonVer.ToolTipText = "Ver"
        '
        'uxToolStripButtonModificar
        '
        Me.uxToolStripButtonModificar.AutoSize = False
        Me.uxToolStripButtonModificar.AutoToolTip = False
        Me.uxToolStripButtonModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.uxToolStripButtonModificar.Name = "uxToolStripButtonModificar"
        Me.uxToolStripButtonModificar.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonModificar.Text = "Modificar16"
        Me.uxToolStripButtonModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.uxToolStripButtonModificar.ToolTipText = "Modificar"
        '
        'uxToolStripButtonEliminar
        '
        Me.uxToolStripButtonEliminar.AutoSize = False
        Me.uxToolStripButtonEliminar.AutoToolTip = False
        Me.uxToolStripButtonEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.uxToolStripButtonEliminar.Name = "uxToolStripButtonEliminar"
        Me.uxToolStripButtonEliminar.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonEliminar.Text = "CheckNo16"
        Me.uxToolStripButtonEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.uxToolStripButtonEliminar.ToolTipText = "Eliminar"
        '
        'uxToolStripSeparator
        '
        Me.uxToolStripSeparator.AutoSize = False
        Me.uxToolStripSeparator.Name = "uxToolStripSeparator"
        Me.uxToolStripSeparator.Size = New System.Drawing.Size(6, 24)
        '
        'uxToolStripButtonSalir
        '
        Me.uxToolStripButtonSalir.AutoSize = False
        Me.uxToolStripButtonSalir.AutoToolTip = False
        Me.uxToolStripButtonSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.uxToolStripButtonSalir.Name = "uxToolStripButtonSalir"
        Me.uxToolStripButtonSalir.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonSalir.Text = "Salir16"
        Me.uxToolStripButtonSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.uxToolStripButtonSalir.ToolTipText = "Saír"
        '
        'uxToolStripOtros
        '
        Me.uxToolStripOtros.BackgroundImage = CType(resources.GetObject("uxToolStripOtros.BackgroundImage"), System.Drawing.Image)
        Me.uxToolStripOtros.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.uxToolStripOtros.Dock = System.Windows.Forms.DockStyle.None
        Me.uxToolStripOtros.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.uxToolStripOtros.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxToolStripButtonVerRestricciones, Me.uxToolStripButtonExcel})
        Me.uxToolStripOtros.Location = New System.Drawing.Point(131, 27)
        Me.uxToolStripOtros.Name = "uxToolStripOtros"
        Me.uxToolStripOtros.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.uxToolStripOtros.Size = New System.Drawing.Size(51, 27)
        Me.uxToolStripOtros.TabIndex = 5
        Me.uxToolStripOtros.Text = "Otros"
        '
        'uxToolStripButtonVerRestricciones
        '
        Me.uxToolStripButtonVerRestricciones.AutoSize = False
        Me.uxToolStripButtonVerRestricciones.AutoToolTip = False
        Me.uxToolStripButtonVerRestricciones.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonVerRestricciones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.uxToolStripButtonVerRestricciones.Name = "uxToolStripButtonVerRestricciones"
        Me.uxToolStripButtonVerRestricciones.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonVerRestricciones.Text = "Contrasena16"
        Me.uxToolStripButtonVerRestricciones.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.uxToolStripButtonVerRestricciones.ToolTipText = "Ver restricións"
        '
        'uxToolStripButtonExcel
        '
        Me.uxToolStripButtonExcel.AutoSize = False
        Me.uxToolStripButtonExcel.AutoToolTip = False
        Me.uxToolStripButtonExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.uxToolStripButtonExcel.Name = "uxToolStripButtonExcel"
        Me.uxToolStripButtonExcel.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonExcel.Text = "Excel16"
        Me.uxToolStripButtonExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.uxToolStripButtonExcel.ToolTipText = "Exportar a Excel (plantillas incluídas)"
        '
        'ParrillasForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.uxToolStripContainer)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "ParrillasForm"
        Me.NombreId = "@IdParrilla"
        Me.NombreIdRegistro = "IdParrilla"
        Me.ProcDelete = "up_fx_Parrillas_Delete"
        Me.ProcInsert = ""
        Me.ProcSelect = "up_fx_Parrillas_Select"
        Me.ProcUpdate = ""
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Pizarra16"
        Me.Text = "Parrillas de plantillas de acción"
        Me.ToolStripContainer = Me.uxToolStripContainer
        Me.uxToolStripContainer.BottomToolStripPanel.ResumeLayout(False)
        Me.uxToolStripContainer.BottomToolStripPanel.PerformLayout()
        Me.uxToolStripContainer.ContentPanel.ResumeLayout(False)
        Me.uxToolStripContainer.TopToolStripPanel.ResumeLayout(False)
        Me.uxToolStripContainer.TopToolStripPanel.PerformLayout()
        Me.uxToolStripContainer.ResumeLayout(False)
        Me.uxToolStripContainer.PerformLayout()
        Me.uxStatusStrip.ResumeLayout(False)
        Me.uxStatusStrip.PerformLayout()
        Me.uxGroupBoxLeyenda.ResumeLayout(False)
        Me.uxGroupBoxLeyenda.PerformLayout()
        CType(Me.uxDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxTabControlFiltros.ResumeLayout(False)
        Me.uxTabPageFiltrosParrillas.ResumeLayout(False)
        Me.uxTabPageFiltrosParrillas.PerformLayout()
        Me.uxTabPageFiltrosPlantillas.ResumeLayout(False)
        Me.uxTabPageFiltrosPlantillas.PerformLayout()
        Me.uxToolStripDatos.ResumeLayout(False)
        Me.uxToolStripDatos.PerformLayout()
        Me.uxToolStripGeneral.ResumeLayout(False)
        Me.uxToolStripGeneral.PerformLayout()
        Me.uxToolStripOtros.ResumeLayout(False)
        Me.uxToolStripOtros.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uxToolStripContainer As System.Windows.Forms.ToolStripContainer
    Friend WithEvents uxStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents uxToolStripStatusLabelFiltro As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents uxToolStripStatusLabelRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents uxToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents uxToolStripDatos As System.Windows.Forms.ToolStrip
    Friend WithEvents uxToolStripButtonFiltrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents uxTabControlFiltros As System.Windows.Forms.TabControl
    Friend WithEvents uxTabPageFiltrosPlantillas As System.Windows.Forms.TabPage
    Friend WithEvents uxComboBoxModalidadPlantilla As System.Windows.Forms.ComboBox
    Friend WithEvents uxCheckBoxModalidadPlantilla As System.Windows.Forms.CheckBox
    Friend WithEvents uxCheckBoxDenominacionPlantilla As System.Windows.Forms.CheckBox
    Friend WithEvents uxTextBoxDenominacionPlantilla As System.Windows.Forms.TextBox
    Friend WithEvents uxComboBoxAñoPlantilla As System.Windows.Forms.ComboBox
    Friend WithEvents uxCheckBoxCodigoPlantilla As System.Windows.Forms.CheckBox
    Friend WithEvents uxTextBoxCodigoPlantilla As System.Windows.Forms.TextBox
    Friend WithEvents uxCheckBoxAñoPlantilla As System.Windows.Forms.CheckBox
    Friend WithEvents uxTabPageFiltrosParrillas As System.Windows.Forms.TabPage
    Friend WithEvents uxListBoxTiposPlan As System.Windows.Forms.ListBox
    Friend WithEvents uxCheckBoxTiposPlan As System.Windows.Forms.CheckBox
    Friend WithEvents uxListBoxSectores As System.Windows.Forms.ListBox
    Friend WithEvents uxCheckBoxSectores As System.Windows.Forms.CheckBox
    Friend WithEvents uxListBoxLetras As System.Windows.Forms.ListBox
    Friend WithEvents uxListBoxClientes As System.Windows.Forms.ListBox
    Friend WithEvents uxCheckBoxClientes As System.Windows.Forms.CheckBox
    Friend WithEvents uxComboBoxTarifa As System.Windows.Forms.ComboBox
    Friend WithEvents uxCheckBoxTarifa As System.Windows.Forms.CheckBox
    Friend WithEvents uxTextBoxNombreParrilla As System.Windows.Forms.TextBox
    Friend WithEvents uxCheckBoxNombreParrilla As System.Windows.Forms.CheckBox
    Friend WithEvents uxButtonBuscar As System.Windows.Forms.Button
    Friend WithEvents uxGroupBoxLeyenda As System.Windows.Forms.GroupBox
    Friend WithEvents uxLabelLeyendaRestricciones As System.Windows.Forms.Label
    Friend WithEvents uxToolStripGeneral As System.Windows.Forms.ToolStrip
    Friend WithEvents uxToolStripButtonNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonVer As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents uxToolStripButtonSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripOtros As System.Windows.Forms.ToolStrip
    Friend WithEvents uxToolStripButtonVerRestricciones As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxMenuGrid As Recursos.MenuGrid
    Friend WithEvents uxColumnIdParrilla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnRestricciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnNombreParrilla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnTarifa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnPlantillas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnSectores As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnClientes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnTiposPlan As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
