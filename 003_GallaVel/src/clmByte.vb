''' <summary>
''' Form2 holds one instance (mFile) and calls no member of it.
''' </summary>
Public Class clmByte

End Class
