Imports System.IO
Imports System.Reflection
Imports System.Xml.Linq

''' <summary>
''' What the tests share: a fresh settings file and database, the answers to the program's message
''' boxes and the actions run when a form opens. The database and the SQL Server stand-in are
''' started by .ci/run (or the README's test command) before the tests.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Public Module Entorno

    ''' <summary>Texts of the message boxes shown since the last Prepara.</summary>
    Public ReadOnly Mensaxes As New List(Of String)

    Private ReadOnly respostas As New Queue(Of DialogResult)
    Private ReadOnly accions As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private WithEvents reloxo As Timer
    Private ReadOnly reloxosDialogo As New List(Of Timer)

    ''' <summary>The repository's root folder, found upwards from the tests' folder.</summary>
    Public ReadOnly Property Raiz As String
        Get
            Dim carpeta As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(carpeta, "db", "carga.sh"))
                carpeta = Path.GetDirectoryName(carpeta.TrimEnd("/"c))
            Loop
            Return carpeta
        End Get
    End Property

    Public ReadOnly Property Carpeta As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory
        End Get
    End Property

    ''' <summary>
    ''' Starts each test from the shipped settings file and an empty list of answers and actions.
    ''' With cargaBase, the database is created anew from db/.
    ''' </summary>
    Public Sub Prepara(Optional ByVal cargaBase As Boolean = False)
        File.Copy(Path.Combine(Raiz, "src", "Configuracion.xml"), Path.Combine(Carpeta, "Configuracion.xml"), True)
        ' The program's settings from its App.config, which Mono reads for the program's own exe only.
        For Each axuste As XElement In XDocument.Load(Path.Combine(Raiz, "src", "App.config")).Descendants("setting")
            Global.SistemaProduccionPlansFormativos.My.MySettings.Default(axuste.@name) = axuste.<value>.Value
        Next
        If cargaBase Then
            Dim carga As Process = Process.Start("bash", Path.Combine(Raiz, "db", "carga.sh"))
            carga.WaitForExit()
            Assert.Equal(0, carga.ExitCode)
        End If
        Mensaxes.Clear()
        respostas.Clear()
        accions.Clear()
        If reloxo IsNot Nothing Then reloxo.Dispose()
        reloxosDialogo.ForEach(Sub(r) r.Dispose())
        reloxosDialogo.Clear()
        reloxo = New Timer With {.Interval = 50}
        reloxo.Start()
    End Sub

    ''' <summary>The answers for the next message boxes, in order; with none left, the first button.</summary>
    Public Sub Responde(ByVal ParamArray resposta() As DialogResult)
        For Each r As DialogResult In resposta
            respostas.Enqueue(r)
        Next
    End Sub

    ''' <summary>Runs the action once, the first time a form of type T is shown.</summary>
    Public Sub AoAbrir(Of T As Form)(ByVal accion As Action(Of T))
        accions.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) accion(DirectCast(f, T))))
    End Sub

    ''' <summary>
    ''' Runs the action on the next common dialog (file, colour) the program opens, a second after it
    ''' shows: Mono's file dialog hangs when closed while it still draws its folder's thumbnails.
    ''' </summary>
    Public Sub AoAbrirDialogo(Of T As CommonDialog)(ByVal accion As Action(Of T))
        Dim reloxoDialogo As New Timer With {.Interval = 1000}
        reloxosDialogo.Add(reloxoDialogo)
        AddHandler reloxoDialogo.Tick, Sub()
                                           Dim caixa As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible)
                                           If caixa Is Nothing Then Exit Sub
                                           reloxoDialogo.Dispose()
                                           accion(CType(Campo(caixa, "owner"), T))
                                       End Sub
        reloxoDialogo.Start()
    End Sub

    ''' <summary>Types the file in the next file dialog and clicks its Open button, as the user does.</summary>
    Public Sub EscolleArquivo(ByVal arquivo As String)
        AoAbrirDialogo(Of FileDialog)(Sub(d)
                                          CType(Campo(d, "fileNameComboBox"), ComboBox).Text = arquivo
                                          CType(Campo(d, "openSaveButton"), Button).PerformClick()
                                      End Sub)
    End Sub

    ''' <summary>A private field of Mono's WinForms, looked up through the base types.</summary>
    Public Function Campo(ByVal obxecto As Object, ByVal nome As String) As Object
        Dim tipo As Type = obxecto.GetType()
        Do Until tipo.GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            tipo = tipo.BaseType
        Loop
        Return tipo.GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obxecto)
    End Function

    ''' <summary>Lets the program run until the condition holds; False after the time runs out.</summary>
    Public Function Espera(ByVal condicion As Func(Of Boolean), Optional ByVal segundos As Integer = 20) As Boolean
        Dim fin As Date = Now.AddSeconds(segundos)
        Do Until condicion()
            If Now > fin Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>No error was shown (ControlErrores.Log).</summary>
    Public Sub SenErros()
        Assert.DoesNotContain(Mensaxes, Function(m) m.StartsWith("Produciuse un erro"))
    End Sub

    ''' <summary>Saves an operation of the form opened by the menu item, as the security editor does.</summary>
    Public Sub GardaOperacion(ByVal menu As String, ByVal control As String, Optional ByVal soloLectura As Integer = 0)
        Dim parametros As New Recursos.Comun.Datos.GestorParametros
        parametros.Add("@IdOperacion", 0)
        parametros.Add("@IdAplicacion", 14)
        parametros.Add("@Menu", menu)
        parametros.Add("@Nombre", control)
        parametros.Add("@Control", control)
        parametros.Add("@SoloLectura", soloLectura)
        parametros.Add("@Tipo", 3)
        Recursos.Comun.Datos.Execute("SeguridadUnificada_Operacion_CreaOperacion", parametros)
    End Sub

    ''' <summary>
    ''' Logs in through the login window as the user does and runs the action on the main window,
    ''' which is then closed (its confirmation answered Yes).
    ''' </summary>
    Public Sub Entra(ByVal usuario As String, ByVal contrasena As String, ByVal accion As Action(Of PrincipalForm))
        Dim login As New LoginForm
        AoAbrir(Of PrincipalForm)(Sub(principal)
                                      Try
                                          accion(principal)
                                      Finally
                                          Responde(DialogResult.Yes)
                                          principal.Close()
                                      End Try
                                  End Sub)
        login.Show()
        login.uxTextBoxUsuario.Text = usuario
        login.uxTextBoxContraseña.Text = contrasena
        login.uxButtonAceptar.PerformClick()
        If Not login.IsDisposed Then login.Close()
    End Sub

    ''' <summary>
    ''' Each tick answers the open message box and starts the actions of newly shown forms, each on
    ''' a timer of its own, so that a modal form opened by an action keeps this timer ticking.
    ''' </summary>
    Private Sub reloxo_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles reloxo.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                If f.Visible AndAlso f.DialogResult = DialogResult.None Then Contesta(f)
                Continue For
            End If
            If Not f.Visible Then Continue For
            For Each par As KeyValuePair(Of Type, Action(Of Form)) In accions.ToList()
                If par.Key.IsInstanceOfType(f) Then
                    accions.Remove(par)
                    Dim unha As New Timer With {.Interval = 1}
                    Dim formulario As Form = f
                    AddHandler unha.Tick, Sub()
                                              unha.Dispose()
                                              par.Value.Invoke(formulario)
                                          End Sub
                    unha.Start()
                End If
            Next
        Next
    End Sub

    Private Sub Contesta(ByVal caixa As Form)
        Mensaxes.Add(CStr(Campo(caixa, "msgbox_text")))
        If respostas.Count > 0 Then
            caixa.DialogResult = respostas.Dequeue()
        ElseIf CType(Campo(caixa, "msgbox_buttons"), MessageBoxButtons) = MessageBoxButtons.YesNo Then
            caixa.DialogResult = DialogResult.Yes
        Else
            caixa.DialogResult = DialogResult.OK
        End If
    End Sub

End Module
