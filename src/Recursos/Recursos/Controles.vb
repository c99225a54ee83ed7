Imports System.ComponentModel

Namespace Recursos

    Public Class TextBoxI
        Inherits TextBox

        Public Enum TipoDatos
            andfTexto
            andfEnteros
            andfDecimales
            Moneda
        End Enum

        Public Property ColorFoco As Color
        Public Property TipoDatosValidacion As TipoDatos
        Public Property Decimales As Integer
        Public Property ForzarCero As Boolean
        Public Property ValorMinimo As Integer
        Public Property Bloqueado As Boolean
    End Class

    Public Class ComboBoxI
        Inherits ComboBox

        Public Class CustomTableRow
            Public Property Nombre As String
            Public Property Valor As Integer
        End Class

        Private myCustomTable As New List(Of CustomTableRow)

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property CustomTable As List(Of CustomTableRow)
            Get
                Return myCustomTable
            End Get
        End Property

        Public Property ColorFoco As Color
        Public Property MiembroMostrar As String
        Public Property MiembroValor As String
        Public Property ProcSelect As String
        Public Property UsarCustomTable As Boolean
        Public Property UsarComboEscribe As Boolean
        Public Property AutoCargarDatos As Boolean
        Public Property CargarConSiNo As Boolean
    End Class

    Public Class NumericUpDownI
        Inherits NumericUpDown

        Public Property ColorFoco As Color
    End Class

    ''' <summary>
    ''' The context menu of a grid: column settings saved per user.
    ''' </summary>
    Public Class MenuGrid
        Inherits ContextMenuStrip

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property Grid As DataGridView
        Public Property IntegrarMenuAcciones As Boolean
    End Class

End Namespace
