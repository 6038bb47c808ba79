Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ABMTransporte.My.Forms.frmVapores
        End Sub
    End Class
End Namespace
