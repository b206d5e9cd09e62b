' Computes the MD5 and CRC32 checksums of a chosen file and shows them as hex text in TextBox2 and
' TextBox3. Picking a file through the dialog, or typing the path of an existing file, sets
' TextBox1, whose TextChanged handler runs both checksum functions in turn on the UI thread. Each
' function reads the file separately through its own read-only stream. The two copy buttons put
' those result boxes on the clipboard.
Imports System.Security.Cryptography

Public Class Form3

    Private p As System.Threading.Mutex

    Public Function GetMD5(filePath As String)
        Dim md5Obj As New MD5CryptoServiceProvider
        Dim DiskStream As System.IO.FileStream = New System.IO.FileStream(filePath, _
            System.IO.FileMode.Open, _
            System.IO.FileAccess.Read, _
            System.IO.FileShare.Read, 8192)
        ' ComputeHash reads the stream to its end, after which the Hash property holds the 16-byte
        ' digest read below.
        md5Obj.ComputeHash(DiskStream)
        DiskStream.Close()

        'Returns MD5 hash to the 'hash' object that is a Byte Array
        Dim hash() As Byte = md5Obj.Hash()

        'This loop will convert the hash object to a string
        Dim sb As New System.Text.StringBuilder()
        For Each b As Byte In hash
            ' X2 gives two uppercase hex digits per byte, so the 16 bytes become a 32-character
            ' string.
            sb.Append(String.Format("{0:X2}", b))
        Next

        Dim Str As String = sb.ToString()
        SyncLock Label1
            TextBox2.Text = Str
        End SyncLock
        Return Str
    End Function

    Public Function CRC32(ByVal sFileName As String) As String
        Try
            Using oStream As New System.IO.FileStream(sFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read, 8192)
            ' Starting from -1 (all bits set) is the CRC32 initial value, undone by the Not at the
            ' end.
            Dim lCrc32 As Integer = -1
            Dim abyBuffer(4096) As Byte
            Dim intBufferSize As Integer = 4096
            Dim intCount As Integer = oStream.Read(abyBuffer, 0, intBufferSize)
            Dim lTable(256) As Integer
            Dim lValue1 As Integer
            Dim lValue2 As Integer
            Dim lPolynomial As Integer = &HEDB88320
            Dim iCounter As Integer
            Dim bitCounter As Integer
            'Building Calculation table
            For iCounter = 0 To 255
                lValue1 = iCounter
                For bitCounter = 8 To 1 Step -1
                    If CBool(lValue1 And 1) Then
                        ' Integer is signed, so clearing bit 0 makes the division exact and
                        ' masking with &H7FFFFFFF clears the sign bit, giving a logical one-bit
                        ' right shift.
                        lValue1 = CInt(((lValue1 And &HFFFFFFFE) \ 2&) And &H7FFFFFFF)
                        lValue1 = lValue1 Xor lPolynomial
                    Else
                        lValue1 = CInt(((lValue1 And &HFFFFFFFE) \ 2&) And &H7FFFFFFF)
                    End If
                Next bitCounter
                lTable(iCounter) = lValue1
            Next iCounter

            Do While (intCount > 0)
                For iCounter = 0 To intCount - 1
                    ' For the first byte &H41, this is &HFF Xor &H41 = &HBE, the table index for
                    ' that byte.
                    lValue2 = (lCrc32 And &HFF) Xor abyBuffer(iCounter)
                    ' The mask &HFFFFFF also clears the sign bits that integer division keeps for
                    ' a negative value.
                    lCrc32 = ((lCrc32 And &HFFFFFF00) \ 256) And &HFFFFFF 'This is a shift right, deleting any unwanted bits after the shift.
                    lCrc32 = lCrc32 Xor lTable(lValue2)
                Next iCounter
                intCount = oStream.Read(abyBuffer, 0, intBufferSize)
            Loop
            CRC32 = Hex(Not (lCrc32))
            TextBox3.Text = CRC32
            End Using
        Catch ex As Exception
            ' Any failure, such as a missing or locked file, returns an empty string and leaves
            ' TextBox3 unchanged.
            CRC32 = ""
        End Try
        Return CRC32
    End Function

    Private Sub btn07_Click(sender As System.Object, e As System.EventArgs) Handles btn07.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text.Trim <> "" Then
            ' Fires on every edit, so both checksums are recomputed whenever the text becomes the
            ' path of an existing file.
            If FileIO.FileSystem.FileExists(TextBox1.Text) = True Then
                GetMD5(TextBox1.Text)
                CRC32(TextBox1.Text)
            End If
        End If
    End Sub

    Private Sub Form3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()

        ' Clearing the box fires TextChanged, which does nothing for blank text.
        If FileIO.FileSystem.FileExists(TextBox1.Text) = False Then
            TextBox1.Text = ""
        End If
    End Sub

    Private Sub btn00_Click(sender As System.Object, e As System.EventArgs) Handles btn00.Click
        Dim openfile As OpenFileDialog = New OpenFileDialog
        openfile.Multiselect = False

        With openfile
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' A file that Form2.FileInUse reports as in use is never placed in TextBox1, so no
                ' checksum is computed for it.
                If Form2.FileInUse(.FileName) = True Then
                    MsgBox("Selected file is in use.", MsgBoxStyle.Critical, "Error")
                Else
                    ' Setting the text fires TextChanged, which computes both checksums.
                    TextBox1.Text = .FileName
                End If
            End If
        End With
    End Sub

    Private Sub btn01_Click(sender As System.Object, e As System.EventArgs) Handles btn01.Click
        ' Blank output is refused rather than copied.
        If TextBox2.Text.Trim <> "" Then
            Clipboard.SetText(TextBox2.Text)
        Else
            MsgBox("There is no text to copy.", MsgBoxStyle.OkOnly, "Copy Text Error")
        End If
    End Sub

    Private Sub btn02_Click(sender As System.Object, e As System.EventArgs) Handles btn02.Click
        If TextBox3.Text.Trim <> "" Then
            Clipboard.SetText(TextBox3.Text)
        Else
            MsgBox("There is no text to copy.", MsgBoxStyle.OkOnly, "Copy Text Error")
        End If
    End Sub

End Class
