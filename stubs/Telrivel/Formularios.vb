' Stands in for the other programs of the suite (Telrivel and the older SPPF program), which show their
' own forms when asked: Compatibilidad.MuestraFormulario creates "<Aplicacion>.Formularios" with
' CreateObject and calls MuestraFormulario. These programs cannot be had, so this one only shows, in a
' plain window, which form, application and id were asked for.
Imports System.Runtime.InteropServices

Public MustInherit Class Formularios

    Protected MustOverride ReadOnly Property Aplicacion As String

    Public Sub MuestraFormulario(ByVal formulario As String, ByVal id As Integer)
        Dim ventana As New Form
        Dim texto As New Label

        texto.Dock = DockStyle.Fill
        texto.Text = "Aplicación: " & Aplicacion & vbCrLf & "Formulario: " & formulario & vbCrLf & "Id: " & id
        ventana.Text = Aplicacion & " - " & formulario
        ventana.Controls.Add(texto)
        ventana.Show()
    End Sub

End Class

<ProgId("Mar_TELRIVEL.Formularios")>
Public Class FormulariosTelrivel
    Inherits Formularios

    Protected Overrides ReadOnly Property Aplicacion As String
        Get
            Return "Mar_TELRIVEL"
        End Get
    End Property

End Class

<ProgId("SPPF.Formularios")>
Public Class FormulariosSPPF
    Inherits Formularios

    Protected Overrides ReadOnly Property Aplicacion As String
        Get
            Return "SPPF"
        End Get
    End Property

End Class
