<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlVersionesForm
    Inherits Recursos.Comun.ControlUX.GalvaraFormBusqueda

    'Form esta a substituir os métodos Dispose para limpar a lista de compoñentes.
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

    'Requerido por Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTA: o seguinte procedemento é requirido polo Windows Form Designer
    'Pódese modificar usando Windows Form Designer.  
    'Non o modifique usando o editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim CustomTableRow1 As Recursos.ComboBoxI.CustomTableRow = New Recursos.ComboBoxI.CustomTableRow
        Dim CustomTableRow2 As Recursos.ComboBoxI.CustomTableRow = New Recursos.ComboBoxI.CustomTableRow
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlVersionesForm))
        Me.uxToolStripContainer = New System.Windows.Forms.ToolStripContainer
        Me.uxStatusStrip = New System.Windows.Forms.StatusStrip
        Me.uxToolStripStatusLabelFiltro = New System.Windows.Forms.ToolStripStatusLabel
        Me.uxToolStripStatusLabelRegistros = New System.Windows.Forms.ToolStripStatusLabel
        Me.uxToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.uxDataGridView = New System.Windows.Forms.DataGridView
        Me.uxColumnIdRegistroCambios = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnModulo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnVersionPrincipal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnVersionSecundaria = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnFechaInicioDesarrollo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnPublicadoDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnFechaPublicacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnTexto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnPublicado = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxMenuGrid = New Recursos.MenuGrid(Me.components)
        Me.uxGroupBoxFiltros = New System.Windows.Forms.GroupBox
        Me.uxTextBoxTexto = New System.Windows.Forms.TextBox
        Me.uxCheckBoxTexto = New System.Windows.Forms.CheckBox
        Me.uxComboBoxIPublicado = New Recursos.ComboBoxI
        Me.uxCheckBoxPublicado = New System.Windows.Forms.CheckBox
        Me.uxDateTimePickerFechaPublicacionHasta = New System.Windows.Forms.DateTimePicker
        Me.uxLabelFechaPublicacionHasta = New System.Windows.Forms.Label
        Me.uxDateTimePickerFechaPublicacionDesde = New System.Windows.Forms.DateTimePicker
        Me.uxCheckBoxFechaPublicacion = New System.Windows.Forms.CheckBox
        Me.uxTextBoxVersionSecundaria = New System.Windows.Forms.TextBox
        Me.uxCheckBoxVersionSecundaria = New System.Windows.Forms.CheckBox
        Me.uxButtonBuscar = New System.Windows.Forms.Button
        Me.uxComboBoxModulo = New System.Windows.Forms.ComboBox
        Me.uxCheckBoxModulo = New System.Windows.Forms.CheckBox
        Me.uxDateTimePickerFechaDesarrolloHasta = New System.Windows.Forms.DateTimePicker
        Me.uxLabelFechaDesarrolloHasta = New System.Windows.Forms.Label
        Me.uxDateTimePickerFechaDesarrolloDesde = New System.Windows.Forms.DateTimePicker
        Me.uxCheckBoxFechaDesarrollo = New System.Windows.Forms.CheckBox
        Me.uxTextBoxVersionPrincipal = New System.Windows.Forms.TextBox
        Me.uxCheckBoxVersionPrincipal = New System.Windows.Forms.CheckBox
        Me.uxToolStripGeneral = New System.Windows.Forms.ToolStrip
        Me.uxToolStripButtonNuevo = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripButtonVer = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripButtonModificar = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripButtonEliminar = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.uxToolStripButtonSalir = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripDatos = New System.Windows.Forms.ToolStrip
        Me.uxToolStripButtonFiltrar = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripButtonBuscar = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripContainer.BottomToolStripPanel.SuspendLayout()
        Me.uxToolStripContainer.ContentPanel.SuspendLayout()
        Me.uxToolStripContainer.TopToolStripPanel.SuspendLayout()
        Me.uxToolStripContainer.SuspendLayout()
        Me.uxStatusStrip.SuspendLayout()
        CType(Me.uxDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxGroupBoxFiltros.SuspendLayout()
        Me.uxToolStripGeneral.SuspendLayout()
        Me.uxToolStripDatos.SuspendLayout()
        Me.SuspendLayout()
        '
        'uxToolStripContainer
        '
        '
        'uxToolStripContainer.BottomToolStripPanel
        '
        Me.uxToolStripContainer.BottomToolStripPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.uxToolStripContainer.BottomToolStripPanel.Controls.Add(Me.uxStatusStrip)
        Me.uxToolStripContainer.BottomToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'uxToolStripContainer.ContentPanel
        '
        Me.uxToolStripContainer.ContentPanel.BackColor = System.Drawing.SystemColors.Control
        Me.uxToolStripContainer.ContentPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.uxToolStripContainer.ContentPanel.Controls.Add(Me.uxDataGridView)
        Me.uxToolStripContainer.ContentPanel.Controls.Add(Me.uxGroupBoxFiltros)
        Me.uxToolStripContainer.ContentPanel.Size = New System.Drawing.Size(1016, 685)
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
        Me.uxToolStripContainer.TopToolStripPanel.Controls.Add(Me.uxToolStripGeneral)
        Me.uxToolStripContainer.TopToolStripPanel.Controls.Add(Me.uxToolStripDatos)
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
        Me.uxToolStripStatusLabelFiltro.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.uxToolStripStatusLabelFiltro.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.uxToolStripStatusLabelFiltro.Name = "uxToolStripStatusLabelFiltro"
        Me.uxToolStripStatusLabelFiltro.Size = New System.Drawing.Size(719, 17)
        Me.uxToolStripStatusLabelFiltro.Spring = True
        Me.uxToolStripStatusLabelFiltro.Text = "Sen filtro"
        Me.uxToolStripStatusLabelFiltro.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'uxToolStripStatusLabelRegistros
        '
        Me.uxToolStripStatusLabelRegistros.AutoSize = False
        Me.uxToolStripStatusLabelRegistros.BackColor = System.Drawing.SystemColors.Control
        Me.uxToolStripStatusLabelRegistros.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.uxToolStripStatusLabelRegistros.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.uxToolStripStatusLabelRegistros.Name = "uxToolStripStatusLabelRegistros"
        Me.uxToolStripStatusLabelRegistros.Size = New System.Drawing.Size(180, 17)
        Me.uxToolStripStatusLabelRegistros.Text = "Mostrando 0 rexistro(s)"
        Me.uxToolStripStatusLabelRegistros.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'uxToolStripProgressBar
        '
        Me.uxToolStripProgressBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.uxToolStripProgressBar.AutoSize = False
        Me.uxToolStripProgressBar.Name = "uxToolStripProgressBar"
        Me.uxToolStripProgressBar.Size = New System.Drawing.Size(100, 16)
        '
        'uxDataGridView
        '
        Me.uxDataGridView.AllowUserToAddRows = False
        Me.uxDataGridView.AllowUserToDeleteRows = False
        Me.uxDataGridView.AllowUserToResizeRows = False
        Me.uxDataGridView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.uxDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.uxDataGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.uxDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.uxDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.uxColumnIdRegistroCambios, Me.uxColumnModulo, Me.uxColumnVersionPrincipal, Me.uxColumnVersionSecundaria, Me.uxColumnFechaInicioDesarrollo, Me.uxColumnPublicadoDesc, Me.uxColumnFechaPublicacion, Me.uxColumnTexto, Me.uxColumnPublicado})
        Me.uxDataGridView.ContextMenuStrip = Me.uxMenuGrid
        Me.uxDataGridView.GridColor = System.Drawing.Color.LightSkyBlue
        Me.uxDataGridView.Location = New System.Drawing.Point(3, 148)
        Me.uxDataGridView.Name = "uxDataGridView"
        Me.uxDataGridView.ReadOnly = True
        Me.uxDataGridView.Size = New System.Drawing.Size(1006, 518)
        Me.uxDataGridView.TabIndex = 1
        '
        'uxColumnIdRegistroCambios
        '
        Me.uxColumnIdRegistroCambios.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnIdRegistroCambios.DataPropertyName = "IdRegistroCambios"
        Me.uxColumnIdRegistroCambios.HeaderText = "IdRegistroCambios"
        Me.uxColumnIdRegistroCambios.Name = "uxColumnIdRegistroCambios"
        Me.uxColumnIdRegistroCambios.ReadOnly = True
        Me.uxColumnIdRegistroCambios.Visible = False
        '
        'uxColumnModulo
        '
        Me.uxColumnModulo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.uxColumnModulo.DataPropertyName = "Modulo"
        Me.uxColumnModulo.HeaderText = "Módulo"
        Me.uxColumnModulo.Name = "uxColumnModulo"
        Me.uxColumnModulo.ReadOnly = True
        '
        'uxColumnVersionPrincipal
        '
        Me.uxColumnVersionPrincipal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnVersionPrincipal.DataPropertyName = "VersionPrincipal"
        Me.uxColumnVersionPrincipal.HeaderText = "Versión Principal"
        Me.uxColumnVersionPrincipal.Name = "uxColumnVersionPrincipal"
        Me.uxColumnVersionPrincipal.ReadOnly = True
        Me.uxColumnVersionPrincipal.Width = 70
        '
        'uxColumnVersionSecundaria
        '
        Me.uxColumnVersionSecundaria.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnVersionSecundaria.DataPropertyName = "VersionSecundaria"
        Me.uxColumnVersionSecundaria.HeaderText = "Versión Secundaria"
        Me.uxColumnVersionSecundaria.Name = "uxColumnVersionSecundaria"
        Me.uxColumnVersionSecundaria.ReadOnly = True
        Me.uxColumnVersionSecundaria.Width = 70
        '
        'uxColumnFechaInicioDesarrollo
        '
        Me.uxColumnFechaInicioDesarrollo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnFechaInicioDesarrollo.DataPropertyName = "FechaInicioDesarrollo"
        Me.uxColumnFechaInicioDesarrollo.HeaderText = "D. Inicio Desenrolo"
        Me.uxColumnFechaInicioDesarrollo.Name = "uxColumnFechaInicioDesarrollo"
        Me.uxColumnFechaInicioDesarrollo.ReadOnly = True
        Me.uxColumnFechaInicioDesarrollo.Width = 70
        '
        'uxColumnPublicadoDesc
        '
        Me.uxColumnPublicadoDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnPublicadoDesc.DataPropertyName = "PublicadoDesc"
        Me.uxColumnPublicadoDesc.HeaderText = "Publicado"
        Me.uxColumnPublicadoDesc.Name = "uxColumnPublicadoDesc"
        Me.uxColumnPublicadoDesc.ReadOnly = True
        Me.uxColumnPublicadoDesc.Width = 60
        '
        'uxColumnFechaPublicacion
        '
        Me.uxColumnFechaPublicacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnFechaPublicacion.DataPropertyName = "FechaPublicacion"
        Me.uxColumnFechaPublicacion.HeaderText = "D. Publicación"
        Me.uxColumnFechaPublicacion.Name = "uxColumnFechaPublicacion"
        Me.uxColumnFechaPublicacion.ReadOnly = True
        Me.uxColumnFechaPublicacion.Width = 70
        '
        'uxColumnTexto
        '
        Me.uxColumnTexto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.uxColumnTexto.DataPropertyName = "Texto"
        Me.uxColumnTexto.HeaderText = "Texto"
        Me.uxColumnTexto.Name = "uxColumnTexto"
        Me.uxColumnTexto.ReadOnly = True
        '
        'uxColumnPublicado
        '
        Me.uxColumnPublicado.DataPropertyName = "Publicado"
        Me.uxColumnPublicado.HeaderText = "PublicadoValor"
        Me.uxColumnPublicado.Name = "uxColumnPublicado"
        Me.uxColumnPublicado.ReadOnly = True
        Me.uxColumnPublicado.Visible = False
        '
        'uxMenuGrid
        '
        Me.uxMenuGrid.Grid = Me.uxDataGridView
        Me.uxMenuGrid.IntegrarMenuAcciones = True
        Me.uxMenuGrid.Name = "uxMenuGrid"
        Me.uxMenuGrid.Size = New System.Drawing.Size(61, 4)
        '
        'uxGroupBoxFiltros
        '
        Me.uxGroupBoxFiltros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBoxFiltros.BackColor = System.Drawing.SystemColors.Control
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxTextBoxTexto)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxCheckBoxTexto)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxComboBoxIPublicado)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxCheckBoxPublicado)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxDateTimePickerFechaPublicacionHasta)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxLabelFechaPublicacionHasta)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxDateTimePickerFechaPublicacionDesde)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxCheckBoxFechaPublicacion)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxTextBoxVersionSecundaria)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxCheckBoxVersionSecundaria)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxButtonBuscar)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxComboBoxModulo)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxCheckBoxModulo)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxDateTimePickerFechaDesarrolloHasta)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxLabelFechaDesarrolloHasta)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxDateTimePickerFechaDesarrolloDesde)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxCheckBoxFechaDesarrollo)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxTextBoxVersionPrincipal)
        Me.uxGroupBoxFiltros.Controls.Add(Me.uxCheckBoxVersionPrincipal)
        Me.uxGroupBoxFiltros.Location = New System.Drawing.Point(3, 3)
        Me.uxGroupBoxFiltros.Name = "uxGroupBoxFiltros"
        Me.uxGroupBoxFiltros.Size = New System.Drawing.Size(1006, 139)
        Me.uxGroupBoxFiltros.TabIndex = 0
        Me.uxGroupBoxFiltros.TabStop = False
        '
        'uxTextBoxTexto
        '
        Me.uxTextBoxTexto.Location = New System.Drawing.Point(67, 115)
        Me.uxTextBoxTexto.MaxLength = 200
        Me.uxTextBoxTexto.Name = "uxTextBoxTexto"
        Me.uxTextBoxTexto.Size = New System.Drawing.Size(312, 21)
        Me.uxTextBoxTexto.TabIndex = 9
        Me.uxTextBoxTexto.Visible = False
        '
        'uxCheckBoxTexto
        '
        Me.uxCheckBoxTexto.AutoSize = True
        Me.uxCheckBoxTexto.Location = New System.Drawing.Point(7, 117)
        Me.uxCheckBoxTexto.Name = "uxCheckBoxTexto"
        Me.uxCheckBoxTexto.Size = New System.Drawing.Size(54, 17)
        Me.uxCheckBoxTexto.TabIndex = 8
        Me.uxCheckBoxTexto.Text = "Texto"
        Me.uxCheckBoxTexto.UseVisualStyleBackColor = True
        '
        'uxComboBoxIPublicado
        '
        Me.uxComboBoxIPublicado.ColorFoco = System.Drawing.Color.LightCyan
        CustomTableRow1.Nombre = "No"
        CustomTableRow1.Valor = 0
        CustomTableRow2.Nombre = "Sí"
        CustomTableRow2.Valor = 1
        Me.uxComboBoxIPublicado.CustomTable.Add(CustomTableRow1)
        Me.uxComboBoxIPublicado.CustomTable.Add(CustomTableRow2)
        Me.uxComboBoxIPublicado.DisplayMember = "Nombre"
        Me.uxComboBoxIPublicado.FormattingEnabled = True
        Me.uxComboBoxIPublicado.Location = New System.Drawing.Point(84, 90)
        Me.uxComboBoxIPublicado.MiembroMostrar = Nothing
        Me.uxComboBoxIPublicado.MiembroValor = Nothing
        Me.uxComboBoxIPublicado.Name = "uxComboBoxIPublicado"
        Me.uxComboBoxIPublicado.ProcSelect = Nothing
        Me.uxComboBoxIPublicado.Size = New System.Drawing.Size(55, 21)
        Me.uxComboBoxIPublicado.TabIndex = 7
        Me.uxComboBoxIPublicado.UsarCustomTable = True
        Me.uxComboBoxIPublicado.ValueMember = "Valor"
        Me.uxComboBoxIPublicado.Visible = False
        '
        'uxCheckBoxPublicado
        '
        Me.uxCheckBoxPublicado.AutoSize = True
        Me.uxCheckBoxPublicado.Location = New System.Drawing.Point(7, 92)
        Me.uxCheckBoxPublicado.Name = "uxCheckBoxPublicado"
        Me.uxCheckBoxPublicado.Size = New System.Drawing.Size(71, 17)
        Me.uxCheckBoxPublicado.TabIndex = 6
        Me.uxCheckBoxPublicado.Text = "Publicado"
        Me.uxCheckBoxPublicado.UseVisualStyleBackColor = True
        '
        'uxDateTimePickerFechaPublicacionHasta
        '
        Me.uxDateTimePickerFechaPublicacionHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.uxDateTimePickerFechaPublicacionHasta.Location = New System.Drawing.Point(681, 39)
        Me.uxDateTimePickerFechaPublicacionHasta.Name = "uxDateTimePickerFechaPublicacionHasta"
        Me.uxDateTimePickerFechaPublicacionHasta.Size = New System.Drawing.Size(80, 21)
        Me.uxDateTimePickerFechaPublicacionHasta.TabIndex = 17
        Me.uxDateTimePickerFechaPublicacionHasta.Visible = False
        '
        'uxLabelFechaPublicacionHasta
        '
        Me.uxLabelFechaPublicacionHasta.AutoSize = True
        Me.uxLabelFechaPublicacionHasta.Location = New System.Drawing.Point(649, 44)
        Me.uxLabelFechaPublicacionHasta.Name = "uxLabelFechaPublicacionHasta"
        Me.uxLabelFechaPublicacionHasta.Size = New System.Drawing.Size(23, 13)
        Me.uxLabelFechaPublicacionHasta.TabIndex = 16
        Me.uxLabelFechaPublicacionHasta.Text = "ata"
        Me.uxLabelFechaPublicacionHasta.Visible = False
        '
        'uxDateTimePickerFechaPublicacionDesde
        '
        Me.uxDateTimePickerFechaPublicacionDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.uxDateTimePickerFechaPublicacionDesde.Location = New System.Drawing.Point(563, 40)
        Me.uxDateTimePickerFechaPublicacionDesde.Name = "uxDateTimePickerFechaPublicacionDesde"
        Me.uxDateTimePickerFechaPublicacionDesde.Size = New System.Drawing.Size(80, 21)
        Me.uxDateTimePickerFechaPublicacionDesde.TabIndex = 15
        Me.uxDateTimePickerFechaPublicacionDesde.Visible = False
        '
        'uxCheckBoxFechaPublicacion
        '
        Me.uxCheckBoxFechaPublicacion.AutoSize = True
        Me.uxCheckBoxFechaPublicacion.Location = New System.Drawing.Point(428, 42)
        Me.uxCheckBoxFechaPublicacion.Name = "uxCheckBoxFechaPublicacion"
        Me.uxCheckBoxFechaPublicacion.Size = New System.Drawing.Size(92, 17)
        Me.uxCheckBoxFechaPublicacion.TabIndex = 14
        Me.uxCheckBoxFechaPublicacion.Text = "D. publicación"
        Me.uxCheckBoxFechaPublicacion.UseVisualStyleBackColor = True
        '
        'uxTextBoxVersionSecundaria
        '
        Me.uxTextBoxVersionSecundaria.Location = New System.Drawing.Point(129, 65)
        Me.uxTextBoxVersionSecundaria.MaxLength = 200
        Me.uxTextBoxVersionSecundaria.Name = "uxTextBoxVersionSecundaria"
        Me.uxTextBoxVersionSecundaria.Size = New System.Drawing.Size(51, 21)
        Me.uxTextBoxVersionSecundaria.TabIndex = 5
        Me.uxTextBoxVersionSecundaria.Visible = False
        '
        'uxCheckBoxVersionSecundaria
        '
        Me.uxCheckBoxVersionSecundaria.AutoSize = True
        Me.uxCheckBoxVersionSecundaria.Location = New System.Drawing.Point(7, 67)
        Me.uxCheckBoxVersionSecundaria.Name = "uxCheckBoxVersionSecundaria"
        Me.uxCheckBoxVersionSecundaria.Size = New System.Drawing.Size(116, 17)
        Me.uxCheckBoxVersionSecundaria.TabIndex = 4
        Me.uxCheckBoxVersionSecundaria.Text = "Version secundaria"
        Me.uxCheckBoxVersionSecundaria.UseVisualStyleBackColor = True
        '
        'uxButtonBuscar
        '
        Me.uxButtonBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonBuscar.Location = New System.Drawing.Point(939, 78)
        Me.uxButtonBuscar.Name = "uxButtonBuscar"
        Me.uxButtonBuscar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.uxButtonBuscar.Size = New System.Drawing.Size(60, 55)
        Me.uxButtonBuscar.TabIndex = 18
        Me.uxButtonBuscar.Tag = "Buscar"
        Me.uxButtonBuscar.Text = "Buscar"
        Me.uxButtonBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.uxButtonBuscar.UseVisualStyleBackColor = True
        '
        'uxComboBoxModulo
        '
        Me.uxComboBoxModulo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.uxComboBoxModulo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.uxComboBoxModulo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxComboBoxModulo.FormattingEnabled = True
        Me.uxComboBoxModulo.Location = New System.Drawing.Point(67, 15)
        Me.uxComboBoxModulo.Name = "uxComboBoxModulo"
        Me.uxComboBoxModulo.Size = New System.Drawing.Size(312, 21)
        Me.uxComboBoxModulo.TabIndex = 1
        Me.uxComboBoxModulo.Visible = False
        '
        'uxCheckBoxModulo
        '
        Me.uxCheckBoxModulo.AutoSize = True
        Me.uxCheckBoxModulo.Location = New System.Drawing.Point(7, 17)
        Me.uxCheckBoxModulo.Name = "uxCheckBoxModulo"
        Me.uxCheckBoxModulo.Size = New System.Drawing.Size(60, 17)
        Me.uxCheckBoxModulo.TabIndex = 0
        Me.uxCheckBoxModulo.Text = "Módulo"
        Me.uxCheckBoxModulo.UseVisualStyleBackColor = True
        '
        'uxDateTimePickerFechaDesarrolloHasta
        '
        Me.uxDateTimePickerFechaDesarrolloHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.uxDateTimePickerFechaDesarrolloHasta.Location = New System.Drawing.Point(681, 14)
        Me.uxDateTimePickerFechaDesarrolloHasta.Name = "uxDateTimePickerFechaDesarrolloHasta"
        Me.uxDateTimePickerFechaDesarrolloHasta.Size = New System.Drawing.Size(80, 21)
        Me.uxDateTimePickerFechaDesarrolloHasta.TabIndex = 13
        Me.uxDateTimePickerFechaDesarrolloHasta.Visible = False
        '
        'uxLabelFechaDesarrolloHasta
        '
        Me.uxLabelFechaDesarrolloHasta.AutoSize = True
        Me.uxLabelFechaDesarrolloHasta.Location = New System.Drawing.Point(649, 17)
        Me.uxLabelFechaDesarrolloHasta.Name = "uxLabelFechaDesarrolloHasta"
        Me.uxLabelFechaDesarrolloHasta.Size = New System.Drawing.Size(23, 13)
        Me.uxLabelFechaDesarrolloHasta.TabIndex = 12
        Me.uxLabelFechaDesarrolloHasta.Text = "ata"
        Me.uxLabelFechaDesarrolloHasta.Visible = False
        '
        'uxDateTimePickerFechaDesarrolloDesde
        '
        Me.uxDateTimePickerFechaDesarrolloDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.uxDateTimePickerFechaDesarrolloDesde.Location = New System.Drawing.Point(563, 15)
        Me.uxDateTimePickerFechaDesarrolloDesde.Name = "uxDateTimePickerFechaDesarrolloDesde"
        Me.uxDateTimePickerFechaDesarrolloDesde.Size = New System.Drawing.Size(80, 21)
        Me.uxDateTimePickerFechaDesarrolloDesde.TabIndex = 11
        Me.uxDateTimePickerFechaDesarrolloDesde.Visible = False
        '
        'uxCheckBoxFechaDesarrollo
        '
        Me.uxCheckBoxFechaDesarrollo.AutoSize = True
        Me.uxCheckBoxFechaDesarrollo.Location = New System.Drawing.Point(428, 17)
        Me.uxCheckBoxFechaDesarrollo.Name = "uxCheckBoxFechaDesarrollo"
        Me.uxCheckBoxFechaDesarrollo.Size = New System.Drawing.Size(128, 17)
        Me.uxCheckBoxFechaDesarrollo.TabIndex = 10
        Me.uxCheckBoxFechaDesarrollo.Text = "D. inicio de desenrolo"
        Me.uxCheckBoxFechaDesarrollo.UseVisualStyleBackColor = True
        '
        'uxTextBoxVersionPrincipal
        '
        Me.uxTextBoxVersionPrincipal.Location = New System.Drawing.Point(129, 40)
        Me.uxTextBoxVersionPrincipal.MaxLength = 200
        Me.uxTextBoxVersionPrincipal.Name = "uxTextBoxVersionPrincipal"
        Me.uxTextBoxVersionPrincipal.Size = New System.Drawing.Size(51, 21)
        Me.uxTextBoxVersionPrincipal.TabIndex = 3
        Me.uxTextBoxVersionPrincipal.Visible = False
        '
        'uxCheckBoxVersionPrincipal
        '
        Me.uxCheckBoxVersionPrincipal.AutoSize = True
        Me.uxCheckBoxVersionPrincipal.Location = New System.Drawing.Point(7, 42)
        Me.uxCheckBoxVersionPrincipal.Name = "uxCheckBoxVersionPrincipal"
        Me.uxCheckBoxVersionPrincipal.Size = New System.Drawing.Size(103, 17)
        Me.uxCheckBoxVersionPrincipal.TabIndex = 2
        Me.uxCheckBoxVersionPrincipal.Text = "Version principal"
        Me.uxCheckBoxVersionPrincipal.UseVisualStyleBackColor = True
        '
        'uxToolStripGeneral
        '
        Me.uxToolStripGeneral.BackgroundImage = CType(resources.GetObject("uxToolStripGeneral.BackgroundImage"), System.Drawing.Image)
        Me.uxToolStripGeneral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.uxToolStripGeneral.Dock = System.Windows.Forms.DockStyle.None
        Me.uxToolStripGeneral.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.uxToolStripGeneral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxToolStripButtonNuevo, Me.uxToolStripButtonVer, Me.uxToolStripButtonModificar, Me.uxToolStripButtonEliminar, Me.uxToolStripSeparator, Me.uxToolStripButtonSalir})
        Me.uxToolStripGeneral.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.uxToolStripGeneral.Location = New System.Drawing.Point(3, 0)
        Me.uxToolStripGeneral.Name = "uxToolStripGeneral"
        Me.uxToolStripGeneral.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.uxToolStripGeneral.Size = New System.Drawing.Size(128, 27)
        Me.uxToolStripGeneral.TabIndex = 0
        Me.uxToolStripGeneral.Text = "Xeral"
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
        'uxToolStripDatos
        '
        Me.uxToolStripDatos.BackgroundImage = CType(resources.GetObject("uxToolStripDatos.BackgroundImage"), System.Drawing.Image)
        Me.uxToolStripDatos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.uxToolStripDatos.Dock = System.Windows.Forms.DockStyle.None
        Me.uxToolStripDatos.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.uxToolStripDatos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxToolStripButtonFiltrar, Me.uxToolStripButtonBuscar})
        Me.uxToolStripDatos.Location = New System.Drawing.Point(131, 0)
        Me.uxToolStripDatos.Name = "uxToolStripDatos"
        Me.uxToolStripDatos.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.uxToolStripDatos.Size = New System.Drawing.Size(82, 27)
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
        Me.uxToolStripButtonFiltrar.ToolTipText = "Mostrar/Ocultar Filtros"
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
        'ControlVersionesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.uxToolStripContainer)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(480, 320)
        Me.Name = "ControlVersionesForm"
        Me.NombreId = "@IdRegistroCambios"
        Me.NombreIdRegistro = "IdRegistroCambios"
        Me.ProcDelete = "up_fx_RegistroCambios_Delete"
        Me.ProcInsert = ""
        Me.ProcSelect = "up_fx_RegistroCambios_Select"
        Me.ProcUpdate = ""
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Proyecto16"
        Me.Text = "Control de versións"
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
        CType(Me.uxDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxGroupBoxFiltros.ResumeLayout(False)
        Me.uxGroupBoxFiltros.PerformLayout()
        Me.uxToolStripGeneral.ResumeLayout(False)
        Me.uxToolStripGeneral.PerformLayout()
        Me.uxToolStripDatos.ResumeLayout(False)
        Me.uxToolStripDatos.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uxToolStripContainer As System.Windows.Forms.ToolStripContainer
    Friend WithEvents uxStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents uxToolStripStatusLabelFiltro As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents uxToolStripStatusLabelRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents uxToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents uxDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents uxGroupBoxFiltros As System.Windows.Forms.GroupBox
    Friend WithEvents uxComboBoxModulo As System.Windows.Forms.ComboBox
    Friend WithEvents uxCheckBoxModulo As System.Windows.Forms.CheckBox
    Friend WithEvents uxDateTimePickerFechaDesarrolloHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents uxLabelFechaDesarrolloHasta As System.Windows.Forms.Label
    Friend WithEvents uxDateTimePickerFechaDesarrolloDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents uxCheckBoxFechaDesarrollo As System.Windows.Forms.CheckBox
    Friend WithEvents uxTextBoxVersionPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents uxCheckBoxVersionPrincipal As System.Windows.Forms.CheckBox
    Friend WithEvents uxToolStripGeneral As System.Windows.Forms.ToolStrip
    Friend WithEvents uxToolStripButtonNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents uxToolStripButtonSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripDatos As System.Windows.Forms.ToolStrip
    Friend WithEvents uxToolStripButtonFiltrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonVer As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxButtonBuscar As System.Windows.Forms.Button
    Friend WithEvents uxDateTimePickerFechaPublicacionHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents uxLabelFechaPublicacionHasta As System.Windows.Forms.Label
    Friend WithEvents uxDateTimePickerFechaPublicacionDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents uxCheckBoxFechaPublicacion As System.Windows.Forms.CheckBox
    Friend WithEvents uxTextBoxVersionSecundaria As System.Windows.Forms.TextBox
    Friend WithEvents uxCheckBoxVersionSecundaria As System.Windows.Forms.CheckBox
    Friend WithEvents uxComboBoxIPublicado As Recursos.ComboBoxI
    Friend WithEvents uxCheckBoxPublicado As System.Windows.Forms.CheckBox
    Friend WithEvents uxTextBoxTexto As System.Windows.Forms.TextBox
    Friend WithEvents uxCheckBoxTexto As System.Windows.Forms.CheckBox
    Friend WithEvents uxMenuGrid As Recursos.MenuGrid
    Friend WithEvents uxColumnIdRegistroCambios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnModulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnVersionPrincipal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnVersionSecundaria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnFechaInicioDesarrollo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnPublicadoDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnFechaPublicacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnTexto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnPublicado As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
