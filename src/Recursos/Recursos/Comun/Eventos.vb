Namespace Recursos.Comun

    ''' <summary>
    ''' Event handlers that the forms attach to their controls.
    ''' </summary>
    Public Module Eventos

        ''' <summary>
        ''' KeyPress: lets only digits be typed (and the control keys, such as backspace).
        ''' </summary>
        Public Sub FiltraSoloNumeros(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
        End Sub

        ''' <summary>
        ''' DataError of a grid: instead of the exception, warns that the value is not valid for the
        ''' column and leaves the cell in edit mode. In a combo column the item chosen in the
        ''' editing combo is stored (Mono parses its text, not its value, into the cell), and with
        ''' none chosen the cell keeps its value.
        ''' </summary>
        Public Sub DataGridViewDataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
            Dim myGrid As DataGridView = CType(sender, DataGridView)
            Dim myCombo As ComboBox = TryCast(myGrid.EditingControl, ComboBox)
            e.ThrowException = False
            If myCombo IsNot Nothing AndAlso TypeOf myGrid.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                myGrid.CancelEdit()
                If myCombo.SelectedIndex > -1 Then myGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = myCombo.SelectedValue
                Exit Sub
            End If
            MsgBox("O valor non é válido para a columna """ & myGrid.Columns(e.ColumnIndex).HeaderText & """.", MsgBoxStyle.Exclamation, "Atención")
        End Sub

        ''' <summary>
        ''' EditingControlShowing of a grid: the editing combo opens on the cell's own item, or on
        ''' none when the cell is empty (Mono leaves it on the item last chosen from its list).
        ''' </summary>
        Public Sub DataGridViewEditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
            Dim myCombo As ComboBox = TryCast(e.Control, ComboBox)
            If myCombo Is Nothing Then Exit Sub
            Dim iIndice As Integer = myCombo.FindStringExact(CStr(CType(sender, DataGridView).CurrentCell.FormattedValue))
            ' Twice: sent to none, a bound combo moves its list to the first item, which selects it.
            myCombo.SelectedIndex = iIndice
            myCombo.SelectedIndex = iIndice
        End Sub

        ''' <summary>
        ''' GotFocus: selects all the text, so that what is typed replaces the value.
        ''' </summary>
        Public Sub SeleccionaTodoEnFoco(ByVal sender As Object, ByVal e As EventArgs)
            If TypeOf sender Is UpDownBase Then
                CType(sender, UpDownBase).Select(0, CType(sender, UpDownBase).Text.Length)
            ElseIf TypeOf sender Is TextBoxBase Then
                CType(sender, TextBoxBase).SelectAll()
            End If
        End Sub

    End Module

End Namespace
