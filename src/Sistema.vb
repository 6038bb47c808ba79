' Reads and stores the ships and the shipping lines in Datos.xml, beside the executable: read on
' each call and written after each change.
Public Class Sistema

    Public Shared ReadOnly Instancia As New Sistema()

    Private ReadOnly _archivo As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Datos.xml")
    Private ReadOnly _serializador As New Xml.Serialization.XmlSerializer(GetType(Datos))

    Public Class Datos
        Public Lineas As New List(Of ImportacionesDominio.Linea)
        Public Transportes As New List(Of ImportacionesDominio.Transporte)
    End Class

    ' The ships whose name contains filtro, ignoring case (all of them for ""), ordered by name.
    Public Function Tranporte_ObtenerTransportes(ByVal filtro As String) As List(Of ImportacionesDominio.Transporte)
        Return Leer().Transportes.Where(Function(t) t.Nombre.IndexOf(filtro, StringComparison.CurrentCultureIgnoreCase) >= 0).OrderBy(Function(t) t.Nombre).ToList()
    End Function

    Public Function Tranporte_ObtenerTransporte(ByVal codigo As Long) As ImportacionesDominio.Transporte
        Return Leer().Transportes.First(Function(t) t.Codigo = codigo)
    End Function

    Public Sub Transporte_EliminarTransporte(ByVal codigo As Long)
        Dim datos As Datos = Leer()
        If datos.Transportes.RemoveAll(Function(t) t.Codigo = codigo) = 0 Then
            Throw New ArgumentException("No existe el vapor " & codigo)
        End If
        Guardar(datos)
    End Sub

    ' A new ship (Codigo 0) gets the next free code; a stored one is replaced.
    Public Sub Transporte_GuardarTransporte(ByVal vapor As ImportacionesDominio.Transporte)
        Dim datos As Datos = Leer()
        If vapor.Codigo = 0 Then
            vapor.Codigo = datos.Transportes.Select(Function(t) t.Codigo).DefaultIfEmpty().Max() + 1
        Else
            datos.Transportes.RemoveAll(Function(t) t.Codigo = vapor.Codigo)
        End If
        datos.Transportes.Add(vapor)
        Guardar(datos)
    End Sub

    Public Function Linea_ObtenerLineas() As List(Of ImportacionesDominio.Linea)
        Return Leer().Lineas
    End Function

    Private Function Leer() As Datos
        Using archivo As IO.Stream = IO.File.OpenRead(_archivo)
            Return CType(_serializador.Deserialize(archivo), Datos)
        End Using
    End Function

    Private Sub Guardar(ByVal datos As Datos)
        Using archivo As IO.Stream = IO.File.Create(_archivo)
            _serializador.Serialize(archivo, datos)
        End Using
    End Sub

End Class
