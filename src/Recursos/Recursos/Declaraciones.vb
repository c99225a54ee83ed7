Namespace Recursos

    ''' <summary>
    ''' Global state shared by the program and this library.
    ''' </summary>
    Public Module Declaraciones
        Public GLOBAL_Ruta As String
        Public GLOBAL_IdAplicacion As Integer
        Public GLOBAL_NombreAplicacion As String
        ''' <summary>
        ''' The procedure MenuGrid runs to save a grid's column configuration, with the user, form,
        ''' grid and configuration as parameters.
        ''' </summary>
        Public GLOBAL_NombreProcMenuGridInsert As String
        ''' <summary>
        ''' The procedure MenuGrid runs to load that configuration; when it is left empty, grids
        ''' keep their design settings.
        ''' </summary>
        Public GLOBAL_NombreProcMenuGridSelect As String
        Public GLOBAL_Conexion As Recursos.Comun.Conexion.ConexionSQL
        Public GLOBAL_IdIdentidad As Integer
        ''' <summary>
        ''' Also part of the key under which MenuGrid saves and loads column configurations.
        ''' </summary>
        Public GLOBAL_IdUsuario As Integer
        Public GLOBAL_IdTipoUsuario As Integer
        Public GLOBAL_UsuarioNombre As String
        Public GLOBAL_UsuarioContrasena As String
        Public GLOBAL_MenuStrip As MenuStrip
        Public GLOBAL_FormularioPrincipalInstancia As Form
        Public GLOBAL_RutaArchivoAyuda As String
        ''' <summary>The library's images (blank placeholders), read by key.</summary>
        Public GLOBAL_ResourceManager As New System.Resources.ResourceManager("Recursos.Imagenes", GetType(Declaraciones).Assembly)

        Public Class ConstantesGlobales
        End Class
    End Module

End Namespace
