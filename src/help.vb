''' <summary>
''' Help window whose first three buttons each open a fixed web page through the shell, normally in
''' the default browser, while the fourth button closes the window.
''' </summary>
Public Class help

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Process.Start returns at once, so the window stays open after the page is launched.
        System.Diagnostics.Process.Start("http://forum.vendor.example")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        System.Diagnostics.Process.Start("http://blog.vendor.example")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/articles")
    End Sub
End Class
