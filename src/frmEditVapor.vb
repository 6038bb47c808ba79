''' <summary>
''' Edits the ship passed in Vapor, which must be set before the form loads. Loading copies its name
''' to txtNombre and its lines to grdLineas, one row per line with the line's code in the row's
''' UserData, plus a trailing empty row. Every cell edit is diverted to one EditorCombo that lists
''' the stored lines. Delete drops a row that holds a line. Accept rebuilds Vapor.Lineas from the
''' rows that have a code, saves through Sistema.Instancia and sets DialogResult to OK; a failure is
''' shown and leaves the form open.
''' </summary>
Public Class frmEditVapor

    ' The lines grid's one editor. The form has no accept or cancel button, so Enter and Escape
    ' reach it.
    Private _editor As EditorCombo

    Public Property Vapor As ImportacionesDominio.Transporte

    Private Sub frmEditVapor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtNombre.Text = Vapor.Nombre
        With Me.grdLineas
            ' One row per line (text = its name, UserData = its code) and an empty row for a new one.
            .Rows.Count = 1
            .Cols.Count = 1
            .Cols(0).Width = 20
            .Cols.Add().Caption = "Línea"
            For Each linea As ImportacionesDominio.Linea In Vapor.Lineas
                .AddItem("")
                .Item(.Rows.Count - 1, 1) = linea.Nombre
                .Rows(.Rows.Count - 1).UserData = linea.Codigo
            Next
            .AddItem("")
        End With

        _editor = New EditorCombo(Me.grdLineas)
        _editor.DropDownStyle = ComboBoxStyle.DropDownList
        _editor.DisplayMember = "Nombre"
        _editor.ValueMember = "Codigo"
        Try
            ' If reading the lines fails, the error is shown and the editor is left with no items,
            ' but the form still opens.
            _editor.DataSource = Sistema.Instancia.Linea_ObtenerLineas()
        Catch ex As Exception
            MensajeError("Error al cargar las líneas: " & ex.Message)
        End Try
    End Sub

    Private Sub grdLineas_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles grdLineas.BeforeEdit
        ' Cancelling stops the grid's own text editor from starting, so EditorCombo is the only
        ' way to change a cell.
        e.Cancel = True
        _editor.StartEditing(e.Row, e.Col)
    End Sub

    Private Sub grdLineas_AfterScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLineas.AfterScroll
        If _editor.Visible Then
            _editor.UpdatePosition()
        End If
    End Sub

    Private Sub grdLineas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdLineas.KeyDown
        ' Row 0 is the header, and the trailing empty row has no UserData, so neither is ever
        ' removed.
        If (e.KeyCode = Keys.Delete AndAlso Me.grdLineas.Row > 0 AndAlso Me.grdLineas.Rows(Me.grdLineas.Row).UserData IsNot Nothing) Then
            Me.grdLineas.RemoveItem(Me.grdLineas.Row)
        End If
    End Sub

    Private Sub butAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAceptar.Click
        ' Trim is used only for this check: " " is rejected, but " Almirante" is saved with its
        ' leading space.
        If (Me.txtNombre.Text.Trim() = "") Then
            MensajeError("Ingrese el nombre del vapor.")
            Return
        End If
        Vapor.Nombre = Me.txtNombre.Text
        Vapor.Lineas.Clear()
        For fila As Integer = 1 To Me.grdLineas.Rows.Count - 1
            If (Me.grdLineas.Rows(fila).UserData IsNot Nothing) Then
                Vapor.Lineas.Add(New ImportacionesDominio.Linea With {.Codigo = CLng(Me.grdLineas.Rows(fila).UserData), .Nombre = CStr(Me.grdLineas(fila, 1))})
            End If
        Next
        Try
            Sistema.Instancia.Transporte_GuardarTransporte(Vapor)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MensajeError("Error al guardar el vapor: " & ex.Message)
        End Try
    End Sub

End Class
