Namespace ImportacionesDominio

    ' A shipping line.
    Public Class Linea
        Public Property Codigo As Long
        Public Property Nombre As String
    End Class

    ' A ship (vapor) and the shipping lines it sails for.
    Public Class Transporte
        Public Property Codigo As Long
        Public Property Nombre As String
        Public Property Lineas As New List(Of Linea)

        ' The names of its lines, separated by commas; empty with no lines.
        Public Function CadenaLineas() As String
            Return String.Join(", ", Lineas.Select(Function(l) l.Nombre))
        End Function
    End Class

End Namespace
