Imports System.IO

''' <summary>
''' Version control (menu "Axuda > Control das versións"): search, view, new/modify/delete as under a
''' debugger (the buttons the code hides outside one are reached through their Tag), saving, choosing
''' the file and publishing it on the FTP server of stubs/ftp (files in /srv/ftp/sppf).
''' </summary>
Public Class VersionesTests

    ''' <summary>
    ''' Local directory where the tests list, seed and delete the files of the FTP server. The
    ''' publishing tests compare its contents before and after an upload.
    ''' </summary>
    Private Const sCarpetaFtp As String = "/srv/ftp/sppf"

    ''' <summary>Only the published versions are listed; the developers' buttons stay hidden outside a debugger.</summary>
    <Fact>
    Public Sub BuscarListaAsVersionsPublicadas()
        Prepara(True)
        ' The form checks run inside the callback that Entra receives along with the two strings,
        ' so they work on the PrincipalForm it passes in.
        Entra("control", "control", Sub(principal)
                                        Dim f As ControlVersionesForm = AbreControlVersions(principal)
                                        ' Available is checked rather than Visible because a
                                        ' ToolStrip item reports Available false when it is hidden
                                        ' from the strip. The Nuevo and Eliminar buttons are
                                        ' reached later only through their Tag.
                                        Assert.False(f.uxToolStripButtonNuevo.Available)
                                        Assert.False(f.uxToolStripButtonEliminar.Available)
                                        Assert.False(f.uxCheckBoxPublicado.Enabled)
                                        ' The table holds four rows after Prepara (see the count
                                        ' of 4 in the rejection test), but only these three
                                        ' published ones come back from an unfiltered search.
                                        Assert.Equal({"Listados 2.2", "Listados 2.3", "SistemaProduccion 1.0"}, Busca(f))
                                    End Sub)
    End Sub

    ''' <summary>
    ''' Each filter is turned on with its check box and turned off before the next one, so only one
    ''' filter applies at a time. The two version filters are the exception and are combined.
    ''' </summary>
    <Fact>
    Public Sub FiltrosDasVersions()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim f As ControlVersionesForm = AbreControlVersions(principal)
                                        f.uxCheckBoxModulo.Checked = True
                                        ' Module 1 is the only value that leaves just
                                        ' SistemaProduccion. The Listados rows belong to module 2,
                                        ' as the SQL checks elsewhere show.
                                        f.uxComboBoxModulo.SelectedValue = 1
                                        Assert.Equal({"SistemaProduccion 1.0"}, Busca(f))
                                        f.uxCheckBoxModulo.Checked = False
                                        f.uxCheckBoxVersionPrincipal.Checked = True
                                        f.uxTextBoxVersionPrincipal.Text = "2"
                                        f.uxCheckBoxVersionSecundaria.Checked = True
                                        ' Principal 2 and secundaria 3 together narrow the list to
                                        ' one row. Principal 2 on its own would still match both
                                        ' Listados rows.
                                        f.uxTextBoxVersionSecundaria.Text = "3"
                                        Assert.Equal({"Listados 2.3"}, Busca(f))
                                        f.uxCheckBoxVersionPrincipal.Checked = False
                                        f.uxCheckBoxVersionSecundaria.Checked = False
                                        f.uxCheckBoxTexto.Checked = True
                                        f.uxTextBoxTexto.Text = "versión"
                                        ' The text filter matches only SistemaProduccion's change
                                        ' text here, so the search word must appear in that row
                                        ' alone.
                                        Assert.Equal({"SistemaProduccion 1.0"}, Busca(f))
                                        f.uxCheckBoxTexto.Checked = False
                                        f.uxCheckBoxFechaDesarrollo.Checked = True
                                        f.uxDateTimePickerFechaDesarrolloDesde.Value = #11/1/2025#
                                        f.uxDateTimePickerFechaDesarrolloHasta.Value = #12/31/2025#
                                        ' A development date range of November to December 2025
                                        ' selects only Listados 2.2.
                                        Assert.Equal({"Listados 2.2"}, Busca(f))
                                        f.uxCheckBoxFechaDesarrollo.Checked = False
                                        f.uxCheckBoxFechaPublicacion.Checked = True
                                        f.uxDateTimePickerFechaPublicacionDesde.Value = #4/1/2026#
                                        f.uxDateTimePickerFechaPublicacionHasta.Value = #4/30/2026#
                                        ' A publication range over April 2026 takes in the 20
                                        ' April 2026 date that the view test reads for Listados
                                        ' 2.3.
                                        Assert.Equal({"Listados 2.3"}, Busca(f))
                                    End Sub)
    End Sub

    <Fact>
    Public Sub VerAmosaAVersionSenPoderCambiala()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim f As ControlVersionesForm = AbreControlVersions(principal)
                                        Busca(f)
                                        Selecciona(f, "Listados 2.3")
                                        ' Ver is clicked directly because it stays available
                                        ' outside a debugger. It opens the detail form as a second
                                        ' MDI child.
                                        f.uxToolStripButtonVer.PerformClick()
                                        Dim modi As ControlVersionesModiForm = FormularioModi(principal)
                                        Assert.Equal("Listados", modi.uxComboBoxModulo.Text)
                                        Assert.Equal("3", modi.uxTextBoxVersionSecundaria.Text)
                                        Assert.Equal(#4/20/2026#, modi.uxDateTimePickerFechaPublicacion.Value)
                                        Assert.True(modi.uxTextBoxTexto.ReadOnly)
                                        Assert.False(modi.uxButtonGuardar.Enabled)
                                        ' The detail form is closed so that no
                                        ' ControlVersionesModiForm is left open in the MDI parent.
                                        modi.Close()
                                    End Sub)
    End Sub

    <Fact>
    Public Sub NovaVersionGardaseSenPublicar()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim f As ControlVersionesForm = AbreControlVersions(principal)
                                        Busca(f)
                                        Nova(principal, f, "2", "5").uxButtonGuardar.PerformClick()
                                        ' The detail form stays open after saving, and
                                        ' FormularioModi demands exactly one, so each test closes
                                        ' it before the next lookup.
                                        FormularioModi(principal).Close()
                                        Assert.Contains("Listados 2.5", Filas(f))
                                    End Sub)
        ' Joining publicado and texto with '|' lets one scalar psql result check both columns. The
        ' row must be unpublished (0) and keep the "Proba" text that Nova typed.
        Assert.Equal("0|Proba", Sql("SELECT publicado || '|' || texto FROM registrocambios WHERE idmodulo = 2 AND versionsecundaria = 5"))
    End Sub

    ''' <summary>A new version saved after a search that found nothing is shown in the grid.</summary>
    <Fact>
    Public Sub NovaVersionAmosaseTrasUnhaBusquedaBaleira()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim f As ControlVersionesForm = AbreControlVersions(principal)
                                        f.uxCheckBoxVersionPrincipal.Checked = True
                                        f.uxTextBoxVersionPrincipal.Text = "9"
                                        ' Principal version 9 matches no row, so the grid starts
                                        ' empty before the save.
                                        Assert.Empty(Busca(f))
                                        Nova(principal, f, "2", "5").uxButtonGuardar.PerformClick()
                                        FormularioModi(principal).Close()
                                        Assert.Equal({"Listados 2.5"}, Filas(f))
                                        ' After the save the status label must count the new row,
                                        ' not the empty result of the earlier search.
                                        Assert.Equal("Mostrando 1 registro(s)", f.uxToolStripStatusLabelRegistros.Text)
                                    End Sub)
    End Sub

    <Fact>
    Public Sub ModificarGardaOTextoDaVersion()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim f As ControlVersionesForm = AbreControlVersions(principal)
                                        Busca(f)
                                        Selecciona(f, "Listados 2.2")
                                        ' Modificar is hidden outside a debugger, so its
                                        ' EventHandler is pulled from Tag and called with Nothing
                                        ' for both sender and event arguments.
                                        CType(f.uxToolStripButtonModificar.Tag, EventHandler).Invoke(Nothing, Nothing)
                                        Dim modi As ControlVersionesModiForm = FormularioModi(principal)
                                        modi.uxTextBoxTexto.Text = "Proba cambiada"
                                        modi.uxButtonGuardar.PerformClick()
                                        modi.Close()
                                    End Sub)
        ' Only the texto column is checked, because the version numbers of the row stay as they
        ' were.
        Assert.Equal("Proba cambiada", Sql("SELECT texto FROM registrocambios WHERE idmodulo = 2 AND versionsecundaria = 2"))
    End Sub

    ''' <summary>A published version is kept; one not published is deleted after the confirmation.</summary>
    <Fact>
    Public Sub EliminarSoUnhaVersionNonPublicada()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim f As ControlVersionesForm = AbreControlVersions(principal)
                                        Busca(f)
                                        Nova(principal, f, "2", "5").uxButtonGuardar.PerformClick()
                                        FormularioModi(principal).Close()
                                        Selecciona(f, "Listados 2.3")
                                        ' Listados 2.3 is published, so Eliminar must refuse it.
                                        ' The last recorded message must be the refusal, not a
                                        ' confirmation.
                                        CType(f.uxToolStripButtonEliminar.Tag, EventHandler).Invoke(Nothing, Nothing)
                                        Assert.Equal("Non se pode eliminar unha versión que xa foi publicada.", Mensaxes.Last())
                                        Selecciona(f, "Listados 2.5")
                                        CType(f.uxToolStripButtonEliminar.Tag, EventHandler).Invoke(Nothing, Nothing)
                                        ' For the unpublished 2.5 the confirmation text is
                                        ' recorded, and the row then no longer appears in the
                                        ' grid.
                                        Assert.Equal("¿Confirma a eliminación do rexistro?", Mensaxes.Last())
                                        Assert.DoesNotContain("Listados 2.5", Filas(f))
                                    End Sub)
        ' The count is 4: four rows after Prepara, five after saving 2.5, and four again after
        ' deleting it. The published 2.3 is not removed.
        Assert.Equal("4", Sql("SELECT count(*) FROM registrocambios"))
    End Sub

    ''' <summary>
    ''' Two kinds of rejection are covered. A duplicate version is reported as a message. An empty
    ''' secundaria is flagged by the ErrorProvider on its text box. Both apply to new versions and
    ''' to modifying an existing one.
    ''' </summary>
    <Fact>
    Public Sub GardarRexeitaAVersionRepetidaOuIncompleta()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim f As ControlVersionesForm = AbreControlVersions(principal)
                                        ' Module 2 with version 2.3 repeats an existing row, so
                                        ' the first save must fail.
                                        Dim modi As ControlVersionesModiForm = Nova(principal, f, "2", "3")
                                        modi.uxButtonGuardar.PerformClick()
                                        Assert.Equal("A versión que introduciu xa existe.", Mensaxes.Last())
                                        modi.uxTextBoxVersionSecundaria.Text = ""
                                        modi.uxButtonGuardar.PerformClick()
                                        Assert.Equal("Por favor, introduza a versión secundaria.", modi.uxErrorProvider.GetError(modi.uxTextBoxVersionSecundaria))
                                        ' Neither rejected save may add a row, so the count stays
                                        ' at the four rows left by Prepara.
                                        Assert.Equal("4", Sql("SELECT count(*) FROM registrocambios"))
                                        modi.Close()
                                        Busca(f)
                                        Selecciona(f, "Listados 2.2")
                                        CType(f.uxToolStripButtonModificar.Tag, EventHandler).Invoke(Nothing, Nothing)
                                        modi = FormularioModi(principal)
                                        modi.uxTextBoxVersionSecundaria.Text = "3"
                                        ' Mensaxes is cleared first, so Last() can only be the
                                        ' duplicate message from this second save, not the one
                                        ' from the first.
                                        Mensaxes.Clear()
                                        modi.uxButtonGuardar.PerformClick()
                                        Assert.Equal("A versión que introduciu xa existe.", Mensaxes.Last())
                                        modi.Close()
                                    End Sub)
        ' Listados 2.2 must still exist exactly once, because the modify that tried to turn it
        ' into 2.3 was rejected.
        Assert.Equal("1", Sql("SELECT count(*) FROM registrocambios WHERE idmodulo = 2 AND versionsecundaria = 2"))
    End Sub

    ''' <summary>
    ''' The file names follow the pattern seen in every test name, "ac" plus the module name plus
    ''' principal_secundaria plus ".rar". A name with no version part is rejected. A name whose
    ''' secundaria (4) differs from the form's (5) is also rejected and leaves the path box empty.
    ''' </summary>
    <Fact>
    Public Sub EscollerArquivoComprobaNomeEVersions()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim f As ControlVersionesForm = AbreControlVersions(principal)
                                        Dim modi As ControlVersionesModiForm = Nova(principal, f, "2", "5")
                                        EscolleArquivo(Arquivo("acListados.rar"))
                                        modi.uxButtonSeleccionarArchivo.PerformClick()
                                        Assert.StartsWith("O nome do arquivo non cumpre o estándar:", Mensaxes.Last())
                                        EscolleArquivo(Arquivo("acListados2_4.rar"))
                                        modi.uxButtonSeleccionarArchivo.PerformClick()
                                        Assert.Equal("A versión secundaria non coincide coa especificada previamente.", Mensaxes.Last())
                                        Assert.Equal("", modi.uxTextBoxArchivo.Text)
                                        EscolleArquivo(Arquivo("acListados2_5.rar"))
                                        modi.uxButtonSeleccionarArchivo.PerformClick()
                                        ' An accepted file shows its full temporary path, exactly
                                        ' as Arquivo returned it, in uxTextBoxArchivo.
                                        Assert.Equal(Arquivo("acListados2_5.rar"), modi.uxTextBoxArchivo.Text)
                                        modi.Close()
                                    End Sub)
    End Sub

    <Fact>
    Public Sub PublicarSubeOArquivoBorraAsVersionsVellasEForzaAVersion()
        Prepara(True)
        ' The FTP directory is emptied first, so the final listing depends only on the four seeded
        ' files and the upload.
        For Each vello As String In Directory.GetFiles(sCarpetaFtp)
            File.Delete(vello)
        Next
        For Each nome As String In {"acListados1_2.rar", "acListados2_3.rar", "acListados2_4.rar", "acSistemaProduccion1_0.rar"}
            ' Each seeded file holds its own name as text. This keeps them small, so the
            ' 300000-byte length checked later can only belong to the uploaded file.
            File.WriteAllText(Path.Combine(sCarpetaFtp, nome), nome)
        Next
        Entra("control", "control", Sub(principal)
                                        Dim f As ControlVersionesForm = AbreControlVersions(principal)
                                        Dim modi As ControlVersionesModiForm = Nova(principal, f, "2", "5")
                                        modi.uxButtonGuardar.PerformClick()
                                        ' 300000 bytes is 300000 / 1048576 ≈ 0.286 MB, which the
                                        ' form shows rounded to two decimals as 0,29.
                                        EscolleArquivo(Arquivo("acListados2_5.rar", 300000))
                                        modi.uxButtonSeleccionarArchivo.PerformClick()
                                        modi.uxButtonPublicar.PerformClick()
                                        ' Publishing finishes in the background, so the test waits
                                        ' through Espera until the completion message is recorded
                                        ' before it reads the progress bar.
                                        Assert.True(Espera(Function() Mensaxes.Contains("Operación completada.")))
                                        Assert.Equal(100, modi.uxProgressBar.Value)
                                        ' Replacing "." with "," lets the assertion pass whichever
                                        ' decimal separator the current culture uses.
                                        Assert.Equal("Completados 0,29 de 0,29 MB", modi.uxLabelBytes.Text.Replace(".", ","))
                                        Assert.Contains("Vaise eliminar a versión antiga acListados2_3.rar., ¿desexa continuar?", Mensaxes)
                                        ' Only one removal prompt may appear. acListados2_3.rar
                                        ' matches the 2.3 that module 2 holds before publishing,
                                        ' as the failed-upload test shows. acListados1_2 and
                                        ' acListados2_4 are left in place.
                                        Assert.Single(Mensaxes, Function(m) m.StartsWith("Vaise eliminar"))
                                        modi.Close()
                                    End Sub)
        ' The listing is sorted by file name so that the comparison does not depend on the order
        ' Directory.GetFiles returns.
        Assert.Equal({"acListados1_2.rar", "acListados2_4.rar", "acListados2_5.rar", "acSistemaProduccion1_0.rar"}, Directory.GetFiles(sCarpetaFtp).Select(Function(a) Path.GetFileName(a)).OrderBy(Function(a) a))
        Assert.Equal(300000, New FileInfo(Path.Combine(sCarpetaFtp, "acListados2_5.rar")).Length)
        Try
            ' A successful publish forces the module row to the new version and records the RAR
            ' file name in archivorar.
            Assert.Equal("2.5 acListados2_5.rar", Sql("SELECT versionprincipal || '.' || versionsecundaria || ' ' || archivorar FROM modulo WHERE idmodulo = 2"))
            ' The ::date cast drops the time part, so fechapublicacion can be compared with
            ' today's date written as yyyy-MM-dd.
            Assert.Equal("1 " & Today.ToString("yyyy-MM-dd"), Sql("SELECT publicado || ' ' || fechapublicacion::date FROM registrocambios WHERE idmodulo = 2 AND versionsecundaria = 5"))
        Finally
            ' The forced version would be an update at the next login.
            Prepara(True)
        End Try
    End Sub

    <Fact>
    Public Sub PublicarSenServidorFtpAvisaENonForzaAVersion()
        Prepara(True)
        ' With no WHERE clause, every rutasdescarga row gets this server. The test then expects
        ' the upload to report a problem.
        Sql("UPDATE rutasdescarga SET servidor = '127.0.0.1:2122'")
        Entra("control", "control", Sub(principal)
                                        Dim f As ControlVersionesForm = AbreControlVersions(principal)
                                        Dim modi As ControlVersionesModiForm = Nova(principal, f, "2", "5")
                                        modi.uxButtonGuardar.PerformClick()
                                        EscolleArquivo(Arquivo("acListados2_5.rar"))
                                        modi.uxButtonSeleccionarArchivo.PerformClick()
                                        modi.uxButtonPublicar.PerformClick()
                                        Assert.True(Espera(Function() Mensaxes.Last().StartsWith("Ocorreu un problema subindo o arquivo:")))
                                        ' The failure message must say the version was not forced.
                                        ' The checks after the callback confirm that in the
                                        ' database.
                                        Assert.EndsWith("Non se forzou a versión.", Mensaxes.Last())
                                        modi.Close()
                                    End Sub)
        ' Module 2 stays at 2.3. The new 2.5 row was saved by Guardar but stays unpublished (0).
        Assert.Equal("2.3", Sql("SELECT versionprincipal || '.' || versionsecundaria FROM modulo WHERE idmodulo = 2"))
        Assert.Equal("0", Sql("SELECT publicado FROM registrocambios WHERE idmodulo = 2 AND versionsecundaria = 5"))
    End Sub

