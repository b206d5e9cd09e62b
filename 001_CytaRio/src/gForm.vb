' Draws a borderless window frame itself and places a strip of caption buttons in its top-right
' corner. The appearance properties store a value and repaint at once through Draw, which also
' runs on resize, visibility change and paint. Setting gFormState is what builds the button strip:
' MainControls picks which of the four buttons appear and wires their handlers. MeMax and
' ControlsLoc share MaxState and _BaseSize, so restoring a maximized window returns it to the last
' size recorded while it was not maximized.
Imports System.ComponentModel
Public Class gForm
    Inherits Form
    Private Movable As MoveFormWithoutBorder
    ''' <summary>
    ''' True while the form fills the working area; MeMax flips it and ControlsLoc reads it.
    ''' </summary>
    Private MaxState As Boolean
    Private btn1 As Button
    Private btn2 As Button
    Private btn3 As Button
    Private btn4 As Button
    ''' <summary>
    ''' Size to restore to; ControlsLoc refreshes it on each size change while the form is not
    ''' maximized.
    ''' </summary>
    Private _BaseSize As Size
    ''' <summary>
    ''' Holds the caption buttons; it stays empty until gFormState is first set, because only
    ''' MainControls fills it.
    ''' </summary>
    Private tbl As TableLayoutPanel
    Private _gBackColor As Color
    Private _gBorderColor As Color
    Private _gIconColor As Color
    Private _gTitleBackColor As Color
    Private _TitleFont As Font
    Private _gTitleForeColor As Color
    Private _IconImage As Image
    ''' <summary>
    ''' Defaults to HelpMinMaxClose, the enum's zero value, but no buttons exist until the property
    ''' setter runs.
    ''' </summary>
    Private _gFormState As WinState
    Private FontBtn As New Font("Tahoma", 6.75F)
    Public Sub New()
        btn1 = New Button
        btn2 = New Button
        btn3 = New Button
        btn4 = New Button
        tbl = New TableLayoutPanel
        Controls.Add(tbl)
        _TitleFont = New Font("Tahoma", 9.0F)
        FormBorderStyle = FormBorderStyle.None
        ' Movable's hook is turned off and on again by MeMax around maximizing.
        Movable = New MoveFormWithoutBorder(Me, Me)
    End Sub
    <Category("gAppearance")> _
    Public Property gBackColor() As Color
        Get
            Return _gBackColor
        End Get
        Set(ByVal value As Color)
            _gBackColor = value
            Draw()
        End Set
    End Property
    <Category("gAppearance")> _
    Public Property gBorderColor() As Color
        Get
            Return _gBorderColor
        End Get
        Set(ByVal value As Color)
            _gBorderColor = value
            Draw()
        End Set
    End Property
    <Category("gAppearance")> _
    Public Property gIconBackColor() As Color
        Get
            Return _gIconColor
        End Get
        Set(ByVal value As Color)
            _gIconColor = value
            Draw()
        End Set
    End Property
    <Category("gAppearance")> _
    Public Property gTitleBackColor() As Color
        Get
            Return _gTitleBackColor
        End Get
        Set(ByVal value As Color)
            _gTitleBackColor = value
            Me.tbl.BackColor = value
            Draw()
        End Set
    End Property
    <Category("gAppearance")> _
    Public Property TitleFont() As Font
        Get
            Return _TitleFont
        End Get
        Set(ByVal value As Font)
            _TitleFont = value
            Draw()
        End Set
    End Property
    <Category("gAppearance")> _
    Public Property gTitleForeColor() As Color
        Get
            Return _gTitleForeColor
        End Get
        Set(ByVal value As Color)
            _gTitleForeColor = value
            Draw()
        End Set
    End Property
    ''' <summary>
    ''' The only appearance property that does not repaint, since it stores a size and draws
    ''' nothing.
    ''' </summary>
    <Category("gAppearance")> _
    Public Property BaseSize() As Size
        Get
            Return _BaseSize
        End Get
        Set(ByVal value As Size)
            _BaseSize = value
        End Set
    End Property
    <Category("gAppearance")> _
    Public Property IconImage() As Image
        Get
            Return _IconImage
        End Get
        Set(ByVal value As Image)
            _IconImage = value
            Draw()
        End Set
    End Property
    <Category("gAppearance")> _
    Public Property gFormState() As WinState
        Get
            Return _gFormState
        End Get
        Set(ByVal value As WinState)
            _gFormState = value
            MainControls()
        End Set
    End Property
    ''' <summary>
    ''' Paints straight onto a Graphics from CreateGraphics, disposing it and every pen and brush at
    ''' the end of each call.
    ''' </summary>
    Private Sub Draw() Handles Me.Resize, Me.VisibleChanged, Me.Paint
        Dim _BorderPen As New Pen(_gBorderColor)
        Dim _gBrush As New SolidBrush(_gBackColor)
        Dim _gTitleBrush As New SolidBrush(_gTitleBackColor)
        Dim _gIconBrush As New SolidBrush(_gIconColor)
        Dim _gTitleTextBrush As New SolidBrush(Me._gTitleForeColor)
        Dim g As Graphics = Me.CreateGraphics()
        Dim FullRect As New Rectangle(0, 0, Width, Height)
        ' Geometry for a 400 by 300 form: frame (10,6,380,292), title band (5,9,390,40), status
        ' band (5,255,390,40) and icon box (5,2,56,56), which overlaps the frame's top-left
        ' corner.
        Dim FormRect As New Rectangle(10, 6, Width - 20, Height - 8)
        ' Each _Fix rectangle starts one pixel inside its outline so the fill leaves the one-pixel
        ' border visible.
        Dim FormRect_Fix As New Rectangle(11, 7, Width - 21, Height - 9)
        Dim TitleRect As New Rectangle(5, 9, Width - 10, 40)
        Dim TitleRect_Fix As New Rectangle(6, 10, Width - 11, 39)
        Dim StatusRect As New Rectangle(5, Height - 45, Width - 10, 40)
        Dim StatusRect_Fix As New Rectangle(6, Height - 44, Width - 11, 39)
        Dim IconBorderRect As New Rectangle(5, 2, 56, 56)
        Dim IconRect As New Rectangle(6, 3, 55, 55)
        g.FillRectangle(Brushes.LightPink, FullRect)
        g.DrawRectangle(_BorderPen, FormRect)
        g.FillRectangle(_gBrush, FormRect_Fix)
        g.DrawRectangle(_BorderPen, TitleRect)
        g.FillRectangle(_gTitleBrush, TitleRect_Fix)
        g.DrawRectangle(_BorderPen, StatusRect)
        g.FillRectangle(_gTitleBrush, StatusRect_Fix)
        g.DrawRectangle(_BorderPen, IconBorderRect)
        g.FillRectangle(_gIconBrush, IconRect)
        Dim txtSize As SizeF = g.MeasureString(Text, _TitleFont)
        Dim tH As Integer = CInt(txtSize.Height)
        ' Text starts at x 65, just right of the icon box, and is centred in the 40-pixel title
        ' band, e.g. a 14-pixel-high string gives y = 9 + 13 = 22.
        g.DrawString(Text, _TitleFont, _gTitleTextBrush, 65, 9 + ((40 - tH) / 2))
        If Not IconImage Is Nothing Then
            g.DrawImage(IconImage, IconRect)
        End If
        g.Dispose()
        _BorderPen.Dispose()
        _gBrush.Dispose()
        _gTitleBrush.Dispose()
        _gIconBrush.Dispose()
        _gTitleTextBrush.Dispose()
        ' The padding keeps docked child controls below the icon and title band and above the
        ' status band, which starts 45 pixels from the bottom.
        Me.Padding = New Padding(12, 60, 12, 50)
    End Sub
    Private Sub MainControls()
        ' Detaching the buttons and then removing column styles from last to first leaves an empty
        ' table to rebuild.
        tbl.Controls.Clear()
        Dim ColSt1 As New ColumnStyle(SizeType.Absolute, 30)
        Dim ColSt2 As New ColumnStyle(SizeType.Absolute, 30)
        Dim ColSt3 As New ColumnStyle(SizeType.Absolute, 30)
        Dim ColSt4 As New ColumnStyle(SizeType.Absolute, 30)
        If tbl.ColumnStyles.Count > 0 Then
            For i As Integer = tbl.ColumnStyles.Count - 1 To 0 Step -1
                tbl.ColumnStyles.RemoveAt(i)
            Next i
        End If
        tbl.BackColor = _gTitleBackColor
        ' Every branch keeps close (btn1) in the rightmost column, then maximize, minimize and
        ' help leftward, and sets the table 7 pixels from the form's right edge, e.g. Width 400
        ' with four buttons gives x = 400 - 127 = 273.
        If _gFormState = WinState.HelpMinMaxClose Then
            tbl.ColumnStyles.Add(ColSt1)
            tbl.ColumnStyles.Add(ColSt2)
            tbl.ColumnStyles.Add(ColSt3)
            tbl.ColumnStyles.Add(ColSt4)
            tbl.ColumnStyles(0).Width = 30
            tbl.ColumnStyles(1).Width = 30
            tbl.ColumnStyles(2).Width = 30
            tbl.ColumnStyles(3).Width = 30
            tbl.Controls.Add(btn4, 0, 0)
            tbl.Controls.Add(btn1, 3, 0)
            tbl.Controls.Add(btn2, 2, 0)
            tbl.Controls.Add(btn3, 1, 0)
            tbl.Size = New Size(120, 20)
            tbl.Location = New Point(Me.Width - 127, 12)
        ElseIf _gFormState = WinState.MinMaxClose Then
            tbl.Location = New Point(Me.Width - 97, 12)
            tbl.Size = New Size(90, 20)
            tbl.ColumnStyles.Add(ColSt1)
            tbl.ColumnStyles.Add(ColSt2)
            tbl.ColumnStyles.Add(ColSt3)
            tbl.ColumnStyles(0).Width = 30
            tbl.ColumnStyles(1).Width = 30
            tbl.ColumnStyles(2).Width = 30
            tbl.Controls.Add(btn1, 2, 0)
            tbl.Controls.Add(btn2, 1, 0)
            tbl.Controls.Add(btn3, 0, 0)
        ElseIf _gFormState = WinState.HelpMinClose Then
            tbl.Location = New Point(Me.Width - 97, 12)
            tbl.Size = New Size(90, 20)
            tbl.ColumnStyles.Add(ColSt1)
            tbl.ColumnStyles.Add(ColSt2)
            tbl.ColumnStyles.Add(ColSt3)
            tbl.ColumnStyles(0).Width = 30
            tbl.ColumnStyles(1).Width = 30
            tbl.ColumnStyles(2).Width = 30
            tbl.Controls.Add(btn1, 2, 0)
            tbl.Controls.Add(btn3, 1, 0)
            tbl.Controls.Add(btn4, 0, 0)
        ElseIf _gFormState = WinState.HelpMaxClose Then
            tbl.Location = New Point(Me.Width - 97, 12)
            tbl.Size = New Size(90, 20)
            tbl.ColumnStyles.Add(ColSt1)
            tbl.ColumnStyles.Add(ColSt2)
            tbl.ColumnStyles.Add(ColSt3)
            tbl.ColumnStyles(0).Width = 30
            tbl.ColumnStyles(1).Width = 30
            tbl.ColumnStyles(2).Width = 30
            tbl.Controls.Add(btn1, 2, 0)
            tbl.Controls.Add(btn2, 1, 0)
            tbl.Controls.Add(btn4, 0, 0)
        ElseIf _gFormState = WinState.HelpClose Then
            tbl.Location = New Point(Me.Width - 67, 12)
            tbl.Size = New Size(60, 20)
            tbl.ColumnStyles.Add(ColSt1)
            tbl.ColumnStyles.Add(ColSt2)
            tbl.ColumnStyles(0).Width = 30
            tbl.ColumnStyles(1).Width = 30
            tbl.Controls.Add(btn1, 1, 0)
            tbl.Controls.Add(btn4, 0, 0)
        ElseIf _gFormState = WinState.MinClose Then
            tbl.Location = New Point(Me.Width - 67, 12)
            tbl.Size = New Size(60, 20)
            tbl.ColumnStyles.Add(ColSt1)
            tbl.ColumnStyles.Add(ColSt2)
            tbl.ColumnStyles(0).Width = 30
            tbl.ColumnStyles(1).Width = 30
            tbl.Controls.Add(btn1, 1, 0)
            tbl.Controls.Add(btn3, 0, 0)
        ElseIf _gFormState = WinState.MaxClose Then
            tbl.Location = New Point(Me.Width - 67, 12)
            tbl.Size = New Size(60, 20)
            tbl.ColumnStyles.Add(ColSt1)
            tbl.ColumnStyles.Add(ColSt2)
            tbl.ColumnStyles(0).Width = 30
            tbl.ColumnStyles(1).Width = 30
            tbl.Controls.Add(btn1, 1, 0)
            tbl.Controls.Add(btn2, 0, 0)
        ElseIf _gFormState = WinState.Help Then
            tbl.Location = New Point(Me.Width - 37, 12)
            tbl.Size = New Size(30, 20)
            tbl.ColumnStyles.Add(ColSt1)
            tbl.ColumnStyles(0).Width = 30
            tbl.Controls.Add(btn4, 0, 0)
        ElseIf _gFormState = WinState.Close Then
            tbl.Location = New Point(Me.Width - 37, 12)
            tbl.Size = New Size(30, 20)
            tbl.ColumnStyles.Add(ColSt1)
            tbl.ColumnStyles(0).Width = 30
            tbl.Controls.Add(btn1, 0, 0)
        End If
        btn1.Text = "X"
        btn2.Text = "□"
        btn3.Text = "-"
        btn4.Text = "?"
        ' One font instance, made once for the form, is shared by all four buttons.
        btn1.Font = FontBtn
        btn2.Font = FontBtn
        btn3.Font = FontBtn
        btn4.Font = FontBtn
        btn1.BackColor = Color.Orange
        ' All four buttons get a one-pixel margin inside their 30-pixel columns.
        Try
            btn1.Margin = New Padding(1)
            btn2.Margin = New Padding(1)
            btn3.Margin = New Padding(1)
            btn4.Margin = New Padding(1)
        Catch ex As Exception
        End Try
        ' Each layout change runs this again, so the handlers of the previous one are removed first.
        RemoveHandler btn1.Click, AddressOf MeClose
        RemoveHandler btn2.Click, AddressOf MeMax
        RemoveHandler btn3.Click, AddressOf MeMin
        RemoveHandler btn4.Click, AddressOf OnHelpClick
        AddHandler btn1.Click, AddressOf MeClose
        AddHandler btn2.Click, AddressOf MeMax
        AddHandler btn3.Click, AddressOf MeMin
        AddHandler btn4.Click, AddressOf OnHelpClick
    End Sub
    Private Sub MeClose(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Toggles between the recorded base size and the primary screen's working area, centring the
    ''' form either way.
    ''' </summary>
    Private Sub MeMax(ByVal sender As Object, ByVal e As EventArgs)
        If MaxState Then
            MaxState = False
            Movable.EnableHook()
            Me.Size = _BaseSize
            Me.CenterToScreen()
        Else
            ' MaxState is set before resizing so the SizeChanged handler does not record the
            ' full-screen size as BaseSize.
            MaxState = True
            Movable.DisableHook()
            Me.Size = New Size(Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
            Me.CenterToScreen()
        End If
    End Sub
    Private Sub MeMin(ByVal sender As Object, ByVal e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Repositions the button table from its width alone, since the width tells how many 30-pixel
    ''' columns it has, e.g. 60 means two buttons at Width - 67.
    ''' </summary>
    Private Sub ControlsLoc() Handles Me.SizeChanged
        If Me.tbl.Width = 90 Then
            tbl.Location = New Point(Me.Width - 97, 10)
        ElseIf Me.tbl.Width = 120 Then
            tbl.Location = New Point(Me.Width - 127, 10)
        ElseIf Me.tbl.Width = 60 Then
            tbl.Location = New Point(Me.Width - 67, 10)
        Else
            tbl.Location = New Point(Me.Width - 37, 10)
        End If
        If Not MaxState Then BaseSize = Me.Size
    End Sub
    Public Event HelpClick(ByVal sender As Object, ByVal e As EventArgs)
    Private Sub OnHelpClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Reports the help button as sender, whichever control raised the click.
        RaiseEvent HelpClick(btn4, New EventArgs)
    End Sub
    ''' <summary>
    ''' Each member names the caption buttons MainControls shows, and its first member is the
    ''' default value of gFormState.
    ''' </summary>
    Public Enum WinState
        HelpMinMaxClose
        MinMaxClose
        HelpMinClose
        HelpMaxClose
        HelpClose
        MinClose
        MaxClose
        Help
        Close
        None
    End Enum
End Class
