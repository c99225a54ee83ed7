' Edits one module record, new or existing, and saves it. Load reads the record for Id into
' myDataTable and fills the controls, or proposes the next number when no row comes back. Save
' first asks for confirmation, then runs Validacion, then maps each control to a column and
' parameter on a GestorEnlaces built over that same myDataTable. It then reads the key back into
' Id before closing. SumaHoras keeps the total field in step with the two duration fields.
Imports Recursos.Comun
Imports Recursos
Public Class ModulosAlfabetizacionModiForm

    ''' <summary>
    ''' Filled on Load and reused by the save, so Load must run before the save button can work.
    ''' </summary>
    Private myDataTable As DataTable

    Private Sub ModulosAlfabetizacionModiForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.AppStarting
            Me.SuspendLayout()
            CargaIconos(Me)
            ' An empty result means the form is creating a record, which sends Load to the
            ' next-number branch below.
            myDataTable = Comun.Datos.Select(ProcSelect, NombreId, CStr(Id))
            ' Filled before the row is applied, so the stored type has items to match.
            CargaCombo(uxcmbTipoModulo, "up_fx_TiposModulosTransversales_Select", "NombreModuloTransversal", "IdTipoModuloTransversal", True, True)
            If myDataTable.Rows.Count > 0 Then
                With myDataTable.Rows(0)
                    PonerValor(.Item("Numero"), uxtxtNumero)
                    PonerValor(.Item("NombreModulo"), uxtxtDenominacion)
                    PonerValor(.Item("TipoModulo"), uxcmbTipoModulo)
                    PonerValor(.Item("Obsoleto"), uxcmbObsoleto)
                    PonerValor(.Item("DuracionTeorica"), uxnudDuracionTeorica)
                    PonerValor(.Item("DuracionPractica"), uxnudDuracionPractica)
                    ' Sums the stored durations and formats them the same way SumaHoras does, for
                    ' example 10.5 and 4 give 14.50.
                    PonerValor(Format(CDbl(.Item("DuracionTeorica")) + CDbl(.Item("DuracionPractica")), "0.00"), uxtxtDuracionTotal)

                    PonerValor(.Item("Descripcion"), uxtxtContenidosModulos)
                    PonerValor(.Item("ObjetivosGenerales"), uxtxtObjetivosGenerales)
                    PonerValor(.Item("ObjetivosEspecificos"), uxtxtObjetivosEspecificos)

                    PonerValor(.Item("MetodologiaTeorica"), uxtxtMetodologiaTeorica)
                    PonerValor(.Item("MetodologiaPractica"), uxtxtMetodologiaPractica)
                    PonerValor(.Item("CaracteristicasCentro"), uxtxtCaracteristicasCentro)
                    PonerValor(.Item("MaterialDidactico"), uxtxtMaterialesDidacticos)

                End With
            Else
                'Numero Por Defecto
                Dim myDataTableNumero As DataTable = Comun.Datos.Select("up_fx_ModulosAlfabetizacion_Select_NumeroSiguiente")
                ' Takes the number from the first row of the query. With no row, numbering starts
                ' at 1.
                If myDataTableNumero.Rows.Count > 0 Then
                    uxtxtNumero.Text = myDataTableNumero.Rows(0)("NumeroSiguiente")
                Else
                    uxtxtNumero.Text = "1"
                End If
            End If
            Me.ResumeLayout()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxbtnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnGuardar.Click
        Dim myGestor As New Comun.Datos.GestorEnlaces(myDataTable)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Yes falls through the empty branch to validation. Any other answer restores the
            ' cursor and leaves without saving.
            If MsgBox("¿Confirma que desexa gardar os datos?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirmación") = MsgBoxResult.Yes Then
            Else
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Validation comes after confirmation, so a rejected name is only marked once the user
            ' has agreed to save.
            If Not Validacion() Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            With myGestor
                .ProcedimientoInsert = ProcInsert
                .ProcedimientoUpdate = ProcUpdate
                .RellenarPrimerRegistro = True
                ' The key column comes first, linked to the parameter named by NombreId.
                .Add(NombreIdRegistro, NombreId, True)
                .Add("NombreModulo", "@NombreModulo").Valor = uxtxtDenominacion.Text.Trim
                .Add("TipoModulo", "@TipoModulo").Valor = uxcmbTipoModulo.SelectedValue
                .Add("Numero", "@Numero").Valor = uxtxtNumero.Text.Trim
                .Add("Obsoleto", "@Obsoleto").Valor = uxcmbObsoleto.SelectedValue
                ' Durations are passed as the trimmed control text, not as numbers.
                .Add("DuracionTeorica", "@DuracionTeorica").Valor = uxnudDuracionTeorica.Text.Trim
                .Add("DuracionPractica", "@DuracionPractica").Valor = uxnudDuracionPractica.Text.Trim

                .Add("Descripcion", "@Descripcion").Valor = uxtxtContenidosModulos.Text.Trim
                .Add("ObjetivosGenerales", "@ObjetivosGenerales").Valor = uxtxtObjetivosGenerales.Text.Trim
                .Add("ObjetivosEspecificos", "@ObjetivosEspecificos").Valor = uxtxtObjetivosEspecificos.Text.Trim

                .Add("MetodologiaTeorica", "@MetodologiaTeorica").Valor = uxtxtMetodologiaTeorica.Text.Trim
                .Add("MetodologiaPractica", "@MetodologiaPractica").Valor = uxtxtMetodologiaPractica.Text.Trim
                .Add("CaracteristicasCentro", "@CaracteristicasCentro").Valor = uxtxtCaracteristicasCentro.Text.Trim
                .Add("MaterialDidactico", "@MaterialDidactico").Valor = uxtxtMaterialesDidacticos.Text.Trim


                ' Runs with the procedures, the first-row setting and the column-to-parameter
                ' links set above.
                .Actualiza()

            End With
            ' Reads the key from the first row of the table, so Actualiza must leave a row there.
            ' The caller can then find the saved record through Id.
            Id = myDataTable.Rows(0).Item(NombreIdRegistro)
            ' Raised before Close, while the form still holds the saved Id.
            OnFinGuardado()
            Close()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Log(ex, Me)
        End Try
    End Sub
    Private Function Validacion() As Boolean
        Try

            Validacion = True
            ' Only the name is required, and spaces alone are no name. Clearing the error after a
            ' valid check removes the mark left by an earlier failed save.
            If String.IsNullOrWhiteSpace(uxtxtDenominacion.Text) Then
                uxErrorProvider.SetError(uxtxtDenominacion, "Por favor, introduza un nome.")
                Validacion = False
                Exit Function
            Else
                uxErrorProvider.SetError(uxtxtDenominacion, String.Empty)
            End If

        Catch ex As Exception
            ' An exception during the check counts as invalid, so nothing is saved.
            Validacion = False
            Log(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Handles both TextChanged and LostFocus, so the total updates while typing and again when the
    ''' field is left.
    ''' </summary>
    Private Sub uxnudDuracionPractica_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxnudDuracionPractica.LostFocus, uxnudDuracionPractica.TextChanged
        SumaHoras()
    End Sub

    Private Sub uxnudDuracionTeorica_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxnudDuracionTeorica.LostFocus, uxnudDuracionTeorica.TextChanged
        SumaHoras()
    End Sub
    ''' <summary>
    ''' Missing or partly typed values (a lone sign or separator) count as zero, and the total
    ''' always shows two decimals: 10.5 theory hours plus 4 practice hours shows as 14.50, using the
    ''' current culture's decimal separator.
    ''' </summary>
    Private Sub SumaHoras()
        ' IIf evaluates both branches. For numeric text, the text is converted to Double on
        ' assignment. For text such as "-", IsNumeric is false and 0 is used.
        Dim nDP As Double = IIf(IsNumeric(uxnudDuracionPractica.Text), uxnudDuracionPractica.Text, 0)
        Dim nDT As Double = IIf(IsNumeric(uxnudDuracionTeorica.Text), uxnudDuracionTeorica.Text, 0)
        uxtxtDuracionTotal.Text = Format(nDP + nDT, "0.00")
    End Sub

End Class
