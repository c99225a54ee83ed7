Imports System.IO

''' <summary>
''' Updates: the module check at login against the distribution web service (stubs/Distribucion),
''' "Axuda > Actualizar programa" and the remote-update notice. A path that ends the program (End)
''' runs in a second test process (this same test, run again with SPPF_PROCESO set) and is checked
''' from the updater stand-ins' logs and the lines that process prints.
''' </summary>
Public Class ActualizacionTests

    ''' <summary>
    ''' The exact text the main window's status label shows for an optional update. The tests
    ''' compare against it with equality, so it must match the program's wording character for
    ''' character.
    ''' </summary>
    Private Const sAvisoOpcional As String = "Existen actualizaciones opcionales para el programa."
    ''' <summary>
    ''' xUnit builds a new class instance for each test, so this is read per test. In the second
    ''' process that ExecutaProceso starts with SPPF_PROCESO set to "1", it is True and each test
    ''' takes its in-process branch.
    ''' </summary>
    Private ReadOnly bProceso As Boolean = Environment.GetEnvironmentVariable("SPPF_PROCESO") = "1"

    ''' <summary>With the service answering (through the program's proxy) and every module up to date.</summary>
    <Fact>
    Public Sub LoginConModulosAoDiaNonAvisa()
        ' Reloading the database from db/ leaves every module at its seed versions, so nothing
        ' should be out of date.
        Prepara(True)
        ' The service is called directly first. A failure here points at the service not answering
        ' rather than at the login's check.
        Assert.Equal("Hello World", New com.zalmevia.distribucion.GalvaraDistribucionSrv().HelloWorld())
        Entra("control", "control", Sub(principal)
                                        ' A condition that is never true turns Espera into a
                                        ' one-second pump of the message loop. This gives the
                                        ' login's check time to set the label before it is read.
                                        Espera(Function() False, 1)
                                        Assert.NotEqual(sAvisoOpcional, principal.uxStatusLabelAvisos.Text)
                                    End Sub)
        ' The mandatory-update message begins with "Detectouse", as the test on the principal
        ' version asserts. No such message box may have been answered here.
        Assert.DoesNotContain(Mensaxes, Function(m) m.StartsWith("Detectouse"))
    End Sub

    <Fact>
    Public Sub LoginConModuloAtrasadoNaSecundariaAvisaNaBarra()
        Prepara(True)
        ' Only the secondary version of one module is lowered. Login still goes ahead and the only
        ' visible effect should be the status notice.
        Sql("UPDATE modulo SET versionsecundaria = 4 WHERE nombre = 'Listados'")
        Try
            ' Espera polls for up to its default 20 seconds. The assertion fails if the label
            ' never reaches the notice text.
            Entra("control", "control", Sub(principal) Assert.True(Espera(Function() principal.uxStatusLabelAvisos.Text = sAvisoOpcional)))
        Finally
            ' This flag is program state that Prepara does not reset. It is cleared here, even
            ' when the assertion failed, so later tests do not start with the notice already
            ' raised.
            RecursosSPPF.Declaraciones.GLOBAL_AvisoActualizacionOpcional = False
            ' Reloading puts back the module version changed above for the tests that follow.
            Prepara(True)
        End Try
    End Sub

    <Fact>
    Public Sub LoginSenServizoDeDistribucionEntraSenComprobar()
        ' Name of the setting that holds the service's address. The original value is read first
        ' so that Finally can restore it.
        Const sAxuste As String = "SistemaProduccionPlansFormativos_com_zalmevia_distribucion_GalvaraDistribucionSrv"
        Dim axustes As Global.SistemaProduccionPlansFormativos.My.MySettings = Global.SistemaProduccionPlansFormativos.My.MySettings.Default
        Dim enderezo As Object = axustes(sAxuste)
        Prepara(True)
        ' A module is left behind on its secondary version, so a notice would appear if the check
        ' ran. Its absence below shows the check was skipped.
        Sql("UPDATE modulo SET versionsecundaria = 4 WHERE nombre = 'Listados'")
        ' Nothing listens on port 1, as when the service is stopped.
        axustes(sAxuste) = "http://127.0.0.1:1/GalvaraDistribucionSrv.asmx"
        Try
            Entra("control", "control", Sub(principal)
                                            ' The loop is pumped for one second, so a check, if
                                            ' one were attempted, would have time to act before
                                            ' the label is read.
                                            Espera(Function() False, 1)
                                            Assert.NotEqual(sAvisoOpcional, principal.uxStatusLabelAvisos.Text)
                                        End Sub)
        Finally
            ' The address is restored before Prepara, so later tests reach the service at its
            ' original address again.
            axustes(sAxuste) = enderezo
            Prepara(True)
        End Try
    End Sub

    <Fact>
    Public Sub LoginConModuloAtrasadoNaPrincipalActualizaEPecha()
        ' This is the second process. Prepara without reloading keeps the database exactly as the
        ' parent left it, with the principal version lowered.
        If bProceso Then
            Prepara()
            Dim eco As New Timer With {.Interval = 10}
            ' Every 10 ms only the newest message box text is printed and the list emptied. Two
            ' boxes answered within one tick would therefore print just the later one, and the
            ' parent reads these lines from standard output.
            AddHandler eco.Tick, Sub() If Mensaxes.Count > 0 Then Console.WriteLine(Mensaxes.Last()) : Mensaxes.Clear()
            eco.Start()
            ' Unlike Entra, no credentials are typed and the window is not closed. The process is
            ' left to end by the program's own exit path, or to be killed by ExecutaProceso's
            ' limit.
            Dim login As New LoginForm
            login.Show()
            Return
        End If
        Prepara(True)
        ' Lowering the principal version makes the update mandatory. This is the case in which the
        ' program runs the updaters and ends.
        Sql("UPDATE modulo SET versionprincipal = 3 WHERE nombre = 'Listados'")
        Try
            ' ExecutaProceso empties both logs first. The line counts below therefore reflect only
            ' this run.
            Dim saida As String = ExecutaProceso(NameOf(LoginConModuloAtrasadoNaPrincipalActualizaEPecha))
            Assert.Contains("Detectouse que existen actualizacións obrigatorias", saida)
            ' One line in the updater log means it was started once.
            Assert.Single(File.ReadAllLines(Path.Combine(Carpeta, "Actualizacion", "acActualizador17_0.log")))
            ' Only the ending "m 1" of the loader log's single line is checked.
            Assert.EndsWith("m 1", File.ReadAllLines(Path.Combine(Carpeta, "LoaderActualizacion.log")).Single())
        Finally
            Prepara(True)
        End Try
    End Sub

    <Fact>
    Public Sub ActualizarProgramaPechaOsProcesosEExecutaOsActualizadores()
        If bProceso Then
            Prepara()
            ' In the second process, a queued No declines the menu's confirmation. The main window
            ' should stay open, and its visibility is printed for the parent.
            Entra("control", "control", Sub(principal)
                                            Responde(DialogResult.No)
                                            principal.uxMenuActualizarPrograma.PerformClick()
                                            Console.WriteLine("Segue aberto: " & principal.Visible)
                                            ' With Yes queued, the second click proceeds with the
                                            ' update. That is the path that ends the process.
                                            Responde(DialogResult.Yes)
                                            principal.uxMenuActualizarPrograma.PerformClick()
                                        End Sub)
            Return
        End If
        Prepara(True)
        ' The related process is started before the second process, so it is already running when
        ' the update closes it.
        Dim relacionado As Process = ProcesoRelacionado()
        Dim saida As String = ExecutaProceso(NameOf(ActualizarProgramaPechaOsProcesosEExecutaOsActualizadores))
        Assert.Contains("Segue aberto: True", saida)
        ' The copied sleep would run for 90 seconds, so an exit within 5 seconds shows that the
        ' update ended it.
        Assert.True(relacionado.WaitForExit(5000))
        ' Each log holds a single line: each updater was started exactly once.
        Assert.Single(File.ReadAllLines(Path.Combine(Carpeta, "Actualizacion", "acActualizador17_0.log")))
        Assert.Single(File.ReadAllLines(Path.Combine(Carpeta, "LoaderActualizacion.log")))
    End Sub

    <Fact>
    Public Sub AvisoRemotoContaAtrasEAoPecharRemataOPrograma()
        ' Each poll in the second process appends a character to this file, so it keeps growing
        ' while the notice is awaited.
        Dim descarga As String = Path.Combine(Carpeta, "Actualizacion", "Temp", "descarga.tmp")
        If bProceso Then
            Prepara()
            Entra("control", "control", Sub(principal)
                                            ' Espera polls every 20 ms. Each poll appends to the
                                            ' file and then looks among the open forms for the
                                            ' remote-update notice.
                                            Assert.True(Espera(Function()
                                                                   File.AppendAllText(descarga, "1")
                                                                   Return Application.OpenForms.OfType(Of AvisoActualizacionRemotoForm)().Any()
                                                               End Function))
                                            ' Single also fails the test if more than one notice
                                            ' form is open.
                                            Dim aviso As AvisoActualizacionRemotoForm = Application.OpenForms.OfType(Of AvisoActualizacionRemotoForm)().Single()
                                            Assert.True(Espera(Function()
                                                                   File.AppendAllText(descarga, "1")
                                                                   ' The poll continues until the countdown label reads
                                                                   ' exactly "28 seg.".
                                                                   Return aviso.uxLabelContador.Text = "28 seg."
                                                               End Function))
                                            ' The printed count and label must match "Avisos: 1,
                                            ' 28 seg." in the parent.
                                            Console.WriteLine("Avisos: " & Application.OpenForms.OfType(Of AvisoActualizacionRemotoForm)().Count() & ", " & aviso.uxLabelContador.Text)
                                            ' A condition that is never true keeps the message
                                            ' loop running for 40 seconds. During this time the
                                            ' countdown can run out and end the program.
                                            Espera(Function() False, 40)
                                        End Sub)
            Return
        End If
        Prepara(True)
        Dim configuracion As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, "Galvara Sistemas", "Actualizador", "ConfigActualizacion.xml")
        Directory.CreateDirectory(Path.GetDirectoryName(configuracion))
        ' The Temp folder is created here because AppendAllText creates a missing file but not a
        ' missing folder.
        Directory.CreateDirectory(Path.GetDirectoryName(descarga))
        ' The configuration file is written before the second process starts so the program finds
        ' it. Finally deletes it again.
        File.WriteAllText(configuracion, "<NewDataSet><ServidorAccesoRemoto><Valor>1</Valor></ServidorAccesoRemoto></NewDataSet>")
        Dim relacionado As Process = ProcesoRelacionado()
        Try
            Dim inicio As Date = Now
            Dim saida As String = ExecutaProceso(NameOf(AvisoRemotoContaAtrasEAoPecharRemataOPrograma))
            Assert.Contains("Avisos: 1, 28 seg.", saida)
            ' The run must last at least 31 seconds, so the program did not end at once. It must
            ' also stay well under ExecutaProceso's 120-second limit.
            Assert.InRange(Now.Subtract(inicio).TotalSeconds, 31, 80)
            ' Like the previous test, the related process must be ended by the program rather than
            ' by its 90-second sleep.
            Assert.True(relacionado.WaitForExit(5000))
        Finally
            File.Delete(configuracion)
        End Try
    End Sub

#Region "Axudas"

    ''' <summary>A process named like the related program that updating closes ("femxaca").</summary>
    Private Function ProcesoRelacionado() As Process
        ' sleep is copied under the related program's name so that a process with that name
        ' exists. Overwriting lets reruns reuse the copy.
        Dim programa As String = Path.Combine(Path.GetTempPath(), "femxaca")
        File.Copy("/bin/sleep", programa, True)
        ' The argument 90 keeps the process alive for 90 seconds unless something ends it first.
        Return Process.Start(programa, "90")
    End Function

    ''' <summary>
    ''' Runs the test again in a second test process (by the test runner this one runs,
    ''' read from /proc/self/cmdline), where SPPF_PROCESO makes it take the path that
    ''' ends the program, and returns what that process printed; the updater stand-ins' logs are
    ''' emptied first. That process must end before its test does.
    ''' </summary>
    Private Function ExecutaProceso(ByVal metodo As String) As String
        ' File.Delete does nothing when the file is missing, so a first run does not fail here.
        File.Delete(Path.Combine(Carpeta, "LoaderActualizacion.log"))
        File.Delete(Path.Combine(Carpeta, "Actualizacion", "acActualizador17_0.log"))
        ' /proc/self/cmdline separates arguments with NUL characters. Item 1 is the first argument
        ' after mono, the test runner's assembly. The runner gets this test assembly, -noshadow
        ' and -method with the full method name, so only that one test runs.
        Dim inicio As New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" -noshadow -method ""{2}.{3}""",
                                                                 File.ReadAllText("/proc/self/cmdline").Split(ControlChars.NullChar)(1),
                                                                 GetType(ActualizacionTests).Assembly.Location,
                                                                 GetType(ActualizacionTests).FullName, metodo))
        ' UseShellExecute must be False both to redirect output and to set environment variables.
        inicio.UseShellExecute = False
        inicio.RedirectStandardOutput = True
        inicio.EnvironmentVariables("SPPF_PROCESO") = "1"
        Using proceso As Process = Process.Start(inicio)
            ' Output is read asynchronously before waiting. A child that fills the pipe buffer
            ' then cannot stall WaitForExit.
            Dim saida As Threading.Tasks.Task(Of String) = proceso.StandardOutput.ReadToEndAsync()
            ' The second process gets 120 seconds and is then killed.
            If Not proceso.WaitForExit(120000) Then proceso.Kill()
            ' The summary says the second process must end before its test does. No "Total:" line
            ' in its output is how that is checked.
            Assert.DoesNotContain("Total:", saida.Result)
            Return saida.Result
        End Using
    End Function

#End Region

End Class
