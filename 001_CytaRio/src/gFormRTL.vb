' Provides a borderless form that paints its own frame, top and bottom title bands, icon box and
' title text, and hosts a right-to-left strip of caption buttons (close, maximize, minimize,
' help). Appearance setters and the Resize, VisibleChanged and Paint events all call Draw, which
' paints straight onto the form's surface. Assigning gFormState is what runs MainControls and
' builds the button strip, so no buttons appear until it is set. Dragging comes from a
' MoveFormWithoutBorder hook on the form itself. MeMax swaps between the primary screen's working
' area and BaseSize, which ControlsLoc keeps equal to the last non-maximized size.
Option Strict On
Option Explicit On
Option Infer On

''' <summary>
''' Form-y s ovladacími tlačítky.
''' </summary>
''' <CreateDate>2010/04/011</CreateDate>
''' <LastChange>2010/04/01</LastChange>
Public Class gFormRTL
    Inherits Form

    ''' <summary>
    ''' Výčet přepínače Help,Minimize,Maximize,Close.
    ''' </summary>
    Public Enum WinState
        ''' <summary>
        ''' Each name lists its buttons in column order from column 0 upward; here help sits in
        ''' column 0, then minimize, maximize and close in column 3.
        ''' </summary>
        HelpMinMaxClose = 0
        MinMaxClose = 1
        HelpMinClose = 2
        HelpMaxClose = 3
        HelpClose = 4
        MinClose = 5
        MaxClose = 6
        Help = 7
        Close = 8
        ''' <summary>
        ''' None matches no branch in MainControls, so the strip is cleared and left with no columns
        ''' or buttons.
        ''' </summary>
        None = 9
    End Enum

#Region " Propeties & events "

    ''' <summary>
    ''' Využito event pro zpracování mimohlasného kliknutí na button Help.
    ''' </summary>
    ''' <CreateDate>2010/03/01</CreateDate>
    ''' <LastChange>2010/03/01</LastChange>
    Public Event HelpClick(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Uses the form as both the grab handle and the thing moved; MeMax disables it while maximized
    ''' and enables it again on restore.
    ''' </summary>
    Private Movable As MoveFormWithoutBorder
    ''' <summary>
    ''' True while the form fills the working area; ControlsLoc reads it to decide whether a size
    ''' change counts as the normal size.
    ''' </summary>
    Private MaxState As Boolean
    ''' <summary>
    ''' btn1 closes, btn2 toggles maximize, btn3 minimizes and btn4 raises HelpClick; the four are
    ''' created once and reused by every call of MainControls.
    ''' </summary>
    Private btn1 As Button
    Private btn2 As Button
    Private btn3 As Button
    Private btn4 As Button
    ''' <summary>
    ''' Last size seen while not maximized, so MeMax can restore it.
    ''' </summary>
    Private _BaseSize As Size
    ''' <summary>
    ''' Holds the caption buttons in 30-pixel columns; it is rebuilt on each gFormState change.
    ''' </summary>
    Private tbl As TableLayoutPanel
    Private painted As Boolean
    Private l As Integer
    Private _Painted As Boolean
    ''' <summary>
    ''' One font instance shared by all four buttons.
    ''' </summary>
    Private FontForButtons As New Font("Tahoma", 6.75F)

    ''' <summary>
    ''' Builds the buttons and the panel but places no button; only the gFormState setter fills the
    ''' panel.
    ''' </summary>
    Public Sub New()
        Me.btn1 = New Button
        Me.btn2 = New Button
        Me.btn3 = New Button
        Me.btn4 = New Button
        Me.tbl = New TableLayoutPanel
        Me.Controls.Add(Me.tbl)
        ' Default title font so Draw has one to measure before TitleFont is ever set.
        Me._TitleFont = New Font("Tahoma", 9.0F)
        ' With no system border and caption, this class supplies dragging, the caption buttons and
        ' the frame.
        Me.FormBorderStyle = FormBorderStyle.None
        ' Created last, once the form's own setup is done; only presses on the form's own surface
        ' start a drag, since child controls receive their own mouse events.
        Me.Movable = New MoveFormWithoutBorder(Me, Me)
    End Sub

