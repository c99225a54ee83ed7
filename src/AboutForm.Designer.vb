Imports Recursos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits Recursos.Comun.ControlUX.GalvaraForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents uxLayoutPanelTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents uxPictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents uxLabelNombreProducto As System.Windows.Forms.Label
    Friend WithEvents uxLabelVersion As System.Windows.Forms.Label
    Friend WithEvents uxLabelNombreCompañia As System.Windows.Forms.Label
    Friend WithEvents uxTextBoxDescripcionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents uxLabelCopyright As System.Windows.Forms.Label

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.uxLayoutPanelTable = New System.Windows.Forms.TableLayoutPanel
        Me.uxPictureBoxLogo = New System.Windows.Forms.PictureBox
        Me.uxLabelNombreProducto = New System.Windows.Forms.Label
        Me.uxLabelVersion = New System.Windows.Forms.Label
        Me.uxLabelCopyright = New System.Windows.Forms.Label
        Me.uxLabelNombreCompañia = New System.Windows.Forms.Label
        Me.uxTextBoxDescripcionTextBox = New System.Windows.Forms.TextBox
        Me.uxPictureBoxLogoFinanciacion = New System.Windows.Forms.PictureBox
        Me.uxButtonAceptar = New System.Windows.Forms.Button
        Me.uxLayoutPanelTable.SuspendLayout()
        CType(Me.uxPictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uxPictureBoxLogoFinanciacion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'uxLayoutPanelTable
        '
        Me.uxLayoutPanelTable.ColumnCount = 2
        Me.uxLayoutPanelTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.uxLayoutPanelTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.0!))
        Me.uxLayoutPanelTable.Controls.Add(Me.uxPictureBoxLogo, 0, 0)
        Me.uxLayoutPanelTable.Controls.Add(Me.uxLabelNombreProducto, 1, 0)
        Me.uxLayoutPanelTable.Controls.Add(Me.uxLabelVersion, 1, 1)
        Me.uxLayoutPanelTable.Controls.Add(Me.uxLabelCopyright, 1, 2)
        Me.uxLayoutPanelTable.Controls.Add(Me.uxLabelNombreCompañia, 1, 3)
        Me.uxLayoutPanelTable.Controls.Add(Me.uxTextBoxDescripcionTextBox, 1, 4)
        Me.uxLayoutPanelTable.Location = New System.Drawing.Point(9, 9)
        Me.uxLayoutPanelTable.Name = "uxLayoutPanelTable"
        Me.uxLayoutPanelTable.RowCount = 5
        Me.uxLayoutPanelTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.uxLayoutPanelTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.uxLayoutPanelTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.uxLayoutPanelTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.uxLayoutPanelTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.79845!))
        Me.uxLayoutPanelTable.Size = New System.Drawing.Size(396, 258)
        Me.uxLayoutPanelTable.TabIndex = 0
        '
        'uxPictureBoxLogo
        '
        Me.uxPictureBoxLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.uxPictureBoxLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxPictureBoxLogo.Location = New System.Drawing.Point(3, 3)
        Me.uxPictureBoxLogo.Name = "uxPictureBoxLogo"
        Me.uxLayoutPanelTable.SetRowSpan(Me.uxPictureBoxLogo, 5)
        Me.uxPictureBoxLogo.Size = New System.Drawing.Size(124, 252)
        Me.uxPictureBoxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.uxPictureBoxLogo.TabIndex = 0
        Me.uxPictureBoxLogo.TabStop = False
        '
        'uxLabelNombreProducto
        '
        Me.uxLabelNombreProducto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxLabelNombreProducto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelNombreProducto.Location = New System.Drawing.Point(136, 0)
        Me.uxLabelNombreProducto.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.uxLabelNombreProducto.MaximumSize = New System.Drawing.Size(0, 17)
        Me.uxLabelNombreProducto.Name = "uxLabelNombreProducto"
        Me.uxLabelNombreProducto.Size = New System.Drawing.Size(257, 17)
        Me.uxLabelNombreProducto.TabIndex = 0
        Me.uxLabelNombreProducto.Text = "Nome do produto"
        Me.uxLabelNombreProducto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxLabelVersion
        '
        Me.uxLabelVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxLabelVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelVersion.Location = New System.Drawing.Point(136, 30)
        Me.uxLabelVersion.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.uxLabelVersion.MaximumSize = New System.Drawing.Size(0, 17)
        Me.uxLabelVersion.Name = "uxLabelVersion"
        Me.uxLabelVersion.Size = New System.Drawing.Size(257, 17)
        Me.uxLabelVersion.TabIndex = 1
        Me.uxLabelVersion.Text = "Versión"
        Me.uxLabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxLabelCopyright
        '
        Me.uxLabelCopyright.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxLabelCopyright.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelCopyright.Location = New System.Drawing.Point(136, 60)
        Me.uxLabelCopyright.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.uxLabelCopyright.MaximumSize = New System.Drawing.Size(0, 17)
        Me.uxLabelCopyright.Name = "uxLabelCopyright"
        Me.uxLabelCopyright.Size = New System.Drawing.Size(257, 17)
        Me.uxLabelCopyright.TabIndex = 2
        Me.uxLabelCopyright.Text = "Copyright"
        Me.uxLabelCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxLabelNombreCompañia
        '
        Me.uxLabelNombreCompañia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxLabelNombreCompañia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uxLabelNombreCompañia.Location = New System.Drawing.Point(136, 90)
        Me.uxLabelNombreCompañia.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.uxLabelNombreCompañia.MaximumSize = New System.Drawing.Size(0, 17)
        Me.uxLabelNombreCompañia.Name = "uxLabelNombreCompañia"
        Me.uxLabelNombreCompañia.Size = New System.Drawing.Size(257, 17)
        Me.uxLabelNombreCompañia.TabIndex = 3
        Me.uxLabelNombreCompañia.Text = "Nome da compañía"
        Me.uxLabelNombreCompañia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uxTextBoxDescripcionTextBox
        '
        Me.uxTextBoxDescripcionTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxTextBoxDescripcionTextBox.Location = New System.Drawing.Point(136, 123)
        Me.uxTextBoxDescripcionTextBox.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.uxTextBoxDescripcionTextBox.Multiline = True
        Me.uxTextBoxDescripcionTextBox.Name = "uxTextBoxDescripcionTextBox"
        Me.uxTextBoxDescripcionTextBox.ReadOnly = True
        Me.uxTextBoxDescripcionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.uxTextBoxDescripcionTextBox.Size = New System.Drawing.Size(257, 132)
        Me.uxTextBoxDescripcionTextBox.TabIndex = 4
        Me.uxTextBoxDescripcionTextBox.TabStop = False
        Me.uxTextBoxDescripcionTextBox.Text = resources.GetString("uxTextBoxDescripcionTextBox.Text")
        '
        'uxPictureBoxLogoFinanciacion
        '
        Me.uxPictureBoxLogoFinanciacion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.uxPictureBoxLogoFinanciacion.Image = CType(resources.GetObject("uxPictureBoxLogoFinanciacion.Image"), System.Drawing.Image)
        Me.uxPictureBoxLogoFinanciacion.Location = New System.Drawing.Point(8, 273)
        Me.uxPictureBoxLogoFinanciacion.Name = "uxPictureBoxLogoFinanciacion"
        Me.uxPictureBoxLogoFinanciacion.Size = New System.Drawing.Size(396, 74)
        Me.uxPictureBoxLogoFinanciacion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.uxPictureBoxLogoFinanciacion.TabIndex = 8
        Me.uxPictureBoxLogoFinanciacion.TabStop = False
        '
        'uxButtonAceptar
        '
        Me.uxButtonAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxButtonAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.uxButtonAceptar.Location = New System.Drawing.Point(330, 352)
        Me.uxButtonAceptar.Name = "uxButtonAceptar"
        Me.uxButtonAceptar.Size = New System.Drawing.Size(75, 23)
        Me.uxButtonAceptar.TabIndex = 9
        Me.uxButtonAceptar.Text = "&Aceptar"
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 382)
        Me.Controls.Add(Me.uxButtonAceptar)
        Me.Controls.Add(Me.uxPictureBoxLogoFinanciacion)
        Me.Controls.Add(Me.uxLayoutPanelTable)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acerca de"
        Me.uxLayoutPanelTable.ResumeLayout(False)
        Me.uxLayoutPanelTable.PerformLayout()
        CType(Me.uxPictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uxPictureBoxLogoFinanciacion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uxPictureBoxLogoFinanciacion As System.Windows.Forms.PictureBox
    Friend WithEvents uxButtonAceptar As System.Windows.Forms.Button

End Class
