Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The main window is the FormMain default instance, which the other forms and the
        ''' EnumWindows callback reach through My.Forms.FormMain.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.FormMain
        End Sub
    End Class
End Namespace