#Region "Axudas"

    ''' <summary>
    ''' Single() throws if the menu opened no ControlVersionesForm or if more than one is open among
    ''' the MDI children.
    ''' </summary>
    Private Function AbreControlVersions(ByVal principal As PrincipalForm) As ControlVersionesForm
        principal.uxMenuControlVersions.PerformClick()
        Return principal.MdiChildren.OfType(Of ControlVersionesForm)().Single()
    End Function

    ''' <summary>
    ''' The same Single() rule applies here. A detail form left open by an earlier step would make
    ''' this lookup fail.
    ''' </summary>
    Private Function FormularioModi(ByVal principal As PrincipalForm) As ControlVersionesModiForm
        Return principal.MdiChildren.OfType(Of ControlVersionesModiForm)().Single()
    End Function

    ''' <summary>Opens a new version through the hidden "Novo" button and fills it in.</summary>
    Private Function Nova(ByVal principal As PrincipalForm, ByVal f As ControlVersionesForm, ByVal principalVersion As String, ByVal secundaria As String) As ControlVersionesModiForm
        ' Novo is hidden outside a debugger, so its handler is invoked through Tag with Nothing
        ' for both sender and event arguments.
        CType(f.uxToolStripButtonNuevo.Tag, EventHandler).Invoke(Nothing, Nothing)
        Dim modi As ControlVersionesModiForm = FormularioModi(principal)
        ' Module 2 is the one whose rows the form lists as "Listados". The "Proba" text set below
        ' is what the SQL checks expect.
        modi.uxComboBoxModulo.SelectedValue = 2
        modi.uxTextBoxVersionPrincipal.Text = principalVersion
        modi.uxTextBoxVersionSecundaria.Text = secundaria
        modi.uxTextBoxTexto.Text = "Proba"
        Return modi
    End Function

    ''' <summary>Runs the search and returns its rows as "Módulo principal.secundaria".</summary>
    Private Function Busca(ByVal f As ControlVersionesForm) As List(Of String)
        ' The current DataSource is kept so that the wait below can tell when the search has
        ' replaced it.
        Dim anterior As Object = f.uxDataGridView.DataSource
        f.uxToolStripButtonBuscar.PerformClick()
        ' The comparison is by reference (IsNot). Rows are read only after the grid has been given
        ' a new DataSource, so they never come from the previous search.
        Assert.True(Espera(Function() f.uxDataGridView.DataSource IsNot anterior))
        Return Filas(f)
    End Function

    Private Function Filas(ByVal f As ControlVersionesForm) As List(Of String)
        ' Each row becomes "module principal.secundaria". For example, cells "Listados", "2" and
        ' "3" give "Listados 2.3".
        Return f.uxDataGridView.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Format("{0} {1}.{2}", r.Cells("uxColumnModulo").Value, r.Cells("uxColumnVersionPrincipal").Value, r.Cells("uxColumnVersionSecundaria").Value)).ToList()
    End Function

    Private Sub Selecciona(ByVal f As ControlVersionesForm, ByVal version As String)
        ' IndexOf returns -1 for a version not in the grid, and Rows(-1) then throws. Setting
        ' CurrentCell moves the current row that the toolbar buttons act on.
        f.uxDataGridView.CurrentCell = f.uxDataGridView.Rows(Filas(f).IndexOf(version)).Cells("uxColumnModulo")
    End Sub

    ''' <summary>A file to publish, in the temporary folder, of the given size.</summary>
    Private Function Arquivo(ByVal nome As String, Optional ByVal bytes As Integer = 1000) As String
        ' The files go in a "versions" subfolder of the temporary folder. Their names must follow
        ' the module and version pattern the form checks.
        Dim ruta As String = Path.Combine(Path.GetTempPath(), "versions", nome)
        Directory.CreateDirectory(Path.GetDirectoryName(ruta))
        ' New Byte(bytes - 1) has bytes elements, because VB takes the upper bound. The default
        ' gives 1000 zero bytes, and 300000 gives the size checked after publishing. An existing
        ' file is overwritten.
        File.WriteAllBytes(ruta, New Byte(bytes - 1) {})
        Return ruta
    End Function

#End Region

End Class

''' <summary>SQL run on the test database by psql, to set up and check what the forms leave there.</summary>
Friend Module BaseDatosVersions

    Public Function Sql(ByVal orde As String) As String
        ' psql runs as the postgres user through su. -q and -t drop headers and notices, and -A
        ' removes column padding, so a single value comes back as bare text. ON_ERROR_STOP=1 makes
        ' a failing statement end psql with a nonzero exit code.
        Dim inicio As New ProcessStartInfo("su", "postgres -c ""psql -q -At -v ON_ERROR_STOP=1 -d forcem2001""")
        inicio.UseShellExecute = False
        inicio.RedirectStandardInput = True
        inicio.RedirectStandardOutput = True
        Dim proceso As Process = Process.Start(inicio)
        proceso.StandardInput.WriteLine(orde)
        ' Closing standard input ends psql's input, so it exits after running the single
        ' statement.
        proceso.StandardInput.Close()
        ' All output is read before WaitForExit so that a full output pipe cannot block psql. Trim
        ' removes the trailing newline.
        Dim saida As String = proceso.StandardOutput.ReadToEnd().Trim()
        proceso.WaitForExit()
        ' A failed statement fails the test here instead of returning partial output.
        Assert.Equal(0, proceso.ExitCode)
        Return saida
    End Function

End Module
