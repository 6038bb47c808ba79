' A Windows form that lists transport records in a C1FlexGrid, filters them by a search box, and
' adds, edits or deletes them through a modal frmEditVapor dialog and the Sistema.Instancia
' service. Row 0 is the fixed header, and each data row keeps its record's Codigo in UserData,
' which edit and delete read back as Int64. The grid loads only when Enter is pressed in the
' search box, and any change to the search text empties it again. After an add or edit, the list
' reloads unfiltered and the saved name is selected again. Window size and position are kept in
' user settings.
Option Strict On
Option Explicit On

Public Class frmVapores

    Private Sub HabilitarMenu()
        ' Row 0 is the header, so edit and delete are enabled only while a data row is selected.
        Me.butEditar.Enabled = (Me.lstData.Row > 0)
        Me.butEliminar.Enabled = (Me.lstData.Row > 0)
    End Sub

    Private Sub frmVapores_Disposed(sender As Object, e As System.EventArgs) Handles MyBase.Disposed
        Try
            ' Bounds are saved only in the Normal state, so minimized or maximized bounds are
            ' never stored; any error while saving is ignored.
            If (Me.WindowState = FormWindowState.Normal) Then
                My.Settings.ABMTransporteSize = Me.Size
                My.Settings.ABMTransportePoint = Me.Location
                My.Settings.Save()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmVapores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid starts empty and stays so until the user searches.
        HabilitarMenu()
        AsignoColumnasAGrilla()
        Me.txtBuscar.Select()

        Try
            ' If the saved bounds can't be applied, the designer's location and size stay.
            Me.Location = My.Settings.ABMTransportePoint
            Me.Size = My.Settings.ABMTransporteSize
        Catch
        End Try

    End Sub

    Private Sub AsignoColumnasAGrilla()
        With Me.lstData
            ' The grid is reset to the fixed header row and a narrow column 0, and named columns
            ' are then added at index 1 (nombre) and 2 (linea), so cells can be addressed by the
            ' enum names.
            .Rows.Count = 1
            .Cols.Count = 1
            .Cols(0).Width = 20

            Dim column As C1.Win.C1FlexGrid.Column
            'inicializando las columnas extras
            column = .Cols.Add() : column.Name = colsGrillaTransporte.CGT_nombre.ToString : column.Caption = "Vapor" : column.Width = 200
            column = .Cols.Add() : column.Name = colsGrillaTransporte.CGT_linea.ToString : column.Caption = "Líneas"
        End With
    End Sub

    Private Sub AccionEliminarRegistro()
        If (Me.lstData.Row < 1) Then
            Return
        End If
        If (MessageBox.Show("¿Confirma eliminar el registro seleccionado?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            Try
                ' The row is removed from the grid only after the service call returns; if it
                ' throws, the row stays and an error is shown.
                Sistema.Instancia.Transporte_EliminarTransporte(Convert.ToInt64(Me.lstData.Rows(Me.lstData.Row).UserData))
                Me.lstData.RemoveItem(Me.lstData.Row)
            Catch ex As Exception
                MensajeError("Error al eliminar el registro: " & ex.Message)
            End Try
        End If
    End Sub

    Private Sub AccionNuevoRegistro()
        Dim frm As New frmEditVapor
        ' A new empty Transporte is given to the dialog, which fills it, so its Nombre can be
        ' searched for after the reload.
        frm.Vapor = New ImportacionesDominio.Transporte()
        ' Any result other than Cancel is taken as saved.
        If (frm.ShowDialog() <> Windows.Forms.DialogResult.Cancel) Then
            ' The empty filter reloads every record and drops the user's current search text from
            ' the result.
            CargarGrillaTransporte("")
            ' The name column is searched from row 1; FindRow returns a value above 0 only for a
            ' match, and with duplicate names the first match found is selected.
            If (Me.lstData.FindRow(frm.Vapor.Nombre, 1, Me.lstData.Cols(colsGrillaTransporte.CGT_nombre.ToString).Index, True) > 0) Then
                Me.lstData.Row = Me.lstData.FindRow(frm.Vapor.Nombre, 1, Me.lstData.Cols(colsGrillaTransporte.CGT_nombre.ToString).Index, True)
            End If
        End If
        frm.Dispose()
    End Sub

    Private Sub AccionEditarRegistro()
        If (Me.lstData.Row < 1) Then
            Return
        End If
        Dim frm As New frmEditVapor
        frm.Vapor = Sistema.Instancia.Tranporte_ObtenerTransporte(Convert.ToInt64(Me.lstData.Rows(Me.lstData.Row).UserData))

        If (frm.ShowDialog() <> Windows.Forms.DialogResult.Cancel) Then
            CargarGrillaTransporte("")
            If (Me.lstData.FindRow(frm.Vapor.Nombre, 1, Me.lstData.Cols(colsGrillaTransporte.CGT_nombre.ToString).Index, True) > 0) Then
                Me.lstData.Row = Me.lstData.FindRow(frm.Vapor.Nombre, 1, Me.lstData.Cols(colsGrillaTransporte.CGT_nombre.ToString).Index, True)
            End If
        End If
        frm.Dispose()

    End Sub

    Private Sub lstData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstData.DoubleClick
        ' A count of 1 means only the header row is present.
        If (Me.lstData.Rows.Count <= 1) Then
            Return
        End If
        If (Me.lstData.Row < 1) Then
            Return
        End If
        AccionEditarRegistro()
    End Sub

    Private Sub lstData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstData.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                AccionEliminarRegistro()
            Case Keys.Insert
                AccionNuevoRegistro()
            Case Keys.Enter
                AccionEditarRegistro()
        End Select
    End Sub

    Private Sub lstData_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstData.RowColChange
        HabilitarMenu()
    End Sub

    Private Sub txtBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscar.KeyPress
        If (e.KeyChar = ControlChars.Cr) Then
            Dim filtroBusq As String = String.Empty
            ' A blank or whitespace-only search becomes an empty filter; any other text is passed
            ' untrimmed.
            If (Me.txtBuscar.Text.Trim() <> "") Then
                filtroBusq = Me.txtBuscar.Text
            End If
            CargarGrillaTransporte(filtroBusq)
        End If
    End Sub

    Private Sub CargarGrillaTransporte(ByVal filtroBusq As String)
        Try
            ' Truncating to the header row clears the old results; if loading throws, the rows
            ' added before the error remain.
            Me.lstData.Rows.Count = 1
            For Each Transporte As ImportacionesDominio.Transporte In Sistema.Instancia.Tranporte_ObtenerTransportes(filtroBusq)
                With Me.lstData
                    .AddItem("")
                    .Item(.Rows.Count - 1, colsGrillaTransporte.CGT_nombre.ToString) = Transporte.Nombre
                    .Item(.Rows.Count - 1, colsGrillaTransporte.CGT_linea.ToString) = Transporte.CadenaLineas()
                    ' The record's Codigo in UserData is the link that edit and delete use to find
                    ' the record.
                    .Rows(.Rows.Count - 1).UserData = Transporte.Codigo
                End With
            Next

        Catch ex As Exception
            MensajeError("Error al cargar los vapores: " & ex.Message)
        End Try
    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        ' Any change to the search text clears the grid, so its rows never belong to an older
        ' search.
        Me.lstData.Rows.Count = 1
    End Sub

    Private Sub butNuevo_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles butNuevo.Click
        AccionNuevoRegistro()
    End Sub

    Private Sub butEditar_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles butEditar.Click
        AccionEditarRegistro()
    End Sub

    Private Sub butEliminar_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles butEliminar.Click
        AccionEliminarRegistro()
    End Sub

End Class
