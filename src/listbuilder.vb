''' <summary>
''' Entries are appended in the same order as the path lists on Form1, one per path.
''' </summary>
Public Class listbuilder
    Public filesize As New List(Of Integer)
    Public subfilesize As New List(Of Integer)
    Public filemod_date As New List(Of String)
    Public subfilemod_date As New List(Of String)
    Public Sub getfilesize()
        ' Only this list is cleared; the other three append again on every call.
        filesize.Clear()
        Dim len As Integer
        For len = 0 To Form1.filepathlist.Count - 1
            ' Length is a Long stored as Integer, so a file over 2,147,483,647 bytes raises
            ' OverflowException.
            filesize.Add(My.Computer.FileSystem.GetFileInfo(Form1.filepathlist.Item(len)).Length)
        Next
    End Sub
    Public Sub getsubfilesize()
        Dim len As Integer
        For len = 0 To Form1.subfilepaths.Count - 1
            subfilesize.Add(My.Computer.FileSystem.GetFileInfo(Form1.subfilepaths.Item(len)).Length)
        Next
    End Sub
    Public Sub getfilemod_date()
        Dim len As Integer
        For len = 0 To Form1.filepathlist.Count - 1
            ' The DateTime is stored as text in the current culture's format.
            filemod_date.Add(System.IO.File.GetLastWriteTime(Form1.filepathlist.Item(len)))
        Next
    End Sub
    Public Sub getsubfilemod_date()
        Dim len As Integer
        For len = 0 To Form1.subfilepaths.Count - 1
            subfilemod_date.Add(System.IO.File.GetLastWriteTime(Form1.subfilepaths.Item(len)))
        Next
    End Sub
End Class
