Imports Recursos.Declaraciones

Public Class LoginTests

    <Fact>
    Public Sub PrimeiraCargaGardaORutaFondoLoginEMostraOFondo()
        Prepara()
        Dim login As New LoginForm
        login.Show()
        ' Prepara has just copied the shipped settings file. The RutaFondoLogin row read here is
        ' therefore what showing the login window saved.
        Dim fila As DataRow = Recursos.Comun.Configuracion.Carga().Tables("RutaFondoLogin").Rows(0)
        Assert.Equal(GLOBAL_Ruta & "\Logins\LoginGalvara.jpg", fila("Valor"))
        Assert.NotNull(login.uxPictureBoxLogo.Image)
        Assert.Empty(Mensaxes)
        login.Close()
    End Sub

End Class
