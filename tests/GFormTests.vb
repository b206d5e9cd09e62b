Imports WinState = CytaRio.gForm.WinState

''' <summary>
''' Each test shows its own gForm, reaches its private caption buttons and table with Ui.Field, and
''' closes it.
''' </summary>
Public Class GFormTests

    Private Function Shown(ByVal state As WinState) As CytaRio.gForm
        ' A width of 400 fixes the table positions expected below.
        Dim form As New CytaRio.gForm With {.Size = New Size(400, 300), .gFormState = state, .Text = "Title"}
        form.Show()
        Return form
    End Function

    Private Function Caption(ByVal form As Form, ByVal name As String) As Button
        Return Field(Of Button)(form, name)
    End Function

    ''' <summary>
    ''' The caption buttons of a layout, read left to right, with the table's width and left edge.
    ''' </summary>
    Private Function Row(ByVal form As Form) As String
        Dim tbl As TableLayoutPanel = Field(Of TableLayoutPanel)(form, "tbl")
        ' Ordered by column, so the text reads left to right whatever order the buttons were added
        ' in.
        Dim texts = tbl.Controls.Cast(Of Control).OrderBy(Function(c) tbl.GetColumn(c)).Select(Function(c) c.Text)
        Return String.Join("", texts) & " " & tbl.Width & " @" & tbl.Left
    End Function

    <Fact>
    Public Sub EachLayoutShowsItsButtonsWithCloseRightmost()
        ' Buttons are 30 wide and the table's right edge sits 7 from the form's: 400 - 7 - 120
        ' gives 273, 400 - 7 - 30 gives 363.
        Dim expected As New Dictionary(Of WinState, String) From {
            {WinState.HelpMinMaxClose, "?-□X 120 @273"}, {WinState.MinMaxClose, "-□X 90 @303"},
            {WinState.HelpMinClose, "?-X 90 @303"}, {WinState.HelpMaxClose, "?□X 90 @303"},
            {WinState.HelpClose, "?X 60 @333"}, {WinState.MinClose, "-X 60 @333"},
            {WinState.MaxClose, "□X 60 @333"}, {WinState.Help, "? 30 @363"}, {WinState.Close, "X 30 @363"}}
        For Each pair In expected
            Dim form As CytaRio.gForm = Shown(pair.Key)
            Assert.Equal(pair.Value, Row(form))
            form.Close()
        Next
        Dim empty As CytaRio.gForm = Shown(WinState.None)
        ' With no buttons the table stays empty.
        Assert.Equal(0, Field(Of TableLayoutPanel)(empty, "tbl").Controls.Count)
        empty.Close()
    End Sub

    <Fact>
    Public Sub FormIsBorderlessAndCloseButtonClosesIt()
        Dim form As CytaRio.gForm = Shown(WinState.MinMaxClose)
        Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
        ' btn1 is the close button in every layout.
        Caption(form, "btn1").PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub MaximiseFillsTheWorkingAreaAndRestoresTheLastNormalSize()
        Dim form As CytaRio.gForm = Shown(WinState.MinMaxClose)
        ' A second setting, as by the designer and then by code, must not make one click toggle twice.
        form.gFormState = WinState.MinMaxClose
        ' btn2 maximises to the screen's working area while BaseSize keeps the last normal size,
        ' which the second click restores.
        Caption(form, "btn2").PerformClick()
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Size, form.Size)
        Assert.Equal(New Size(400, 300), form.BaseSize)
        Caption(form, "btn2").PerformClick()
        Assert.Equal(New Size(400, 300), form.Size)
        form.Close()
    End Sub

    <Fact>
    Public Sub MinimiseAndHelpButtons()
        Dim form As CytaRio.gForm = Shown(WinState.HelpMinMaxClose)
        form.gFormState = WinState.HelpMinMaxClose
        Dim helpSenders As New List(Of Object)
        AddHandler form.HelpClick, Sub(sender, e) helpSenders.Add(sender)
        ' btn4 raises HelpClick with itself as sender; btn3 minimises.
        Caption(form, "btn4").PerformClick()
        Assert.Equal({Caption(form, "btn4")}, helpSenders)
        Caption(form, "btn3").PerformClick()
        ' Minimising goes through the window manager, so the test waits for the state to change.
        Assert.True(WaitFor(Function() form.WindowState = FormWindowState.Minimized))
        form.Close()
    End Sub

    <Fact>
    Public Sub LeftDragMovesTheFormByThePointerOffsetButNotWhileMaximised()
        Dim form As CytaRio.gForm = Shown(WinState.MinMaxClose)
        form.Location = New Point(100, 100)
        ' Down at (10,5) and a move to (14,8) shift the form by (4,3).
        Raise(form, "OnMouseDown", Mouse(10, 5))
        Raise(form, "OnMouseMove", Mouse(14, 8))
        Assert.Equal(New Point(104, 103), form.Location)
        Raise(form, "OnMouseUp", Mouse(14, 8))
        ' Once the button is up, moves no longer drag.
        Raise(form, "OnMouseMove", Mouse(30, 30))
        Assert.Equal(New Point(104, 103), form.Location)
        ' A right-button press does not start a drag.
        Raise(form, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 10, 5, 0))
        Raise(form, "OnMouseMove", Mouse(30, 30))
        Assert.Equal(New Point(104, 103), form.Location)

        Caption(form, "btn2").PerformClick()
        Dim maximised As Point = form.Location
        ' Maximised, the same left drag leaves the form where it is.
        Raise(form, "OnMouseDown", Mouse(10, 5))
        Raise(form, "OnMouseMove", Mouse(14, 8))
        Assert.Equal(maximised, form.Location)
        form.Close()
    End Sub

    <Fact>
    Public Sub ResizeReanchorsTheButtonsAndRecordsTheSize()
        Dim form As CytaRio.gForm = Shown(WinState.HelpMinMaxClose)
        ' Resizing moves the table to 500 - 7 - 120 = 373 and records the new size as BaseSize.
        form.Size = New Size(500, 320)
        Assert.Equal(New Point(373, 10), Field(Of TableLayoutPanel)(form, "tbl").Location)
        Assert.Equal(New Size(500, 320), form.BaseSize)
        form.Close()
    End Sub

    <Fact>
    Public Sub RightToLeftFormPutsTheButtonsLeftWithCloseLeftmost()
        Dim form As New CytaRio.gFormRTL With {.Size = New Size(400, 300), .gFormState = CytaRio.gFormRTL.WinState.HelpMinMaxClose}
        form.Show()
        Dim tbl As TableLayoutPanel = Field(Of TableLayoutPanel)(form, "tbl")
        ' Right to left, the table sits at the left edge and column 3, drawn leftmost, holds
        ' close.
        Assert.Equal(New Point(7, 12), tbl.Location)
        Assert.Equal(RightToLeft.Yes, tbl.RightToLeft)
        Assert.Equal(3, tbl.GetColumn(Caption(form, "btn1")))
        Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
        form.Location = New Point(100, 100)
        ' Dragging and maximising work as in the left-to-right form.
        Raise(form, "OnMouseDown", Mouse(10, 5))
        Raise(form, "OnMouseMove", Mouse(14, 8))
        Assert.Equal(New Point(104, 103), form.Location)
        form.gFormState = CytaRio.gFormRTL.WinState.HelpMinMaxClose
        Caption(form, "btn2").PerformClick()
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Size, form.Size)
        form.Close()
    End Sub

End Class
