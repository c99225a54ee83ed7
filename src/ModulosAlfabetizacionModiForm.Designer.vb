<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModulosAlfabetizacionModiForm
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
        Me.uxbtnGuardar = New System.Windows.Forms.Button
        Me.uxbtnSalir = New System.Windows.Forms.Button
        Me.uxGroupBox = New System.Windows.Forms.GroupBox
        Me.uxcmbObsoleto = New Recursos.ComboBoxI
        Me.uxlblObsoleto = New System.Windows.Forms.Label
        Me.uxnudDuracionPractica = New Recursos.NumericUpDownI
        Me.uxnudDuracionTeorica = New Recursos.NumericUpDownI
        Me.uxtxtDuracionTotal = New Recursos.TextBoxI
        Me.uxlblLinea = New System.Windows.Forms.Label
        Me.uxtxtMaterialesDidacticos = New Recursos.TextBoxI
        Me.uxtxtCaracteristicasCentro = New Recursos.TextBoxI
        Me.uxtxtMetodologiaPractica = New Recursos.TextBoxI
        Me.uxtxtMetodologiaTeorica = New Recursos.TextBoxI
        Me.uxtxtObjetivosEspecificos = New Recursos.TextBoxI
        Me.uxtxtObjetivosGenerales = New Recursos.TextBoxI
        Me.uxtxtContenidosModulos = New Recursos.TextBoxI
        Me.uxlblMaterialesDidacticos = New System.Windows.Forms.Label
        Me.uxlblContenidosModulos = New System.Windows.Forms.Label
        Me.uxlblMetodologiaPractica = New System.Windows.Forms.Label
        Me.uxlblMetodologiaTeorica = New System.Windows.Forms.Label
        Me.uxlblObjetivosEspecificos = New System.Windows.Forms.Label
        Me.uxlblObjetivosGenerales = New System.Windows.Forms.Label
        Me.uxlblDescripcionCaracteristicasCentro = New System.Windows.Forms.Label
        Me.uxtxtNumero = New Recursos.TextBoxI
        Me.uxlblNumero = New System.Windows.Forms.Label
        Me.uxlblH3 = New System.Windows.Forms.Label
        Me.uxlblH2 = New System.Windows.Forms.Label
        Me.uxlblH1 = New System.Windows.Forms.Label
        Me.uxcmbTipoModulo = New Recursos.ComboBoxI
        Me.uxtxtDenominacion = New Recursos.TextBoxI
        Me.uxlblDuracionTotal = New System.Windows.Forms.Label
        Me.uxlblDuracionPractica = New System.Windows.Forms.Label
        Me.uxlblDuracionTeorica = New System.Windows.Forms.Label
        Me.uxlblTipoModulo = New System.Windows.Forms.Label
        Me.uxlblDenominacion = New System.Windows.Forms.Label
        Me.uxErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.uxMenuGrid = New Recursos.MenuGrid(Me.components)
        Me.uxGroupBox.SuspendLayout()
        CType(Me.uxnudDuracionPractica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxnudDuracionTeorica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.uxbtnGuardar.Text = "Gardar"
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
        Me.uxbtnSalir.Text = "Saír"
        Me.uxbtnSalir.UseVisualStyleBackColor = True
        '
        'uxGroupBox
        '
        Me.uxGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBox.Controls.Add(Me.uxcmbObsoleto)
        Me.uxGroupBox.Controls.Add(Me.uxlblObsoleto)
        Me.uxGroupBox.Controls.Add(Me.uxnudDuracionPractica)
        Me.uxGroupBox.Controls.Add(Me.uxnudDuracionTeorica)
        Me.uxGroupBox.Controls.Add(Me.uxtxtDuracionTotal)
        Me.uxGroupBox.Controls.Add(Me.uxlblLinea)
        Me.uxGroupBox.Controls.Add(Me.uxtxtMaterialesDidacticos)
        Me.uxGroupBox.Controls.Add(Me.uxtxtCaracteristicasCentro)
        Me.uxGroupBox.Controls.Add(Me.uxtxtMetodologiaPractica)
        Me.uxGroupBox.Controls.Add(Me.uxtxtMetodologiaTeorica)
        Me.uxGroupBox.Controls.Add(Me.uxtxtObjetivosEspecificos)
        Me.uxGroupBox.Controls.Add(Me.uxtxtObjetivosGenerales)
        Me.uxGroupBox.Controls.Add(Me.uxtxtContenidosModulos)
        Me.uxGroupBox.Controls.Add(Me.uxlblMaterialesDidacticos)
        Me.uxGroupBox.Controls.Add(Me.uxlblContenidosModulos)
        Me.uxGroupBox.Controls.Add(Me.uxlblMetodologiaPractica)
        Me.uxGroupBox.Controls.Add(Me.uxlblMetodologiaTeorica)
        Me.uxGroupBox.Controls.Add(Me.uxlblObjetivosEspecificos)
        Me.uxGroupBox.Controls.Add(Me.uxlblObjetivosGenerales)
        Me.uxGroupBox.Controls.Add(Me.uxlblDescripcionCaracteristicasCentro)
        Me.uxGroupBox.Controls.Add(Me.uxtxtNumero)
        Me.uxGroupBox.Controls.Add(Me.uxlblNumero)
        Me.uxGroupBox.Controls.Add(Me.uxlblH3)
        Me.uxGroupBox.Controls.Add(Me.uxlblH2)
        Me.uxGroupBox.Controls.Add(Me.uxlblH1)
        Me.uxGroupBox.Controls.Add(Me.uxcmbTipoModulo)
        Me.uxGroupBox.Controls.Add(Me.uxtxtDenominacion)
        Me.uxGroupBox.Controls.Add(Me.uxlblDuracionTotal)
        Me.uxGroupBox.Controls.Add(Me.uxlblDuracionPractica)
        Me.uxGroupBox.Controls.Add(Me.uxlblDuracionTeorica)
        Me.uxGroupBox.Controls.Add(Me.uxlblTipoModulo)
        Me.uxGroupBox.Controls.Add(Me.uxlblDenominacion)
        Me.uxGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.uxGroupBox.Name = "uxGroupBox"
        Me.uxGroupBox.Size = New System.Drawing.Size(992, 651)
        Me.uxGroupBox.TabIndex = 0
        Me.uxGroupBox.TabStop = False
        Me.uxGroupBox.Text = "Datos do módulo"
        '
        'uxcmbObsoleto
        '
        Me.uxcmbObsoleto.CargarConSiNo = True
        Me.uxcmbObsoleto.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxcmbObsoleto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.uxcmbObsoleto.FormattingEnabled = True
        Me.uxcmbObsoleto.Location = New System.Drawing.Point(591, 75)
        Me.uxcmbObsoleto.MiembroMostrar = Nothing
        Me.uxcmbObsoleto.MiembroValor = Nothing
        Me.uxcmbObsoleto.Name = "uxcmbObsoleto"
        Me.uxcmbObsoleto.ProcSelect = Nothing
        Me.uxcmbObsoleto.Size = New System.Drawing.Size(41, 21)
        Me.uxcmbObsoleto.TabIndex = 31
        '
        'uxlblObsoleto
        '
        Me.uxlblObsoleto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblObsoleto.AutoSize = True
        Me.uxlblObsoleto.Location = New System.Drawing.Point(535, 78)
        Me.uxlblObsoleto.Name = "uxlblObsoleto"
        Me.uxlblObsoleto.Size = New System.Drawing.Size(50, 13)
        Me.uxlblObsoleto.TabIndex = 30
        Me.uxlblObsoleto.Text = "Obsoleto"
        '
        'uxnudDuracionPractica
        '
        Me.uxnudDuracionPractica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxnudDuracionPractica.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxnudDuracionPractica.DecimalPlaces = 2
        Me.uxnudDuracionPractica.Location = New System.Drawing.Point(820, 42)
        Me.uxnudDuracionPractica.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.uxnudDuracionPractica.Name = "uxnudDuracionPractica"
        Me.uxnudDuracionPractica.Size = New System.Drawing.Size(94, 21)
        Me.uxnudDuracionPractica.TabIndex = 10
        Me.uxnudDuracionPractica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'uxnudDuracionTeorica
        '
        Me.uxnudDuracionTeorica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxnudDuracionTeorica.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxnudDuracionTeorica.DecimalPlaces = 2
        Me.uxnudDuracionTeorica.Location = New System.Drawing.Point(820, 15)
        Me.uxnudDuracionTeorica.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.uxnudDuracionTeorica.Name = "uxnudDuracionTeorica"
        Me.uxnudDuracionTeorica.Size = New System.Drawing.Size(94, 21)
        Me.uxnudDuracionTeorica.TabIndex = 7
        Me.uxnudDuracionTeorica.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'uxtxtDuracionTotal
        '
        Me.uxtxtDuracionTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtDuracionTotal.Bloqueado = True
        Me.uxtxtDuracionTotal.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxtxtDuracionTotal.ForzarCero = True
        Me.uxtxtDuracionTotal.Location = New System.Drawing.Point(820, 75)
        Me.uxtxtDuracionTotal.Name = "uxtxtDuracionTotal"
        Me.uxtxtDuracionTotal.Size = New System.Drawing.Size(80, 21)
        Me.uxtxtDuracionTotal.TabIndex = 14
        Me.uxtxtDuracionTotal.Text = "0,00"
        Me.uxtxtDuracionTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.uxtxtDuracionTotal.TipoDatosValidacion = Recursos.TextBoxI.TipoDatos.andfDecimales
        '
        'uxlblLinea
        '
        Me.uxlblLinea.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblLinea.AutoSize = True
        Me.uxlblLinea.Location = New System.Drawing.Point(692, 56)
        Me.uxlblLinea.Name = "uxlblLinea"
        Me.uxlblLinea.Size = New System.Drawing.Size(247, 13)
        Me.uxlblLinea.TabIndex = 12
        Me.uxlblLinea.Text = "________________________________________"
        '
        'uxtxtMaterialesDidacticos
        '
        Me.uxtxtMaterialesDidacticos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtMaterialesDidacticos.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxtxtMaterialesDidacticos.Location = New System.Drawing.Point(14, 585)
        Me.uxtxtMaterialesDidacticos.Multiline = True
        Me.uxtxtMaterialesDidacticos.Name = "uxtxtMaterialesDidacticos"
        Me.uxtxtMaterialesDidacticos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.uxtxtMaterialesDidacticos.Size = New System.Drawing.Size(943, 60)
        Me.uxtxtMaterialesDidacticos.TabIndex = 29
        Me.uxtxtMaterialesDidacticos.TipoDatosValidacion = Recursos.TextBoxI.TipoDatos.andfTexto
        '
        'uxtxtCaracteristicasCentro
        '
        Me.uxtxtCaracteristicasCentro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtCaracteristicasCentro.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxtxtCaracteristicasCentro.Location = New System.Drawing.Point(15, 509)
        Me.uxtxtCaracteristicasCentro.Multiline = True
        Me.uxtxtCaracteristicasCentro.Name = "uxtxtCaracteristicasCentro"
        Me.uxtxtCaracteristicasCentro.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.uxtxtCaracteristicasCentro.Size = New System.Drawing.Size(943, 60)
        Me.uxtxtCaracteristicasCentro.TabIndex = 27
        Me.uxtxtCaracteristicasCentro.TipoDatosValidacion = Recursos.TextBoxI.TipoDatos.andfTexto
        '
        'uxtxtMetodologiaPractica
        '
        Me.uxtxtMetodologiaPractica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtMetodologiaPractica.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxtxtMetodologiaPractica.Location = New System.Drawing.Point(15, 431)
        Me.uxtxtMetodologiaPractica.Multiline = True
        Me.uxtxtMetodologiaPractica.Name = "uxtxtMetodologiaPractica"
        Me.uxtxtMetodologiaPractica.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.uxtxtMetodologiaPractica.Size = New System.Drawing.Size(943, 60)
        Me.uxtxtMetodologiaPractica.TabIndex = 25
        Me.uxtxtMetodologiaPractica.TipoDatosValidacion = Recursos.TextBoxI.TipoDatos.andfTexto
        '
        'uxtxtMetodologiaTeorica
        '
        Me.uxtxtMetodologiaTeorica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtMetodologiaTeorica.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxtxtMetodologiaTeorica.Location = New System.Drawing.Point(15, 354)
        Me.uxtxtMetodologiaTeorica.Multiline = True
        Me.uxtxtMetodologiaTeorica.Name = "uxtxtMetodologiaTeorica"
        Me.uxtxtMetodologiaTeorica.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.uxtxtMetodologiaTeorica.Size = New System.Drawing.Size(943, 60)
        Me.uxtxtMetodologiaTeorica.TabIndex = 23
        Me.uxtxtMetodologiaTeorica.TipoDatosValidacion = Recursos.TextBoxI.TipoDatos.andfTexto
        '
        'uxtxtObjetivosEspecificos
        '
        Me.uxtxtObjetivosEspecificos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtObjetivosEspecificos.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxtxtObjetivosEspecificos.Location = New System.Drawing.Point(15, 273)
        Me.uxtxtObjetivosEspecificos.Multiline = True
        Me.uxtxtObjetivosEspecificos.Name = "uxtxtObjetivosEspecificos"
        Me.uxtxtObjetivosEspecificos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.uxtxtObjetivosEspecificos.Size = New System.Drawing.Size(943, 60)
        Me.uxtxtObjetivosEspecificos.TabIndex = 21
        Me.uxtxtObjetivosEspecificos.TipoDatosValidacion = Recursos.TextBoxI.TipoDatos.andfTexto
        '
        'uxtxtObjetivosGenerales
        '
        Me.uxtxtObjetivosGenerales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtObjetivosGenerales.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxtxtObjetivosGenerales.Location = New System.Drawing.Point(15, 196)
        Me.uxtxtObjetivosGenerales.Multiline = True
        Me.uxtxtObjetivosGenerales.Name = "uxtxtObjetivosGenerales"
        Me.uxtxtObjetivosGenerales.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.uxtxtObjetivosGenerales.Size = New System.Drawing.Size(943, 60)
        Me.uxtxtObjetivosGenerales.TabIndex = 19
        Me.uxtxtObjetivosGenerales.TipoDatosValidacion = Recursos.TextBoxI.TipoDatos.andfTexto
        '
        'uxtxtContenidosModulos
        '
        Me.uxtxtContenidosModulos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxtxtContenidosModulos.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxtxtContenidosModulos.Location = New System.Drawing.Point(15, 120)
        Me.uxtxtContenidosModulos.Multiline = True
        Me.uxtxtContenidosModulos.Name = "uxtxtContenidosModulos"
        Me.uxtxtContenidosModulos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.uxtxtContenidosModulos.Size = New System.Drawing.Size(943, 60)
        Me.uxtxtContenidosModulos.TabIndex = 17
        Me.uxtxtContenidosModulos.TipoDatosValidacion = Recursos.TextBoxI.TipoDatos.andfTexto
        '
        'uxlblMaterialesDidacticos
        '
        Me.uxlblMaterialesDidacticos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblMaterialesDidacticos.AutoSize = True
        Me.uxlblMaterialesDidacticos.Location = New System.Drawing.Point(12, 569)
        Me.uxlblMaterialesDidacticos.Name = "uxlblMaterialesDidacticos"
        Me.uxlblMaterialesDidacticos.Size = New System.Drawing.Size(276, 13)
        Me.uxlblMaterialesDidacticos.TabIndex = 28
        Me.uxlblMaterialesDidacticos.Text = "Engadir a materiais didácticos e / ou medios informáticos"
        Me.uxlblMaterialesDidacticos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxlblContenidosModulos
        '
        Me.uxlblContenidosModulos.AutoSize = True
        Me.uxlblContenidosModulos.Location = New System.Drawing.Point(12, 104)
        Me.uxlblContenidosModulos.Name = "uxlblContenidosModulos"
        Me.uxlblContenidosModulos.Size = New System.Drawing.Size(91, 13)
        Me.uxlblContenidosModulos.TabIndex = 16
        Me.uxlblContenidosModulos.Text = "Contidos módulos"
        Me.uxlblContenidosModulos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxlblMetodologiaPractica
        '
        Me.uxlblMetodologiaPractica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblMetodologiaPractica.AutoSize = True
        Me.uxlblMetodologiaPractica.Location = New System.Drawing.Point(12, 415)
        Me.uxlblMetodologiaPractica.Name = "uxlblMetodologiaPractica"
        Me.uxlblMetodologiaPractica.Size = New System.Drawing.Size(154, 13)
        Me.uxlblMetodologiaPractica.TabIndex = 24
        Me.uxlblMetodologiaPractica.Text = "Engadir a metodoloxía práctica"
        Me.uxlblMetodologiaPractica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxlblMetodologiaTeorica
        '
        Me.uxlblMetodologiaTeorica.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblMetodologiaTeorica.AutoSize = True
        Me.uxlblMetodologiaTeorica.Location = New System.Drawing.Point(12, 335)
        Me.uxlblMetodologiaTeorica.Name = "uxlblMetodologiaTeorica"
        Me.uxlblMetodologiaTeorica.Size = New System.Drawing.Size(149, 13)
        Me.uxlblMetodologiaTeorica.TabIndex = 22
        Me.uxlblMetodologiaTeorica.Text = "Engadir a metodoloxía teórica"
        Me.uxlblMetodologiaTeorica.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxlblObjetivosEspecificos
        '
        Me.uxlblObjetivosEspecificos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblObjetivosEspecificos.AutoSize = True
        Me.uxlblObjetivosEspecificos.Location = New System.Drawing.Point(12, 257)
        Me.uxlblObjetivosEspecificos.Name = "uxlblObjetivosEspecificos"
        Me.uxlblObjetivosEspecificos.Size = New System.Drawing.Size(157, 13)
        Me.uxlblObjetivosEspecificos.TabIndex = 20
        Me.uxlblObjetivosEspecificos.Text = "Engadir a obxetivos específicos"
        Me.uxlblObjetivosEspecificos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxlblObjetivosGenerales
        '
        Me.uxlblObjetivosGenerales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblObjetivosGenerales.AutoSize = True
        Me.uxlblObjetivosGenerales.Location = New System.Drawing.Point(12, 180)
        Me.uxlblObjetivosGenerales.Name = "uxlblObjetivosGenerales"
        Me.uxlblObjetivosGenerales.Size = New System.Drawing.Size(134, 13)
        Me.uxlblObjetivosGenerales.TabIndex = 18
        Me.uxlblObjetivosGenerales.Text = "Engadir a obxetivos xerais"
        Me.uxlblObjetivosGenerales.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxlblDescripcionCaracteristicasCentro
        '
        Me.uxlblDescripcionCaracteristicasCentro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblDescripcionCaracteristicasCentro.AutoSize = True
        Me.uxlblDescripcionCaracteristicasCentro.Location = New System.Drawing.Point(12, 493)
        Me.uxlblDescripcionCaracteristicasCentro.Name = "uxlblDescripcionCaracteristicasCentro"
        Me.uxlblDescripcionCaracteristicasCentro.Size = New System.Drawing.Size(223, 13)
        Me.uxlblDescripcionCaracteristicasCentro.TabIndex = 26
        Me.uxlblDescripcionCaracteristicasCentro.Text = "Engadir a descrición características do centro"
        Me.uxlblDescripcionCaracteristicasCentro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'uxtxtNumero
        '
        Me.uxtxtNumero.Bloqueado = True
        Me.uxtxtNumero.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxtxtNumero.Decimales = 0
        Me.uxtxtNumero.ForzarCero = True
        Me.uxtxtNumero.Location = New System.Drawing.Point(90, 17)
        Me.uxtxtNumero.Name = "uxtxtNumero"
        Me.uxtxtNumero.Size = New System.Drawing.Size(42, 21)
        Me.uxtxtNumero.TabIndex = 1
        Me.uxtxtNumero.Text = "0"
        Me.uxtxtNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.uxtxtNumero.TipoDatosValidacion = Recursos.TextBoxI.TipoDatos.andfEnteros
        '
        'uxlblNumero
        '
        Me.uxlblNumero.AutoSize = True
        Me.uxlblNumero.Location = New System.Drawing.Point(12, 23)
        Me.uxlblNumero.Name = "uxlblNumero"
        Me.uxlblNumero.Size = New System.Drawing.Size(44, 13)
        Me.uxlblNumero.TabIndex = 0
        Me.uxlblNumero.Text = "Número"
        '
        'uxlblH3
        '
        Me.uxlblH3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblH3.AutoSize = True
        Me.uxlblH3.Location = New System.Drawing.Point(920, 83)
        Me.uxlblH3.Name = "uxlblH3"
        Me.uxlblH3.Size = New System.Drawing.Size(14, 13)
        Me.uxlblH3.TabIndex = 15
        Me.uxlblH3.Text = "H"
        '
        'uxlblH2
        '
        Me.uxlblH2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblH2.AutoSize = True
        Me.uxlblH2.Location = New System.Drawing.Point(920, 44)
        Me.uxlblH2.Name = "uxlblH2"
        Me.uxlblH2.Size = New System.Drawing.Size(14, 13)
        Me.uxlblH2.TabIndex = 11
        Me.uxlblH2.Text = "H"
        '
        'uxlblH1
        '
        Me.uxlblH1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblH1.AutoSize = True
        Me.uxlblH1.Location = New System.Drawing.Point(920, 17)
        Me.uxlblH1.Name = "uxlblH1"
        Me.uxlblH1.Size = New System.Drawing.Size(14, 13)
        Me.uxlblH1.TabIndex = 8
        Me.uxlblH1.Text = "H"
        '
        'uxcmbTipoModulo
        '
        Me.uxcmbTipoModulo.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxcmbTipoModulo.FormattingEnabled = True
        Me.uxcmbTipoModulo.Location = New System.Drawing.Point(91, 72)
        Me.uxcmbTipoModulo.MiembroMostrar = Nothing
        Me.uxcmbTipoModulo.MiembroValor = Nothing
        Me.uxcmbTipoModulo.Name = "uxcmbTipoModulo"
        Me.uxcmbTipoModulo.ProcSelect = Nothing
        Me.uxcmbTipoModulo.Size = New System.Drawing.Size(288, 21)
        Me.uxcmbTipoModulo.TabIndex = 5
        Me.uxcmbTipoModulo.Tag = ""
        Me.uxcmbTipoModulo.UsarComboEscribe = True
        '
        'uxtxtDenominacion
        '
        Me.uxtxtDenominacion.ColorFoco = System.Drawing.SystemColors.Window
        Me.uxtxtDenominacion.Location = New System.Drawing.Point(90, 44)
        Me.uxtxtDenominacion.Name = "uxtxtDenominacion"
        Me.uxtxtDenominacion.Size = New System.Drawing.Size(542, 21)
        Me.uxtxtDenominacion.TabIndex = 3
        Me.uxtxtDenominacion.TipoDatosValidacion = Recursos.TextBoxI.TipoDatos.andfTexto
        '
        'uxlblDuracionTotal
        '
        Me.uxlblDuracionTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblDuracionTotal.AutoSize = True
        Me.uxlblDuracionTotal.Location = New System.Drawing.Point(697, 78)
        Me.uxlblDuracionTotal.Name = "uxlblDuracionTotal"
        Me.uxlblDuracionTotal.Size = New System.Drawing.Size(74, 13)
        Me.uxlblDuracionTotal.TabIndex = 13
        Me.uxlblDuracionTotal.Text = "Duración total"
        '
        'uxlblDuracionPractica
        '
        Me.uxlblDuracionPractica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblDuracionPractica.AutoSize = True
        Me.uxlblDuracionPractica.Location = New System.Drawing.Point(697, 44)
        Me.uxlblDuracionPractica.Name = "uxlblDuracionPractica"
        Me.uxlblDuracionPractica.Size = New System.Drawing.Size(90, 13)
        Me.uxlblDuracionPractica.TabIndex = 9
        Me.uxlblDuracionPractica.Text = "Duración práctica"
        '
        'uxlblDuracionTeorica
        '
        Me.uxlblDuracionTeorica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxlblDuracionTeorica.AutoSize = True
        Me.uxlblDuracionTeorica.Location = New System.Drawing.Point(697, 17)
        Me.uxlblDuracionTeorica.Name = "uxlblDuracionTeorica"
        Me.uxlblDuracionTeorica.Size = New System.Drawing.Size(85, 13)
        Me.uxlblDuracionTeorica.TabIndex = 6
        Me.uxlblDuracionTeorica.Text = "Duración teórica"
        '
        'uxlblTipoModulo
        '
        Me.uxlblTipoModulo.AutoSize = True
        Me.uxlblTipoModulo.Location = New System.Drawing.Point(12, 75)
        Me.uxlblTipoModulo.Name = "uxlblTipoModulo"
        Me.uxlblTipoModulo.Size = New System.Drawing.Size(64, 13)
        Me.uxlblTipoModulo.TabIndex = 4
        Me.uxlblTipoModulo.Text = "Tipo módulo"
        '
        'uxlblDenominacion
        '
        Me.uxlblDenominacion.AutoSize = True
        Me.uxlblDenominacion.Location = New System.Drawing.Point(11, 47)
        Me.uxlblDenominacion.Name = "uxlblDenominacion"
        Me.uxlblDenominacion.Size = New System.Drawing.Size(73, 13)
        Me.uxlblDenominacion.TabIndex = 2
        Me.uxlblDenominacion.Text = "Denominación"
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
        'ModulosAlfabetizacionModiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BotonSalir = Me.uxbtnSalir
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.uxGroupBox)
        Me.Controls.Add(Me.uxbtnGuardar)
        Me.Controls.Add(Me.uxbtnSalir)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(1024, 768)
        Me.Name = "ModulosAlfabetizacionModiForm"
        Me.NombreId = "@IdModuloAlfabetizacion"
        Me.NombreIdRegistro = "IdModuloAlfabetizacion"
        Me.ProcDelete = "up_fx_ModulosAlfabetizacion_Delete"
        Me.ProcInsert = "up_fx_ModulosAlfabetizacion_Insert"
        Me.ProcSelect = "up_fx_ModulosAlfabetizacion_Select"
        Me.ProcUpdate = "up_fx_ModulosAlfabetizacion_Update"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Letras16"
        Me.Text = "Engadir / modificar módulos de alfabetización"
        Me.uxGroupBox.ResumeLayout(False)
        Me.uxGroupBox.PerformLayout()
        CType(Me.uxnudDuracionPractica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxnudDuracionTeorica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents uxbtnSalir As System.Windows.Forms.Button
    Friend WithEvents uxbtnGuardar As System.Windows.Forms.Button
    Friend WithEvents uxGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents uxlblTipoModulo As System.Windows.Forms.Label
    Friend WithEvents uxlblDenominacion As System.Windows.Forms.Label
    Friend WithEvents uxErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents uxMenuGrid As Recursos.MenuGrid
    Friend WithEvents uxlblDuracionTotal As System.Windows.Forms.Label
    Friend WithEvents uxlblDuracionPractica As System.Windows.Forms.Label
    Friend WithEvents uxlblDuracionTeorica As System.Windows.Forms.Label
    Friend WithEvents uxtxtDuracionTotal As Recursos.TextBoxI
    Friend WithEvents uxtxtDenominacion As Recursos.TextBoxI
    Friend WithEvents uxcmbTipoModulo As Recursos.ComboBoxI
    Friend WithEvents uxlblH3 As System.Windows.Forms.Label
    Friend WithEvents uxlblH2 As System.Windows.Forms.Label
    Friend WithEvents uxlblH1 As System.Windows.Forms.Label
    Friend WithEvents uxlblNumero As System.Windows.Forms.Label
    Friend WithEvents uxtxtNumero As Recursos.TextBoxI
    Friend WithEvents uxlblMaterialesDidacticos As System.Windows.Forms.Label
    Friend WithEvents uxlblContenidosModulos As System.Windows.Forms.Label
    Friend WithEvents uxlblMetodologiaPractica As System.Windows.Forms.Label
    Friend WithEvents uxlblMetodologiaTeorica As System.Windows.Forms.Label
    Friend WithEvents uxlblObjetivosEspecificos As System.Windows.Forms.Label
    Friend WithEvents uxlblObjetivosGenerales As System.Windows.Forms.Label
    Friend WithEvents uxlblDescripcionCaracteristicasCentro As System.Windows.Forms.Label
    Friend WithEvents uxtxtMaterialesDidacticos As Recursos.TextBoxI
    Friend WithEvents uxtxtCaracteristicasCentro As Recursos.TextBoxI
    Friend WithEvents uxtxtMetodologiaPractica As Recursos.TextBoxI
    Friend WithEvents uxtxtMetodologiaTeorica As Recursos.TextBoxI
    Friend WithEvents uxtxtObjetivosEspecificos As Recursos.TextBoxI
    Friend WithEvents uxtxtObjetivosGenerales As Recursos.TextBoxI
    Friend WithEvents uxtxtContenidosModulos As Recursos.TextBoxI
    Friend WithEvents uxlblLinea As System.Windows.Forms.Label
    Friend WithEvents uxnudDuracionPractica As Recursos.NumericUpDownI
    Friend WithEvents uxnudDuracionTeorica As Recursos.NumericUpDownI
    Friend WithEvents uxlblObsoleto As System.Windows.Forms.Label
    Friend WithEvents uxcmbObsoleto As Recursos.ComboBoxI

End Class
