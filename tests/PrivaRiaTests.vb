''' <summary>
''' Checks the PrivaRia controls through their events and the TextBox's private icon button, reached
''' with Ui.Field. A TextBox whose text goes past Limitation takes ErrorColor and shows an image
''' button docked right, whose click raises btnClick with the button as sender; back within the
''' limit it turns white again and hides the button. With no limit set, even 100 characters leave it
''' normal, and right to left docks the button left. SimpleFlatButton takes OnColor on mouse enter
''' and NormalColor on leave, driven through Ui.Raise.
''' </summary>
Public Class PrivaRiaTests

    <Fact>
    Public Sub TextBoxPastItsLimitShowsTheErrorAndBackUnderItIsNormal()
        Dim form As New Form
        Dim box As New PrivaRia.TextBox With {.Limitation = 5, .ErrorColor = Color.Red}
        form.Controls.Add(box)
        form.Show()
        Dim clicked As Object = Nothing
        AddHandler box.btnClick, Sub(sender, e) clicked = sender
        Dim icon As Button = Field(Of Button)(box, "btn")

        box.Text = "123456"
        Assert.Equal(Color.Red, box.BackColor)
        Assert.True(icon.Visible)
        Assert.NotNull(icon.Image)
        Assert.Equal(DockStyle.Right, icon.Dock)
        icon.PerformClick()
        Assert.Same(icon, clicked)

        box.Text = "12345"
        Assert.Equal(Color.White, box.BackColor)
        Assert.False(icon.Visible)
        form.Close()
    End Sub

    <Fact>
    Public Sub TextBoxWithoutALimitNeverShowsTheError()
        Dim box As New PrivaRia.TextBox With {.ErrorColor = Color.Red}
        box.Text = New String("x"c, 100)
        Assert.Equal(Color.White, box.BackColor)
        Assert.False(Field(Of Button)(box, "btn").Visible)
    End Sub

    <Fact>
    Public Sub TextBoxRightToLeftDocksTheIconLeft()
        Dim box As New PrivaRia.TextBox With {.Limitation = 1, .RightToLeft = RightToLeft.Yes}
        box.Text = "ab"
        Assert.Equal(DockStyle.Left, Field(Of Button)(box, "btn").Dock)
    End Sub

    <Fact>
    Public Sub FlatButtonTakesItsHoverColourAndGivesItBack()
        Dim button As New PrivaRia.SimpleFlatButton With {.BackColor = Color.SkyBlue, .NormalColor = Color.SkyBlue, .OnColor = Color.CornflowerBlue}
        Raise(button, "OnMouseEnter", EventArgs.Empty)
        Assert.Equal(Color.CornflowerBlue, button.BackColor)
        Raise(button, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal(Color.SkyBlue, button.BackColor)
    End Sub

End Class
