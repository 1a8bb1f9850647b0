Module Module_MoveEvent

    ''' <summary>
    ''' The windows have no border, so they are dragged by hand: while the left button stays down,
    ''' the window with this handle keeps its distance to the mouse.
    ''' </summary>
    Public Sub MoveEvent_Initialize(e As MouseEventArgs, handle As IntPtr)

        If e.Button <> MouseButtons.Left Then Exit Sub

        Dim window = Control.FromHandle(handle)
        Dim offset = New Size(Control.MousePosition.X - window.Left, Control.MousePosition.Y - window.Top)

        Do While Control.MouseButtons = MouseButtons.Left
            window.Location = Control.MousePosition - offset
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop

    End Sub

End Module
