Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The default FrmIntances instance becomes the startup form.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            MainForm = FrmIntances
        End Sub
    End Class
End Namespace
