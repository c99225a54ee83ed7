' Lets the current identity change its password: Aceptar saves only when both boxes match, passing
' GLOBAL_IdIdentidad and the new text to Execute, then closes; a mismatch warns and keeps the form
' open for retry.
Option Explicit On
Option Strict On

Imports Recursos.Comun.Datos
Imports Recursos.Declaraciones

Public Class CambiarContrasenaForm
    Private Sub uxButtonAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonAceptar.Click
        Dim myGestorParametros As New GestorParametros

        If uxTextBoxContrasena.Text <> uxTextBoxConfirmar.Text Then
            MsgBox("O contrasinal debe coincidir nas duas caixas.", MsgBoxStyle.Exclamation, "Non se pode gardar")
            ' Exit Sub skips the Me.Close below, so the user can correct the entries without
            ' reopening the form.
            Exit Sub
        Else
            myGestorParametros.Add("@IdIdentidad", GLOBAL_IdIdentidad)
            myGestorParametros.Add("@Contrasena", uxTextBoxContrasena.Text)
            Execute("SeguridadUnificada_Identidad_Update_Contrasena", myGestorParametros)
            MsgBox("Actualizouse o seu contrasinal.", MsgBoxStyle.Information, "Gardado")
        End If
        Me.Close()
    End Sub

    Private Sub uxButtonCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonCancelar.Click
        Me.Close()
    End Sub

End Class
