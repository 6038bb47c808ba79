' What the tests do in place of a user: keys and double-clicks, and answers to dialogs.
Friend Module Ayuda

    ' Raises a key press, key down or double-click on the control, as the user's input does.
    Public Sub Disparar(control As Control, e As EventArgs)
        Dim metodo As String = If(TypeOf e Is KeyPressEventArgs, "OnKeyPress", If(TypeOf e Is KeyEventArgs, "OnKeyDown", "OnDoubleClick"))
        GetType(Control).GetMethod(metodo, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, {e})
    End Sub

    ' Calls accion, from inside the modal loop that shows it, on the next visible form that cumple accepts.
    Public Sub AlAbrir(cumple As Func(Of Form, Boolean), accion As Action(Of Form))
        Dim reloj As New Timer() With {.Interval = 50}
        AddHandler reloj.Tick, Sub()
                                   Dim abierto As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso cumple(f))
                                   If abierto IsNot Nothing Then
                                       reloj.Dispose()
                                       accion(abierto)
                                   End If
                               End Sub
        reloj.Start()
    End Sub

    Public Sub AlAbrirEditor(accion As Action(Of frmEditVapor))
        AlAbrir(Function(f) TypeOf f Is frmEditVapor, Sub(f) accion(CType(f, frmEditVapor)))
    End Sub

    ' Answers the next message boxes in turn, and notes their captions.
    Public Sub Responder(titulos As List(Of String), ParamArray respuestas As DialogResult())
        AlAbrir(Function(f) f.GetType().Assembly Is GetType(Form).Assembly AndAlso f.DialogResult = DialogResult.None,
                Sub(f)
                    titulos.Add(f.Text)
                    f.DialogResult = respuestas(0)
                    If respuestas.Length > 1 Then Responder(titulos, respuestas.Skip(1).ToArray())
                End Sub)
    End Sub

End Module
