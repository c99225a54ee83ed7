Option Explicit On
Option Strict On

Imports Recursos.Declaraciones
Imports Recursos.Comun.ControlErrores


Public Class AvisoActualizacionRemotoForm
    ' Este formulario avisa al usuario que no ha aceptado la actualización
    ' remota de la conveniencia de que cierre la aplicación.
    ' Contiene un timer que en 30 segundos cierra automáticamente.
    Private myDataTable As DataTable
    ''' <summary>
    ''' Starts at 30 to match the designer's "30 seg." label; change both together.
    ''' </summary>
    Private iContador As Int32 = 30 ' Cantidad de tiempo que quedan antes que se cierra el formulario 


#Region "Controles"
    ''' <summary>
    ''' WithEvents makes the assignment in Load hook up the Tick handler.
    ''' </summary>
    Private WithEvents myTimer As Timer ' Timer que cuenta el tiempo restante y cierra el formulario
    ' - cada segundo 
#End Region

#Region "Métodos"

    '''<summary>Muestra el aviso e inicia la cuenta atrás de 30 segundos</summary>
    Private Sub AvisoActualizacionRemotoForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.AppStarting ' Cambiamos el puntero del mouse
            SuspendLayout()

            ' La imagen central es un gráfico de exclamación
            uxPictureBox.Image = CType(GLOBAL_ResourceManager.GetObject("Atencion"), Image)

            ' Pasados 30 segundos desde que se lanza el aviso se cierra el formulario automáticamente.
            ' The timer belongs to the form's components, so it is disposed with the form.
            myTimer = New Timer(components)
            myTimer.Interval = 1000
            myTimer.Enabled = True

            ResumeLayout()
            Cursor = Cursors.Default

        Catch ex As Exception
            Log(ex, Me)
        Finally
        End Try
    End Sub

#End Region
#Region "Eventos"

    Private Sub myTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles myTimer.Tick
        ' The first tick, one second after load, shows "30 seg."; the counter reaches 0 after the
        ' 30th tick, so the 31st tick, about 31 s in, closes the form.
        If iContador = 0 Then
            Me.Close()
        End If
        uxLabelContador.Text = CStr(iContador) & " seg."
        iContador -= 1
    End Sub

    Private Sub uxButtonAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonAceptar.Click
        ' With ControlBox off, this button (also the AcceptButton, so Enter) is the only manual
        ' way to close.
        Me.Close()
    End Sub
#End Region
End Class
