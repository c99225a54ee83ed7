<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditorSeguridadForm
    Inherits Recursos.Comun.ControlUX.GalvaraForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditorSeguridadForm))
        Me.uxGroupBoxOperaciones = New System.Windows.Forms.GroupBox
        Me.uxButtonAnadirOperacion = New System.Windows.Forms.Button
        Me.uxButtonAnadirOperacionSoloLectura = New System.Windows.Forms.Button
        Me.uxButtonAnadirFormulario = New System.Windows.Forms.Button
        Me.uxGroupBoxAclaracion = New System.Windows.Forms.GroupBox
        Me.uxLabelAclaracion2 = New System.Windows.Forms.Label
        Me.uxLabelAclaracion1 = New System.Windows.Forms.Label
        Me.uxGroupBoxLeyenda = New System.Windows.Forms.GroupBox
        Me.uxLabelLeyendaTab = New System.Windows.Forms.Label
        Me.uxPictureBoxLeyendaTab = New System.Windows.Forms.PictureBox
        Me.uxLabelLeyendaBoton = New System.Windows.Forms.Label
        Me.uxPictureBoxLeyendaBoton = New System.Windows.Forms.PictureBox
        Me.uxLabelLeyendaBarraHerramientas = New System.Windows.Forms.Label
        Me.uxPictureBoxLeyendaBarraHerramientas = New System.Windows.Forms.PictureBox
        Me.uxLabelLeyendaFormulario = New System.Windows.Forms.Label
        Me.uxPictureBoxLeyendaFormulario = New System.Windows.Forms.PictureBox
        Me.uxLabelLeyendaMenu = New System.Windows.Forms.Label
        Me.uxPictureBoxLeyendaMenu = New System.Windows.Forms.PictureBox
        Me.uxSplitContainer = New System.Windows.Forms.SplitContainer
        Me.uxCheckBoxExpandirContraerElemMenu = New System.Windows.Forms.CheckBox
        Me.uxLabelElementos = New System.Windows.Forms.Label
        Me.uxTreeView = New System.Windows.Forms.TreeView
        Me.uxCheckBoxExpandirContraerElemOper = New System.Windows.Forms.CheckBox
        Me.uxLabelOperaciones = New System.Windows.Forms.Label
        Me.uxTreeViewPorOperaciones = New System.Windows.Forms.TreeView
        Me.uxButtonAnadirGrupoOperaciones = New System.Windows.Forms.Button
        Me.uxButtonAnadirGrupoFormularios = New System.Windows.Forms.Button
        Me.uxButtonAnadirTodo = New System.Windows.Forms.Button
        Me.uxGroupBoxOperaciones.SuspendLayout()
        Me.uxGroupBoxAclaracion.SuspendLayout()
        Me.uxGroupBoxLeyenda.SuspendLayout()
        CType(Me.uxPictureBoxLeyendaTab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxPictureBoxLeyendaBoton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxPictureBoxLeyendaBarraHerramientas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxPictureBoxLeyendaFormulario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxPictureBoxLeyendaMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uxSplitContainer.Panel1.SuspendLayout()
        Me.uxSplitContainer.Panel2.SuspendLayout()
        Me.uxSplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'uxGroupBoxOperaciones
        '
        Me.uxGroupBoxOperaciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBoxOperaciones.Controls.Add(Me.uxButtonAnadirOperacion)
        Me.uxGroupBoxOperaciones.Controls.Add(Me.uxButtonAnadirOperacionSoloLectura)
        Me.uxGroupBoxOperaciones.Controls.Add(Me.uxButtonAnadirFormulario)
        Me.uxGroupBoxOperaciones.Location = New System.Drawing.Point(794, 461)
        Me.uxGroupBoxOperaciones.Name = "uxGroupBoxOperaciones"
        Me.uxGroupBoxOperaciones.Size = New System.Drawing.Size(210, 140)
        Me.uxGroupBoxOperaciones.TabIndex = 3
        Me.uxGroupBoxOperaciones.TabStop = False
        Me.uxGroupBoxOperaciones.Text = "Operacións"
        '
        'uxButtonAnadirOperacion
        '
        Me.uxButtonAnadirOperacion.Location = New System.Drawing.Point(14, 57)
        Me.uxButtonAnadirOperacion.Name = "uxButtonAnadirOperacion"
        Me.uxButtonAnadirOperacion.Size = New System.Drawing.Size(190, 37)
        Me.uxButtonAnadirOperacion.TabIndex = 1
        Me.uxButtonAnadirOperacion.Text = "Engadir operación"
        Me.uxButtonAnadirOperacion.UseVisualStyleBackColor = True
        '
        'uxButtonAnadirOperacionSoloLectura
        '
        Me.uxButtonAnadirOperacionSoloLectura.Location = New System.Drawing.Point(14, 94)
        Me.uxButtonAnadirOperacionSoloLectura.Name = "uxButtonAnadirOperacionSoloLectura"
        Me.uxButtonAnadirOperacionSoloLectura.Size = New System.Drawing.Size(190, 37)
        Me.uxButtonAnadirOperacionSoloLectura.TabIndex = 2
        Me.uxButtonAnadirOperacionSoloLectura.Text = "Engadir operación e marcar como de só lectura"
        Me.uxButtonAnadirOperacionSoloLectura.UseVisualStyleBackColor = True
        '
        'uxButtonAnadirFormulario
        '
        Me.uxButtonAnadirFormulario.Location = New System.Drawing.Point(14, 20)
        Me.uxButtonAnadirFormulario.Name = "uxButtonAnadirFormulario"
        Me.uxButtonAnadirFormulario.Size = New System.Drawing.Size(190, 37)
        Me.uxButtonAnadirFormulario.TabIndex = 0
        Me.uxButtonAnadirFormulario.Text = "Engadir formulario"
        Me.uxButtonAnadirFormulario.UseVisualStyleBackColor = True
        '
        'uxGroupBoxAclaracion
        '
        Me.uxGroupBoxAclaracion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBoxAclaracion.Controls.Add(Me.uxLabelAclaracion2)
        Me.uxGroupBoxAclaracion.Controls.Add(Me.uxLabelAclaracion1)
        Me.uxGroupBoxAclaracion.Location = New System.Drawing.Point(794, 254)
        Me.uxGroupBoxAclaracion.Name = "uxGroupBoxAclaracion"
        Me.uxGroupBoxAclaracion.Size = New System.Drawing.Size(210, 201)
        Me.uxGroupBoxAclaracion.TabIndex = 2
        Me.uxGroupBoxAclaracion.TabStop = False
        Me.uxGroupBoxAclaracion.Text = "Aclaración"
        '
        'uxLabelAclaracion2
        '
        Me.uxLabelAclaracion2.Location = New System.Drawing.Point(13, 101)
        Me.uxLabelAclaracion2.Name = "uxLabelAclaracion2"
        Me.uxLabelAclaracion2.Size = New System.Drawing.Size(173, 96)
        Me.uxLabelAclaracion2.TabIndex = 1
        Me.uxLabelAclaracion2.Text = resources.GetString("uxLabelAclaracion2.Text")
        '
        'uxLabelAclaracion1
        '
        Me.uxLabelAclaracion1.Location = New System.Drawing.Point(13, 17)
        Me.uxLabelAclaracion1.Name = "uxLabelAclaracion1"
        Me.uxLabelAclaracion1.Size = New System.Drawing.Size(186, 95)
        Me.uxLabelAclaracion1.TabIndex = 0
        Me.uxLabelAclaracion1.Text = "Fai click nos elementos das árbores para engadilos a seguridade, os que non estén " & _
            "engadidos aparecerán desmarcados. Os elementos da operación dependen do formulari" & _
            "o seleccionado."
        '
        'uxGroupBoxLeyenda
        '
        Me.uxGroupBoxLeyenda.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxGroupBoxLeyenda.Controls.Add(Me.uxLabelLeyendaTab)
        Me.uxGroupBoxLeyenda.Controls.Add(Me.uxPictureBoxLeyendaTab)
        Me.uxGroupBoxLeyenda.Controls.Add(Me.uxLabelLeyendaBoton)
        Me.uxGroupBoxLeyenda.Controls.Add(Me.uxPictureBoxLeyendaBoton)
        Me.uxGroupBoxLeyenda.Controls.Add(Me.uxLabelLeyendaBarraHerramientas)
        Me.uxGroupBoxLeyenda.Controls.Add(Me.uxPictureBoxLeyendaBarraHerramientas)
        Me.uxGroupBoxLeyenda.Controls.Add(Me.uxLabelLeyendaFormulario)
        Me.uxGroupBoxLeyenda.Controls.Add(Me.uxPictureBoxLeyendaFormulario)
        Me.uxGroupBoxLeyenda.Controls.Add(Me.uxLabelLeyendaMenu)
        Me.uxGroupBoxLeyenda.Controls.Add(Me.uxPictureBoxLeyendaMenu)
        Me.uxGroupBoxLeyenda.Location = New System.Drawing.Point(794, 6)
        Me.uxGroupBoxLeyenda.Name = "uxGroupBoxLeyenda"
        Me.uxGroupBoxLeyenda.Size = New System.Drawing.Size(210, 242)
        Me.uxGroupBoxLeyenda.TabIndex = 1
        Me.uxGroupBoxLeyenda.TabStop = False
        Me.uxGroupBoxLeyenda.Text = "Lenda"
        '
        'uxLabelLeyendaTab
        '
        Me.uxLabelLeyendaTab.AutoSize = True
        Me.uxLabelLeyendaTab.Location = New System.Drawing.Point(68, 201)
        Me.uxLabelLeyendaTab.Name = "uxLabelLeyendaTab"
        Me.uxLabelLeyendaTab.Size = New System.Drawing.Size(46, 13)
        Me.uxLabelLeyendaTab.TabIndex = 4
        Me.uxLabelLeyendaTab.Text = "Pestana"
        '
        'uxPictureBoxLeyendaTab
        '
        Me.uxPictureBoxLeyendaTab.Location = New System.Drawing.Point(25, 201)
        Me.uxPictureBoxLeyendaTab.Name = "uxPictureBoxLeyendaTab"
        Me.uxPictureBoxLeyendaTab.Size = New System.Drawing.Size(24, 24)
        Me.uxPictureBoxLeyendaTab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.uxPictureBoxLeyendaTab.TabIndex = 34
        Me.uxPictureBoxLeyendaTab.TabStop = False
        '
        'uxLabelLeyendaBoton
        '
        Me.uxLabelLeyendaBoton.AutoSize = True
        Me.uxLabelLeyendaBoton.Location = New System.Drawing.Point(68, 159)
        Me.uxLabelLeyendaBoton.Name = "uxLabelLeyendaBoton"
        Me.uxLabelLeyendaBoton.Size = New System.Drawing.Size(35, 13)
        Me.uxLabelLeyendaBoton.TabIndex = 3
        Me.uxLabelLeyendaBoton.Text = "Botón"
        '
        'uxPictureBoxLeyendaBoton
        '
        Me.uxPictureBoxLeyendaBoton.Location = New System.Drawing.Point(25, 159)
        Me.uxPictureBoxLeyendaBoton.Name = "uxPictureBoxLeyendaBoton"
        Me.uxPictureBoxLeyendaBoton.Size = New System.Drawing.Size(24, 24)
        Me.uxPictureBoxLeyendaBoton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.uxPictureBoxLeyendaBoton.TabIndex = 32
        Me.uxPictureBoxLeyendaBoton.TabStop = False
        '
        'uxLabelLeyendaBarraHerramientas
        '
        Me.uxLabelLeyendaBarraHerramientas.AutoSize = True
        Me.uxLabelLeyendaBarraHerramientas.Location = New System.Drawing.Point(68, 115)
        Me.uxLabelLeyendaBarraHerramientas.Name = "uxLabelLeyendaBarraHerramientas"
        Me.uxLabelLeyendaBarraHerramientas.Size = New System.Drawing.Size(95, 13)
        Me.uxLabelLeyendaBarraHerramientas.TabIndex = 2
        Me.uxLabelLeyendaBarraHerramientas.Text = "Barra ferramentas"
        '
        'uxPictureBoxLeyendaBarraHerramientas
        '
        Me.uxPictureBoxLeyendaBarraHerramientas.Location = New System.Drawing.Point(25, 115)
        Me.uxPictureBoxLeyendaBarraHerramientas.Name = "uxPictureBoxLeyendaBarraHerramientas"
        Me.uxPictureBoxLeyendaBarraHerramientas.Size = New System.Drawing.Size(24, 24)
        Me.uxPictureBoxLeyendaBarraHerramientas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.uxPictureBoxLeyendaBarraHerramientas.TabIndex = 30
        Me.uxPictureBoxLeyendaBarraHerramientas.TabStop = False
        '
        'uxLabelLeyendaFormulario
        '
        Me.uxLabelLeyendaFormulario.AutoSize = True
        Me.uxLabelLeyendaFormulario.Location = New System.Drawing.Point(68, 75)
        Me.uxLabelLeyendaFormulario.Name = "uxLabelLeyendaFormulario"
        Me.uxLabelLeyendaFormulario.Size = New System.Drawing.Size(57, 13)
        Me.uxLabelLeyendaFormulario.TabIndex = 1
        Me.uxLabelLeyendaFormulario.Text = "Formulario"
        '
        'uxPictureBoxLeyendaFormulario
        '
        Me.uxPictureBoxLeyendaFormulario.Location = New System.Drawing.Point(25, 72)
        Me.uxPictureBoxLeyendaFormulario.Name = "uxPictureBoxLeyendaFormulario"
        Me.uxPictureBoxLeyendaFormulario.Size = New System.Drawing.Size(24, 24)
        Me.uxPictureBoxLeyendaFormulario.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.uxPictureBoxLeyendaFormulario.TabIndex = 28
        Me.uxPictureBoxLeyendaFormulario.TabStop = False
        '
        'uxLabelLeyendaMenu
        '
        Me.uxLabelLeyendaMenu.AutoSize = True
        Me.uxLabelLeyendaMenu.Location = New System.Drawing.Point(68, 33)
        Me.uxLabelLeyendaMenu.Name = "uxLabelLeyendaMenu"
        Me.uxLabelLeyendaMenu.Size = New System.Drawing.Size(33, 13)
        Me.uxLabelLeyendaMenu.TabIndex = 0
        Me.uxLabelLeyendaMenu.Text = "Menú"
        '
        'uxPictureBoxLeyendaMenu
        '
        Me.uxPictureBoxLeyendaMenu.Location = New System.Drawing.Point(25, 29)
        Me.uxPictureBoxLeyendaMenu.Name = "uxPictureBoxLeyendaMenu"
        Me.uxPictureBoxLeyendaMenu.Size = New System.Drawing.Size(24, 24)
        Me.uxPictureBoxLeyendaMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.uxPictureBoxLeyendaMenu.TabIndex = 0
        Me.uxPictureBoxLeyendaMenu.TabStop = False
        '
        'uxSplitContainer
        '
        Me.uxSplitContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxSplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.uxSplitContainer.Location = New System.Drawing.Point(5, 6)
        Me.uxSplitContainer.Name = "uxSplitContainer"
        '
        'uxSplitContainer.Panel1
        '
        Me.uxSplitContainer.Panel1.Controls.Add(Me.uxCheckBoxExpandirContraerElemMenu)
        Me.uxSplitContainer.Panel1.Controls.Add(Me.uxLabelElementos)
        Me.uxSplitContainer.Panel1.Controls.Add(Me.uxTreeView)
        Me.uxSplitContainer.Panel1MinSize = 60
        '
        'uxSplitContainer.Panel2
        '
        Me.uxSplitContainer.Panel2.Controls.Add(Me.uxCheckBoxExpandirContraerElemOper)
        Me.uxSplitContainer.Panel2.Controls.Add(Me.uxLabelOperaciones)
        Me.uxSplitContainer.Panel2.Controls.Add(Me.uxTreeViewPorOperaciones)
        Me.uxSplitContainer.Panel2MinSize = 60
        Me.uxSplitContainer.Size = New System.Drawing.Size(783, 725)
        Me.uxSplitContainer.SplitterDistance = 365
        Me.uxSplitContainer.TabIndex = 0
        '
        'uxCheckBoxExpandirContraerElemMenu
        '
        Me.uxCheckBoxExpandirContraerElemMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxCheckBoxExpandirContraerElemMenu.AutoSize = True
        Me.uxCheckBoxExpandirContraerElemMenu.Location = New System.Drawing.Point(239, 4)
        Me.uxCheckBoxExpandirContraerElemMenu.Name = "uxCheckBoxExpandirContraerElemMenu"
        Me.uxCheckBoxExpandirContraerElemMenu.Size = New System.Drawing.Size(119, 17)
        Me.uxCheckBoxExpandirContraerElemMenu.TabIndex = 2
        Me.uxCheckBoxExpandirContraerElemMenu.Text = "Expandir / contraer"
        Me.uxCheckBoxExpandirContraerElemMenu.UseVisualStyleBackColor = True
        '
        'uxLabelElementos
        '
        Me.uxLabelElementos.AutoSize = True
        Me.uxLabelElementos.Location = New System.Drawing.Point(3, 5)
        Me.uxLabelElementos.Name = "uxLabelElementos"
        Me.uxLabelElementos.Size = New System.Drawing.Size(218, 13)
        Me.uxLabelElementos.TabIndex = 0
        Me.uxLabelElementos.Text = "Elementos de menú aplicables a seguridade:"
        '
        'uxTreeView
        '
        Me.uxTreeView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxTreeView.CheckBoxes = True
        Me.uxTreeView.Location = New System.Drawing.Point(3, 21)
        Me.uxTreeView.Name = "uxTreeView"
        Me.uxTreeView.Size = New System.Drawing.Size(355, 697)
        Me.uxTreeView.TabIndex = 1
        '
        'uxCheckBoxExpandirContraerElemOper
        '
        Me.uxCheckBoxExpandirContraerElemOper.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxCheckBoxExpandirContraerElemOper.AutoSize = True
        Me.uxCheckBoxExpandirContraerElemOper.Location = New System.Drawing.Point(284, 4)
        Me.uxCheckBoxExpandirContraerElemOper.Name = "uxCheckBoxExpandirContraerElemOper"
        Me.uxCheckBoxExpandirContraerElemOper.Size = New System.Drawing.Size(119, 17)
        Me.uxCheckBoxExpandirContraerElemOper.TabIndex = 2
        Me.uxCheckBoxExpandirContraerElemOper.Text = "Expandir / contraer"
        Me.uxCheckBoxExpandirContraerElemOper.UseVisualStyleBackColor = True
        '
        'uxLabelOperaciones
        '
        Me.uxLabelOperaciones.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxLabelOperaciones.AutoSize = True
        Me.uxLabelOperaciones.Location = New System.Drawing.Point(3, 5)
        Me.uxLabelOperaciones.Name = "uxLabelOperaciones"
        Me.uxLabelOperaciones.Size = New System.Drawing.Size(239, 13)
        Me.uxLabelOperaciones.TabIndex = 0
        Me.uxLabelOperaciones.Text = "Elementos de operación aplicables a seguridade:"
        '
        'uxTreeViewPorOperaciones
        '
        Me.uxTreeViewPorOperaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxTreeViewPorOperaciones.CheckBoxes = True
        Me.uxTreeViewPorOperaciones.Location = New System.Drawing.Point(3, 21)
        Me.uxTreeViewPorOperaciones.Name = "uxTreeViewPorOperaciones"
        Me.uxTreeViewPorOperaciones.Size = New System.Drawing.Size(400, 697)
        Me.uxTreeViewPorOperaciones.TabIndex = 1
        '
        'uxButtonAnadirGrupoOperaciones
        '
        Me.uxButtonAnadirGrupoOperaciones.Location = New System.Drawing.Point(808, 644)
        Me.uxButtonAnadirGrupoOperaciones.Name = "uxButtonAnadirGrupoOperaciones"
        Me.uxButtonAnadirGrupoOperaciones.Size = New System.Drawing.Size(190, 37)
        Me.uxButtonAnadirGrupoOperaciones.TabIndex = 5
        Me.uxButtonAnadirGrupoOperaciones.Text = "Engadir grupo de operacións"
        Me.uxButtonAnadirGrupoOperaciones.UseVisualStyleBackColor = True
        Me.uxButtonAnadirGrupoOperaciones.Visible = False
        '
        'uxButtonAnadirGrupoFormularios
        '
        Me.uxButtonAnadirGrupoFormularios.Location = New System.Drawing.Point(808, 607)
        Me.uxButtonAnadirGrupoFormularios.Name = "uxButtonAnadirGrupoFormularios"
        Me.uxButtonAnadirGrupoFormularios.Size = New System.Drawing.Size(190, 37)
        Me.uxButtonAnadirGrupoFormularios.TabIndex = 4
        Me.uxButtonAnadirGrupoFormularios.Text = "Engadir grupo de formularios"
        Me.uxButtonAnadirGrupoFormularios.UseVisualStyleBackColor = True
        Me.uxButtonAnadirGrupoFormularios.Visible = False
        '
        'uxButtonAnadirTodo
        '
        Me.uxButtonAnadirTodo.Location = New System.Drawing.Point(808, 681)
        Me.uxButtonAnadirTodo.Name = "uxButtonAnadirTodo"
        Me.uxButtonAnadirTodo.Size = New System.Drawing.Size(190, 37)
        Me.uxButtonAnadirTodo.TabIndex = 6
        Me.uxButtonAnadirTodo.Text = "Engadir todo"
        Me.uxButtonAnadirTodo.UseVisualStyleBackColor = True
        Me.uxButtonAnadirTodo.Visible = False
        '
        'EditorSeguridadForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.uxButtonAnadirGrupoOperaciones)
        Me.Controls.Add(Me.uxButtonAnadirGrupoFormularios)
        Me.Controls.Add(Me.uxButtonAnadirTodo)
        Me.Controls.Add(Me.uxSplitContainer)
        Me.Controls.Add(Me.uxGroupBoxOperaciones)
        Me.Controls.Add(Me.uxGroupBoxAclaracion)
        Me.Controls.Add(Me.uxGroupBoxLeyenda)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "EditorSeguridadForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Contrasena16"
        Me.Text = "Editor de seguridade"
        Me.uxGroupBoxOperaciones.ResumeLayout(False)
        Me.uxGroupBoxAclaracion.ResumeLayout(False)
        Me.uxGroupBoxLeyenda.ResumeLayout(False)
        Me.uxGroupBoxLeyenda.PerformLayout()
        CType(Me.uxPictureBoxLeyendaTab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxPictureBoxLeyendaBoton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxPictureBoxLeyendaBarraHerramientas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxPictureBoxLeyendaFormulario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxPictureBoxLeyendaMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uxSplitContainer.Panel1.ResumeLayout(False)
        Me.uxSplitContainer.Panel1.PerformLayout()
        Me.uxSplitContainer.Panel2.ResumeLayout(False)
        Me.uxSplitContainer.Panel2.PerformLayout()
        Me.uxSplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uxGroupBoxOperaciones As System.Windows.Forms.GroupBox
    Friend WithEvents uxGroupBoxAclaracion As System.Windows.Forms.GroupBox
    Friend WithEvents uxLabelAclaracion2 As System.Windows.Forms.Label
    Friend WithEvents uxLabelAclaracion1 As System.Windows.Forms.Label
    Friend WithEvents uxGroupBoxLeyenda As System.Windows.Forms.GroupBox
    Friend WithEvents uxLabelLeyendaBoton As System.Windows.Forms.Label
    Friend WithEvents uxPictureBoxLeyendaBoton As System.Windows.Forms.PictureBox
    Friend WithEvents uxLabelLeyendaBarraHerramientas As System.Windows.Forms.Label
    Friend WithEvents uxPictureBoxLeyendaBarraHerramientas As System.Windows.Forms.PictureBox
    Friend WithEvents uxLabelLeyendaFormulario As System.Windows.Forms.Label
    Friend WithEvents uxPictureBoxLeyendaFormulario As System.Windows.Forms.PictureBox
    Friend WithEvents uxLabelLeyendaMenu As System.Windows.Forms.Label
    Friend WithEvents uxPictureBoxLeyendaMenu As System.Windows.Forms.PictureBox
    Friend WithEvents uxButtonAnadirFormulario As System.Windows.Forms.Button
    Friend WithEvents uxButtonAnadirOperacionSoloLectura As System.Windows.Forms.Button
    Friend WithEvents uxButtonAnadirOperacion As System.Windows.Forms.Button
    Friend WithEvents uxSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents uxTreeView As System.Windows.Forms.TreeView
    Friend WithEvents uxTreeViewPorOperaciones As System.Windows.Forms.TreeView
    Friend WithEvents uxLabelElementos As System.Windows.Forms.Label
    Friend WithEvents uxLabelOperaciones As System.Windows.Forms.Label
    Friend WithEvents uxLabelLeyendaTab As System.Windows.Forms.Label
    Friend WithEvents uxPictureBoxLeyendaTab As System.Windows.Forms.PictureBox
    Friend WithEvents uxButtonAnadirGrupoOperaciones As System.Windows.Forms.Button
    Friend WithEvents uxButtonAnadirGrupoFormularios As System.Windows.Forms.Button
    Friend WithEvents uxButtonAnadirTodo As System.Windows.Forms.Button
    Friend WithEvents uxCheckBoxExpandirContraerElemMenu As System.Windows.Forms.CheckBox
    Friend WithEvents uxCheckBoxExpandirContraerElemOper As System.Windows.Forms.CheckBox
End Class