#Region " Appearance "

    ''' <summary>
    ''' Barva pozadí hlavního formu
    ''' </summary>
    Private _gBackColor As Color
    <System.ComponentModel.Category("gAppearance")> _
    Public Overloads Property gBackColor() As Color
        Get
            Return Me._gBackColor
        End Get
        Set(ByVal Value As Color)
            Me._gBackColor = Value
            ' Repaints at once so the new colour shows without waiting for a resize or paint
            ' message.
            Draw()
        End Set
    End Property

    ''' <summary>
    ''' Barva okraje hlavního formu
    ''' </summary>
    Private _gBorderColor As Color
    <System.ComponentModel.Category("gAppearance")> _
    Public Overloads Property gBorderColor() As Color
        Get
            Return Me._gBorderColor
        End Get
        Set(ByVal Value As Color)
            Me._gBorderColor = Value
            Draw()
        End Set
    End Property

    ''' <summary>
    ''' Barva ikony
    ''' </summary>
    Private _gIconColor As Color
    <System.ComponentModel.Category("gAppearance")> _
    Public Overloads Property gIconBackColor() As Color
        Get
            Return Me._gIconColor
        End Get
        Set(ByVal Value As Color)
            Me._gIconColor = Value
            Draw()
        End Set
    End Property

    ''' <summary>
    ''' Barva titulkového panelu
    ''' </summary>
    Private _gTitleBackColor As Color
    <System.ComponentModel.Category("gAppearance")> _
    Public Overloads Property gTitleBackColor() As Color
        Get
            Return Me._gTitleBackColor
        End Get
        Set(ByVal Value As Color)
            Me._gTitleBackColor = Value
            ' The panel paints its own background, which Draw never touches, so its colour is set
            ' here as well.
            Me.tbl.BackColor = Value
            Draw()
        End Set
    End Property

    ''' <summary>
    ''' Řez písma pro text titlku.
    ''' </summary>
    Private _TitleFont As Font
    <System.ComponentModel.Category("gAppearance")> _
    Public Overloads Property TitleFont() As Font
        Get
            Return Me._TitleFont
        End Get
        Set(ByVal Value As Font)
            Me._TitleFont = Value
            Draw()
        End Set
    End Property

    ''' <summary>
    ''' Barva písma pro text titlku.
    ''' </summary>
    Private _gTitleForeColor As Color
    <System.ComponentModel.Category("gAppearance")> _
    Public Overloads Property gTitleForeColor() As Color
        Get
            Return Me._gTitleForeColor
        End Get
        Set(ByVal Value As Color)
            Me._gTitleForeColor = Value
            Draw()
        End Set
    End Property

    ''' <summary>
    ''' Velikost formu.
    ''' </summary>
    <System.ComponentModel.Category("gAppearance")> _
    Public Overloads Property BaseSize() As Size
        Get
            Return Me._BaseSize
        End Get
        Set(ByVal Value As Size)
            ' Only stores the size; it neither resizes nor repaints, and ControlsLoc overwrites it
            ' on every size change while not maximized.
            Me._BaseSize = Value
        End Set
    End Property

    ''' <summary>
    ''' Obrázek ikony.
    ''' </summary>
    Dim _IconImage As Image
    <System.ComponentModel.Category("gAppearance")> _
    Public Overloads Property IconImage() As Image
        Get
            Return Me._IconImage
        End Get
        Set(ByVal Value As Image)
            Me._IconImage = Value
            Draw()
        End Set
    End Property

    Dim _gFormState As WinState
    <System.ComponentModel.Category("gAppearance")> _
    Public Overloads Property gFormState() As WinState
        Get
            Return Me._gFormState
        End Get
        Set(ByVal Value As WinState)
            Me._gFormState = Value
            ' Rebuilds the whole button strip for the new state.
            MainControls()
        End Set
    End Property

