''' <summary>
''' Text box that flags input longer than Limitation. On each text change, it either tints itself
''' ErrorColor and docks a square error-icon button inside itself, or turns white and hides the
''' button. Clicking that button raises btnClick with the button as sender.
''' </summary>
Public Class TextBox
    Inherits System.Windows.Forms.TextBox

    Dim _Limitation As Integer = 0
    Dim _ErrorColor As Color = Color.Khaki
    Dim btn As Button

    Event btnClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Property Limitation() As Integer
        Get
            Return _Limitation
        End Get
        Set(ByVal value As Integer)
            _Limitation = value
        End Set
    End Property

    Property ErrorColor() As Color
        Get
            Return _ErrorColor
        End Get
        Set(ByVal value As Color)
            _ErrorColor = value
        End Set
    End Property

    Private Sub Check() Handles MyBase.TextChanged
        ' A Limitation of 0 or less turns the check off; with a Limitation of 5, six characters
        ' show the error.
        If Text.Length > _Limitation And _Limitation > 0 Then
            Me.Controls.Add(btn)
            Me.BackColor = _ErrorColor
            btn.Visible = True
            btn.BringToFront()
            btn.Image = My.Resources.error16
            btn.Size = New Size(btn.Height, btn.Height)
            If Me.RightToLeft = Windows.Forms.RightToLeft.Yes Then
                btn.Dock = DockStyle.Left
            Else
                btn.Dock = DockStyle.Right
            End If
            btn.Location = New Point(1, 1)
        Else
            ' Text within the limit always resets the background to white, discarding any custom
            ' BackColor.
            Me.BackColor = Color.White
            btn.Visible = False
        End If
    End Sub

    Sub New()
        MyBase.new()
        btn = New Button
        btn.Text = ""
        btn.FlatStyle = FlatStyle.Popup
        btn.BackColor = Color.Transparent
        AddHandler btn.Click, AddressOf OnbtnClick

        InitializeComponent()
    End Sub

    Private Sub OnbtnClick()
        RaiseEvent btnClick(btn, new System.EventArgs)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)
    End Sub

End Class
