''' <summary>
''' Lets the user move a control by dragging it with the left button, and resize it by dragging
''' its right edge, its bottom edge or its bottom-right corner.
''' </summary>
Public Class ResizeableControl

    Private WithEvents tControl As Control
    Private Const edgeWidth As Integer = 7
    Private mMouseDown As Boolean, mResizeRight As Boolean, mResizeBottom As Boolean
    ' Screen position of the press and the control's bounds at that moment.
    Private mStart As Point, mStartBounds As Rectangle

    Public Sub New(ByVal ctrl As Control)
        tControl = ctrl
    End Sub

    Private Sub tControl_MouseDown(sender As Object, e As MouseEventArgs) Handles tControl.MouseDown
        If e.Button = MouseButtons.Left Then
            mMouseDown = True
            mStart = Control.MousePosition
            mStartBounds = tControl.Bounds
            mResizeRight = e.X >= tControl.Width - edgeWidth
            mResizeBottom = e.Y >= tControl.Height - edgeWidth
        End If
    End Sub

    Private Sub tControl_MouseMove(sender As Object, e As MouseEventArgs) Handles tControl.MouseMove
        If mMouseDown Then
            Dim dx As Integer = Control.MousePosition.X - mStart.X
            Dim dy As Integer = Control.MousePosition.Y - mStart.Y
            If mResizeRight Or mResizeBottom Then
                tControl.Size = New Size(mStartBounds.Width + If(mResizeRight, dx, 0), mStartBounds.Height + If(mResizeBottom, dy, 0))
            Else
                tControl.Location = New Point(mStartBounds.X + dx, mStartBounds.Y + dy)
            End If
        Else
            Dim atRight As Boolean = e.X >= tControl.Width - edgeWidth
            Dim atBottom As Boolean = e.Y >= tControl.Height - edgeWidth
            If atRight And atBottom Then
                tControl.Cursor = Cursors.SizeNWSE
            ElseIf atRight Then
                tControl.Cursor = Cursors.SizeWE
            ElseIf atBottom Then
                tControl.Cursor = Cursors.SizeNS
            Else
                tControl.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub tControl_MouseUp(sender As Object, e As MouseEventArgs) Handles tControl.MouseUp
        mMouseDown = False
    End Sub

End Class
