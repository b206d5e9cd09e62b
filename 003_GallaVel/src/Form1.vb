''' <summary>
''' Centres itself when loaded, shows the running program's title and version on two lines in
''' Label1, and closes on btn07.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        Label1.Text = My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub btn07_Click(sender As System.Object, e As System.EventArgs) Handles btn07.Click
        Me.Close()
    End Sub

End Class
