''' <summary>
''' A gFormRTL window with its help button, and a PrivaRia.TextBox with a length limit of ten.
''' </summary>
Public Class ExampleForm
    Inherits CytaRio.gFormRTL

    ''' <summary>
    ''' Past ten characters the box takes the Khaki error colour and shows its icon button, whose
    ''' click raises btnClick, answered below.
    ''' </summary>
    Private WithEvents Box As New PrivaRia.TextBox With {.Limitation = 10, .ErrorColor = Color.Khaki, .Location = New Point(20, 80), .Width = 300}

    Public Sub New()
        Text = "Example"
        Size = New Size(440, 200)
        gBackColor = Color.WhiteSmoke
        gIconBackColor = Color.Gray
        gTitleBackColor = Color.SteelBlue
        gTitleForeColor = Color.White
        ' Four caption buttons; the help one raises HelpClick, answered below.
        gFormState = WinState.HelpMinMaxClose
        Controls.Add(Box)
    End Sub

    ''' <summary>
    ''' Runs this window as the application's main form.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New ExampleForm)
    End Sub

    Private Sub ExampleForm_HelpClick(sender As Object, e As EventArgs) Handles Me.HelpClick
        MsgBox("Type more than ten characters, then click the icon in the box.", MsgBoxStyle.Information, "Help")
    End Sub

    Private Sub Box_btnClick(sender As Object, e As EventArgs) Handles Box.btnClick
        MsgBox("The text is longer than " & Box.Limitation & " characters.", MsgBoxStyle.Exclamation, "Limit")
    End Sub
End Class
