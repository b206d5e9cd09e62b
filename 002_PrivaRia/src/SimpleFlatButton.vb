''' <summary>
''' Popup-style button that paints its background OnColor while the pointer is over it and
''' NormalColor after the pointer leaves.
''' </summary>
Public Class SimpleFlatButton
    Inherits Button

    Dim _NormalColor As Color
    Dim _OnColor As Color

    Property OnColor() As Color
        Get
            Return _OnColor
        End Get
        Set(ByVal value As Color)
            _OnColor = value
        End Set
    End Property

    Property NormalColor() As Color
        Get
            Return _NormalColor
        End Get
        Set(ByVal value As Color)
            _NormalColor = value
        End Set
    End Property

    Sub New()
        MyBase.new()

        ' Captures the starting BackColor as NormalColor, so a BackColor set later is overwritten
        ' on the next MouseLeave.
        _NormalColor = Me.BackColor
        _OnColor = Color.White

        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.FlatStyle = FlatStyle.Popup
    End Sub

    Private Sub OnEnt() Handles MyBase.MouseEnter
        Me.BackColor = _OnColor
    End Sub

    Private Sub OnLve() Handles MyBase.MouseLeave
        Me.BackColor = _NormalColor
    End Sub
End Class
