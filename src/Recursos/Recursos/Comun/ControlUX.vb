Imports System.ComponentModel

Namespace Recursos.Comun

    ''' <summary>
    ''' Base forms and the helpers that the search and edit forms share.
    ''' </summary>
    Public Module ControlUX

        Public TextoBotonAyuda As String = "Axuda"
        Public TextoSinAsignar As String = "Sen asignar"

        Public Enum MetodoFormato
            DesdeColumna
        End Enum

        Public Enum CadenaArgs
            Numero
            Texto
        End Enum

        Public Delegate Function CargaLista(ByVal lista As ListBox) As DataTable

#Region "Formularios base"

        Public Class GalvaraForm
            Inherits Form

            Public Overridable Function CogeInstanciaFormulario(ByVal myTypeName As String) As Form
                Return Nothing
            End Function
        End Class

        Public Class IntecoForm
            Inherits Form
        End Class

        Public Class ToolTipRow
            Public Property Control As Control
            Public Property Texto As String
        End Class

        Public Class InfoRegistro
            Public Property Id As Integer
            Public Property Nombre As String
        End Class

        Public Class GalvaraFormBusqueda
            Inherits Form

            Private myColeccionIds As New List(Of Integer)

            Public Property ProcSelect As String
            Public Property ProcInsert As String
            Public Property ProcUpdate As String
            Public Property ProcDelete As String
            Public Property NombreId As String
            Public Property NombreIdRegistro As String
            Public Property ToolStripContainer As ToolStripContainer

            <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
            Public ReadOnly Property ColeccionIds As List(Of Integer)
                Get
                    Return myColeccionIds
                End Get
            End Property

            Public Overridable Sub ActualizaGrid(ByRef id As Integer)
                Throw New NotImplementedException()
            End Sub

            Public Overridable Sub ActualizaContador()
            End Sub

            Public Overridable Sub ThreadConsulta_FinBusqueda(ByVal sender As Object, ByVal e As EventArgs)
            End Sub

            Public Overridable Sub GroupBoxClickElemento(ByVal sender As Object, ByVal e As EventArgs)
            End Sub

            Protected Sub ModiForm_FinGuardado_Nuevo(ByVal sender As Object, ByVal e As EventArgs)
                Throw New NotImplementedException()
            End Sub

            Protected Sub ModiForm_FinGuardado_Modi(ByVal sender As Object, ByVal e As EventArgs)
                Throw New NotImplementedException()
            End Sub

            Protected Sub ModiForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
                Throw New NotImplementedException()
            End Sub

            Protected Function AvisoEnUso(ByVal mensaje As String, ByVal registro As DataRow) As Boolean
                Throw New NotImplementedException()
            End Function

            Protected Overloads Function [Select](ByVal procedimiento As String, ByVal nombreParametro As String, ByVal valor As String) As DataTable
                Return Datos.Select(procedimiento, nombreParametro, valor)
            End Function
        End Class

        Public Class GalvaraFormModi
            Inherits Form

            Private myToolTipColeccion As New List(Of ToolTipRow)

            Public Event FinGuardado(ByVal sender As Object, ByVal e As EventArgs)

            Public Property ProcSelect As String
            Public Property ProcInsert As String
            Public Property ProcUpdate As String
            Public Property ProcDelete As String
            Public Property NombreId As String
            Public Property NombreIdRegistro As String
            Public Property Id As Integer
            Public Property ModoVer As Boolean
            Public Property BotonSalir As Button

            <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
            Public ReadOnly Property ToolTipColeccion As List(Of ToolTipRow)
                Get
                    Return myToolTipColeccion
                End Get
            End Property

            Protected Sub OnFinGuardado()
                RaiseEvent FinGuardado(Me, EventArgs.Empty)
            End Sub
        End Class

#End Region

#Region "Utilidades"

        Public Sub CargaIconosMenuPrincipal(ByVal menu As MenuStrip)
            Throw New NotImplementedException()
        End Sub

        Public Sub CargaIconos(ByVal formulario As Form)
            Throw New NotImplementedException()
        End Sub

        Public Function CargaCombo(ByVal combo As ComboBox, ByVal procedimiento As String, ByVal miembroMostrar As String, ByVal miembroValor As String, ByVal sinAsignar As Boolean, ByVal seleccionar As Boolean) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Sub CargaGrid(ByVal tabla As DataTable, ByVal grid As DataGridView, Optional ByVal formatear As Boolean = True, Optional ByVal metodo As MetodoFormato = MetodoFormato.DesdeColumna)
            Throw New NotImplementedException()
        End Sub

        Public Sub CargaFiltro(ByVal chk As CheckBox, ByVal ctrl As Control)
            Throw New NotImplementedException()
        End Sub

        Public Sub CargaFiltro(ByVal chk As CheckBox, ByVal combo As ComboBox, ByVal procedimiento As String, ByVal miembroMostrar As String, ByVal miembroValor As String, ByVal sinAsignar As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Sub CargaFiltro(ByVal chk As CheckBox, ByVal desde As DateTimePicker, ByVal hasta As DateTimePicker, ByVal etiqueta As Label)
            Throw New NotImplementedException()
        End Sub

        Public Sub CargaFiltro(ByVal chk As CheckBox, ByVal lista As ListBox, ByVal carga As CargaLista)
            Throw New NotImplementedException()
        End Sub

        Public Function CogeRegistroActual(ByVal grid As DataGridView) As DataRow
            Throw New NotImplementedException()
        End Function

        Public Sub EliminarRegistro(ByVal grid As DataGridView)
            Throw New NotImplementedException()
        End Sub

        Public Function CogeRegistrosSeleccionados(ByVal lista As ListBox) As ArrayList
            Throw New NotImplementedException()
        End Function

        Public Function CogeListaRegistrosSeleccionados(ByVal grid As DataGridView) As List(Of DataRow)
            Throw New NotImplementedException()
        End Function

        Public Sub PonerValor(ByVal valor As Object, ByVal ctrl As Control)
            Throw New NotImplementedException()
        End Sub

        Public Sub InicializaFormulario(ByVal formulario As Form)
            Throw New NotImplementedException()
        End Sub

        Public Sub VisibilidadFiltros(ByVal grupo As GroupBox, ByVal grid As DataGridView, ByVal boton As Button)
            Throw New NotImplementedException()
        End Sub

        Public Sub AlternarFiltros(ByVal tab As TabControl, ByVal grid As DataGridView, ByVal boton As Button)
            Throw New NotImplementedException()
        End Sub

        Public Sub VisibilidadLeyenda(ByVal grupo As GroupBox, ByVal grid As DataGridView)
            Throw New NotImplementedException()
        End Sub

        Public Sub CompruebaCoherencia(ByVal ctrl As Control, ByVal grid As DataGridView)
            Throw New NotImplementedException()
        End Sub

        Public Sub InicializaCadenaFiltro(ByRef filtro As String)
            Throw New NotImplementedException()
        End Sub

        Public Sub CreaCadenaFiltro(ByRef filtro As String, ByVal texto As String)
            Throw New NotImplementedException()
        End Sub

        Public Sub CreaCadenaFiltro(ByRef filtro As String, ByVal chk As CheckBox, ByVal ctrl As Control, Optional ByVal tipo As CadenaArgs = CadenaArgs.Texto)
            Throw New NotImplementedException()
        End Sub

        Public Sub CreaCadenaFiltro(ByRef filtro As String, ByVal chk As CheckBox, ByVal desde As DateTimePicker, ByVal hasta As DateTimePicker)
            Throw New NotImplementedException()
        End Sub

        Public Sub FinalizaCadenaFiltro(ByRef filtro As String)
            Throw New NotImplementedException()
        End Sub

        Public Function CreaListaEnteros(ByVal lista As ListBox, ByVal separador As String) As String
            Throw New NotImplementedException()
        End Function

        Public Sub FormateaDataTable(ByVal tabla As DataTable, ByVal grid As DataGridView)
            Throw New NotImplementedException()
        End Sub

#End Region

    End Module

End Namespace