#End Region

#End Region

#Region " Methods "

    ''' <summary>
    ''' Vykreslení.
    ''' </summary>
    Private Sub Draw() Handles Me.Resize, Me.VisibleChanged, Me.Paint

        ' Runs on Resize, VisibleChanged, Paint and every appearance setter; it paints in layers
        ' (pink backdrop, body, bands, icon box, text, image), frees each pen and brush at the
        ' end, and sets Padding so docked content stays clear of the top 60 and bottom 50 pixels.
        Dim BorderPen As New Pen(Me._gBorderColor)
        Dim BodyRect As Rectangle
        Dim brush As SolidBrush
        Dim IconRect As Rectangle
        Dim IconRect2 As Rectangle
        Dim IconBrush As SolidBrush
        Dim TitleBrush As SolidBrush
        Dim TextBrush As SolidBrush

        ' Form
        Dim FormRect As New Rectangle(0, 0, _
            Me.Width, Me.Height)

        ' Body
        BodyRect = New Rectangle(10, 6, _
           Me.Width - 20, Me.Height - 8)

        ' The fill sits one pixel inside the outline: with width 300, the outline runs x 10 to 290
        ' and the fill covers 11 to 289.
        Dim BodyRect2 As New Rectangle() With {.X = 11, .Y = 7, .Width = Me.Width - 21, .Height = Me.Height - 9}

        Dim UpperTitlePanelRect As Rectangle
        Dim UpperTitlePanelRectShadow As Rectangle

        ' Upper Containter
        UpperTitlePanelRect = New Rectangle(5, 9, _
            Me.Width - 10, 40)

        ' Same one-pixel inset for the top band: outline y 9 to 49, fill y 10 to 48.
        UpperTitlePanelRectShadow = New Rectangle(6, 10, _
           Me.Width - 11, 39)

        ' Bottom Containter
        Dim BottomTitlePanelRect As Rectangle
        Dim BottomTitlePanelRectShadow As Rectangle

        ' The bottom band hangs 45 pixels above the bottom edge; with height 400 its outline spans
        ' y 355 to 395.
        BottomTitlePanelRect = New Rectangle(5, Me.Height - 45, _
            Me.Width - 10, 40)

        BottomTitlePanelRectShadow = New Rectangle(6, Me.Height - 44, _
           Me.Width - 11, 39)

        ' Form icon
        IconRect = New Rectangle(Width - 61, 2, 56, 56)
        ' The icon square overlaps the right end of the top band; the image is stretched to this
        ' 55-pixel box.
        IconRect2 = New Rectangle(Width - 60, 3, 55, 55)

        ' Upper title panel
        brush = New SolidBrush(Me._gBackColor)
        TitleBrush = New SolidBrush(Me._gTitleBackColor)
        IconBrush = New SolidBrush(Me._gIconColor)
        TextBrush = New SolidBrush(Me._gTitleForeColor)

        Dim g As Graphics
        ' Paints outside a paint event's own Graphics, so this object is created here and disposed
        ' once drawing ends.
        g = Me.CreateGraphics

        ' Draw form

        g.FillRectangle(System.Drawing.Brushes.LightPink, FormRect)
        g.DrawRectangle(BorderPen, BodyRect)
        g.FillRectangle(brush, BodyRect2)

        g.DrawRectangle(BorderPen, UpperTitlePanelRect)

        g.FillRectangle(TitleBrush, UpperTitlePanelRectShadow)

        g.DrawRectangle(BorderPen, BottomTitlePanelRect)

        g.FillRectangle(TitleBrush, BottomTitlePanelRectShadow)

        g.DrawRectangle(BorderPen, IconRect)
        g.FillRectangle(IconBrush, IconRect2)

        ' Draw title

        Dim MeasSize As SizeF
        Dim FontHeight As Integer
        Dim FontWidth As Integer
        ' The measured size positions the title right-aligned and vertically centred in the top
        ' band.
        MeasSize = g.MeasureString(Me.Text, Me._TitleFont)
        FontHeight = CInt(MeasSize.Height)
        FontWidth = CInt(MeasSize.Width)

        ' Ends the text 65 pixels from the right, left of the icon box at Width-61; with width 400
        ' and text 100x15 it starts at x 235, y 9+(40-15)/2 = 21.5.
        g.DrawString(Me.Text, Me._TitleFont, TextBrush, _
            CSng(Me.Width - 65 - FontWidth), CSng(9 + ((40 - FontHeight) / 2)))

        ' Draw icon
        If Not Me.IconImage Is Nothing Then
            g.DrawImage(Me.IconImage, IconRect2)
        End If
        g.Dispose()
        BorderPen.Dispose()
        brush.Dispose()
        TitleBrush.Dispose()
        IconBrush.Dispose()
        TextBrush.Dispose()

        ' Set padding

        Me.Padding = New Padding(12, 60, 12, 50)

    End Sub

    ''' <summary>
    ''' Vykreslení control boxu dle variant.
    ''' </summary>
    Private Sub MainControls()
        ' Starts from an empty panel so buttons from the previous state do not linger.
        Me.tbl.Controls.Clear()
        Me.tbl.RightToLeft = Windows.Forms.RightToLeft.Yes


        If Me.tbl.ColumnStyles.Count > 0 Then
            ' Walks backwards so each RemoveAt leaves the lower indices unchanged.
            For l As Integer = Me.tbl.ColumnStyles.Count - 1 To 0 Step -1
                Me.tbl.ColumnStyles.RemoveAt(l)
            Next
        End If

        ' Sits inside the top band, which spans y 9 to 49, near its left end.
        Me.tbl.Location = New Point(7, 12)
        Me.tbl.BackColor = Me._gTitleBackColor

        ' Fresh 30-pixel styles each call; a branch adds one per button it shows, and the panel
        ' width is 30 times that count, 20 high.
        Dim columnStyle1 As _
            New ColumnStyle(SizeType.Absolute, 30)
        Dim columnStyle2 As _
            New ColumnStyle(SizeType.Absolute, 30)
        Dim columnStyle3 As _
            New ColumnStyle(SizeType.Absolute, 30)
        Dim columnStyle4 As _
            New ColumnStyle(SizeType.Absolute, 30)

        ' Choose state
        If Me._gFormState = WinState.HelpMinMaxClose Then
            Me.tbl.ColumnStyles.Add(columnStyle1)
            Me.tbl.ColumnStyles.Add(columnStyle2)
            Me.tbl.ColumnStyles.Add(columnStyle3)
            Me.tbl.ColumnStyles.Add(columnStyle4)

            Me.tbl.ColumnStyles(0).Width = 30
            Me.tbl.ColumnStyles(1).Width = 30
            Me.tbl.ColumnStyles(2).Width = 30
            Me.tbl.ColumnStyles(3).Width = 30

            ' Column 0 takes the first button in the state's name, column 3 the last.
            Me.tbl.Controls.Add(Me.btn4, 0, 0)
            Me.tbl.Controls.Add(Me.btn1, 3, 0)
            Me.tbl.Controls.Add(Me.btn2, 2, 0)
            Me.tbl.Controls.Add(Me.btn3, 1, 0)
            Me.tbl.Size = New Size(120, 20)
        ElseIf Me._gFormState = WinState.MinMaxClose Then
            ' Three buttons, so 3 x 30 = 90 pixels wide.
            Me.tbl.Size = New Size(90, 20)
            Me.tbl.ColumnStyles.Add(columnStyle1)
            Me.tbl.ColumnStyles.Add(columnStyle2)
            Me.tbl.ColumnStyles.Add(columnStyle3)

            Me.tbl.ColumnStyles(0).Width = 30
            Me.tbl.ColumnStyles(1).Width = 30
            Me.tbl.ColumnStyles(2).Width = 30

            Me.tbl.Controls.Add(Me.btn1, 2, 0)
            Me.tbl.Controls.Add(Me.btn2, 1, 0)
            Me.tbl.Controls.Add(Me.btn3, 0, 0)
        ElseIf Me._gFormState = WinState.HelpMinClose Then
            Me.tbl.Size = New Size(90, 20)
            Me.tbl.ColumnStyles.Add(columnStyle1)
            Me.tbl.ColumnStyles.Add(columnStyle2)
            Me.tbl.ColumnStyles.Add(columnStyle3)

            Me.tbl.ColumnStyles(0).Width = 30
            Me.tbl.ColumnStyles(1).Width = 30
            Me.tbl.ColumnStyles(2).Width = 30

            Me.tbl.Controls.Add(Me.btn1, 2, 0)
            Me.tbl.Controls.Add(Me.btn3, 1, 0)
            Me.tbl.Controls.Add(Me.btn4, 0, 0)
        ElseIf Me._gFormState = WinState.HelpMaxClose Then
            Me.tbl.Size = New Size(90, 20)
            Me.tbl.ColumnStyles.Add(columnStyle1)
            Me.tbl.ColumnStyles.Add(columnStyle2)
            Me.tbl.ColumnStyles.Add(columnStyle3)

            Me.tbl.ColumnStyles(0).Width = 30
            Me.tbl.ColumnStyles(1).Width = 30
            Me.tbl.ColumnStyles(2).Width = 30

            Me.tbl.Controls.Add(Me.btn1, 2, 0)
            Me.tbl.Controls.Add(Me.btn2, 1, 0)
            Me.tbl.Controls.Add(Me.btn4, 0, 0)
        ElseIf Me._gFormState = WinState.HelpClose Then
            ' Two-button states are 60 pixels wide.
            Me.tbl.Size = New Size(60, 20)
            Me.tbl.ColumnStyles.Add(columnStyle1)
            Me.tbl.ColumnStyles.Add(columnStyle2)

            Me.tbl.ColumnStyles(0).Width = 30
            Me.tbl.ColumnStyles(1).Width = 30

            Me.tbl.Controls.Add(Me.btn1, 1, 0)
            Me.tbl.Controls.Add(Me.btn4, 0, 0)
        ElseIf Me._gFormState = WinState.MinClose Then
            Me.tbl.Size = New Size(60, 20)
            Me.tbl.ColumnStyles.Add(columnStyle1)
            Me.tbl.ColumnStyles.Add(columnStyle2)

            Me.tbl.ColumnStyles(0).Width = 30
            Me.tbl.ColumnStyles(1).Width = 30

            Me.tbl.Controls.Add(Me.btn1, 1, 0)
            Me.tbl.Controls.Add(Me.btn3, 0, 0)
        ElseIf Me._gFormState = WinState.MaxClose Then
            Me.tbl.Size = New Size(60, 20)
            Me.tbl.ColumnStyles.Add(columnStyle1)
            Me.tbl.ColumnStyles.Add(columnStyle2)

            Me.tbl.ColumnStyles(0).Width = 30
            Me.tbl.ColumnStyles(1).Width = 30

            Me.tbl.Controls.Add(Me.btn1, 1, 0)
            Me.tbl.Controls.Add(Me.btn2, 0, 0)
        ElseIf Me._gFormState = WinState.Help Then
            ' Single-button states are 30 pixels wide.
            Me.tbl.Size = New Size(30, 20)
            Me.tbl.ColumnStyles.Add(columnStyle1)

            Me.tbl.ColumnStyles(0).Width = 30

            Me.tbl.Controls.Add(Me.btn4, 0, 0)
        ElseIf Me._gFormState = WinState.Close Then
            Me.tbl.Size = New Size(30, 20)
            Me.tbl.ColumnStyles.Add(columnStyle1)

            Me.tbl.ColumnStyles(0).Width = 30

            Me.tbl.Controls.Add(Me.btn1, 0, 0)
        End If


        ' Captions and font go on all four buttons, even ones left out of the panel, so a later
        ' state change finds them ready.
        Me.btn1.Text = "X"
        Me.btn2.Text = "□"
        Me.btn3.Text = "-"
        Me.btn4.Text = "?"

        Me.btn1.Font = FontForButtons
        Me.btn2.Font = FontForButtons
        Me.btn3.Font = FontForButtons
        Me.btn4.Font = FontForButtons

        Me.btn1.BackColor = Color.Orange

        Try
            Me.btn1.Margin = New Padding(1)
            Me.btn2.Margin = New Padding(1)
            Me.btn3.Margin = New Padding(1)
            Me.btn4.Margin = New Padding(1)
        Catch ex As Exception

        End Try

        ' Each change of state runs this again, so the handlers of the previous one are removed first.
        RemoveHandler btn1.Click, AddressOf MeClose
        RemoveHandler btn2.Click, AddressOf MeMax
        RemoveHandler btn3.Click, AddressOf MeMin
        RemoveHandler btn4.Click, AddressOf OnHelpClick
        ' RemoveHandler of a delegate not yet added does nothing, so the first call behaves the
        ' same and each button keeps exactly one subscription.
        AddHandler btn1.Click, AddressOf MeClose
        AddHandler btn2.Click, AddressOf MeMax
        AddHandler btn3.Click, AddressOf MeMin
        AddHandler btn4.Click, AddressOf OnHelpClick

    End Sub

    ''' <summary>
    ''' Zavření okna.
    ''' </summary>
    Private Sub MeClose(ByVal sender As Object, ByVal e As EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Maximalizace okna.
    ''' </summary>
    Private Sub MeMax(ByVal sender As Object, ByVal e As EventArgs)
        ' Toggles between maximized and restored; MaxState is switched before the size changes, so
        ' ControlsLoc, fired by that change, keeps the old size in BaseSize.
        If MaxState Then
            MaxState = False
            ' Restoring re-enables dragging and returns to the size ControlsLoc recorded before
            ' maximizing.
            Movable.EnableHook()
            Me.Size = Me._BaseSize
            Me.CenterToScreen()
        Else
            MaxState = True
            ' Disabling also ends any drag in progress, so the full-screen form cannot be moved.
            Movable.DisableHook()
            Me.Size = New Size( _
          Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width, _
          Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height)
            ' Centring a form the size of the working area places it over that area.
            Me.CenterToScreen()
        End If
    End Sub

    ''' <summary>
    ''' Minimalizace okna.
    ''' </summary>
    Private Sub MeMin(ByVal sender As Object, ByVal e As EventArgs)
        ' Minimizing goes through WindowState and leaves MaxState as it was, so
        ' restore-from-minimize keeps the maximized or normal size.
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Pozicování control boxu.
    ''' </summary>
    Private Sub ControlsLoc() Handles Me.SizeChanged
        ' Every normal-state size change, including user resizes, updates BaseSize, so restore
        ' uses the latest one.
        If Not MaxState Then
            Me.BaseSize = Me.Size
        End If
    End Sub

#Region " Events "

    Private Sub gFormRTL_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Flag set once the form has first been shown.
        Me._Painted = True
    End Sub

    ''' <summary>
    ''' Vyvolá event indikující kliknutím na btn4.
    ''' </summary>
    Private Sub OnHelpClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Passes btn4 rather than the form as sender; what help does is left to subscribers.
        RaiseEvent HelpClick(Me.btn4, New EventArgs)
    End Sub

#End Region

#End Region

End Class
