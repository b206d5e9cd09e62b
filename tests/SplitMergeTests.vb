Imports System.IO

''' <summary>
''' Each test gets a fresh engine writing into its own temporary folder; the handlers keep every
''' progress increment and the last completion message.
''' </summary>
Public Class SplitMergeTests
    Implements IDisposable

    Private ReadOnly work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly engine As New GallaVel.SplitMerge With {.OutputPath = work}
    Private ReadOnly progress As New List(Of Double)
    ''' <summary>
    ''' Both completion events write here, so it holds whichever ran last.
    ''' </summary>
    Private message As String

    Public Sub New()
        AddHandler engine.UpdateProgress, Sub(p) progress.Add(p)
        AddHandler engine.FileSplitCompleted, Sub(m) message = m
        AddHandler engine.FileMergeCompleted, Sub(m) message = m
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(work, True)
    End Sub

    Private Function Part(ByVal name As String) As String
        Return Path.Combine(work, name)
    End Function

    <Fact>
    Public Sub SplitWritesFullPartsAndAShortLastOne()
        File.WriteAllBytes(Part("data.bin"), New Byte(2499) {})
        engine.ChunkSize = 1024
        engine.FileName = Part("data.bin")
        engine.SplitFile()
        Assert.Equal("", message)
        ' 2500 bytes in chunks of 1024 give two full parts and 452 left over, and no fourth part.
        Assert.Equal({1024L, 1024L, 452L}, {"001", "002", "003"}.Select(Function(n) New FileInfo(Part("data.bin." & n)).Length))
        Assert.False(File.Exists(Part("data.bin.004")))
        ' Increments of 40.96, 40.96 and 18.08 sum to 100 within six decimals.
        Assert.Equal(100, progress.Sum(), 6)
        ' DeleteFileAfterSplit is unset, so the source stays.
        Assert.True(File.Exists(Part("data.bin")))
    End Sub

    <Fact>
    Public Sub MergeJoinsFromTheChosenPartOnInNumberOrderAndKeepsTheParts()
        Dim names = Enumerable.Range(0, 12).Select(Function(i) "data.bin." & i.ToString("000")).ToList()
        ' Parts .000 to .011 each hold their own number; Substring(9) cuts off "data.bin.".
        names.ForEach(Sub(n) File.WriteAllText(Part(n), n.Substring(9) & ";"))
        Directory.CreateDirectory(Part("out"))
        engine.OutputPath = Part("out")
        ' Starting at .001 leaves .000 out and carries on through .011.
        engine.FileName = Part("data.bin.001")
        engine.MergeFile()
        Assert.Equal("", message)
        Assert.Equal(String.Join("", names.Skip(1).Select(Function(n) n.Substring(9) & ";")), File.ReadAllText(Part("out/data.bin")))
        Assert.Equal(100, progress.Sum(), 6)
        ' DeleteFilesAfterMerge is unset, so every part remains.
        Assert.True(names.All(Function(n) File.Exists(Part(n))))
    End Sub

    <Fact>
    Public Sub FailuresCarryTheirReason()
        engine.ChunkSize = 1024
        engine.FileName = Part("missing.bin")
        engine.SplitFile()
        ' The failure's message names the missing file.
        Assert.Contains("missing.bin", message)

        File.WriteAllText(Part("data.bin.001"), "x")
        engine.FileName = Part("data.bin.001")
        ' A missing output folder fails the merge.
        engine.OutputPath = Part("no such folder")
        engine.MergeFile()
        Assert.NotEqual("", message)

        File.WriteAllText(Part("data.bin"), "x")
        ' A zero chunk size is refused before the file is opened.
        engine.ChunkSize = 0
        engine.FileName = Part("data.bin")
        engine.OutputPath = work
        engine.SplitFile()
        Assert.Equal("Chunk size must be at least one byte.", message)
    End Sub

End Class
