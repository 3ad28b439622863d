<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FormTests
    ''' <summary>
    ''' Returns the project's default Form1 instance, so every test drives the same form and sees
    ''' what earlier tests left in it. The assembly attribute above keeps the tests from running at
    ''' the same time.
    ''' </summary>
    Private ReadOnly Property Form1 As WindowsApplication1.Form1
        Get
            Return WindowsApplication1.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' Each call makes a fresh, randomly named folder under the temp directory with an empty "sub"
    ''' child, so a listing covers both top-level files and subfolder files.
    ''' </summary>
    Private Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        Return folder
    End Function

    Private Sub MakeFile(ByVal file As String, ByVal length As Integer, ByVal written As Date)
        ' A Byte array declared with upper bound length - 1 holds exactly length zero bytes; for
        ' example, 10 gives indexes 0 to 9. The time is set afterwards because writing the file
        ' updates it.
        System.IO.File.WriteAllBytes(file, New Byte(length - 1) {})
        System.IO.File.SetLastWriteTime(file, written)
    End Sub

    ''' <summary>Lists the folder through the List button and returns the rows as path -> {size, date}.</summary>
    Private Function List(ByVal folder As String) As Dictionary(Of String, String())
        ' The form is shown first because PerformClick only raises Click on a button that can be
        ' selected.
        Form1.Show()
        Form1.TextBox1.Text = folder
        Form1.Button2.PerformClick()
        Dim rows As New Dictionary(Of String, String())
        For Each row As Windows.Forms.ListViewItem In Form1.ListView1.Items
            ' Rows are keyed by full path, so a path listed twice makes Add throw and fails the
            ' test.
            rows.Add(row.SubItems(0).Text, New String() {row.SubItems(1).Text, row.SubItems(2).Text})
        Next
        Return rows
    End Function

    Private Sub AssertRow(ByVal rows As Dictionary(Of String, String()), ByVal file As String, ByVal length As Long, ByVal written As Date)
        Assert.Equal(length.ToString(), rows(file)(0))
        ' CStr formats the date with the current culture, so the date column must match that text
        ' exactly.
        Assert.Equal(CStr(written), rows(file)(1))
    End Sub

    <Fact>
    Public Sub ListShowsEachFileWithItsSizeAndDate()
        Dim folder As String = NewFolder()
        Dim a As String = Path.Combine(folder, "a.txt"), b As String = Path.Combine(folder, "b.txt")
        Dim c As String = Path.Combine(folder, "sub", "c.txt")
        MakeFile(a, 10, #1/2/2020 3:04:05 AM#)
        MakeFile(b, 200, #5/6/2021 7:08:09 PM#)
        MakeFile(c, 3000, #10/11/2022 1:02:03 PM#)
        Dim rows = List(folder)
        Assert.Equal(3, rows.Count)
        ' The subfolder file must be the third row, after both top-level files.
        Assert.Equal(c, Form1.ListView1.Items(2).Text)
        AssertRow(rows, a, 10, #1/2/2020 3:04:05 AM#)
        AssertRow(rows, b, 200, #5/6/2021 7:08:09 PM#)
        AssertRow(rows, c, 3000, #10/11/2022 1:02:03 PM#)
    End Sub

    <Fact>
    Public Sub ListingASecondFolderShowsTheSizesAndDatesOfItsOwnFiles()
        Dim first As String = NewFolder()
        MakeFile(Path.Combine(first, "a.txt"), 1, #1/1/2001#)
        MakeFile(Path.Combine(first, "b.txt"), 2, #2/2/2002#)
        MakeFile(Path.Combine(first, "sub", "c.txt"), 3, #3/3/2003#)
        List(first)
        Dim second As String = NewFolder()
        Dim d As String = Path.Combine(second, "d.txt"), e As String = Path.Combine(second, "sub", "e.txt")
        MakeFile(d, 40, #4/4/2004 4:04:04 AM#)
        MakeFile(e, 500, #5/5/2005 5:05:05 AM#)
        Dim rows = List(second)
        ' Two rows rather than five shows the earlier listing was cleared. The checked values show
        ' the sizes and dates belong to the second folder's files.
        Assert.Equal(2, rows.Count)
        AssertRow(rows, d, 40, #4/4/2004 4:04:04 AM#)
        AssertRow(rows, e, 500, #5/5/2005 5:05:05 AM#)
    End Sub

    <Fact>
    Public Sub ListShowsTheFullLengthOfFilesOver2GBInTheFolderAndItsSubfolders()
        Dim folder As String = NewFolder()
        Dim big As String = Path.Combine(folder, "big.bin"), subBig As String = Path.Combine(folder, "sub", "big.bin")
        For Each file As String In {big, subBig}
            Using stream As New FileStream(file, FileMode.CreateNew)
                ' SetLength makes a 3,000,000,000-byte file without writing data. That is above
                ' Int32.MaxValue (2,147,483,647), so the full number appears only if the size
                ' stays a 64-bit value all the way to the row.
                stream.SetLength(3000000000L)
            End Using
        Next
        Dim rows = List(folder)
        ' The folder is removed before the asserts, so the two large files do not stay behind when
        ' one of the asserts fails.
        Directory.Delete(folder, True)
        Assert.Equal("3000000000", rows(big)(0))
        Assert.Equal("3000000000", rows(subBig)(0))
    End Sub

    <Fact>
    Public Sub ListOfAMissingFolderSaysSoAndListsNothingNew()
        Dim folder As String = NewFolder()
        MakeFile(Path.Combine(folder, "a.txt"), 1, #1/1/2001#)
        Dim listed = List(folder)
        Dim message As Windows.Forms.Form = Nothing
        ' MsgBox blocks PerformClick until the box closes. This WinForms timer ticks on the UI
        ' thread through the box's message loop, stops itself after one tick, and closes the last
        ' open form.
        Dim closer As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    closer.Stop()
                                    message = Windows.Forms.Application.OpenForms(Windows.Forms.Application.OpenForms.Count - 1)
                                    message.Close()
                                End Sub
        closer.Start()
        Dim rows = List(Path.Combine(folder, "missing"))
        Assert.NotNull(message)
        Assert.NotSame(Form1, message)
        ' A missing folder must not clear anything, so the same paths as in the first listing
        ' remain.
        Assert.Equal(listed.Keys, rows.Keys)
    End Sub

    <Fact>
    Public Sub AboutBoxShowsAssemblyInfoAndOkClosesIt()
        Form1.Show()
        Form1.Button4.PerformClick()
        Dim box = WindowsApplication1.My.MyProject.Forms.AboutBox1
        Dim program = GetType(WindowsApplication1.Form1).Assembly
        Dim title = CType(Attribute.GetCustomAttribute(program, GetType(Reflection.AssemblyTitleAttribute)), Reflection.AssemblyTitleAttribute).Title
        Dim description = CType(Attribute.GetCustomAttribute(program, GetType(Reflection.AssemblyDescriptionAttribute)), Reflection.AssemblyDescriptionAttribute).Description
        Assert.True(box.Visible)
        Assert.Equal("About " & title, box.Text)
        Assert.Equal("Version " & program.GetName().Version.ToString(), box.LabelVersion.Text)
        ' A non-empty description keeps the next equality check from passing on two empty strings.
        Assert.NotEqual("", description)
        Assert.Equal(description, box.TextBoxDescription.Text)
        box.OKButton.PerformClick()
        Assert.False(box.Visible)
    End Sub

    <Fact>
    Public Sub HelpButtonsHandTheirAddressesToTheBrowserAndCloseClosesTheWindow()
        Dim root As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..")
        ' The stubs/browser script, run with bash, prints a directory that is put first on PATH.
        ' BROWSER_LOG names the file in which the test expects one address line per opened link.
        Dim setup As New ProcessStartInfo("bash", Path.Combine(root, "stubs", "browser")) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim links As String = Process.Start(setup).StandardOutput.ReadToEnd().Trim()
        Dim log As String = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("PATH", links & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("BROWSER_LOG", log)
        Form1.Show()
        Form1.Button3.PerformClick()
        Dim window = WindowsApplication1.My.MyProject.Forms.help
        Dim buttons = {window.Button1, window.Button2, window.Button3}
        Dim addresses = {"http://forum.vendor.example", "http://blog.vendor.example", "http://www.vendor.example/articles"}
        For opened As Integer = 1 To 3
            buttons(opened - 1).PerformClick()
            Dim waited = Stopwatch.StartNew()
            ' Opening happens in another process, so the log is polled every 50 ms for up to 10
            ' seconds until it has one line per click so far.
            Do While File.ReadAllLines(log).Length < opened AndAlso waited.ElapsedMilliseconds < 10000
                Threading.Thread.Sleep(50)
            Loop
            ' After the n-th click, the log must hold exactly the first n addresses in button
            ' order.
            Assert.Equal(addresses.Take(opened), File.ReadAllLines(log))
        Next
        Assert.True(window.Visible)
        window.Button4.PerformClick()
        Assert.False(window.Visible)
    End Sub
End Class
