''' <summary>
''' These are xUnit tests that drive frmVapores and its editor frmEditVapor as a user would, and
''' that also call Sistema directly. Each test instance first rewrites Datos.xml with the same fixed
''' data, and Dispose closes every form left open. Dialogs are answered through Ayuda's timers,
''' which must be armed with AlAbrirEditor or Responder before the action that opens the modal
''' dialog, because that action blocks until the dialog closes. The captions of answered message
''' boxes are collected in _titulos, and the assertions check them.
''' </summary>
Public Class VaporesTests
    Implements IDisposable

    ''' <summary>
    ''' This is the file beside the assembly that holds Sistema, which is where the tests expect
    ''' Sistema to read and write its data.
    ''' </summary>
    Private Shared ReadOnly Archivo As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Sistema).Assembly.Location), "Datos.xml")
    Private ReadOnly _titulos As New List(Of String)

    ' Each test starts from three lines and three ships, whose codes leave a gap.
    Public Sub New()
        ' The ship codes are 1, 4 and 2, stored out of name order, so the tests can check the
        ' sorting by name and that a new ship gets the highest code plus one, which is 5.
        IO.File.WriteAllText(Archivo, "<Datos><Lineas>" & Linea(1, "Maersk") & Linea(2, "MSC") & Linea(3, "CMA CGM") & "</Lineas><Transportes>" &
            "<Transporte><Codigo>1</Codigo><Nombre>Santa Fe</Nombre><Lineas>" & Linea(1, "Maersk") & Linea(2, "MSC") & "</Lineas></Transporte>" &
            "<Transporte><Codigo>4</Codigo><Nombre>Río Paraná</Nombre><Lineas /></Transporte>" &
            "<Transporte><Codigo>2</Codigo><Nombre>San Martín</Nombre><Lineas>" & Linea(3, "CMA CGM") & "</Lineas></Transporte></Transportes></Datos>")
    End Sub

    Private Shared Function Linea(codigo As Integer, nombre As String) As String
        Return $"<Linea><Codigo>{codigo}</Codigo><Nombre>{nombre}</Nombre></Linea>"
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list is copied first because disposing a form removes it from OpenForms while the
        ' loop is running.
        For Each abierto As Form In Application.OpenForms.Cast(Of Form)().ToList()
            abierto.Dispose()
        Next
    End Sub

    Private Shared Function Abrir(Optional buscar As String = Nothing) As frmVapores
        Dim frm As New frmVapores()
        frm.Show()
        If buscar IsNot Nothing Then
            frm.txtBuscar.Text = buscar
            ' ChrW(13) is Enter typed in the search box; this is how the tests run a search.
            Disparar(frm.txtBuscar, New KeyPressEventArgs(ChrW(13)))
        End If
        Return frm
    End Function

    Private Shared Function Filas(frm As frmVapores) As String()
        ' Row 0, the header, is skipped; each row becomes name|lines, for example "Santa
        ' Fe|Maersk, MSC".
        Return Enumerable.Range(1, frm.lstData.Rows.Count - 1).Select(Function(r) CStr(frm.lstData(r, 1)) & "|" & CStr(frm.lstData(r, 2))).ToArray()
    End Function

    ' Picks the line at indice for the row through the grid's editor, then presses tecla.
    Private Shared Sub Elegir(d As frmEditVapor, fila As Integer, indice As Integer, Optional tecla As Keys = Keys.Enter)
        ' BeginEdit raises BeforeEdit, which the form cancels and then starts its EditorCombo
        ' instead; Single also checks that the grid hosts exactly one such editor.
        d.grdLineas.Row = fila
        d.grdLineas.BeginEdit(False)
        Dim editor As EditorCombo = d.grdLineas.Controls.OfType(Of EditorCombo)().Single()
        ' The editor lists the lines in file order, so index 0 is Maersk, 1 is MSC and 2 is CMA
        ' CGM.
        editor.SelectedIndex = indice
        Disparar(editor, New KeyEventArgs(tecla))
    End Sub

    <Fact>
    Public Sub AlIniciarMuestraLasColumnasSinEditarNiEliminar()
        Dim frm As frmVapores = Abrir()
        Assert.Equal({"Vapor", "Líneas"}, {frm.lstData(0, 1), frm.lstData(0, 2)})
        Assert.False(frm.butEditar.Enabled Or frm.butEliminar.Enabled)
        Assert.False(frm.tbaMenu.Items(2).Enabled Or CType(frm.cmmMenu.Items(0), ToolStripMenuItem).DropDownItems(1).Enabled)
    End Sub

    <Fact>
    Public Sub BuscarListaLosVaporesQueContienenElTextoYConEspaciosTodos()
        ' "SAN" matches "San Martín" and "Santa Fe" regardless of case, and they are listed by
        ' name.
        Dim frm As frmVapores = Abrir("SAN")
        Assert.Equal({"San Martín|CMA CGM", "Santa Fe|Maersk, MSC"}, Filas(frm))
        ' Changing the text alone is expected to empty the list; only Enter with nothing but
        ' spaces lists all three ships.
        frm.txtBuscar.Text = "   "
        Assert.Empty(Filas(frm))
        Disparar(frm.txtBuscar, New KeyPressEventArgs(ChrW(13)))
        Assert.Equal(3, Filas(frm).Length)
    End Sub

    <Fact>
    Public Sub NuevoGuardaElVaporConDosLineasYLoSelecciona()
        Dim frm As frmVapores = Abrir()
        AlAbrirEditor(Sub(d)
                          d.txtNombre.Text = "Almirante"
                          ' Row 1 gets CMA CGM, then the new empty row 2 gets Maersk, so the lines
                          ' are saved in row order as "CMA CGM, Maersk".
                          Elegir(d, 1, 2)
                          Elegir(d, 2, 0)
                          d.butAceptar.PerformClick()
                      End Sub)
        ' This opens the editor modally and returns only after the handler above has accepted it.
        frm.tbaMenu.Items(0).PerformClick()
        Assert.Equal("Almirante|CMA CGM, Maersk", Filas(frm)(frm.lstData.Row - 1))
        Assert.True(frm.butEditar.Enabled)
        Assert.Equal(4, Sistema.Instancia.Tranporte_ObtenerTransportes("").Count)
    End Sub

    <Fact>
    Public Sub EditarCambiaNombreYLineas()
        Dim frm As frmVapores = Abrir("Santa")
        AlAbrirEditor(Sub(d)
                          d.txtNombre.Text = "Santa Fe II"
                          ' Rows start as Maersk, MSC and an empty row. Deleting row 1 leaves MSC
                          ' there, which is then replaced by CMA CGM, and Maersk goes into the
                          ' empty row 2.
                          d.grdLineas.Row = 1
                          Disparar(d.grdLineas, New KeyEventArgs(Keys.Delete))
                          Elegir(d, 1, 2)
                          Elegir(d, 2, 0)
                          d.butAceptar.PerformClick()
                      End Sub)
        ' An EventArgs that is neither a key press nor a key event becomes a double-click, which
        ' opens the selected ship.
        Disparar(frm.lstData, EventArgs.Empty)
        Assert.Equal("Santa Fe II|CMA CGM, Maersk", Filas(frm)(frm.lstData.Row - 1))
        Assert.Equal("Santa Fe II", Sistema.Instancia.Tranporte_ObtenerTransporte(1).Nombre)
    End Sub

    <Fact>
    Public Sub NombreVacioMuestraErrorYNoCierraNiGuarda()
        Dim frm As frmVapores = Abrir()
        Dim siguioAbierto As Boolean
        AlAbrirEditor(Sub(d)
                          ' The error box opens inside PerformClick, so it must be armed here
                          ' first; OK closes it and the editor stays open.
                          Responder(_titulos, DialogResult.OK)
                          d.txtNombre.Text = " "
                          d.butAceptar.PerformClick()
                          siguioAbierto = d.Visible
                          d.butCancelar.PerformClick()
                      End Sub)
        ' Insert on the list opens the editor for a new ship.
        Disparar(frm.lstData, New KeyEventArgs(Keys.Insert))
        Assert.Equal({"Error"}, _titulos)
        Assert.True(siguioAbierto)
        Assert.Equal(3, Sistema.Instancia.Tranporte_ObtenerTransportes("").Count)
    End Sub

    <Fact>
    Public Sub EditorComboConfirmaConEnterYCancelaConEscape()
        Dim frm As frmVapores = Abrir("Santa")
        Dim celdas As String = Nothing
        AlAbrirEditor(Sub(d)
                          ' Escape on row 2 is expected to leave MSC as it was; Enter on the empty
                          ' row 3 fills it with CMA CGM and a new empty row is expected, giving
                          ' the trailing "=".
                          Elegir(d, 2, 2, Keys.Escape)
                          Elegir(d, 3, 2)
                          celdas = String.Join(",", Enumerable.Range(1, d.grdLineas.Rows.Count - 1).Select(Function(r) CStr(d.grdLineas(r, 1)) & "=" & CStr(d.grdLineas.Rows(r).UserData)))
                          d.butCancelar.PerformClick()
                      End Sub)
        Disparar(frm.lstData, New KeyEventArgs(Keys.Enter))
        Assert.Equal("Maersk=1,MSC=2,CMA CGM=3,=", celdas)
    End Sub

    <Fact>
    Public Sub SuprEliminaElVaporConfirmado()
        Dim frm As frmVapores = Abrir("Santa")
        ' Delete first asks for confirmation in a box captioned "Vapores", and Yes is the answer.
        Responder(_titulos, DialogResult.Yes)
        Disparar(frm.lstData, New KeyEventArgs(Keys.Delete))
        Assert.Equal({"Vapores"}, _titulos)
        Assert.Empty(Filas(frm))
        Assert.Empty(Sistema.Instancia.Tranporte_ObtenerTransportes("Santa"))
    End Sub

    <Fact>
    Public Sub LosErroresAlEliminarYAlCargarSeMuestranYLaFilaQueda()
        Dim frm As frmVapores = Abrir("Santa")
        ' Ship 1 is removed behind the form's back, so after the form's confirmation its delete
        ' fails with an error, and the row stays listed.
        Sistema.Instancia.Transporte_EliminarTransporte(1)
        Responder(_titulos, DialogResult.Yes, DialogResult.OK)
        frm.lstData.ContextMenuStrip.Items(2).PerformClick()
        Assert.Equal({"Vapores", "Error"}, _titulos)
        Assert.Single(Filas(frm))
        ' With the file gone, the next search cannot read it and shows a third message box.
        IO.File.Delete(Archivo)
        Responder(_titulos, DialogResult.OK)
        Disparar(frm.txtBuscar, New KeyPressEventArgs(ChrW(13)))
        Assert.Equal(3, _titulos.Count)
    End Sub

    <Fact>
    Public Sub GuardarNumeraDesdeElMayorCodigoYReemplazaElExistente()
        Dim nuevo As New ImportacionesDominio.Transporte With {.Nombre = "Paraguay"}
        ' The highest stored code is 4, so the new ship gets 5. Saving code 4 again replaces that
        ' ship rather than adding one, and deleting code 99 throws because nothing was removed.
        Sistema.Instancia.Transporte_GuardarTransporte(nuevo)
        Assert.Equal(5L, nuevo.Codigo)
        Sistema.Instancia.Transporte_GuardarTransporte(New ImportacionesDominio.Transporte With {.Codigo = 4, .Nombre = "Río Uruguay"})
        Assert.Equal({"Paraguay", "Río Uruguay", "San Martín", "Santa Fe"}, Sistema.Instancia.Tranporte_ObtenerTransportes("").Select(Function(t) t.Nombre))
        Assert.Throws(Of ArgumentException)(Sub() Sistema.Instancia.Transporte_EliminarTransporte(99))
    End Sub

    <Fact>
    Public Sub AlCerrarNormalGuardaTamanoYPosicionParaElProximoInicio()
        Dim frm As frmVapores = Abrir()
        frm.Location = New Point(120, 90)
        frm.Size = New Size(600, 400)
        frm.Close()
        Dim otro As frmVapores = Abrir()
        Assert.Equal(New Rectangle(120, 90, 600, 400), otro.Bounds)
        otro.Location = New Point(300, 200)
        ' After moving and maximizing, closing is expected to keep the point saved by the earlier
        ' normal close, (120, 90).
        otro.WindowState = FormWindowState.Maximized
        otro.Close()
        Assert.Equal(New Point(120, 90), Global.ABMTransporte.My.MySettings.Default.ABMTransportePoint)
    End Sub

End Class
