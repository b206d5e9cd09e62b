Option Strict On
Option Explicit On
Option Infer On

''' <summary>
''' Moves BaseControl by following mouse drags over ControlToHook. While disabled, both mouse
''' handlers return before touching any state.
''' </summary>
Public Class MoveFormWithoutBorder

    Private WithEvents HookedControl As Control
    Private BaseControlToMove As Control
    Private Disable As Boolean = False
    Private MoveHook As Boolean
    Private OffsetLocation As Point

    Sub New(ByVal ControlToHook As Control, ByVal BaseControl As Control)
        HookedControl = ControlToHook
        BaseControlToMove = BaseControl
    End Sub

    Private Sub Control_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HookedControl.MouseDown
        If Disable Then Return

        ' Only a left-button press starts a drag, from the point where the pointer grabbed.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            MoveHook = True
            OffsetLocation = e.Location
        End If
    End Sub

    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HookedControl.MouseMove
        If Disable Then Return

        If MoveHook = True Then
            ' Lets move the control
            ' Find out how far is mouse pointer from current control corner
            ' The offset is the pointer's distance from the grab point, in the hooked control's
            ' coordinates. If grabbed at (10, 5) and now at (14, 8), the base moves by (4, 3).
            Dim OffSetX As Integer = e.Location.X - OffsetLocation.X
            Dim OffSetY As Integer = e.Location.Y - OffsetLocation.Y

            ' Then just offset original control location - and base is moved too
            BaseControlToMove.Location = _
                New Point(BaseControlToMove.Location.X + OffSetX, _
                BaseControlToMove.Location.Y + OffSetY)
        End If
    End Sub

    Private Sub Control_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HookedControl.MouseUp
        If Disable Then Return

        ' Only a left-button release ends the drag.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            MoveHook = False
            OffsetLocation = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Also drops any drag in progress. EnableHook clears only the disabled flag.
    ''' </summary>
    Public Sub DisableHook()
        Disable = True
        MoveHook = False
        OffsetLocation.X = 0
        OffsetLocation.Y = 0
    End Sub

    Public Sub EnableHook()
        Disable = False
    End Sub

End Class
