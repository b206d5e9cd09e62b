' Splits one file into numbered parts, or joins such parts back into one file, with the work done
' by a SplitMerge object. A path from the command line or the open dialog is classed by its
' suffix: ".001" or ".000" enables the merge group, and any other suffix enables the split group.
' Edits to txt04 or either combo box recompute SplitLength, the bytes per part. btn02 and btn03
' validate the inputs, reset _Progress and hand paths and options to _FileSplitMerge. That
' object's UpdateProgress events advance the bar, and its completion events report success or the
' error text.
Imports System.IO
Imports System.Threading
Imports System.Text.RegularExpressions

Public Class Form2
    ''' <summary>
    ''' Rebuilt in Form2_Load from every argument after the program path, joined with single spaces,
    ''' so an unquoted path containing spaces is put back together.
    ''' </summary>
    Private CommandLinePath As String
    Private mFile As New clmByte
    ''' <summary>
    ''' Bytes per part, computed in txt04_TextChanged and read by ValidateData and SplitFile.
    ''' </summary>
    Private SplitLength As Long = 0
    ''' <summary>
    ''' Number of parts, computed alongside SplitLength.
    ''' </summary>
    Private SplitLoop As Long = 0
    ''' <summary>
    ''' A separate SplitMerge instance whose progress event sets the bar directly through prg00, not
    ''' through the running total.
    ''' </summary>
    Private WithEvents Handler As New SplitMerge
    Private Processing As Boolean
    Private backgroundThread As Thread
    Private NEWLINE As String = vbCrLf
    ''' <summary>
    ''' The instance that carries out the split and merge calls made below and raises the completion
    ''' and progress events handled in this form.
    ''' </summary>
    Private WithEvents _FileSplitMerge As New SplitMerge
    ''' <summary>
    ''' Running sum of the progress increments from _FileSplitMerge, reset to zero before each split
    ''' or merge.
    ''' </summary>
    Private _Progress As Double
    Private Sub Form2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        Dim args() As String = Environment.GetCommandLineArgs()
        If args.Length > 1 Then
            ' args(0) is the program path, so the loop starts at 1.
            For i As Integer = 1 To args.Length - 1
                CommandLinePath = CommandLinePath & " " & args(i)
            Next
            CommandLinePath = CommandLinePath.Trim
            ' A locked file ends the whole application here, not just the load.
            If FileInUse(CommandLinePath) Then
                MsgBox("Selected file is in use.", MsgBoxStyle.Critical, "Error")
                End
            End If
            txt00.Text = CommandLinePath
            txt03.Text = FileSize(FileIO.FileSystem.GetFileInfo(txt00.Text).Length)
            If txt00.Text.EndsWith(".001") Or txt00.Text.EndsWith(".000") Then
                txt02.Text = "Splited File"
                Dim FileName As String = FileIO.FileSystem.GetName(txt00.Text)
                Dim Dir As String = FileIO.FileSystem.GetFileInfo(txt00.Text).DirectoryName
                ' Drops the four-character suffix, so "movie.mkv.001" becomes "movie.mkv", and the
                ' pattern "movie.mkv.*" counts every top-level file with that base name.
                FileName = FileName.Remove(FileName.Length - 4, 4)
                Dim PartFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = FileIO.FileSystem.GetFiles(Dir, FileIO.SearchOption.SearchTopLevelOnly, New String() {FileName & ".*"})
                txt06.Text = PartFiles.Count & " File/Files were found."
                gb02.Enabled = True
                gb01.Enabled = False
            Else
                txt02.Text = "Normal File"
                gb02.Enabled = False
                gb01.Enabled = True
            End If
        End If
        ' Setting the index raises SelectedIndexChanged when the index changes, which sets the
        ' label and clears txt04.
        cb00.SelectedIndex = 0
        cb01.SelectedIndex = 0
    End Sub


    Private Sub prg00(ByVal e As Double) Handles Handler.UpdateProgress
        prg000.Value = e
    End Sub

    Private Sub cb00_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cb00.SelectedIndexChanged
        ' Index 0 is size mode, where txt04 holds a size in the unit chosen in cb01; any other
        ' index is count mode, where txt04 holds the number of parts.
        If cb00.SelectedIndex = 0 Then
            Label5.Text = "Size:"
            cb01.Enabled = True
        Else
            Label5.Text = "Num.:"
            cb01.Enabled = False
        End If
        ' Clearing the box raises txt04_TextChanged, so the part figures are recomputed for the
        ' new mode.
        txt04.Text = ""
    End Sub
    Private Sub cb01_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb01.SelectedIndexChanged
        txt04_TextChanged(txt04, New EventArgs)
    End Sub
    Private Sub txt00_TextChanged(sender As Object, e As EventArgs) Handles txt00.TextChanged
        txt04_TextChanged(Nothing, Nothing)
    End Sub
    Private Sub txt04_TextChanged(sender As Object, e As System.EventArgs) Handles txt04.TextChanged
        ' A failing statement is skipped and the next one runs, so a bad path or an empty box
        ' leaves earlier values in place instead of raising an error.
        On Error Resume Next
        ' Val reads leading digits only and gives 0 for an empty box.
        Dim Num As Double = Val(txt04.Text)
        ' cb01 indexes 0 to 3 scale by KB, MB, GB and TB, so 5 with index 1 gives 5,242,880 bytes.
        If cb00.SelectedIndex = 0 Then
            If cb01.SelectedIndex = 0 Then
                Num = Num * 1024
            ElseIf cb01.SelectedIndex = 1 Then
                Num = Num * 1024 * 1024
            ElseIf cb01.SelectedIndex = 2 Then
                Num = Num * 1024 * 1024 * 1024
            ElseIf cb01.SelectedIndex = 3 Then
                Num = Num * 1024 * 1024 * 1024 * 1024
            End If
            SplitLength = Num
            ' Clearing txt04 here raises this handler again with a value of 0.
            If SplitLength >= 1073741824 Then
                MsgBox("In this version splited file must be less than a gigabyte.", MsgBoxStyle.OkOnly, "SplitLength Error")
                txt04.Text = ""
            End If
            Dim fSize As Long = FileIO.FileSystem.GetFileInfo(txt00.Text).Length
            ' The fractional part of size / part length decides whether a short last part is
            ' needed. A 10,000-byte file with 4 KB parts gives 2.44, so 2 + 1 = 3 parts.
            Dim ShortPart As Double = fSize / Num - Math.Floor(fSize / Num)
            If ShortPart > 0 Then
                ShortPart = 1
            Else
                ShortPart = 0
            End If
            SplitLoop = Math.Floor(fSize / Num) + ShortPart
            txt05.Text = "Will Be Splited Into " & (Math.Floor(fSize / Num) + ShortPart) & " Files"
        Else
            Dim fSize As Long = FileIO.FileSystem.GetFileInfo(txt00.Text).Length
            ' In count mode each part gets ceiling(size / count) bytes, so the last part is the
            ' short one. A 10,000-byte file in 3 parts gives 3,334 bytes per part.
            Dim PartLength As Long = Math.Ceiling(fSize / Num)

            Dim KB As Long = 1024
            Dim MB As Long = 1024 * 1024
            Dim GB As Long = 1024 * 1024 * 1024
            ' The L suffix makes the product a Long, because 1024^4 overflows Integer, while
            ' 1024^3 still fits.
            Dim TB As Long = 1024L * 1024 * 1024 * 1024
            SplitLength = PartLength
            ' The part count is taken straight from the typed text.
            SplitLoop = txt04.Text
            If SplitLength >= GB Then
                MsgBox("In this version splited file must be less than a gigabyte.", MsgBoxStyle.OkOnly, "SplitLength Error")
                txt04.Text = ""
            End If
            ' Each branch breaks the part length into whole units and remainders. For 3,334 bytes
            ' this shows "3 KB And 262 B". Below 1,024 bytes no branch matches, so txt05 keeps its
            ' previous text.
            If (PartLength / KB >= 1) And (PartLength / KB < KB) Then
                txt05.Text = "Split Size Will Be: " & Math.Floor(PartLength / KB) & " KB And " & CStr(PartLength Mod KB) & " B"
            ElseIf (PartLength / MB >= 1) And (PartLength < GB) Then
                txt05.Text = "Split Size Will Be: " & Math.Floor(PartLength / MB) & " MB And " & Math.Floor((PartLength Mod MB) / KB) & " KB And " & Math.Floor(PartLength Mod MB Mod KB) & " B"
            ElseIf (PartLength / GB >= 1) And (PartLength < TB) Then
                txt05.Text = "Split Size Will Be: " & Math.Floor(PartLength / GB) & " GB And " & Math.Floor((PartLength Mod GB) / MB) & " MB And " & Math.Floor((PartLength Mod GB Mod MB) / KB) & " KB And " & CStr(PartLength Mod GB Mod MB Mod KB) & " B"
            ElseIf (PartLength / TB >= 1) Then
                txt05.Text = "Split Size Will Be: " & Math.Floor(PartLength / TB) & " TB And " & Math.Floor((PartLength Mod TB) / GB) & " GB And " & Math.Floor((PartLength Mod TB Mod GB) / MB) & " MB And " & Math.Floor((PartLength Mod TB Mod GB Mod MB) / KB) & " KB And " & CStr(PartLength Mod TB Mod GB Mod MB Mod KB) & " B"
            End If
        End If
    End Sub

    Private Sub btn00_Click(sender As Object, e As EventArgs) Handles btn00.Click
        Dim fi As New OpenFileDialog
        fi.Multiselect = False
        With fi
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' A locked file is rejected and the form's fields stay as they were.
                If FileInUse(.FileName) Then
                    MsgBox("Selected file is in use.", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End If
                txt00.Text = .FileName
                txt03.Text = FileSize(FileIO.FileSystem.GetFileInfo(txt00.Text).Length)
                ' The same suffix test as in Form2_Load decides between merge mode and split mode.
                If txt00.Text.EndsWith(".001") Or txt00.Text.EndsWith(".000") Then
                    txt02.Text = "Splited File"
                    Dim FileName As String = FileIO.FileSystem.GetName(txt00.Text)
                    Dim Dir As String = FileIO.FileSystem.GetFileInfo(txt00.Text).DirectoryName
                    FileName = FileName.Remove(FileName.Length - 4, 4)
                    Dim PartFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = FileIO.FileSystem.GetFiles(Dir, FileIO.SearchOption.SearchTopLevelOnly, New String() {FileName & ".*"})
                    txt06.Text = PartFiles.Count & " File/Files were found."
                    gb02.Enabled = True
                    gb01.Enabled = False
                Else
                    txt02.Text = "Normal File"
                    gb02.Enabled = False
                    gb01.Enabled = True
                End If
            End If
        End With
    End Sub

    Private Sub btn01_Click(sender As Object, e As EventArgs) Handles btn01.Click
        Dim fo As New FolderBrowserDialog
        If fo.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txt01.Text = fo.SelectedPath
        End If
    End Sub

    Private Sub btn02_Click(sender As Object, e As EventArgs) Handles btn02.Click
        prg000.Value = 0
        If ValidateData() Then
            ' Zeroing the sum keeps increments from an earlier run from carrying over.
            _Progress = 0
            Processing = True
            SplitFile()
        End If
    End Sub

    Private Sub btn03_Click(sender As Object, e As EventArgs) Handles btn03.Click
        prg000.Value = 0
        If ValidateDataForMerge() Then
            _Progress = 0
            Processing = True
            MergeFiles()
        End If
    End Sub

    ''' <summary>
    ''' btn04 and btn05 share this handler, and it does nothing unless a run was started. It aborts
    ''' backgroundThread only when that thread exists and is alive.
    ''' </summary>
    Private Sub btn04_Click(sender As Object, e As EventArgs) Handles btn05.Click, btn04.Click
        If Processing Then
            If backgroundThread IsNot Nothing AndAlso backgroundThread.IsAlive Then
                backgroundThread.Abort()
            End If
            Processing = False
        End If
    End Sub

    Private Sub btn06_Click(sender As Object, e As EventArgs) Handles btn06.Click
        Form1.ShowDialog()
    End Sub

    Private Sub btn07_Click(sender As Object, e As EventArgs) Handles btn07.Click
        Me.Close()
    End Sub

    Private Sub _FileSplitMerge_FileMergeCompleted(ByVal ErrorMessage As String) Handles _FileSplitMerge.FileMergeCompleted
        ' An empty ErrorMessage means the merge succeeded.
        If ErrorMessage = "" Then
            ' Set to Maximum here because _FileSplitMerge_UpdateProgress stops writing the bar
            ' once the sum reaches Maximum.
            prg000.Value = prg000.Maximum
            MsgBox("File Merge process completed", MsgBoxStyle.OkOnly, Nothing)
            If chk01.Checked = True Then
                ' chk01 opens the output folder by reusing btn09's handler.
                btn09_Click(btn09, New EventArgs)
            End If
            If chk02.Checked = True Then
                ' Opens the joined file in the output folder: the selected part's name with its
                ' four-character suffix removed, e.g. "movie.mkv.001" opens "movie.mkv".
                Dim getFullFileName As String = Path.Combine(txt01.Text, Path.GetFileName(txt00.Text.Remove(txt00.Text.Length - 4, 4)))
                Process.Start(getFullFileName)
            End If
        Else
            MsgBox("File Merge process Failed" & NEWLINE & ErrorMessage, MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub

    Private Sub _FileSplitMerge_FileSplitCompleted(ByVal ErrorMessage As String) Handles _FileSplitMerge.FileSplitCompleted
        If ErrorMessage = "" Then
            prg000.Value = prg000.Maximum
            MsgBox("File Split process completed", MsgBoxStyle.OkOnly, Nothing)
            If chk01.Checked = True Then
                btn09_Click(btn09, New EventArgs)
            End If
        Else
            MsgBox("File Split process Failed" & NEWLINE & ErrorMessage, MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub

    Private Sub _FileSplitMerge_UpdateProgress(ByVal Progress As System.Double) Handles _FileSplitMerge.UpdateProgress
        ' Each event carries an increment, not a total. The value is written only while the sum is
        ' below Maximum, so the bar is never set past its range.
        _Progress += Progress
        If _Progress < prg000.Maximum Then
            prg000.Value = _Progress
        End If
    End Sub

    Private Sub SplitFile()
        With _FileSplitMerge
            ' The chunk size is the SplitLength last computed by txt04_TextChanged, so it reflects
            ' the current box and unit.
            .ChunkSize = SplitLength
            .FileName = txt00.Text
            .OutputPath = txt01.Text
            ' chk00 serves as the delete option for both split and merge.
            .DeleteFileAfterSplit = chk00.Checked
            .SplitFile()
        End With
    End Sub

    Private Sub MergeFiles()
        With _FileSplitMerge
            .FileName = txt00.Text
            .OutputPath = txt01.Text
            .DeleteFilesAfterMerge = chk00.Checked
            .MergeFile()
        End With
    End Sub

    ''' <summary>
    ''' Formats a byte count with thresholds at 1,024, 1,048,576 and 1,073,741,824, rounded to two
    ''' decimals. 1,572,864 bytes shows as "1.5 MB".
    ''' </summary>
    Private Function FileSize(ByVal mSize As Long) As String
        Select Case mSize
            Case 0 To 1023 : Return CStr(mSize) & " Byte"
            Case 1024 To 1048575 : Return CStr(Math.Round((mSize / 1024), 2)) & " KB"
            Case 1048576 To 1073741823 : Return CStr(Math.Round((mSize / 1048576), 2)) & " MB"
            Case Else : Return CStr(Math.Round((mSize / 1073741824), 2)) & " GB"
        End Select
    End Function

    Private Function ValidateData() As Boolean
        ValidateData = False
        Dim msg As String = ""
        ' This local shadows the FileSize function and stays 0 when the path check fails.
        Dim FileSize As Long
        ' Messages are collected instead of returning early, so every problem is shown in one box.
        If txt00.Text = "" Then
            msg &= "File name can't be empty" & NEWLINE
        ElseIf Not File.Exists(txt00.Text) Then
            msg &= txt00.Text & " not found" & NEWLINE
        Else
            FileSize = _FileSplitMerge.FileSize(txt00.Text)
        End If
        If txt01.Text = "" Then
            msg &= "Output Directory Can't be empty" & NEWLINE
        ElseIf Not Directory.Exists(txt01.Text) Then
            msg &= txt01.Text & " not found" & NEWLINE
        Else

        End If

        If Not IsNumeric(txt04.Text) Then
            msg &= "Chunk Size must be a valid number" & NEWLINE
        ElseIf SplitLength >= FileSize Then
            msg &= "Chunk Size is greater than the file size" & NEWLINE
        End If


        If msg = "" Then
            Return True
        Else
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Return False
        End If
    End Function

    ''' <summary>
    ''' The merge check covers only the selected part path and the output folder; there is no size
    ''' test.
    ''' </summary>
    Private Function ValidateDataForMerge() As Boolean
        ValidateDataForMerge = False
        Dim msg As String = ""
        Dim FileSize As Long
        If txt00.Text = "" Then
            msg &= "File name can't be empty" & NEWLINE
        ElseIf Not File.Exists(txt00.Text) Then
            msg &= txt00.Text & " not found" & NEWLINE
        Else
            FileSize = _FileSplitMerge.FileSize(txt00.Text)
        End If
        If txt01.Text = "" Then
            msg &= "Output Directory Can't be empty" & NEWLINE
        ElseIf Not Directory.Exists(txt01.Text) Then
            msg &= txt01.Text & " not found" & NEWLINE
        Else

        End If
        If msg = "" Then
            Return True
        Else
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Opens the file with an exclusive read-write lock and closes it at once. A failure to open
    ''' returns True. A missing file, or a successful open, falls through to the default False.
    ''' </summary>
    Public Function FileInUse(sFile As String) As Boolean
        If File.Exists(sFile) Then
            Try
                Dim intFilenumber As Short = FreeFile()
                FileOpen(intFilenumber, sFile, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
                FileClose(intFilenumber)
            Catch
                Return True
            End Try
        End If
    End Function

    Private Sub btn08_Click(sender As Object, e As EventArgs) Handles btn08.Click
        If Not txt00.Text.Trim = "" Then
            ' Opens the source file's folder in the shell.
            Dim path As String = FileIO.FileSystem.GetFileInfo(txt00.Text).DirectoryName
            If Directory.Exists(path) Then
                Process.Start(path)
            Else
                MsgBox("The path does not exist.", MsgBoxStyle.Exclamation, "Error")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the output folder. It is also called by both completion handlers when chk01 is ticked.
    ''' </summary>
    Private Sub btn09_Click(sender As Object, e As EventArgs) Handles btn09.Click
        If Not txt01.Text.Trim = "" Then
            If Directory.Exists(txt01.Text) Then
                Process.Start(txt01.Text)
            Else
                MsgBox("The path does not exist.", MsgBoxStyle.Exclamation, "Error")
            End If
        End If
    End Sub

    Private Sub btn10_Click(sender As Object, e As EventArgs) Handles btn10.Click
        If Not txt00.Text.Trim = "" Then
            ' Prefills Form3's box with the current path when one is set; either way Form3 is
            ' shown modally.
            Form3.TextBox1.Text = txt00.Text
            Form3.ShowDialog()
        Else
            Form3.ShowDialog()
        End If
    End Sub

    Private Sub txt04_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt04.KeyPress
        Me.Invalidate()
        Dim c As String = CStr(e.KeyChar)
        ' Only digit keys and Backspace reach the box, so decimals and signs cannot be typed.
        If Regex.IsMatch(c, "^[0-9]") Or e.KeyChar = ControlChars.Back Then

        Else
            ' A handled key is discarded, so it never appears in txt04.
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub
End Class
