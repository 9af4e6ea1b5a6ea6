' Pins the form to the screen origin and activates it on load; closing it shows the main form
' again.
Namespace Torudake
Public Class FormCpDesktop
    Private Sub FormCpDesktop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = New Point(0, 0)
        Me.Activate()
    End Sub
    Private Sub FormCpDesktop_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
        FormMain.Visible = True
    End Sub

End Class
End Namespace
