Namespace My

    ' The part of My.Application that the application framework leaves to the project: it names
    ' the form that the program opens at start.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.FirebirdShutDown.My.Forms.frmPrincipal
        End Sub
    End Class
End Namespace
