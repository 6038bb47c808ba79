Public Module Utilidades

    ' The columns of frmVapores' grid, named after these values.
    Public Enum colsGrillaTransporte
        CGT_nombre
        CGT_linea
    End Enum

    Public Sub MensajeError(ByVal mensaje As String)
        MessageBox.Show(mensaje, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Module
