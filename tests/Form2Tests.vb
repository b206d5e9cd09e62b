Imports System.IO

''' <summary>
''' Each test gets its own shown Form2 and its own temporary folder, both removed in Dispose;
''' AssemblyInfo turns off parallel running, since Answering walks every open form of the process
''' and the tests share the clipboard.
''' </summary>
Public Class Form2Tests
    Implements IDisposable

    ''' <summary>
    ''' A random folder name keeps runs from finding each other's parts.
    ''' </summary>
    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly form As New GallaVel.Form2

    Public Sub New()
        Directory.CreateDirectory(work)
        ' Shown before any test runs, so the start-up state checked by the first test is already
        ' in place.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form goes first, then the folder with everything the test wrote.
        form.Dispose()
        Directory.Delete(work, True)
    End Sub

    Private Function Made(ByVal name As String, ByVal size As Integer) As String
        Dim file As String = Path.Combine(work, name)
        ' Bytes run 0 to 250 and repeat, a period that neither 1024 nor 3072 is a multiple of, so
        ' parts at different offsets hold different bytes and a wrong join order shows up.
        IO.File.WriteAllBytes(file, Enumerable.Range(0, size).Select(Function(i) CByte(i Mod 251)).ToArray())
        Return file
    End Function

    ''' <summary>
    ''' Presses the button while Answering runs: message boxes are closed and their texts returned,
    ''' and any other open form, such as a file dialog, goes to visit.
    ''' </summary>
    Private Function Click(ByVal button As Button, Optional ByVal visit As Action(Of Form) = Nothing) As List(Of String)
        Return Answering(Sub() button.PerformClick(), visit)
    End Function

    <Fact>
    Public Sub StartsWithTheFileFromItsCommandLine()
        ' The test runner's one argument, the test assembly, is the program's file argument here.
        Dim argument As String = Environment.GetCommandLineArgs()(1)
        Assert.Equal(argument, form.txt00.Text)
        Assert.Equal("Normal File", form.txt02.Text)
        Assert.EndsWith(" KB", form.txt03.Text)
        Assert.True(form.gb01.Enabled)
        Assert.False(form.gb02.Enabled)
        Assert.Equal("Size:", form.Label5.Text)
    End Sub

    <Fact>
    Public Sub ProgramStartsWithAPartAsItsArgument()
        Dim part As String = Made("data.bin.001", 10)
        ' Starts the program itself under mono with a part's path as its argument; still running
        ' after four seconds means start-up with a part did not end it.
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(GallaVel.Form2).Assembly.Location & """ """ & part & """") With {.UseShellExecute = False})
        Try
            Assert.False(program.WaitForExit(4000))
        Finally
            ' Killed in any case so the process does not outlive the test.
            program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ChoosingAPartCountsThePartsAndEnablesMerge()
        Made("data.bin.001", 10)
        Made("data.bin.002", 10)
        ' A different base name, so it is not counted among data.bin's parts.
        Made("other.bin.003", 10)
        ' Choosing a numbered part switches the form to merging: the part's own size, the count of
        ' consecutive parts, and only the merge group enabled.
        Click(form.btn00, Choose(Path.Combine(work, "data.bin.001")))
        Assert.Equal("Splited File", form.txt02.Text)
        Assert.Equal("10 Byte", form.txt03.Text)
        Assert.Equal("2 File/Files were found.", form.txt06.Text)
        Assert.True(form.gb02.Enabled)
        Assert.False(form.gb01.Enabled)

        Click(form.btn01, Choose(work))
        Assert.Equal(work, form.txt01.Text)
    End Sub

    <Fact>
    Public Sub EstimatesPartsBySizeAndSizeByCount()
        Click(form.btn00, Choose(Made("data.bin", 10000)))
        ' 3 in the first unit over 10000 bytes: 10000 / 3072 rounds up to 4 parts; unit index 1
        ' lets one part hold everything, and 1024 of it is refused as a gigabyte below.
        form.txt04.Text = "3"
        Assert.Equal("Will Be Splited Into 4 Files", form.txt05.Text)
        form.cb01.SelectedIndex = 1
        Assert.Equal("Will Be Splited Into 1 Files", form.txt05.Text)

        ' Index 1 splits by count instead: the unit box is disabled, and 3 parts of 10000 bytes
        ' need 3334 bytes each, that is 3 KB and 262 B.
        form.cb00.SelectedIndex = 1
        Assert.Equal("Num.:", form.Label5.Text)
        Assert.False(form.cb01.Enabled)
        form.txt04.Text = "3"
        Assert.Equal("Split Size Will Be: 3 KB And 262 B", form.txt05.Text)
        Click(form.btn01, Choose(work))
        Assert.Equal({"File Split process completed"}, Click(form.btn02))
        ' The pattern needs ".0", so the source data.bin is not counted.
        Assert.Equal(3, Directory.GetFiles(work, "data.bin.0*").Length)
    End Sub

    <Fact>
    Public Sub AGigabytePartIsRefused()
        form.cb01.SelectedIndex = 1
        ' Setting the text alone raises the refusal, and the box is emptied.
        Dim messages = Answering(Sub() form.txt04.Text = "1024")
        Assert.Equal({"In this version splited file must be less than a gigabyte."}, messages)
        Assert.Equal("", form.txt04.Text)
    End Sub

    <Fact>
    Public Sub SplitValidatesThenWritesThePartsAndDeletesTheSource()
        Dim source As String = Made("data.bin", 10000)
        Dim original() As Byte = File.ReadAllBytes(source)
        Click(form.btn00, Choose(source))
        form.txt04.Text = "3"
        ' The check for an output folder comes before the size check; the message ends with a line
        ' break.
        Assert.Equal({"Output Directory Can't be empty" & vbCrLf}, Click(form.btn02))

        Dim output As String = Directory.CreateDirectory(Path.Combine(work, "out")).FullName
        Click(form.btn01, Choose(output))
        form.cb01.SelectedIndex = 1
        ' 3 in the larger unit exceeds the 10000-byte file.
        Assert.Equal({"Chunk Size is greater than the file size" & vbCrLf}, Click(form.btn02))

        form.cb01.SelectedIndex = 0
        ' With the check box set, the source is deleted after splitting.
        form.chk00.Checked = True
        Assert.Equal({"File Split process completed"}, Click(form.btn02))
        ' The bar ends full, so the increments added up to its maximum.
        Assert.Equal(form.prg000.Maximum, form.prg000.Value)
        ' The Cancel buttons are hidden; shown, Cancel after the job has ended does nothing.
        form.btn04.Visible = True
        form.btn04.PerformClick()
        Assert.False(File.Exists(source))
        ' 3072, 3072, 3072 and the 784-byte rest make four parts.
        Assert.Equal({"data.bin.001", "data.bin.002", "data.bin.003", "data.bin.004"}, Directory.GetFiles(output).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        ' Joined in number order, the parts equal the original bytes.
        Assert.Equal(original, {1, 2, 3, 4}.SelectMany(Function(i) File.ReadAllBytes(Path.Combine(output, "data.bin.00" & i))).ToArray())
    End Sub

    <Fact>
    Public Sub MergeJoinsThePartsIntoTheOutputFolderAndDeletesThem()
        Dim original() As Byte = File.ReadAllBytes(Made("data.bin", 2500))
        ' SplitMerge itself makes three parts of the 2500 bytes and deletes the source, so only
        ' parts are left in the folder.
        Dim splitter As New GallaVel.SplitMerge With {.ChunkSize = 1024, .FileName = Path.Combine(work, "data.bin"), .OutputPath = work, .DeleteFileAfterSplit = True}
        splitter.SplitFile()
        Dim output As String = Directory.CreateDirectory(Path.Combine(work, "out")).FullName
        Click(form.btn00, Choose(Path.Combine(work, "data.bin.001")))
        Click(form.btn01, Choose(output))
        ' In merge mode the same box deletes the parts, which leaves the working folder without
        ' files; out is a folder, not a file.
        form.chk00.Checked = True

        Assert.Equal({"File Merge process completed"}, Click(form.btn03))
        Assert.Equal(form.prg000.Maximum, form.prg000.Value)
        Assert.Equal(original, File.ReadAllBytes(Path.Combine(output, "data.bin")))
        Assert.Empty(Directory.GetFiles(work))
    End Sub

    <Fact>
    Public Sub ChecksumWindowShowsMd5AndCrc32OfTheChosenFile()
        Dim file As String = Path.Combine(work, "check.txt")
        ' "123456789" is the standard check input; the expected values are its well-known MD5 and
        ' CRC-32 sums.
        IO.File.WriteAllText(file, "123456789")
        Click(form.btn00, Choose(file))
        Dim sums As String = Nothing
        Click(form.btn10, Sub(open)
                              ' visit sees every open form on each tick, Form2 included, so it
                              ' waits for the checksum window to be showing.
                              If TypeOf open IsNot GallaVel.Form3 OrElse Not open.Visible Then Return
                              Dim checksum As GallaVel.Form3 = CType(open, GallaVel.Form3)
                              sums = checksum.TextBox2.Text & " " & checksum.TextBox3.Text & " " & checksum.TopMost
                              ' Closing the window lets btn10's click return.
                              checksum.btn07.PerformClick()
                          End Sub)
        Assert.Equal("25F9E794323B453885F5181F1B624D0B CBF43926 True", sums)
    End Sub

    <Fact>
    Public Sub ChecksumWindowCopiesEachValueAndRefusesAnEmptyOne()
        Dim checksum As New GallaVel.Form3
        checksum.Show()
        ' Both copy buttons refuse while their boxes are empty.
        Assert.Equal({"There is no text to copy.", "There is no text to copy."}, Answering(Sub()
                                                                                             checksum.btn01.PerformClick()
                                                                                             checksum.btn02.PerformClick()
                                                                                         End Sub))
        Dim file As String = Path.Combine(work, "check.txt")
        IO.File.WriteAllText(file, "123456789")
        Click(checksum.btn00, Choose(file))
        Assert.Equal(file, checksum.TextBox1.Text)
        ' Both checksums have let go of the file.
        IO.File.AppendAllText(file, "0")
        checksum.btn01.PerformClick()
        ' The MD5 reaches the clipboard as shown, in upper-case hex.
        Assert.Equal("25F9E794323B453885F5181F1B624D0B", Clipboard.GetText())
        checksum.btn02.PerformClick()
        Assert.Equal("CBF43926", Clipboard.GetText())
        checksum.btn07.PerformClick()
        Assert.False(checksum.Visible)
    End Sub

    <Fact>
    Public Sub AboutOpensAndClosesThenCloseEndsTheMainWindow()
        Dim about As String = Nothing
        Click(form.btn06, Sub(open)
                              If TypeOf open IsNot GallaVel.Form1 OrElse Not open.Visible Then Return
                              about = CType(open, GallaVel.Form1).Label1.Text
                              CType(open, GallaVel.Form1).btn07.PerformClick()
                          End Sub)
        ' My.Application.Info describes the running program, which here is the test runner.
        Assert.Equal(My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString, about)
        form.btn07.PerformClick()
        ' Closing the main window disposes it.
        Assert.True(form.IsDisposed)
    End Sub

End Class
