Namespace My
    ' The part of My.Application that the WindowsForms application model needs: the start form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TorriRio.Frm_main
        End Sub
    End Class
End Namespace
