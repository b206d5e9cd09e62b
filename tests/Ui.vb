Imports System.Reflection

''' <summary>
''' Reaches the private parts of the forms and controls under test, and answers the message boxes
''' that a test's action opens.
''' </summary>
Module Ui

    Function Field(Of T)(ByVal target As Object, ByVal name As String) As T
        Dim type As Type = target.GetType()
        Do Until type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            type = type.BaseType
        Loop
        Return CType(type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target), T)
    End Function

    ''' <summary>
    ''' Calls a protected On... method of a control, as the toolkit does for mouse input.
    ''' </summary>
    Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    Function Mouse(ByVal x As Integer, ByVal y As Integer) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function

    ''' <summary>
    ''' Lets the window manager answer, for up to two seconds, until the condition holds.
    ''' </summary>
    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 40
            Application.DoEvents()
            If condition() Then Return True
            Threading.Thread.Sleep(50)
        Next
        Return False
    End Function

    ''' <summary>
    ''' Runs the action and closes each message box it opens; returns the boxes' texts. Every other
    ''' open form is handed to visit while the action runs, to answer a dialog or a window.
    ''' </summary>
    Function Answering(ByVal action As Action, Optional ByVal visit As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If open.GetType().Name = "MessageBoxForm" Then
                        seen.Add(Field(Of String)(open, "msgbox_text"))
                        open.Close()
                    ElseIf visit IsNot Nothing Then
                        visit(open)
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        Return seen
    End Function

    ''' <summary>
    ''' Answers an open file or folder dialog with the path, as a user picking it would.
    ''' </summary>
    Function Choose(ByVal path As String) As Action(Of Form)
        Return Sub(open)
                   If open.GetType().Name <> "DialogForm" Then Return
                   Dim dialog As CommonDialog = Field(Of CommonDialog)(open, "owner")
                   If TypeOf dialog Is FolderBrowserDialog Then
                       CType(dialog, FolderBrowserDialog).SelectedPath = path
                       Field(Of Button)(dialog, "okButton").PerformClick()
                   Else
                       Field(Of ComboBox)(dialog, "fileNameComboBox").Text = path
                       Field(Of Button)(dialog, "openSaveButton").PerformClick()
                   End If
               End Sub
    End Function

End Module
