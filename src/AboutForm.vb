' Fills an about dialog with the assembly's application details when the form loads, takes its two
' images by key from a shared resource manager, and closes the dialog when the accept button is
' clicked.
Imports Recursos


Public Class AboutForm

#Region "Form"

  Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim tituloAplicacion As String

        tituloAplicacion = My.Application.Info.Title

        Me.Text = String.Format("Acerca de {0}", tituloAplicacion)

        Me.uxLabelNombreProducto.Text = My.Application.Info.ProductName
        Me.uxLabelVersion.Text = String.Format("Versión {0}", My.Application.Info.Version.ToString())
        Me.uxLabelCopyright.Text = My.Application.Info.Copyright
        Me.uxLabelNombreCompañia.Text = My.Application.Info.CompanyName
        Me.uxTextBoxDescripcionTextBox.Text = My.Application.Info.Description


        ' Each image is fetched by key and cast to Image, so these keys must hold image resources
        ' or the cast fails.
        Me.uxPictureBoxLogo.Image = CType(Recursos.Declaraciones.GLOBAL_ResourceManager.GetObject("FondoLateral"), System.Drawing.Image)
        Me.uxPictureBoxLogoFinanciacion.Image = CType(Recursos.Declaraciones.GLOBAL_ResourceManager.GetObject("Logos"), System.Drawing.Image)

    End Sub

#End Region

#Region "Botones"


    Private Sub uxButtonAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonAceptar.Click
        Me.Close()
    End Sub

#End Region

End Class
