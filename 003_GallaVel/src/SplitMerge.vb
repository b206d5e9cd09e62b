Imports System.IO

''' <summary>
''' Splits a file into numbered parts (name.001, name.002, ...) and joins them back. Progress is
''' raised as increments in percent of the whole job.
''' </summary>
Public Class SplitMerge

    ''' <summary>
    ''' Progress is the share of the job done by the latest part, not a running total, so listeners
    ''' add the values; they sum to 100.
    ''' </summary>
    Public Event UpdateProgress(ByVal Progress As Double)
    ''' <summary>
    ''' Split and Merge each raise their completion event once per call: an empty string on success,
    ''' the exception's message on failure.
    ''' </summary>
    Public Event FileSplitCompleted(ByVal ErrorMessage As String)
    Public Event FileMergeCompleted(ByVal ErrorMessage As String)

    Property ChunkSize As Long
    Property FileName As String
    Property OutputPath As String
    Property DeleteFileAfterSplit As Boolean
    Property DeleteFilesAfterMerge As Boolean

    Public Function FileSize(ByVal path As String) As Long
        Return New FileInfo(path).Length
    End Function

    Public Sub SplitFile()
        Try
            If ChunkSize < 1 Then Throw New ArgumentException("Chunk size must be at least one byte.")
            Dim total As Long = FileSize(FileName)
            ' Array bounds are upper indexes, so this is one byte more than the largest chunk; an
            ' empty file writes no part and still succeeds.
            Dim buffer(CInt(Math.Min(ChunkSize, total))) As Byte
            Using source As New FileStream(FileName, FileMode.Open, FileAccess.Read)
                Dim part As Integer = 0
                Do While source.Position < total
                    part += 1
                    ' Reads a full chunk or the rest: 2500 bytes with ChunkSize 1024 give parts of
                    ' 1024, 1024 and 452, raising 40.96, 40.96 and 18.08.
                    Dim count As Integer = source.Read(buffer, 0, CInt(Math.Min(ChunkSize, total - source.Position)))
                    ' Parts take the source's file name inside OutputPath, numbered from 001; an
                    ' existing file of that name is overwritten.
                    Using target As New FileStream(PartName(Path.Combine(OutputPath, Path.GetFileName(FileName)), part), FileMode.Create, FileAccess.Write)
                        target.Write(buffer, 0, count)
                    End Using
                    RaiseEvent UpdateProgress(count / total * 100)
                Loop
            End Using
            ' Runs only after all parts are written and the source stream is closed.
            If DeleteFileAfterSplit Then File.Delete(FileName)
        Catch ex As Exception
            RaiseEvent FileSplitCompleted(ex.Message)
            Return
        End Try
        RaiseEvent FileSplitCompleted("")
    End Sub

    ''' <summary>
    ''' FileName is the first part (.001 or .000); it and every following number that exists are
    ''' joined in order into OutputPath under the name without the suffix.
    ''' </summary>
    Public Sub MergeFile()
        Try
            ' Drops the dot and three-digit suffix: "data.bin.001" becomes "data.bin".
            Dim baseName As String = FileName.Remove(FileName.Length - 4, 4)
            Dim first As Integer = CInt(FileName.Substring(FileName.Length - 3))
            Dim parts As New List(Of String)
            ' Takes consecutive numbers from the chosen one up to the first gap: with .001, .002
            ' and .004 present, two parts are joined.
            Do While File.Exists(PartName(baseName, first + parts.Count))
                parts.Add(PartName(baseName, first + parts.Count))
            Loop
            Dim total As Long = parts.Sum(Function(p) FileSize(p))
            Using target As New FileStream(Path.Combine(OutputPath, Path.GetFileName(baseName)), FileMode.Create, FileAccess.Write)
                For Each p As String In parts
                    Dim data() As Byte = File.ReadAllBytes(p)
                    target.Write(data, 0, data.Length)
                    RaiseEvent UpdateProgress(data.Length / total * 100)
                Next
            End Using
            ' Parts are deleted only once the joined file is complete and closed.
            If DeleteFilesAfterMerge Then parts.ForEach(AddressOf File.Delete)
        Catch ex As Exception
            RaiseEvent FileMergeCompleted(ex.Message)
            Return
        End Try
        RaiseEvent FileMergeCompleted("")
    End Sub

    Private Function PartName(ByVal baseName As String, ByVal number As Integer) As String
        Return baseName & "." & number.ToString("000")
    End Function

End Class
