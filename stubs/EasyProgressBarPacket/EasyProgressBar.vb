''' <summary>
''' Stand-in for the outside EasyProgressBar control, which no package registry serves. It keeps
''' only the members that Form2 and its designer use: Windows Forms' own ProgressBar shows Value
''' against Maximum, and the colour settings are only held.
''' </summary>
Public Class EasyProgressBar
    Inherits ProgressBar

    Private ReadOnly _ProgressColorizer As New Colorizer
    Private ReadOnly _ProgressGradient As New Gradient

    Property AlphaMaker() As Object

    ReadOnly Property ProgressColorizer() As Colorizer
        Get
            Return _ProgressColorizer
        End Get
    End Property

    ReadOnly Property ProgressGradient() As Gradient
        Get
            Return _ProgressGradient
        End Get
    End Property

    Public Class Colorizer
        Property IsColorizerEnabled() As Boolean
        Property IsTransparencyEnabled() As Boolean
    End Class

    Public Class Gradient
        Property ColorStart() As Color
        Property ColorEnd() As Color
    End Class
End Class
