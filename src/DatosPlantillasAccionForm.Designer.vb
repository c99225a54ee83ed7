<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatosPlantillasAccionForm
    Inherits Recursos.Comun.ControlUX.GalvaraForm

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
        Me.uxToolStripContainer = New System.Windows.Forms.ToolStripContainer
        Me.uxStatusStrip = New System.Windows.Forms.StatusStrip
        Me.uxToolStripStatusLabelRegistros = New System.Windows.Forms.ToolStripStatusLabel
        Me.uxTabControl = New System.Windows.Forms.TabControl
        Me.uxTabPageModulos = New System.Windows.Forms.TabPage
        Me.uxDataGridViewModulos = New System.Windows.Forms.DataGridView
        Me.uxColumnIdModuloAlfabetizacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnNumero = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnNombreModulo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnNombreModuloTransversal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnDuracionTeorica = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnDuracionPractica = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxTabPageSectores = New System.Windows.Forms.TabPage
        Me.uxDataGridViewSectores = New System.Windows.Forms.DataGridView
        Me.uxColumnIdSectorPlanForcem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxColumnDenominacion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.uxToolStripGeneral = New System.Windows.Forms.ToolStrip
        Me.uxToolStripButtonNuevo = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripButtonModificar = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripButtonEliminar = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripButtonPrecios = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.uxToolStripButtonSalir = New System.Windows.Forms.ToolStripButton
        Me.uxToolStripContainer.BottomToolStripPanel.SuspendLayout()
        Me.uxToolStripContainer.ContentPanel.SuspendLayout()
        Me.uxToolStripContainer.TopToolStripPanel.SuspendLayout()
        Me.uxToolStripContainer.SuspendLayout()
        Me.uxStatusStrip.SuspendLayout()
        Me.uxTabControl.SuspendLayout()
        Me.uxTabPageModulos.SuspendLayout()
        CType(Me.uxDataGridViewModulos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxTabPageSectores.SuspendLayout()
        CType(Me.uxDataGridViewSectores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxToolStripGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'uxToolStripContainer
        '
        '
        'uxToolStripContainer.BottomToolStripPanel
        '
        Me.uxToolStripContainer.BottomToolStripPanel.Controls.Add(Me.uxStatusStrip)
        '
        'uxToolStripContainer.ContentPanel
        '
        Me.uxToolStripContainer.ContentPanel.Controls.Add(Me.uxTabControl)
        Me.uxToolStripContainer.ContentPanel.Size = New System.Drawing.Size(784, 491)
        Me.uxToolStripContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxToolStripContainer.LeftToolStripPanelVisible = False
        Me.uxToolStripContainer.Location = New System.Drawing.Point(0, 0)
        Me.uxToolStripContainer.Name = "uxToolStripContainer"
        Me.uxToolStripContainer.RightToolStripPanelVisible = False
        Me.uxToolStripContainer.Size = New System.Drawing.Size(784, 540)
        Me.uxToolStripContainer.TabIndex = 0
        '
        'uxToolStripContainer.TopToolStripPanel
        '
        Me.uxToolStripContainer.TopToolStripPanel.Controls.Add(Me.uxToolStripGeneral)
        '
        'uxStatusStrip
        '
        Me.uxStatusStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.uxStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxToolStripStatusLabelRegistros})
        Me.uxStatusStrip.Location = New System.Drawing.Point(0, 0)
        Me.uxStatusStrip.Name = "uxStatusStrip"
        Me.uxStatusStrip.Size = New System.Drawing.Size(784, 22)
        Me.uxStatusStrip.TabIndex = 0
        '
        'uxToolStripStatusLabelRegistros
        '
        Me.uxToolStripStatusLabelRegistros.Name = "uxToolStripStatusLabelRegistros"
        Me.uxToolStripStatusLabelRegistros.Spring = True
        Me.uxToolStripStatusLabelRegistros.Text = "Mostrando 0 registro(s)"
        Me.uxToolStripStatusLabelRegistros.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxTabControl
        '
        Me.uxTabControl.Controls.Add(Me.uxTabPageModulos)
        Me.uxTabControl.Controls.Add(Me.uxTabPageSectores)
        Me.uxTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxTabControl.Location = New System.Drawing.Point(0, 0)
        Me.uxTabControl.Name = "uxTabControl"
        Me.uxTabControl.SelectedIndex = 0
        Me.uxTabControl.Size = New System.Drawing.Size(784, 491)
        Me.uxTabControl.TabIndex = 0
        '
        'uxTabPageModulos
        '
        Me.uxTabPageModulos.Controls.Add(Me.uxDataGridViewModulos)
        Me.uxTabPageModulos.Location = New System.Drawing.Point(4, 22)
        Me.uxTabPageModulos.Name = "uxTabPageModulos"
        Me.uxTabPageModulos.Size = New System.Drawing.Size(776, 465)
        Me.uxTabPageModulos.TabIndex = 0
        Me.uxTabPageModulos.Text = "Módulos de alfabetización"
        Me.uxTabPageModulos.UseVisualStyleBackColor = True
        '
        'uxDataGridViewModulos
        '
        Me.uxDataGridViewModulos.AllowUserToAddRows = False
        Me.uxDataGridViewModulos.AllowUserToDeleteRows = False
        Me.uxDataGridViewModulos.AllowUserToResizeRows = False
        Me.uxDataGridViewModulos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.uxDataGridViewModulos.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.uxDataGridViewModulos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.uxDataGridViewModulos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.uxColumnIdModuloAlfabetizacion, Me.uxColumnNumero, Me.uxColumnNombreModulo, Me.uxColumnNombreModuloTransversal, Me.uxColumnDuracionTeorica, Me.uxColumnDuracionPractica})
        Me.uxDataGridViewModulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxDataGridViewModulos.GridColor = System.Drawing.Color.LightSkyBlue
        Me.uxDataGridViewModulos.Location = New System.Drawing.Point(0, 0)
        Me.uxDataGridViewModulos.MultiSelect = False
        Me.uxDataGridViewModulos.Name = "uxDataGridViewModulos"
        Me.uxDataGridViewModulos.ReadOnly = True
        Me.uxDataGridViewModulos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.uxDataGridViewModulos.Size = New System.Drawing.Size(776, 465)
        Me.uxDataGridViewModulos.TabIndex = 0
        '
        'uxColumnIdModuloAlfabetizacion
        '
        Me.uxColumnIdModuloAlfabetizacion.DataPropertyName = "IdModuloAlfabetizacion"
        Me.uxColumnIdModuloAlfabetizacion.HeaderText = "IdModuloAlfabetizacion"
        Me.uxColumnIdModuloAlfabetizacion.Name = "uxColumnIdModuloAlfabetizacion"
        Me.uxColumnIdModuloAlfabetizacion.ReadOnly = True
        Me.uxColumnIdModuloAlfabetizacion.Visible = False
        '
        'uxColumnNumero
        '
        Me.uxColumnNumero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnNumero.DataPropertyName = "Numero"
        Me.uxColumnNumero.HeaderText = "Número"
        Me.uxColumnNumero.Name = "uxColumnNumero"
        Me.uxColumnNumero.ReadOnly = True
        Me.uxColumnNumero.Width = 60
        '
        'uxColumnNombreModulo
        '
        Me.uxColumnNombreModulo.DataPropertyName = "NombreModulo"
        Me.uxColumnNombreModulo.HeaderText = "Denominación"
        Me.uxColumnNombreModulo.Name = "uxColumnNombreModulo"
        Me.uxColumnNombreModulo.ReadOnly = True
        '
        'uxColumnNombreModuloTransversal
        '
        Me.uxColumnNombreModuloTransversal.DataPropertyName = "NombreModuloTransversal"
        Me.uxColumnNombreModuloTransversal.HeaderText = "Tipo módulo"
        Me.uxColumnNombreModuloTransversal.Name = "uxColumnNombreModuloTransversal"
        Me.uxColumnNombreModuloTransversal.ReadOnly = True
        '
        'uxColumnDuracionTeorica
        '
        Me.uxColumnDuracionTeorica.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnDuracionTeorica.DataPropertyName = "DuracionTeorica"
        Me.uxColumnDuracionTeorica.HeaderText = "Duración teórica"
        Me.uxColumnDuracionTeorica.Name = "uxColumnDuracionTeorica"
        Me.uxColumnDuracionTeorica.ReadOnly = True
        Me.uxColumnDuracionTeorica.Width = 90
        '
        'uxColumnDuracionPractica
        '
        Me.uxColumnDuracionPractica.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnDuracionPractica.DataPropertyName = "DuracionPractica"
        Me.uxColumnDuracionPractica.HeaderText = "Duración práctica"
        Me.uxColumnDuracionPractica.Name = "uxColumnDuracionPractica"
        Me.uxColumnDuracionPractica.ReadOnly = True
        Me.uxColumnDuracionPractica.Width = 90
        '
        'uxTabPageSectores
        '
        Me.uxTabPageSectores.Controls.Add(Me.uxDataGridViewSectores)
        Me.uxTabPageSectores.Location = New System.Drawing.Point(4, 22)
        Me.uxTabPageSectores.Name = "uxTabPageSectores"
        Me.uxTabPageSectores.Size = New System.Drawing.Size(776, 465)
        Me.uxTabPageSectores.TabIndex = 1
        Me.uxTabPageSectores.Text = "Sectores de plans FORCEM"
        Me.uxTabPageSectores.UseVisualStyleBackColor = True
        '
        'uxDataGridViewSectores
        '
        Me.uxDataGridViewSectores.AllowUserToAddRows = False
        Me.uxDataGridViewSectores.AllowUserToDeleteRows = False
        Me.uxDataGridViewSectores.AllowUserToResizeRows = False
        Me.uxDataGridViewSectores.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.uxDataGridViewSectores.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.uxDataGridViewSectores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.uxDataGridViewSectores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.uxColumnIdSectorPlanForcem, Me.uxColumnCodigo, Me.uxColumnDenominacion})
        Me.uxDataGridViewSectores.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxDataGridViewSectores.GridColor = System.Drawing.Color.LightSkyBlue
        Me.uxDataGridViewSectores.Location = New System.Drawing.Point(0, 0)
        Me.uxDataGridViewSectores.MultiSelect = False
        Me.uxDataGridViewSectores.Name = "uxDataGridViewSectores"
        Me.uxDataGridViewSectores.ReadOnly = True
        Me.uxDataGridViewSectores.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.uxDataGridViewSectores.Size = New System.Drawing.Size(776, 465)
        Me.uxDataGridViewSectores.TabIndex = 0
        '
        'uxColumnIdSectorPlanForcem
        '
        Me.uxColumnIdSectorPlanForcem.DataPropertyName = "IdSectorPlanForcem"
        Me.uxColumnIdSectorPlanForcem.HeaderText = "IdSectorPlanForcem"
        Me.uxColumnIdSectorPlanForcem.Name = "uxColumnIdSectorPlanForcem"
        Me.uxColumnIdSectorPlanForcem.ReadOnly = True
        Me.uxColumnIdSectorPlanForcem.Visible = False
        '
        'uxColumnCodigo
        '
        Me.uxColumnCodigo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.uxColumnCodigo.DataPropertyName = "Codigo"
        Me.uxColumnCodigo.HeaderText = "Código"
        Me.uxColumnCodigo.Name = "uxColumnCodigo"
        Me.uxColumnCodigo.ReadOnly = True
        Me.uxColumnCodigo.Width = 90
        '
        'uxColumnDenominacion
        '
        Me.uxColumnDenominacion.DataPropertyName = "Denominacion"
        Me.uxColumnDenominacion.HeaderText = "Denominación"
        Me.uxColumnDenominacion.Name = "uxColumnDenominacion"
        Me.uxColumnDenominacion.ReadOnly = True
        '
        'uxToolStripGeneral
        '
        Me.uxToolStripGeneral.Dock = System.Windows.Forms.DockStyle.None
        Me.uxToolStripGeneral.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.uxToolStripGeneral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxToolStripButtonNuevo, Me.uxToolStripButtonModificar, Me.uxToolStripButtonEliminar, Me.uxToolStripButtonPrecios, Me.uxToolStripSeparator, Me.uxToolStripButtonSalir})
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
        Me.uxToolStripButtonNuevo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonNuevo.Name = "uxToolStripButtonNuevo"
        Me.uxToolStripButtonNuevo.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonNuevo.Text = "Nuevo16"
        Me.uxToolStripButtonNuevo.ToolTipText = "Novo"
        '
        'uxToolStripButtonModificar
        '
        Me.uxToolStripButtonModificar.AutoSize = False
        Me.uxToolStripButtonModificar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonModificar.Name = "uxToolStripButtonModificar"
        Me.uxToolStripButtonModificar.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonModificar.Text = "Modificar16"
        Me.uxToolStripButtonModificar.ToolTipText = "Modificar"
        '
        'uxToolStripButtonEliminar
        '
        Me.uxToolStripButtonEliminar.AutoSize = False
        Me.uxToolStripButtonEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonEliminar.Name = "uxToolStripButtonEliminar"
        Me.uxToolStripButtonEliminar.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonEliminar.Text = "CheckNo16"
        Me.uxToolStripButtonEliminar.ToolTipText = "Eliminar"
        '
        'uxToolStripButtonPrecios
        '
        Me.uxToolStripButtonPrecios.AutoSize = False
        Me.uxToolStripButtonPrecios.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonPrecios.Name = "uxToolStripButtonPrecios"
        Me.uxToolStripButtonPrecios.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonPrecios.Text = "Dinero16"
        Me.uxToolStripButtonPrecios.ToolTipText = "Prezos por ano"
        '
        'uxToolStripSeparator
        '
        Me.uxToolStripSeparator.Name = "uxToolStripSeparator"
        Me.uxToolStripSeparator.Size = New System.Drawing.Size(6, 27)
        '
        'uxToolStripButtonSalir
        '
        Me.uxToolStripButtonSalir.AutoSize = False
        Me.uxToolStripButtonSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.uxToolStripButtonSalir.Name = "uxToolStripButtonSalir"
        Me.uxToolStripButtonSalir.Size = New System.Drawing.Size(24, 24)
        Me.uxToolStripButtonSalir.Text = "Salir16"
        Me.uxToolStripButtonSalir.ToolTipText = "Saír"
        '
        'DatosPlantillasAccionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 540)
        Me.Controls.Add(Me.uxToolStripContainer)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(480, 320)
        Me.Name = "DatosPlantillasAccionForm"
        Me.ShowInTaskbar = False
        Me.Tag = "Agenda16"
        Me.Text = "Datos para plantillas de acción"
        Me.uxToolStripContainer.BottomToolStripPanel.ResumeLayout(False)
        Me.uxToolStripContainer.BottomToolStripPanel.PerformLayout()
        Me.uxToolStripContainer.ContentPanel.ResumeLayout(False)
        Me.uxToolStripContainer.TopToolStripPanel.ResumeLayout(False)
        Me.uxToolStripContainer.TopToolStripPanel.PerformLayout()
        Me.uxToolStripContainer.ResumeLayout(False)
        Me.uxToolStripContainer.PerformLayout()
        Me.uxStatusStrip.ResumeLayout(False)
        Me.uxStatusStrip.PerformLayout()
        Me.uxTabControl.ResumeLayout(False)
        Me.uxTabPageModulos.ResumeLayout(False)
        CType(Me.uxDataGridViewModulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxTabPageSectores.ResumeLayout(False)
        CType(Me.uxDataGridViewSectores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxToolStripGeneral.ResumeLayout(False)
        Me.uxToolStripGeneral.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uxToolStripContainer As System.Windows.Forms.ToolStripContainer
    Friend WithEvents uxStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents uxToolStripStatusLabelRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents uxTabControl As System.Windows.Forms.TabControl
    Friend WithEvents uxTabPageModulos As System.Windows.Forms.TabPage
    Friend WithEvents uxDataGridViewModulos As System.Windows.Forms.DataGridView
    Friend WithEvents uxColumnIdModuloAlfabetizacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnNombreModulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnNombreModuloTransversal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnDuracionTeorica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnDuracionPractica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxTabPageSectores As System.Windows.Forms.TabPage
    Friend WithEvents uxDataGridViewSectores As System.Windows.Forms.DataGridView
    Friend WithEvents uxColumnIdSectorPlanForcem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxColumnDenominacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uxToolStripGeneral As System.Windows.Forms.ToolStrip
    Friend WithEvents uxToolStripButtonNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripButtonPrecios As System.Windows.Forms.ToolStripButton
    Friend WithEvents uxToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents uxToolStripButtonSalir As System.Windows.Forms.ToolStripButton

End Class
