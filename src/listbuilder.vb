''' <summary>
''' Collects file sizes and last-write times for the two path lists held on Form1, with one result
''' list per path list and measure. Each get method clears its list and then adds one entry per path
''' in order, so entry i matches path i. Call a method again after its Form1 list changes.
''' </summary>
Public Class listbuilder
    Public filesize As New List(Of Long)
    Public subfilesize As New List(Of Long)
    Public filemod_date As New List(Of String)
    Public subfilemod_date As New List(Of String)
    Public Sub getfilesize()
        filesize.Clear()
        Dim index As Integer
        For index = 0 To Form1.filepathlist.Count - 1
            filesize.Add(My.Computer.FileSystem.GetFileInfo(Form1.filepathlist.Item(index)).Length)
        Next
    End Sub
    Public Sub getsubfilesize()
        subfilesize.Clear()
        Dim index As Integer
        For index = 0 To Form1.subfilepaths.Count - 1
            subfilesize.Add(My.Computer.FileSystem.GetFileInfo(Form1.subfilepaths.Item(index)).Length)
        Next
    End Sub
    Public Sub getfilemod_date()
        filemod_date.Clear()
        Dim index As Integer
        For index = 0 To Form1.filepathlist.Count - 1
            ' GetLastWriteTime returns a local DateTime, which is turned into text when it is
            ' added.
            filemod_date.Add(System.IO.File.GetLastWriteTime(Form1.filepathlist.Item(index)))
        Next
    End Sub
    Public Sub getsubfilemod_date()
        subfilemod_date.Clear()
        Dim index As Integer
        For index = 0 To Form1.subfilepaths.Count - 1
            subfilemod_date.Add(System.IO.File.GetLastWriteTime(Form1.subfilepaths.Item(index)))
        Next
    End Sub
End Class
