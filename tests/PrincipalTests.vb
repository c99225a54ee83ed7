Imports System.IO
Imports Recursos.Declaraciones
Imports Recursos.Comun.Configuracion

''' <summary>
''' What the main window does itself: legacy forms, help, About, backgrounds, window layouts and exit;
''' and the login window's background.
''' </summary>
Public Class PrincipalTests

    ''' <summary>
    ''' The legacy menu item opens a top-level window, found by its exact title among all open forms
    ''' rather than among the MDI children. Single fails if the window is missing and also if an
    ''' earlier one is still open, so the window is closed at the end to keep later tests from
    ''' finding two.
    ''' </summary>
    <Fact>
    Public Sub MenuAntigoPideOFormularioAoOutroPrograma()
        Prepara()
        Entra("control", "control", Sub(principal) principal.uxMenuGruposPlantilas.PerformClick())
        Dim ventana As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "Mar_TELRIVEL - frmgruposplantillas")
        Assert.Contains("Formulario: frmgruposplantillas", ventana.Controls(0).Text)
        ventana.Close()
    End Sub

    <Fact>
    Public Sub VerRestriccionsPideOFormularioCoIdDaParrilla()
        Prepara()
        Dim id As Integer
        Entra("control", "control", Sub(principal)
                                        principal.uxMenuParrillasPlantillaAccion.PerformClick()
                                        Dim parrillas As ParrillasForm = principal.MdiChildren.OfType(Of ParrillasForm).Single()
                                        parrillas.uxButtonBuscar.PerformClick()
                                        ' Espera is asserted true, so the test fails if the grid
                                        ' is still empty when Espera returns. The row count is
                                        ' checked repeatedly rather than once right after the
                                        ' search click.
                                        Assert.True(Espera(Function() parrillas.uxDataGridView.Rows.Count > 0))
                                        Dim fila As DataGridViewRow = parrillas.uxDataGridView.Rows(0)
                                        ' Setting CurrentCell makes the first row current, so the
                                        ' Ver restricciones button acts on that row.
                                        parrillas.uxDataGridView.CurrentCell = fila.Cells("uxColumnNombreParrilla")
                                        ' The id comes from the bound DataRowView rather than from
                                        ' a visible cell. It is kept in the outer variable so the
                                        ' assert after Entra can compare it with the text of the
                                        ' window that opens.
                                        id = CInt(CType(fila.DataBoundItem, DataRowView)("idparrilla"))
                                        parrillas.uxToolStripButtonVerRestricciones.PerformClick()
                                    End Sub)
        ' This check runs after Entra returns. By then the restrictions window is still open as a
        ' top-level form, with a title prefix different from the legacy menu's.
        Dim ventana As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "SPPF - frmAccionesFormativasRestricciones")
        Assert.Contains("Id: " & id, ventana.Controls(0).Text)
        ventana.Close()
    End Sub

    <Fact>
    Public Sub AxudaAbreOArquivoDeAxuda()
        Prepara()
        ' The help click writes to HtmlHelp.log under Carpeta. Deleting the log first lets Single
        ' below see only the line written by this click.
        Dim rexistro As String = Path.Combine(Carpeta, "HtmlHelp.log")
        File.Delete(rexistro)
        Entra("control", "control", Sub(principal) principal.uxMenuAxuda1.PerformClick())
        ' The expected line is the help file path under GLOBAL_Ruta followed by two tab-separated
        ' zeros.
        Assert.Equal(GLOBAL_Ruta & "\Telrivel Captación\AyudaTelrivel.chm" & vbTab & "0" & vbTab & "0", File.ReadAllLines(rexistro).Single())
    End Sub

    <Fact>
    Public Sub AcercaDeMostraOsDatosDoPrograma()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        principal.uxMenuAcercaDe.PerformClick()
                                        ' About opens as an MDI child, so it is looked up in
                                        ' MdiChildren inside the action while the main window is
                                        ' still open.
                                        Dim acerca As AboutForm = principal.MdiChildren.OfType(Of AboutForm).Single()
                                        Assert.Equal("Acerca de Sistema de produción de plans formativos", acerca.Text)
                                        Assert.Equal("Versión 1.0.0.0", acerca.uxLabelVersion.Text)
                                        Assert.Equal("Galvara Ingeniería Avanzada S.L.", acerca.uxLabelNombreCompañia.Text)
                                        Assert.StartsWith("Edición dos datos", acerca.uxTextBoxDescripcionTextBox.Text)
                                        Assert.NotNull(acerca.uxPictureBoxLogo.Image)
                                    End Sub)
    End Sub

    ''' <summary>A stored wallpaper that is gone is taken from the program's Fondos folder.</summary>
    <Fact>
    Public Sub FondoQueXaNonEstaSeCollaDeFondos()
        Prepara()
        Dim datos As DataSet = Carga()
        ' A RutaFondoPantalla table with one Valor row stores a wallpaper path that does not exist
        ' on this machine, and the main window reads that path at login.
        datos.Tables.Add("RutaFondoPantalla").Columns.Add("Valor", GetType(String))
        datos.Tables("RutaFondoPantalla").Rows.Add("D:\Antigo\FondoAzul.jpg")
        Guarda(datos)
        Entra("control", "control", Sub(principal) Assert.NotNull(principal.BackgroundImage))
        ' After login the stored value is rewritten to the same file name under the program
        ' folder. For example, D:\Antigo\FondoAzul.jpg becomes GLOBAL_Ruta &
        ' "\Fondos\FondoAzul.jpg".
        Assert.Equal(GLOBAL_Ruta & "\Fondos\FondoAzul.jpg", Carga().Tables("RutaFondoPantalla").Rows(0)("Valor"))
        ' The missing-background message must not appear, so the replacement from Fondos is taken
        ' without warning the user.
        Assert.DoesNotContain("Non se pode encontrar o fondo de aplicación.", Mensaxes)
    End Sub

    <Fact>
    Public Sub CambiarFondoRexeitaUnhaImaxeDeFora()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim antes As Image = principal.BackgroundImage
                                        ' A real image from outside the Fondos folder is refused
                                        ' with the predefined-images message. The background stays
                                        ' the very same Image instance.
                                        EscolleArquivo(Path.Combine(Raiz, "src", "Logins", "LoginAzul.jpg"))
                                        principal.uxMenuCambiarFondo.PerformClick()
                                        Assert.Equal("Só pode escoller unha das imaxes predeterminadas da aplicación.", Mensaxes.Last())
                                        Assert.Same(antes, principal.BackgroundImage)
                                        ' A file inside Fondos that is not an image is refused
                                        ' with a different message. Being in the folder is
                                        ' therefore not enough on its own.
                                        Dim texto As String = Path.Combine(Carpeta, "Fondos", "Notas.txt")
                                        File.WriteAllText(texto, "")
                                        EscolleArquivo(texto)
                                        principal.uxMenuCambiarFondo.PerformClick()
                                        ' The text file is deleted right after the click and
                                        ' before the asserts, so Fondos is left without it even if
                                        ' an assert fails.
                                        File.Delete(texto)
                                        Assert.Equal("O arquivo escollido non é unha imaxe.", Mensaxes.Last())
                                        Assert.Same(antes, principal.BackgroundImage)
                                    End Sub)
    End Sub

    ''' <summary>An image of the Fondos folder is taken, also typed with its full path.</summary>
    <Fact>
    Public Sub CambiarFondoAceptaUnhaImaxeDeFondos()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim antes As Image = principal.BackgroundImage
                                        EscolleArquivo(Path.Combine(Carpeta, "Fondos", "FondoAzul.jpg"))
                                        principal.uxMenuCambiarFondo.PerformClick()
                                        ' Accepting the image replaces the background with a new
                                        ' Image object, so NotSame is enough to prove the change.
                                        Assert.NotSame(antes, principal.BackgroundImage)
                                    End Sub)
        Assert.Empty(Mensaxes.Where(Function(m) m.StartsWith("Só pode")))
        ' The saved choice is checked only by its file name, because this test does not fix how
        ' the stored path is written.
        Assert.EndsWith("FondoAzul.jpg", CStr(Carga().Tables("RutaFondoPantalla").Rows(0)("Valor")))
    End Sub

    ''' <summary>The login window's background may be any image; it is shown at the next start.</summary>
    <Fact>
    Public Sub CambiarFondoDoLoginMostraseNoSeguinteInicio()
        Prepara()
        Dim login As New LoginForm
        login.Show()
        ' Configuracion.xml exists but is not an image, so it gives exactly one message. Mensaxes
        ' is cleared afterwards so the final Assert.Empty judges only the second choice.
        EscolleArquivo(Path.Combine(Carpeta, "Configuracion.xml"))
        login.uxMenuCambiarFondo.PerformClick()
        Assert.Equal("O arquivo escollido non é unha imaxe.", Mensaxes.Single())
        Mensaxes.Clear()
        ' The image is given by a bare name from outside Fondos. The main window refuses such a
        ' file, but the login window takes it.
        EscolleArquivo("LoginAzul.jpg")
        login.uxMenuCambiarFondo.PerformClick()
        login.Close()
        ' A second LoginForm stands for the next start. It must read the saved RutaFondoLogin
        ' value and show that image in uxPictureBoxLogo.
        Dim seguinte As New LoginForm
        seguinte.Show()
        Assert.EndsWith("LoginAzul.jpg", CStr(Carga().Tables("RutaFondoLogin").Rows(0)("Valor")))
        Assert.NotNull(seguinte.uxPictureBoxLogo.Image)
        Assert.Empty(Mensaxes)
        seguinte.Close()
    End Sub

    <Fact>
    Public Sub MosaicoECascadaColocanAsVentas()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        principal.uxMenuAcercaDe.PerformClick()
                                        ' Two clicks leave two About children, the fewest needed
                                        ' to compare positions. The array is taken once, so the
                                        ' same two forms are compared after each layout.
                                        principal.uxMenuAcercaDe.PerformClick()
                                        Dim fillos As Form() = principal.MdiChildren
                                        ' Vertical tiling places the children side by side with
                                        ' the same Top. Horizontal tiling stacks them with the
                                        ' same Left. Cascade offsets both coordinates and gives
                                        ' the children equal sizes.
                                        principal.uxMenuMosaicoVertical.PerformClick()
                                        Assert.Equal(fillos(0).Top, fillos(1).Top)
                                        Assert.NotEqual(fillos(0).Left, fillos(1).Left)
                                        principal.uxMenuMosaicoHorizontal.PerformClick()
                                        Assert.Equal(fillos(0).Left, fillos(1).Left)
                                        Assert.NotEqual(fillos(0).Top, fillos(1).Top)
                                        principal.uxMenuCascada.PerformClick()
                                        Assert.NotEqual(fillos(0).Left, fillos(1).Left)
                                        Assert.NotEqual(fillos(0).Top, fillos(1).Top)
                                        Assert.Equal(fillos(0).Size, fillos(1).Size)
                                    End Sub)
    End Sub

    ''' <summary>
    ''' "Non" keeps the window open; "Si" closes it and ends the user's related processes, asked once
    ''' each time though other processes end meanwhile.
    ''' </summary>
    <Fact>
    Public Sub SairPreguntaEPechaOsProcesosRelacionados()
        Prepara()
        Dim programa As String = Path.Combine(Path.GetTempPath(), "femxaca")
        ' sleep is copied under the name femxaca and run for 60 seconds, so it is still alive when
        ' its state is checked. Exiting is expected to end it.
        File.Copy("/bin/sleep", programa, True)
        Dim proceso As Process = Process.Start(programa, "60")
        ' The bash loop keeps starting short sleep processes, so the process list changes while
        ' the exit goes through it.
        Dim breves As Process = Process.Start("bash", "-c ""while :; do sleep 0.05 & done""")
        Try
            Entra("control", "control", Sub(principal)
                                            ' With No as the answer, the confirmation is shown,
                                            ' the window stays visible and the copied process
                                            ' keeps running.
                                            Responde(DialogResult.No)
                                            principal.uxMenuSalir.PerformClick()
                                            Assert.Equal("¿Está seguro de pechar a aplicación?", Mensaxes.Last())
                                            Assert.True(principal.Visible)
                                            Assert.False(proceso.HasExited)
                                        End Sub)
        Finally
            ' The loop is killed in Finally so it never outlives the test, even when an assert
            ' fails.
            breves.Kill()
        End Try
        ' There are two messages in all: the question for the No click and the one asked when the
        ' session ends. The changing short processes do not make the question repeat.
        Assert.Equal(2, Mensaxes.Count)
        ' After the window closes, the copied process must have ended within five seconds.
        Assert.True(proceso.WaitForExit(5000))
    End Sub

End Class
