Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.QuickRS.frmQuickRS
        End Sub
    End Class
End Namespace
