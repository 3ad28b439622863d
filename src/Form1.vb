''' <summary>
''' Lets the user pick a folder, then lists every file in it and in all of its subfolders in
''' ListView1, with a size column and a date column. The List handler fills the two public path
''' lists, asks builder to fill its size and date lists, and passes each path list with its matching
''' pair of builder lists to addrows. Rows are matched up by index. The other two buttons only show
''' the help window and the about window.
''' </summary>
Public Class Form1
    Public filepathlist As New List(Of String)
    Public subfilepaths As New List(Of String)
    Private builder As New listbuilder

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The check runs before anything is cleared, so a missing or empty folder path leaves the
        ' previous listing on screen.
        If Not My.Computer.FileSystem.DirectoryExists(TextBox1.Text) Then
            MsgBox("Choose an existing folder first.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        filepathlist.Clear()
        filepathlist.AddRange(My.Computer.FileSystem.GetFiles(TextBox1.Text))
        subfilepaths.Clear()
        ' Top-level files were gathered above without recursion. Here each subfolder is searched
        ' recursively, so together the two steps cover every file below the chosen folder.
        For Each subfolder As String In My.Computer.FileSystem.GetDirectories(TextBox1.Text)
            subfilepaths.AddRange(My.Computer.FileSystem.GetFiles(subfolder, FileIO.SearchOption.SearchAllSubDirectories))
        Next
        builder.getfilesize()
        builder.getsubfilesize()
        builder.getfilemod_date()
        builder.getsubfilemod_date()
        ListView1.Items.Clear()
        addrows(filepathlist, builder.filesize, builder.filemod_date)
        addrows(subfilepaths, builder.subfilesize, builder.subfilemod_date)
    End Sub

    ''' <summary>
    ''' Adds one row per path, with the size and date at the path's own index.
    ''' </summary>
    Private Sub addrows(ByVal paths As List(Of String), ByVal sizes As List(Of Long), ByVal dates As List(Of String))
        Dim index As Integer
        ' With an empty path list the loop runs from 0 to -1 and adds nothing. The size and date
        ' lists need at least as many entries as there are paths, or Item throws.
        For index = 0 To paths.Count - 1
            ListView1.Items.Add(New ListViewItem(New String() {paths.Item(index), sizes.Item(index), dates.Item(index)}))
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        help.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        AboutBox1.Show()
    End Sub
End Class
