Namespace Torudake
''' <summary>
''' Version dialog: the program's name and the version of its assembly. OK closes it through its
''' DialogResult.
''' </summary>
Public Class FormVersion
    Private Sub FormVersion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Lbl_Name.Text = FormMain.myFileName
        Lbl_Version.Text = "バージョン " & GetType(FormVersion).Assembly.GetName().Version.ToString()
    End Sub
End Class
End Namespace
