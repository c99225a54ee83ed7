<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrincipalForm
    Inherits Recursos.Comun.ControlUX.GalvaraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrincipalForm))
        Me.uxMenuStrip = New System.Windows.Forms.MenuStrip
        Me.uxMenuArchivo = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuCambiarContrasena = New System.Windows.Forms.ToolStripMenuItem
        Me.uxSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.uxMenuSalir = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuCreacionPlanes = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuGruposPlantilas = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuPlantillasAccionesFormativasExportacion = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuPlantillasAccionesFormativasCatalogo = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuParrillasPlantillaAccion = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuHorasContenidosTipoPlan = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuControlPublicacionPlantillas = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuDatosPlantillasAccion = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuGestionPlanesForcem = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuContenidosElearning = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuHomologaciones = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuRestriccionesUso = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuTiposPlanes = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuGalvara = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuEditorSeguridad = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuVentana = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuCambiarFondo = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuCascada = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuMosaicoHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuMosaicoVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuOrdearIconos = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuAxuda = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuConfigurarConexion = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuActualizarPrograma = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuControlVersions = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuAxuda1 = New System.Windows.Forms.ToolStripMenuItem
        Me.uxMenuAcercaDe = New System.Windows.Forms.ToolStripMenuItem
        Me.uxStatusStrip = New System.Windows.Forms.StatusStrip
        Me.uxStatusLabelServidor = New System.Windows.Forms.ToolStripStatusLabel
        Me.uxStatusLabelUsuario = New System.Windows.Forms.ToolStripStatusLabel
        Me.uxStatusLabelAvisos = New System.Windows.Forms.ToolStripStatusLabel
        Me.uxMenuStrip.SuspendLayout()
        Me.uxStatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'uxMenuStrip
        '
        Me.uxMenuStrip.AutoSize = False
        Me.uxMenuStrip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxMenuArchivo, Me.uxMenuCreacionPlanes, Me.uxMenuVentana, Me.uxMenuAxuda, Me.uxMenuGalvara})
        Me.uxMenuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.uxMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.uxMenuStrip.Name = "uxMenuStrip"
        Me.uxMenuStrip.ShowItemToolTips = True
        Me.uxMenuStrip.Size = New System.Drawing.Size(1284, 38)
        Me.uxMenuStrip.TabIndex = 0
        Me.uxMenuStrip.Text = "MenuStrip1"
        '
        'uxMenuArchivo
        '
        Me.uxMenuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxMenuCambiarContrasena, Me.uxSeparator9, Me.uxMenuSalir})
        Me.uxMenuArchivo.Name = "uxMenuArchivo"
        Me.uxMenuArchivo.Size = New System.Drawing.Size(56, 17)
        Me.uxMenuArchivo.Text = "Arquivo"
        '
        'uxMenuCambiarContrasena
        '
        Me.uxMenuCambiarContrasena.Name = "uxMenuCambiarContrasena"
        Me.uxMenuCambiarContrasena.Size = New System.Drawing.Size(179, 22)
        Me.uxMenuCambiarContrasena.Tag = "CambiarContrasena16"
        Me.uxMenuCambiarContrasena.Text = "Cambiar contrasinal"
        '
        'uxSeparator9
        '
        Me.uxSeparator9.Name = "uxSeparator9"
        Me.uxSeparator9.Size = New System.Drawing.Size(176, 6)
        '
        'uxMenuSalir
        '
        Me.uxMenuSalir.Name = "uxMenuSalir"
        Me.uxMenuSalir.Size = New System.Drawing.Size(179, 22)
        Me.uxMenuSalir.Tag = "SalirApp16"
        Me.uxMenuSalir.Text = "Saír"
        '
        'uxMenuCreacionPlanes
        '
        Me.uxMenuCreacionPlanes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxMenuGruposPlantilas, Me.uxMenuPlantillasAccionesFormativasExportacion, Me.uxMenuPlantillasAccionesFormativasCatalogo, Me.uxMenuParrillasPlantillaAccion, Me.uxMenuHorasContenidosTipoPlan, Me.uxMenuControlPublicacionPlantillas, Me.uxMenuDatosPlantillasAccion, Me.uxMenuGestionPlanesForcem, Me.uxMenuContenidosElearning, Me.uxMenuHomologaciones, Me.uxMenuRestriccionesUso, Me.uxMenuTiposPlanes})
        Me.uxMenuCreacionPlanes.Name = "uxMenuCreacionPlanes"
        Me.uxMenuCreacionPlanes.Size = New System.Drawing.Size(104, 17)
        Me.uxMenuCreacionPlanes.Text = "Creación de plans"
        '
        'uxMenuGruposPlantilas
        '
        Me.uxMenuGruposPlantilas.Name = "uxMenuGruposPlantilas"
        Me.uxMenuGruposPlantilas.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuGruposPlantilas.Text = "Grupos de plantillas"
        '
        'uxMenuPlantillasAccionesFormativasExportacion
        '
        Me.uxMenuPlantillasAccionesFormativasExportacion.Name = "uxMenuPlantillasAccionesFormativasExportacion"
        Me.uxMenuPlantillasAccionesFormativasExportacion.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuPlantillasAccionesFormativasExportacion.Text = "Plantillas de accións formativas (exportación)"
        '
        'uxMenuPlantillasAccionesFormativasCatalogo
        '
        Me.uxMenuPlantillasAccionesFormativasCatalogo.Name = "uxMenuPlantillasAccionesFormativasCatalogo"
        Me.uxMenuPlantillasAccionesFormativasCatalogo.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuPlantillasAccionesFormativasCatalogo.Text = "Plantillas de accións formativas (catálogo)"
        '
        'uxMenuParrillasPlantillaAccion
        '
        Me.uxMenuParrillasPlantillaAccion.Name = "uxMenuParrillasPlantillaAccion"
        Me.uxMenuParrillasPlantillaAccion.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuParrillasPlantillaAccion.Tag = "Pizarra16"
        Me.uxMenuParrillasPlantillaAccion.Text = "Parrillas de plantillas de acción"
        '
        'uxMenuHorasContenidosTipoPlan
        '
        Me.uxMenuHorasContenidosTipoPlan.Name = "uxMenuHorasContenidosTipoPlan"
        Me.uxMenuHorasContenidosTipoPlan.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuHorasContenidosTipoPlan.Text = "Horas contidos por tipo plan"
        '
        'uxMenuControlPublicacionPlantillas
        '
        Me.uxMenuControlPublicacionPlantillas.Name = "uxMenuControlPublicacionPlantillas"
        Me.uxMenuControlPublicacionPlantillas.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuControlPublicacionPlantillas.Text = "Control de publicación de plantillas"
        '
        'uxMenuDatosPlantillasAccion
        '
        Me.uxMenuDatosPlantillasAccion.Name = "uxMenuDatosPlantillasAccion"
        Me.uxMenuDatosPlantillasAccion.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuDatosPlantillasAccion.Tag = "Agenda16"
        Me.uxMenuDatosPlantillasAccion.Text = "Datos para plantillas de acción"
        '
        'uxMenuGestionPlanesForcem
        '
        Me.uxMenuGestionPlanesForcem.Name = "uxMenuGestionPlanesForcem"
        Me.uxMenuGestionPlanesForcem.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuGestionPlanesForcem.Text = "Xestión de plans de FORCEM"
        '
        'uxMenuContenidosElearning
        '
        Me.uxMenuContenidosElearning.Name = "uxMenuContenidosElearning"
        Me.uxMenuContenidosElearning.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuContenidosElearning.Text = "Contidos e-learning"
        '
        'uxMenuHomologaciones
        '
        Me.uxMenuHomologaciones.Name = "uxMenuHomologaciones"
        Me.uxMenuHomologaciones.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuHomologaciones.Text = "Homologacións"
        '
        'uxMenuRestriccionesUso
        '
        Me.uxMenuRestriccionesUso.Name = "uxMenuRestriccionesUso"
        Me.uxMenuRestriccionesUso.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuRestriccionesUso.Text = "Restriccións de uso"
        '
        'uxMenuTiposPlanes
        '
        Me.uxMenuTiposPlanes.Name = "uxMenuTiposPlanes"
        Me.uxMenuTiposPlanes.Size = New System.Drawing.Size(301, 22)
        Me.uxMenuTiposPlanes.Text = "Tipos de plans"
        '
        'uxMenuGalvara
        '
        Me.uxMenuGalvara.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxMenuEditorSeguridad})
        Me.uxMenuGalvara.Name = "uxMenuGalvara"
        Me.uxMenuGalvara.Size = New System.Drawing.Size(50, 17)
        Me.uxMenuGalvara.Text = "Galvara"
        Me.uxMenuGalvara.Visible = False
        '
        'uxMenuEditorSeguridad
        '
        Me.uxMenuEditorSeguridad.Name = "uxMenuEditorSeguridad"
        Me.uxMenuEditorSeguridad.Size = New System.Drawing.Size(184, 22)
        Me.uxMenuEditorSeguridad.Tag = "Contrasena16"
        Me.uxMenuEditorSeguridad.Text = "Editor de seguridade"
        '
        'uxMenuVentana
        '
        Me.uxMenuVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxMenuCambiarFondo, Me.uxMenuCascada, Me.uxMenuMosaicoHorizontal, Me.uxMenuMosaicoVertical, Me.uxMenuOrdearIconos})
        Me.uxMenuVentana.Name = "uxMenuVentana"
        Me.uxMenuVentana.Size = New System.Drawing.Size(47, 17)
        Me.uxMenuVentana.Text = "Ventá"
        '
        'uxMenuCambiarFondo
        '
        Me.uxMenuCambiarFondo.Name = "uxMenuCambiarFondo"
        Me.uxMenuCambiarFondo.Size = New System.Drawing.Size(173, 22)
        Me.uxMenuCambiarFondo.Text = "Cambiar fondo"
        '
        'uxMenuCascada
        '
        Me.uxMenuCascada.Name = "uxMenuCascada"
        Me.uxMenuCascada.Size = New System.Drawing.Size(173, 22)
        Me.uxMenuCascada.Text = "Cascada"
        '
        'uxMenuMosaicoHorizontal
        '
        Me.uxMenuMosaicoHorizontal.Name = "uxMenuMosaicoHorizontal"
        Me.uxMenuMosaicoHorizontal.Size = New System.Drawing.Size(173, 22)
        Me.uxMenuMosaicoHorizontal.Text = "Mosaico horizontal"
        '
        'uxMenuMosaicoVertical
        '
        Me.uxMenuMosaicoVertical.Name = "uxMenuMosaicoVertical"
        Me.uxMenuMosaicoVertical.Size = New System.Drawing.Size(173, 22)
        Me.uxMenuMosaicoVertical.Text = "Mosaico vertical"
        '
        'uxMenuOrdearIconos
        '
        Me.uxMenuOrdearIconos.Name = "uxMenuOrdearIconos"
        Me.uxMenuOrdearIconos.Size = New System.Drawing.Size(173, 22)
        Me.uxMenuOrdearIconos.Text = "Ordenar iconos"
        '
        'uxMenuAxuda
        '
        Me.uxMenuAxuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxMenuConfigurarConexion, Me.uxMenuActualizarPrograma, Me.uxMenuControlVersions, Me.uxMenuAxuda1, Me.uxMenuAcercaDe})
        Me.uxMenuAxuda.Name = "uxMenuAxuda"
        Me.uxMenuAxuda.Size = New System.Drawing.Size(50, 17)
        Me.uxMenuAxuda.Text = "Axuda"
        '
        'uxMenuConfigurarConexion
        '
        Me.uxMenuConfigurarConexion.Name = "uxMenuConfigurarConexion"
        Me.uxMenuConfigurarConexion.Size = New System.Drawing.Size(183, 22)
        Me.uxMenuConfigurarConexion.Text = "Configurar conexión"
        '
        'uxMenuActualizarPrograma
        '
        Me.uxMenuActualizarPrograma.Name = "uxMenuActualizarPrograma"
        Me.uxMenuActualizarPrograma.Size = New System.Drawing.Size(183, 22)
        Me.uxMenuActualizarPrograma.Text = "Actualizar programa"
        '
        'uxMenuControlVersions
        '
        Me.uxMenuControlVersions.Name = "uxMenuControlVersions"
        Me.uxMenuControlVersions.Size = New System.Drawing.Size(183, 22)
        Me.uxMenuControlVersions.Text = "Control das versións"
        '
        'uxMenuAxuda1
        '
        Me.uxMenuAxuda1.Name = "uxMenuAxuda1"
        Me.uxMenuAxuda1.Size = New System.Drawing.Size(183, 22)
        Me.uxMenuAxuda1.Text = "Axuda do programa"
        '
        'uxMenuAcercaDe
        '
        Me.uxMenuAcercaDe.Name = "uxMenuAcercaDe"
        Me.uxMenuAcercaDe.Size = New System.Drawing.Size(183, 22)
        Me.uxMenuAcercaDe.Text = "Acerca de"
        '
        'uxStatusStrip
        '
        Me.uxStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.uxStatusLabelServidor, Me.uxStatusLabelUsuario, Me.uxStatusLabelAvisos})
        Me.uxStatusStrip.Location = New System.Drawing.Point(0, 844)
        Me.uxStatusStrip.Name = "uxStatusStrip"
        Me.uxStatusStrip.Size = New System.Drawing.Size(1284, 22)
        Me.uxStatusStrip.TabIndex = 1
        Me.uxStatusStrip.Text = "StatusStripPrincipal"
        '
        'uxStatusLabelServidor
        '
        Me.uxStatusLabelServidor.AutoSize = False
        Me.uxStatusLabelServidor.AutoToolTip = True
        Me.uxStatusLabelServidor.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.uxStatusLabelServidor.DoubleClickEnabled = True
        Me.uxStatusLabelServidor.Name = "uxStatusLabelServidor"
        Me.uxStatusLabelServidor.Size = New System.Drawing.Size(250, 17)
        Me.uxStatusLabelServidor.Text = "Conectado a:"
        Me.uxStatusLabelServidor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxStatusLabelUsuario
        '
        Me.uxStatusLabelUsuario.AutoSize = False
        Me.uxStatusLabelUsuario.AutoToolTip = True
        Me.uxStatusLabelUsuario.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.uxStatusLabelUsuario.Name = "uxStatusLabelUsuario"
        Me.uxStatusLabelUsuario.Size = New System.Drawing.Size(250, 17)
        Me.uxStatusLabelUsuario.Text = "Conectado como:"
        Me.uxStatusLabelUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxStatusLabelAvisos
        '
        Me.uxStatusLabelAvisos.AutoToolTip = True
        Me.uxStatusLabelAvisos.Name = "uxStatusLabelAvisos"
        Me.uxStatusLabelAvisos.Size = New System.Drawing.Size(769, 17)
        Me.uxStatusLabelAvisos.Spring = True
        Me.uxStatusLabelAvisos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrincipalForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1284, 866)
        Me.Controls.Add(Me.uxStatusStrip)
        Me.Controls.Add(Me.uxMenuStrip)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.uxMenuStrip
        Me.Name = "PrincipalForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema de produción de plans formativos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.uxMenuStrip.ResumeLayout(False)
        Me.uxMenuStrip.PerformLayout()
        Me.uxStatusStrip.ResumeLayout(False)
        Me.uxStatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents uxMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents uxMenuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuCreacionPlanes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuGruposPlantilas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuPlantillasAccionesFormativasExportacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuPlantillasAccionesFormativasCatalogo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuDatosPlantillasAccion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuGestionPlanesForcem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuContenidosElearning As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuHomologaciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuTiposPlanes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents uxMenuHorasContenidosTipoPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuControlPublicacionPlantillas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuRestriccionesUso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuCambiarContrasena As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxStatusLabelServidor As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents uxStatusLabelUsuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents uxMenuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuParrillasPlantillaAccion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxStatusLabelAvisos As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents uxMenuGalvara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuEditorSeguridad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents uxMenuVentana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuCambiarFondo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuCascada As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuMosaicoHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuMosaicoVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuOrdearIconos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuAxuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuConfigurarConexion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuActualizarPrograma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuControlVersions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuAxuda1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uxMenuAcercaDe As System.Windows.Forms.ToolStripMenuItem
End Class
