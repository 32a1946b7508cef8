Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            ' The designer's default frmDDNS instance is the form the application starts with.
            Me.MainForm = Global.DDNS_Connect.frmDDNS
        End Sub

    End Class

End Namespace
