''' <summary>
''' Derives from the Windows Forms DataGridView without adding members, so it behaves like its base.
''' </summary>
Public Class DataGrid
    Inherits DataGridView

End Class
