<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SectoresPlanesForcemModiForm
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
        Me.components = New System.ComponentModel.Container
        Dim ToolTipRow1 As Recursos.Comun.ControlUX.ToolTipRow = New Recursos.Comun.ControlUX.ToolTipRow
        Dim ToolTipRow2 As Recursos.Comun.ControlUX.ToolTipRow = New Recursos.Comun.ControlUX.ToolTipRow
        Me.uxbtnGuardar = New System.Windows.Forms.Button
        Me.uxbtnSalir = New System.Windows.Forms.Button
        Me.uxErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.uxMenuGrid = New Recursos.MenuGrid(Me.components)
        Me.uxTabControl = New System.Windows.Forms.TabControl
        Me.uxTabPageDatosGenerales = New System.Windows.Forms.TabPage
        Me.uxgbxDenominacionPorPlanReferencia = New System.Windows.Forms.GroupBox
        Me.uxbtnEliminar = New System.Windows.Forms.Button
        Me.uxbtnAnadir = New System.Windows.Forms.Button
        Me.uxbtnModificar = New System.Windows.Forms.Button
        Me.uxgrdDenominaciones = New System.Windows.Forms.DataGridView
        Me.uxlblDenominacionLineas = New System.Windows.Forms.Label
        Me.uxtxtDenominacionLineas = New System.Windows.Forms.TextBox
        Me.uxlblAno = New System.Windows.Forms.Label
        Me.uxcmbAno = New System.Windows.Forms.ComboBox
        Me.uxGroupBoxColor = New System.Windows.Forms.GroupBox
        Me.uxNumericUpDownAzul = New System.Windows.Forms.NumericUpDown
        Me.uxNumericUpDownVerde = New System.Windows.Forms.NumericUpDown
        Me.uxNumericUpDownRojo = New System.Windows.Forms.NumericUpDown
        Me.uxlblColor = New System.Windows.Forms.Label
        Me.uxbtnPaletaColor = New System.Windows.Forms.Button
        Me.uxlblAzul = New System.Windows.Forms.Label
        Me.uxlblVerde = New System.Windows.Forms.Label
        Me.uxlblRojo = New System.Windows.Forms.Label
        Me.uxtxtDenominacion = New System.Windows.Forms.TextBox
        Me.uxlblDenominacion = New System.Windows.Forms.Label
        Me.uxlblCodigo = New System.Windows.Forms.Label
        Me.uxtxtCodigo = New System.Windows.Forms.TextBox
        Me.uxTabPageImagenes = New System.Windows.Forms.TabPage
        Me.uxGroupBoxFondoAccionesFormativas = New System.Windows.Forms.GroupBox
        Me.uxbtnBorrarFondoAccionesFormativas = New System.Windows.Forms.Button
        Me.uxbtnFondoAccionesFormativas = New System.Windows.Forms.Button
        Me.uxtxtFondoAccionesFormativas = New System.Windows.Forms.TextBox
        Me.uxPictureBoxFondoAccionesFormativas = New System.Windows.Forms.PictureBox
        Me.uxGroupBoxFondoIndice = New System.Windows.Forms.GroupBox
        Me.uxbtnBorrarFondoIndice = New System.Windows.Forms.Button
        Me.uxbtnFondoIndice = New System.Windows.Forms.Button
        Me.uxtxtFondoIndice = New System.Windows.Forms.TextBox
        Me.uxPictureBoxFondoIndice = New System.Windows.Forms.PictureBox
        Me.uxGroupBoxLogo = New System.Windows.Forms.GroupBox
        Me.uxbtnBorrarLogo = New System.Windows.Forms.Button
        Me.uxbtnLogo = New System.Windows.Forms.Button
        Me.uxtxtLogo = New System.Windows.Forms.TextBox
        Me.uxPictureBoxLogo = New System.Windows.Forms.PictureBox
        Me.uxGroupBoxPortada = New System.Windows.Forms.GroupBox
        Me.uxbtnBorrarPortada = New System.Windows.Forms.Button
        Me.uxbtnPortada = New System.Windows.Forms.Button
        Me.uxtxtPortada = New System.Windows.Forms.TextBox
        Me.uxPictureBoxPortada = New System.Windows.Forms.PictureBox
        Me.uxColumnIdSectorPlanForcemAno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnIdSectorPlanForcem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnIdAno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnAno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnDenominacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.uxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxTabControl.SuspendLayout()
        Me.uxTabPageDatosGenerales.SuspendLayout()
        Me.uxgbxDenominacionPorPlanReferencia.SuspendLayout()
        CType(Me.uxgrdDenominaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxGroupBoxColor.SuspendLayout()
        CType(Me.uxNumericUpDownAzul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxNumericUpDownVerde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxNumericUpDownRojo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxTabPageImagenes.SuspendLayout()
        Me.uxGroupBoxFondoAccionesFormativas.SuspendLayout()
        CType(Me.uxPictureBoxFondoAccionesFormativas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxGroupBoxFondoIndice.SuspendLayout()
        CType(Me.uxPictureBoxFondoIndice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxGroupBoxLogo.SuspendLayout()
        CType(Me.uxPictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxGroupBoxPortada.SuspendLayout()
        CType(Me.uxPictureBoxPortada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'uxbtnGuardar
        '
        Me.uxbtnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxbtnGuardar.Location = New System.Drawing.Point(878, 669)
        Me.uxbtnGuardar.Name = "uxbtnGuardar"
        Me.uxbtnGuardar.Size = New System.Drawing.Size(60, 55)
        Me.uxbtnGuardar.TabIndex = 1
        Me.uxbtnGuardar.Tag = "Guardar"
        Me.uxbtnGuardar.Text = "Guardar"
        Me.uxbtnGuardar.UseVisualStyleBackColor = True
        '
        'uxbtnSalir
        '
        Me.uxbtnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxbtnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.uxbtnSalir.Location = New System.Drawing.Point(944, 669)
        Me.uxbtnSalir.Name = "uxbtnSalir"
        Me.uxbtnSalir.Size = New System.Drawing.Size(60, 55)
        Me.uxbtnSalir.TabIndex = 2
        Me.uxbtnSalir.Tag = "Salir"
        Me.uxbtnSalir.Text = "Salir"
        Me.uxbtnSalir.UseVisualStyleBackColor = True
        '
        'uxErrorProvider
        '
        Me.uxErrorProvider.BlinkRate = 200
        Me.uxErrorProvider.ContainerControl = Me
        '
        'uxMenuGrid
        '
        Me.uxMenuGrid.AllowMerge = False
        Me.uxMenuGrid.Grid = Nothing
        Me.uxMenuGrid.Name = "uxMenuGrid"
        Me.uxMenuGrid.Size = New System.Drawing.Size(61, 4)
        '
        'uxTabControl
        '
        Me.uxTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxTabControl.Controls.Add(Me.uxTabPageDatosGenerales)
        Me.uxTabControl.Controls.Add(Me.uxTabPageImagenes)
        Me.uxTabControl.Location = New System.Drawing.Point(12, 6)
        Me.uxTabControl.Name = "uxTabControl"
        Me.uxTabControl.SelectedIndex = 0
        Me.uxTabControl.Size = New System.Drawing.Size(992, 657)
        Me.uxTabControl.TabIndex = 0
        '
        'uxTabPageDatosGenerales
        '
        Me.uxTabPageDatosGenerales.Controls.Add(Me.uxgbxDenominacionPorPlanReferencia)
        Me.uxTabPageDatosGenerales.Controls.Add(Me.uxGroupBoxColor)
        Me.uxTabPageDatosGenerales.Controls.Add(Me.uxtxtDenominacion)
        Me.uxTabPageDatosGenerales.Controls.Add(Me.uxlblDenominacion)
        Me.uxTabPageDatosGenerales.Controls.Add(Me.uxlblCodigo)
        Me.uxTabPageDatosGenerales.Controls.Add(Me.uxtxtCodigo)
        Me.uxTabPageDatosGenerales.Location = New System.Drawing.Point(4, 22)
        Me.uxTabPageDatosGenerales.Name = "uxTabPageDatosGenerales"
        Me.uxTabPageDatosGenerales.Padding = New System.Windows.Forms.Padding(3)
        Me.uxTabPageDatosGenerales.Size = New System.Drawing.Size(984, 631)
        Me.uxTabPageDatosGenerales.TabIndex = 0
        Me.uxTabPageDatosGenerales.Text = "Datos xerais"
        Me.uxTabPageDatosGenerales.UseVisualStyleBackColor = True
        '
        'uxgbxDenominacionPorPlanReferencia
        '
        Me.uxgbxDenominacionPorPlanReferencia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxgbxDenominacionPorPlanReferencia.Controls.Add(Me.uxbtnEliminar)
        Me.uxgbxDenominacionPorPlanReferencia.Controls.Add(Me.uxbtnAnadir)
        Me.uxgbxDenominacionPorPlanReferencia.Controls.Add(Me.uxbtnModificar)
        Me.uxgbxDenominacionPorPlanReferencia.Controls.Add(Me.uxgrdDenominaciones)
        Me.uxgbxDenominacionPorPlanReferencia.Controls.Add(Me.uxlblDenominacionLineas)
        Me.uxgbxDenominacionPorPlanReferencia.Controls.Add(Me.uxtxtDenominacionLineas)
        Me.uxgbxDenominacionPorPlanReferencia.Controls.Add(Me.uxlblAno)
        Me.uxgbxDenominacionPorPlanReferencia.Controls.Add(Me.uxcmbAno)
        Me.uxgbxDenominacionPorPlanReferencia.Location = New System.Drawing.Point(200, 98)
        Me.uxgbxDenominacionPorPlanReferencia.Name = "uxgbxDenominacionPorPlanReferencia"
        Me.uxgbxDenominacionPorPlanReferencia.Size = New System.Drawing.Size(758, 506)
        Me.uxgbxDenominacionPorPlanReferencia.TabIndex = 5
        Me.uxgbxDenominacionPorPlanReferencia.TabStop = False
        Me.uxgbxDenominacionPorPlanReferencia.Text = "Denominación por plan de referencia"
        '
        'uxbtnEliminar
        '
        Me.uxbtnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxbtnEliminar.Location = New System.Drawing.Point(708, 40)
        Me.uxbtnEliminar.Name = "uxbtnEliminar"
        Me.uxbtnEliminar.Size = New System.Drawing.Size(32, 28)
        Me.uxbtnEliminar.TabIndex = 6
        Me.uxbtnEliminar.Tag = "CheckNo16"
        Me.uxbtnEliminar.UseVisualStyleBackColor = True
        '
        'uxbtnAnadir
        '
        Me.uxbtnAnadir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxbtnAnadir.Location = New System.Drawing.Point(636, 40)
        Me.uxbtnAnadir.Name = "uxbtnAnadir"
        Me.uxbtnAnadir.Size = New System.Drawing.Size(32, 28)
        Me.uxbtnAnadir.TabIndex = 4
        Me.uxbtnAnadir.Tag = "Anadir16"
        Me.uxbtnAnadir.UseVisualStyleBackColor = True
        '
        'uxbtnModificar
        '
        Me.uxbtnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxbtnModificar.Location = New System.Drawing.Point(672, 40)
        Me.uxbtnModificar.Name = "uxbtnModificar"
        Me.uxbtnModificar.Size = New System.Drawing.Size(32, 28)
        Me.uxbtnModificar.TabIndex = 5
        Me.uxbtnModificar.Tag = "Modificar16"
        Me.uxbtnModificar.UseVisualStyleBackColor = True
        '
        'uxgrdDenominaciones
        '
        Me.uxgrdDenominaciones.AllowUserToAddRows = False
        Me.uxgrdDenominaciones.AllowUserToDeleteRows = False
        Me.uxgrdDenominaciones.AllowUserToResizeRows = False
        Me.uxgrdDenominaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxgrdDenominaciones.BackgroundColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.uxgrdDenominaciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.uxgrdDenominaciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.uxColumnIdSectorPlanForcemAno, Me.uxColumnIdSectorPlanForcem, Me.uxColumnIdAno, Me.uxColumnAno, Me.uxColumnDenominacion})
        Me.uxgrdDenominaciones.Location = New System.Drawing.Point(17, 72)
        Me.uxgrdDenominaciones.MultiSelect = False
        Me.uxgrdDenominaciones.Name = "uxgrdDenominaciones"
        Me.uxgrdDenominaciones.ReadOnly = True
        Me.uxgrdDenominaciones.Size = New System.Drawing.Size(723, 415)
        Me.uxgrdDenominaciones.TabIndex = 7
        '
        'uxlblDenominacionLineas
        '
        Me.uxlblDenominacionLineas.AutoSize = True
        Me.uxlblDenominacionLineas.Location = New System.Drawing.Point(142, 30)
        Me.uxlblDenominacionLineas.Name = "uxlblDenominacionLineas"
        Me.uxlblDenominacionLineas.Size = New System.Drawing.Size(73, 13)
        Me.uxlblDenominacionLineas.TabIndex = 1
        Me.uxlblDenominacionLineas.Text = "Denominación"
        '
        'uxtxtDenominacionLineas
        '
        Me.uxtxtDenominacionLineas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtDenominacionLineas.Location = New System.Drawing.Point(145, 45)
        Me.uxtxtDenominacionLineas.Name = "uxtxtDenominacionLineas"
        Me.uxtxtDenominacionLineas.Size = New System.Drawing.Size(485, 21)
        Me.uxtxtDenominacionLineas.TabIndex = 3
        '
        'uxlblAno
        '
        Me.uxlblAno.AutoSize = True
        Me.uxlblAno.Location = New System.Drawing.Point(15, 30)
        Me.uxlblAno.Name = "uxlblAno"
        Me.uxlblAno.Size = New System.Drawing.Size(124, 13)
        Me.uxlblAno.TabIndex = 0
        Me.uxlblAno.Text = "Ano (plan de referencia)"
        '
        'uxcmbAno
        '
        Me.uxcmbAno.FormattingEnabled = True
        Me.uxcmbAno.Location = New System.Drawing.Point(17, 45)
        Me.uxcmbAno.Name = "uxcmbAno"
        Me.uxcmbAno.Size = New System.Drawing.Size(121, 21)
        Me.uxcmbAno.TabIndex = 2
        '
        'uxGroupBoxColor
        '
        Me.uxGroupBoxColor.Controls.Add(Me.uxNumericUpDownAzul)
        Me.uxGroupBoxColor.Controls.Add(Me.uxNumericUpDownVerde)
        Me.uxGroupBoxColor.Controls.Add(Me.uxNumericUpDownRojo)
        Me.uxGroupBoxColor.Controls.Add(Me.uxlblColor)
        Me.uxGroupBoxColor.Controls.Add(Me.uxbtnPaletaColor)
        Me.uxGroupBoxColor.Controls.Add(Me.uxlblAzul)
        Me.uxGroupBoxColor.Controls.Add(Me.uxlblVerde)
        Me.uxGroupBoxColor.Controls.Add(Me.uxlblRojo)
        Me.uxGroupBoxColor.Location = New System.Drawing.Point(22, 98)
        Me.uxGroupBoxColor.Name = "uxGroupBoxColor"
        Me.uxGroupBoxColor.Size = New System.Drawing.Size(163, 231)
        Me.uxGroupBoxColor.TabIndex = 4
        Me.uxGroupBoxColor.TabStop = False
        Me.uxGroupBoxColor.Text = "Cor"
        '
        'uxNumericUpDownAzul
        '
        Me.uxNumericUpDownAzul.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.uxNumericUpDownAzul.Location = New System.Drawing.Point(78, 102)
        Me.uxNumericUpDownAzul.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.uxNumericUpDownAzul.Name = "uxNumericUpDownAzul"
        Me.uxNumericUpDownAzul.Size = New System.Drawing.Size(51, 21)
        Me.uxNumericUpDownAzul.TabIndex = 5
        Me.uxNumericUpDownAzul.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'uxNumericUpDownVerde
        '
        Me.uxNumericUpDownVerde.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.uxNumericUpDownVerde.Location = New System.Drawing.Point(78, 65)
        Me.uxNumericUpDownVerde.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.uxNumericUpDownVerde.Name = "uxNumericUpDownVerde"
        Me.uxNumericUpDownVerde.Size = New System.Drawing.Size(51, 21)
        Me.uxNumericUpDownVerde.TabIndex = 3
        Me.uxNumericUpDownVerde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'uxNumericUpDownRojo
        '
        Me.uxNumericUpDownRojo.Increment = New Decimal(New Integer() {20, 0, 0, 0})
        Me.uxNumericUpDownRojo.Location = New System.Drawing.Point(78, 28)
        Me.uxNumericUpDownRojo.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.uxNumericUpDownRojo.Name = "uxNumericUpDownRojo"
        Me.uxNumericUpDownRojo.Size = New System.Drawing.Size(51, 21)
        Me.uxNumericUpDownRojo.TabIndex = 1
        Me.uxNumericUpDownRojo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'uxlblColor
        '
        Me.uxlblColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.uxlblColor.Location = New System.Drawing.Point(19, 147)
        Me.uxlblColor.Name = "uxlblColor"
        Me.uxlblColor.Size = New System.Drawing.Size(124, 28)
        Me.uxlblColor.TabIndex = 6
        '
        'uxbtnPaletaColor
        '
        Me.uxbtnPaletaColor.Location = New System.Drawing.Point(19, 182)
        Me.uxbtnPaletaColor.Name = "uxbtnPaletaColor"
        Me.uxbtnPaletaColor.Size = New System.Drawing.Size(124, 25)
        Me.uxbtnPaletaColor.TabIndex = 7
        Me.uxbtnPaletaColor.Tag = ""
        Me.uxbtnPaletaColor.Text = "Paleta de cor"
        Me.uxbtnPaletaColor.UseVisualStyleBackColor = True
        '
        'uxlblAzul
        '
        Me.uxlblAzul.AutoSize = True
        Me.uxlblAzul.Location = New System.Drawing.Point(33, 104)
        Me.uxlblAzul.Name = "uxlblAzul"
        Me.uxlblAzul.Size = New System.Drawing.Size(27, 13)
        Me.uxlblAzul.TabIndex = 4
        Me.uxlblAzul.Text = "Azul"
        '
        'uxlblVerde
        '
        Me.uxlblVerde.AutoSize = True
        Me.uxlblVerde.Location = New System.Drawing.Point(33, 67)
        Me.uxlblVerde.Name = "uxlblVerde"
        Me.uxlblVerde.Size = New System.Drawing.Size(35, 13)
        Me.uxlblVerde.TabIndex = 2
        Me.uxlblVerde.Text = "Verde"
        '
        'uxlblRojo
        '
        Me.uxlblRojo.AutoSize = True
        Me.uxlblRojo.Location = New System.Drawing.Point(33, 30)
        Me.uxlblRojo.Name = "uxlblRojo"
        Me.uxlblRojo.Size = New System.Drawing.Size(47, 13)
        Me.uxlblRojo.TabIndex = 0
        Me.uxlblRojo.Text = "Vermello"
        '
        'uxtxtDenominacion
        '
        Me.uxtxtDenominacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtDenominacion.Location = New System.Drawing.Point(100, 56)
        Me.uxtxtDenominacion.Name = "uxtxtDenominacion"
        Me.uxtxtDenominacion.Size = New System.Drawing.Size(858, 21)
        Me.uxtxtDenominacion.TabIndex = 3
        '
        'uxlblDenominacion
        '
        Me.uxlblDenominacion.AutoSize = True
        Me.uxlblDenominacion.Location = New System.Drawing.Point(19, 59)
        Me.uxlblDenominacion.Name = "uxlblDenominacion"
        Me.uxlblDenominacion.Size = New System.Drawing.Size(73, 13)
        Me.uxlblDenominacion.TabIndex = 2
        Me.uxlblDenominacion.Text = "Denominación"
        '
        'uxlblCodigo
        '
        Me.uxlblCodigo.AutoSize = True
        Me.uxlblCodigo.Location = New System.Drawing.Point(19, 27)
        Me.uxlblCodigo.Name = "uxlblCodigo"
        Me.uxlblCodigo.Size = New System.Drawing.Size(40, 13)
        Me.uxlblCodigo.TabIndex = 0
        Me.uxlblCodigo.Text = "Código"
        '
        'uxtxtCodigo
        '
        Me.uxtxtCodigo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtCodigo.Location = New System.Drawing.Point(100, 24)
        Me.uxtxtCodigo.Name = "uxtxtCodigo"
        Me.uxtxtCodigo.Size = New System.Drawing.Size(85, 21)
        Me.uxtxtCodigo.TabIndex = 1
        '
        'uxTabPageImagenes
        '
        Me.uxTabPageImagenes.Controls.Add(Me.uxGroupBoxFondoAccionesFormativas)
        Me.uxTabPageImagenes.Controls.Add(Me.uxGroupBoxFondoIndice)
        Me.uxTabPageImagenes.Controls.Add(Me.uxGroupBoxLogo)
        Me.uxTabPageImagenes.Controls.Add(Me.uxGroupBoxPortada)
        Me.uxTabPageImagenes.Location = New System.Drawing.Point(4, 22)
        Me.uxTabPageImagenes.Name = "uxTabPageImagenes"
        Me.uxTabPageImagenes.Padding = New System.Windows.Forms.Padding(3)
        Me.uxTabPageImagenes.Size = New System.Drawing.Size(984, 631)
        Me.uxTabPageImagenes.TabIndex = 1
        Me.uxTabPageImagenes.Text = "Imaxes"
        Me.uxTabPageImagenes.UseVisualStyleBackColor = True
        '
        'uxGroupBoxFondoAccionesFormativas
        '
        Me.uxGroupBoxFondoAccionesFormativas.Controls.Add(Me.uxbtnBorrarFondoAccionesFormativas)
        Me.uxGroupBoxFondoAccionesFormativas.Controls.Add(Me.uxbtnFondoAccionesFormativas)
        Me.uxGroupBoxFondoAccionesFormativas.Controls.Add(Me.uxtxtFondoAccionesFormativas)
        Me.uxGroupBoxFondoAccionesFormativas.Controls.Add(Me.uxPictureBoxFondoAccionesFormativas)
        Me.uxGroupBoxFondoAccionesFormativas.Location = New System.Drawing.Point(334, 233)
        Me.uxGroupBoxFondoAccionesFormativas.Name = "uxGroupBoxFondoAccionesFormativas"
        Me.uxGroupBoxFondoAccionesFormativas.Size = New System.Drawing.Size(298, 210)
        Me.uxGroupBoxFondoAccionesFormativas.TabIndex = 3
        Me.uxGroupBoxFondoAccionesFormativas.TabStop = False
        Me.uxGroupBoxFondoAccionesFormativas.Text = "Fondo das accións formativas"
        '
        'uxbtnBorrarFondoAccionesFormativas
        '
        Me.uxbtnBorrarFondoAccionesFormativas.DialogResult = System.Windows.Forms.DialogResult.None
        Me.uxbtnBorrarFondoAccionesFormativas.Location = New System.Drawing.Point(255, 177)
        Me.uxbtnBorrarFondoAccionesFormativas.Name = "uxbtnBorrarFondoAccionesFormativas"
        Me.uxbtnBorrarFondoAccionesFormativas.Size = New System.Drawing.Size(31, 24)
        Me.uxbtnBorrarFondoAccionesFormativas.TabIndex = 2
        Me.uxbtnBorrarFondoAccionesFormativas.Tag = "EditarEliminar16"
        Me.uxbtnBorrarFondoAccionesFormativas.UseVisualStyleBackColor = True
        '
        'uxbtnFondoAccionesFormativas
        '
        Me.uxbtnFondoAccionesFormativas.DialogResult = System.Windows.Forms.DialogResult.None
        Me.uxbtnFondoAccionesFormativas.Location = New System.Drawing.Point(223, 177)
        Me.uxbtnFondoAccionesFormativas.Name = "uxbtnFondoAccionesFormativas"
        Me.uxbtnFondoAccionesFormativas.Size = New System.Drawing.Size(31, 24)
        Me.uxbtnFondoAccionesFormativas.TabIndex = 1
        Me.uxbtnFondoAccionesFormativas.Tag = "Seguir16"
        Me.uxbtnFondoAccionesFormativas.UseVisualStyleBackColor = True
        '
        'uxtxtFondoAccionesFormativas
        '
        Me.uxtxtFondoAccionesFormativas.Location = New System.Drawing.Point(13, 180)
        Me.uxtxtFondoAccionesFormativas.Name = "uxtxtFondoAccionesFormativas"
        Me.uxtxtFondoAccionesFormativas.Size = New System.Drawing.Size(204, 21)
        Me.uxtxtFondoAccionesFormativas.TabIndex = 0
        '
        'uxPictureBoxFondoAccionesFormativas
        '
        Me.uxPictureBoxFondoAccionesFormativas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.uxPictureBoxFondoAccionesFormativas.Location = New System.Drawing.Point(13, 21)
        Me.uxPictureBoxFondoAccionesFormativas.Name = "uxPictureBoxFondoAccionesFormativas"
        Me.uxPictureBoxFondoAccionesFormativas.Size = New System.Drawing.Size(273, 153)
        Me.uxPictureBoxFondoAccionesFormativas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.uxPictureBoxFondoAccionesFormativas.TabIndex = 1
        Me.uxPictureBoxFondoAccionesFormativas.TabStop = False
        '
        'uxGroupBoxFondoIndice
        '
        Me.uxGroupBoxFondoIndice.Controls.Add(Me.uxbtnBorrarFondoIndice)
        Me.uxGroupBoxFondoIndice.Controls.Add(Me.uxbtnFondoIndice)
        Me.uxGroupBoxFondoIndice.Controls.Add(Me.uxtxtFondoIndice)
        Me.uxGroupBoxFondoIndice.Controls.Add(Me.uxPictureBoxFondoIndice)
        Me.uxGroupBoxFondoIndice.Location = New System.Drawing.Point(16, 233)
        Me.uxGroupBoxFondoIndice.Name = "uxGroupBoxFondoIndice"
        Me.uxGroupBoxFondoIndice.Size = New System.Drawing.Size(298, 210)
        Me.uxGroupBoxFondoIndice.TabIndex = 2
        Me.uxGroupBoxFondoIndice.TabStop = False
        Me.uxGroupBoxFondoIndice.Text = "Fondo do índice"
        '
        'uxbtnBorrarFondoIndice
        '
        Me.uxbtnBorrarFondoIndice.DialogResult = System.Windows.Forms.DialogResult.None
        Me.uxbtnBorrarFondoIndice.Location = New System.Drawing.Point(255, 176)
        Me.uxbtnBorrarFondoIndice.Name = "uxbtnBorrarFondoIndice"
        Me.uxbtnBorrarFondoIndice.Size = New System.Drawing.Size(31, 24)
        Me.uxbtnBorrarFondoIndice.TabIndex = 2
        Me.uxbtnBorrarFondoIndice.Tag = "EditarEliminar16"
        Me.uxbtnBorrarFondoIndice.UseVisualStyleBackColor = True
        '
        'uxbtnFondoIndice
        '
        Me.uxbtnFondoIndice.DialogResult = System.Windows.Forms.DialogResult.None
        Me.uxbtnFondoIndice.Location = New System.Drawing.Point(223, 176)
        Me.uxbtnFondoIndice.Name = "uxbtnFondoIndice"
        Me.uxbtnFondoIndice.Size = New System.Drawing.Size(31, 24)
        Me.uxbtnFondoIndice.TabIndex = 1
        Me.uxbtnFondoIndice.Tag = "Seguir16"
        Me.uxbtnFondoIndice.UseVisualStyleBackColor = True
        '
        'uxtxtFondoIndice
        '
        Me.uxtxtFondoIndice.Location = New System.Drawing.Point(13, 179)
        Me.uxtxtFondoIndice.Name = "uxtxtFondoIndice"
        Me.uxtxtFondoIndice.Size = New System.Drawing.Size(204, 21)
        Me.uxtxtFondoIndice.TabIndex = 0
        '
        'uxPictureBoxFondoIndice
        '
        Me.uxPictureBoxFondoIndice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.uxPictureBoxFondoIndice.Location = New System.Drawing.Point(13, 20)
        Me.uxPictureBoxFondoIndice.Name = "uxPictureBoxFondoIndice"
        Me.uxPictureBoxFondoIndice.Size = New System.Drawing.Size(273, 153)
        Me.uxPictureBoxFondoIndice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.uxPictureBoxFondoIndice.TabIndex = 1
        Me.uxPictureBoxFondoIndice.TabStop = False
        '
        'uxGroupBoxLogo
        '
        Me.uxGroupBoxLogo.Controls.Add(Me.uxbtnBorrarLogo)
        Me.uxGroupBoxLogo.Controls.Add(Me.uxbtnLogo)
        Me.uxGroupBoxLogo.Controls.Add(Me.uxtxtLogo)
        Me.uxGroupBoxLogo.Controls.Add(Me.uxPictureBoxLogo)
        Me.uxGroupBoxLogo.Location = New System.Drawing.Point(334, 15)
        Me.uxGroupBoxLogo.Name = "uxGroupBoxLogo"
        Me.uxGroupBoxLogo.Size = New System.Drawing.Size(298, 210)
        Me.uxGroupBoxLogo.TabIndex = 1
        Me.uxGroupBoxLogo.TabStop = False
        Me.uxGroupBoxLogo.Text = "Logo"
        '
        'uxbtnBorrarLogo
        '
        Me.uxbtnBorrarLogo.DialogResult = System.Windows.Forms.DialogResult.None
        Me.uxbtnBorrarLogo.Location = New System.Drawing.Point(255, 177)
        Me.uxbtnBorrarLogo.Name = "uxbtnBorrarLogo"
        Me.uxbtnBorrarLogo.Size = New System.Drawing.Size(31, 24)
        Me.uxbtnBorrarLogo.TabIndex = 2
        Me.uxbtnBorrarLogo.Tag = "EditarEliminar16"
        Me.uxbtnBorrarLogo.UseVisualStyleBackColor = True
        '
        'uxbtnLogo
        '
        Me.uxbtnLogo.DialogResult = System.Windows.Forms.DialogResult.None
        Me.uxbtnLogo.Location = New System.Drawing.Point(223, 177)
        Me.uxbtnLogo.Name = "uxbtnLogo"
        Me.uxbtnLogo.Size = New System.Drawing.Size(31, 24)
        Me.uxbtnLogo.TabIndex = 1
        Me.uxbtnLogo.Tag = "Seguir16"
        Me.uxbtnLogo.UseVisualStyleBackColor = True
        '
        'uxtxtLogo
        '
        Me.uxtxtLogo.Location = New System.Drawing.Point(13, 179)
        Me.uxtxtLogo.Name = "uxtxtLogo"
        Me.uxtxtLogo.Size = New System.Drawing.Size(204, 21)
        Me.uxtxtLogo.TabIndex = 0
        '
        'uxPictureBoxLogo
        '
        Me.uxPictureBoxLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.uxPictureBoxLogo.Location = New System.Drawing.Point(13, 19)
        Me.uxPictureBoxLogo.Name = "uxPictureBoxLogo"
        Me.uxPictureBoxLogo.Size = New System.Drawing.Size(273, 153)
        Me.uxPictureBoxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.uxPictureBoxLogo.TabIndex = 1
        Me.uxPictureBoxLogo.TabStop = False
        '
        'uxGroupBoxPortada
        '
        Me.uxGroupBoxPortada.Controls.Add(Me.uxbtnBorrarPortada)
        Me.uxGroupBoxPortada.Controls.Add(Me.uxbtnPortada)
        Me.uxGroupBoxPortada.Controls.Add(Me.uxtxtPortada)
        Me.uxGroupBoxPortada.Controls.Add(Me.uxPictureBoxPortada)
        Me.uxGroupBoxPortada.Location = New System.Drawing.Point(16, 15)
        Me.uxGroupBoxPortada.Name = "uxGroupBoxPortada"
        Me.uxGroupBoxPortada.Size = New System.Drawing.Size(298, 210)
        Me.uxGroupBoxPortada.TabIndex = 0
        Me.uxGroupBoxPortada.TabStop = False
        Me.uxGroupBoxPortada.Text = "Portada"
        '
        'uxbtnBorrarPortada
        '
        Me.uxbtnBorrarPortada.DialogResult = System.Windows.Forms.DialogResult.None
        Me.uxbtnBorrarPortada.Location = New System.Drawing.Point(255, 178)
        Me.uxbtnBorrarPortada.Name = "uxbtnBorrarPortada"
        Me.uxbtnBorrarPortada.Size = New System.Drawing.Size(31, 24)
        Me.uxbtnBorrarPortada.TabIndex = 2
        Me.uxbtnBorrarPortada.Tag = "EditarEliminar16"
        Me.uxbtnBorrarPortada.UseVisualStyleBackColor = True
        '
        'uxbtnPortada
        '
        Me.uxbtnPortada.DialogResult = System.Windows.Forms.DialogResult.None
        Me.uxbtnPortada.Location = New System.Drawing.Point(223, 178)
        Me.uxbtnPortada.Name = "uxbtnPortada"
        Me.uxbtnPortada.Size = New System.Drawing.Size(31, 24)
        Me.uxbtnPortada.TabIndex = 1
        Me.uxbtnPortada.Tag = "Seguir16"
        Me.uxbtnPortada.UseVisualStyleBackColor = True
        '
        'uxtxtPortada
        '
        Me.uxtxtPortada.Location = New System.Drawing.Point(13, 180)
        Me.uxtxtPortada.Name = "uxtxtPortada"
        Me.uxtxtPortada.Size = New System.Drawing.Size(204, 21)
        Me.uxtxtPortada.TabIndex = 0
        '
        'uxPictureBoxPortada
        '
        Me.uxPictureBoxPortada.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.uxPictureBoxPortada.Location = New System.Drawing.Point(13, 19)
        Me.uxPictureBoxPortada.Name = "uxPictureBoxPortada"
        Me.uxPictureBoxPortada.Size = New System.Drawing.Size(273, 153)
        Me.uxPictureBoxPortada.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.uxPictureBoxPortada.TabIndex = 0
        Me.uxPictureBoxPortada.TabStop = False
        '
        'uxColumnIdSectorPlanForcemAno
        '
        Me.uxColumnIdSectorPlanForcemAno.DataPropertyName = "IdSectorPlanForcemAno"
        Me.uxColumnIdSectorPlanForcemAno.HeaderText = "IdSectorPlanForcemAno"
        Me.uxColumnIdSectorPlanForcemAno.Name = "uxColumnIdSectorPlanForcemAno"
        Me.uxColumnIdSectorPlanForcemAno.ReadOnly = True
        Me.uxColumnIdSectorPlanForcemAno.Visible = False
        '
        'uxColumnIdSectorPlanForcem
        '
        Me.uxColumnIdSectorPlanForcem.DataPropertyName = "IdSectorPlanForcem"
        Me.uxColumnIdSectorPlanForcem.HeaderText = "IdSectorPlanForcem"
        Me.uxColumnIdSectorPlanForcem.Name = "uxColumnIdSectorPlanForcem"
        Me.uxColumnIdSectorPlanForcem.ReadOnly = True
        Me.uxColumnIdSectorPlanForcem.Visible = False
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
        Me.uxColumnAno.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnAno.DataPropertyName = "Ano"
        Me.uxColumnAno.HeaderText = "Ano"
        Me.uxColumnAno.Name = "uxColumnAno"
        Me.uxColumnAno.ReadOnly = True
        '
        'uxColumnDenominacion
        '
        Me.uxColumnDenominacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.uxColumnDenominacion.DataPropertyName = "Denominacion"
        Me.uxColumnDenominacion.HeaderText = "Denominación"
        Me.uxColumnDenominacion.Name = "uxColumnDenominacion"
        Me.uxColumnDenominacion.ReadOnly = True
        '
        'SectoresPlanesForcemModiForm
        '
        Me.AcceptButton = Me.uxbtnGuardar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BotonSalir = Me.uxbtnSalir
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.uxTabControl)
        Me.Controls.Add(Me.uxbtnGuardar)
        Me.Controls.Add(Me.uxbtnSalir)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "SectoresPlanesForcemModiForm"
        Me.NombreId = "@IdSectorPlanForcem"
        Me.NombreIdRegistro = "IdSectorPlanForcem"
        Me.ProcDelete = "up_fx_SectoresPlanesForcem_Delete"
        Me.ProcInsert = "up_fx_SectoresPlanesForcem_Insert"
        Me.ProcSelect = "up_fx_SectoresPlanesForcem_Select"
        Me.ProcUpdate = "up_fx_SectoresPlanesForcem_Update"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Empresa16"
        Me.Text = "Engadir / modificar sector de plan FORCEM"
        ToolTipRow1.Control = Me.uxbtnGuardar
        ToolTipRow1.Texto = "Guarda los cambios realizados."
        ToolTipRow2.Control = Me.uxbtnSalir
        ToolTipRow2.Texto = "Cierra el formulario actual."
        Me.ToolTipColeccion.Add(ToolTipRow1)
        Me.ToolTipColeccion.Add(ToolTipRow2)
        CType(Me.uxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxTabControl.ResumeLayout(False)
        Me.uxTabPageDatosGenerales.ResumeLayout(False)
        Me.uxTabPageDatosGenerales.PerformLayout()
        Me.uxgbxDenominacionPorPlanReferencia.ResumeLayout(False)
        Me.uxgbxDenominacionPorPlanReferencia.PerformLayout()
        CType(Me.uxgrdDenominaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxGroupBoxColor.ResumeLayout(False)
        Me.uxGroupBoxColor.PerformLayout()
        CType(Me.uxNumericUpDownAzul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxNumericUpDownVerde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxNumericUpDownRojo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxTabPageImagenes.ResumeLayout(False)
        Me.uxGroupBoxFondoAccionesFormativas.ResumeLayout(False)
        Me.uxGroupBoxFondoAccionesFormativas.PerformLayout()
        CType(Me.uxPictureBoxFondoAccionesFormativas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxGroupBoxFondoIndice.ResumeLayout(False)
        Me.uxGroupBoxFondoIndice.PerformLayout()
        CType(Me.uxPictureBoxFondoIndice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxGroupBoxLogo.ResumeLayout(False)
        Me.uxGroupBoxLogo.PerformLayout()
        CType(Me.uxPictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxGroupBoxPortada.ResumeLayout(False)
        Me.uxGroupBoxPortada.PerformLayout()
        CType(Me.uxPictureBoxPortada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uxbtnSalir As System.Windows.Forms.Button
    Friend WithEvents uxbtnGuardar As System.Windows.Forms.Button
    Friend WithEvents uxErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents uxMenuGrid As Recursos.MenuGrid
    Friend WithEvents uxTabControl As System.Windows.Forms.TabControl
    Friend WithEvents uxTabPageDatosGenerales As System.Windows.Forms.TabPage
    Friend WithEvents uxTabPageImagenes As System.Windows.Forms.TabPage
    Friend WithEvents uxGroupBoxColor As System.Windows.Forms.GroupBox
    Friend WithEvents uxbtnPaletaColor As System.Windows.Forms.Button
    Friend WithEvents uxlblAzul As System.Windows.Forms.Label
    Friend WithEvents uxlblVerde As System.Windows.Forms.Label
    Friend WithEvents uxlblRojo As System.Windows.Forms.Label
    Friend WithEvents uxtxtDenominacion As System.Windows.Forms.TextBox
    Friend WithEvents uxlblDenominacion As System.Windows.Forms.Label
    Friend WithEvents uxlblCodigo As System.Windows.Forms.Label
    Friend WithEvents uxtxtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents uxlblColor As System.Windows.Forms.Label
    Friend WithEvents uxGroupBoxPortada As System.Windows.Forms.GroupBox
    Friend WithEvents uxGroupBoxFondoAccionesFormativas As System.Windows.Forms.GroupBox
    Friend WithEvents uxGroupBoxFondoIndice As System.Windows.Forms.GroupBox
    Friend WithEvents uxGroupBoxLogo As System.Windows.Forms.GroupBox
    Friend WithEvents uxPictureBoxFondoAccionesFormativas As System.Windows.Forms.PictureBox
    Friend WithEvents uxPictureBoxFondoIndice As System.Windows.Forms.PictureBox
    Friend WithEvents uxPictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents uxPictureBoxPortada As System.Windows.Forms.PictureBox
    Friend WithEvents uxbtnFondoAccionesFormativas As System.Windows.Forms.Button
    Friend WithEvents uxtxtFondoAccionesFormativas As System.Windows.Forms.TextBox
    Friend WithEvents uxbtnFondoIndice As System.Windows.Forms.Button
    Friend WithEvents uxtxtFondoIndice As System.Windows.Forms.TextBox
    Friend WithEvents uxbtnLogo As System.Windows.Forms.Button
    Friend WithEvents uxtxtLogo As System.Windows.Forms.TextBox
    Friend WithEvents uxbtnPortada As System.Windows.Forms.Button
    Friend WithEvents uxtxtPortada As System.Windows.Forms.TextBox
    Friend WithEvents uxNumericUpDownAzul As System.Windows.Forms.NumericUpDown
    Friend WithEvents uxNumericUpDownVerde As System.Windows.Forms.NumericUpDown
    Friend WithEvents uxNumericUpDownRojo As System.Windows.Forms.NumericUpDown
    Friend WithEvents uxbtnBorrarFondoAccionesFormativas As System.Windows.Forms.Button
    Friend WithEvents uxbtnBorrarFondoIndice As System.Windows.Forms.Button
    Friend WithEvents uxbtnBorrarLogo As System.Windows.Forms.Button
    Friend WithEvents uxbtnBorrarPortada As System.Windows.Forms.Button
    Friend WithEvents uxgbxDenominacionPorPlanReferencia As System.Windows.Forms.GroupBox
    Friend WithEvents uxlblDenominacionLineas As System.Windows.Forms.Label
    Friend WithEvents uxtxtDenominacionLineas As System.Windows.Forms.TextBox
    Friend WithEvents uxlblAno As System.Windows.Forms.Label
    Friend WithEvents uxcmbAno As System.Windows.Forms.ComboBox
    Friend WithEvents uxbtnEliminar As System.Windows.Forms.Button
    Friend WithEvents uxbtnAnadir As System.Windows.Forms.Button
    Friend WithEvents uxbtnModificar As System.Windows.Forms.Button
    Friend WithEvents uxgrdDenominaciones As System.Windows.Forms.DataGridView
    Friend WithEvents uxColumnIdSectorPlanForcemAno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnIdSectorPlanForcem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnIdAno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnAno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnDenominacion As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
