' Shows a window whose background colour is also its transparency key, so only a dashed frame and
' a few controls are visible and the user sees the screen through it. The user positions the frame
' with the arrow keys or by dragging a strip that appears near the top edge. The drag handlers
' share the drag flag and the cursor offsets: MouseDown sets them, MouseMove reads them, and
' MouseUp or MouseLeave clears the flag. Capture builds a screen rectangle from the window's
' position and client size, disposes the window, waits, and hands the rectangle to
' frmScreenArea.screenCapture. Cancel hands over a zero-size rectangle instead.
Imports System.Threading

Public Class frmScreenRect
    ''' <summary>
    ''' Width in pixels of the dashed frame drawn in OnPaintBackground.
    ''' </summary>
    Dim penWidth As Integer = 3
    ''' <summary>
    ''' True only between a MouseDown on the strip and its MouseUp or MouseLeave, and it gates the
    ''' moves in sstMove_MouseMove.
    ''' </summary>
    Dim drag As Boolean
    ''' <summary>
    ''' mousex and mousey hold the cursor's offset from the window's top-left at drag start, so the
    ''' window keeps its grab point. For example, a cursor at X 500 over a window at Left 420 gives
    ''' 80, and when the cursor moves to 530, Left becomes 450.
    ''' </summary>
    Dim mousex As Integer
    Dim mousey As Integer

    Private Sub frmRectangle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Double buffering reduces flicker while the frame is repainted during drags and
            ' nudges.
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            SetStyle(ControlStyles.OptimizedDoubleBuffer, True)

            Me.BackColor = SystemColors.Control
            ' Any pixel painted in the background colour becomes see-through, so only the frame
            ' and the controls show.
            Me.TransparencyKey = Me.BackColor

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        MyBase.OnPaintBackground(e)
        Try
            ' GDI+ measures dash lengths in pen widths, so with a width of 3 each dash is about
            ' 2.7 pixels and each gap about 2.4.
            Dim dash() As Single = {0.9, 0.8, 0.9, 0.8}
            Dim redPen As New Pen(Color.FromArgb(255, 102, 153), penWidth)
            redPen.DashPattern = dash
            ' DrawRectangle covers width+1 by height+1 pixels, so subtracting 1 keeps the right
            ' and bottom edges inside the client area.
            Dim r As New Rectangle(0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
            e.Graphics.DrawRectangle(redPen, r)
            redPen.Dispose()

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        Try
            ' keyData includes modifiers, so the arrow cases match only with no modifier held, and
            ' Alt+M and Alt+C match only those exact pairs. Returning True stops the key from
            ' reaching the focused control, and each arrow press moves the window by one pixel.
            Select Case keyData
                Case Keys.Up
                    Me.Top = Me.Top - 1
                    Return True
                Case Keys.Right
                    Me.Left = Me.Left + 1
                    Return True
                Case Keys.Down
                    Me.Top = Me.Top + 1
                    Return True
                Case Keys.Left
                    Me.Left = Me.Left - 1
                    Return True
                Case Keys.Alt Or Keys.M
                    mnuMove.PerformClick()
                    Return True
                Case Keys.Alt Or Keys.C
                    mnuCapture.PerformClick()
                    Return True
            End Select
            Return MyBase.ProcessCmdKey(msg, keyData)
        Catch ex As Exception
            ' If an exception occurs, the key is reported as unhandled and nothing is logged.
            Return False
        End Try

    End Function
    Private Sub mnuCapture_Click(sender As Object, e As EventArgs) Handles mnuCapture.Click
        Try
            Dim nudge As Integer = 3 'added to desktop screen capture area position to align screen with the interior rectangle
            ' A window at (100,200) with a 400x300 client area gives the capture area
            ' (103,203,400,300).
            Dim rectDimmension As New Rectangle(Me.Left + nudge, Me.Top + nudge, Me.ClientRectangle.Width, Me.ClientRectangle.Height)

            ' The window is disposed so its frame is not in the image, and the 250 ms pause gives
            ' the desktop time to repaint that area first. The rectangle must therefore be
            ' computed before this line.
            Me.Dispose()
            Threading.Thread.Sleep(250)
            Call frmScreenArea.screenCapture(rectDimmension)

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuCancel_Click(sender As Object, e As EventArgs) Handles mnuCancel.Click

        Try
            ' A zero-size rectangle is passed instead of the frame's area.
            Dim rectDimmension As New Rectangle(0, 0, 0, 0)

            Me.Dispose()
            Call frmScreenArea.screenCapture(rectDimmension)
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub mnuMove_Click(sender As Object, e As EventArgs) Handles mnuMove.Click
        Try
            ' Toggles the drag strip, and is also reached through Alt+M in ProcessCmdKey.
            If sstMove.Visible = False Then
                sstMove.Visible = True
            Else
                sstMove.Visible = False
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnOptions.Click
        Try
            ' Opens the options menu at the button's top-left corner.
            cmsOption.Show(btnOptions, 0, 0)

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub frmRectangle_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        Try
            ' After a click on the window, focus returns to the options button so the menu
            ' shortcuts stay usable.
            btnOptions.Focus()
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub sstMove_MouseDown(sender As Object, e As MouseEventArgs) Handles sstMove.MouseDown
        Try
            drag = True
            ' Cursor.Position is in screen coordinates, which is the same space as Left and Top,
            ' so the difference is the grab offset.
            mousex = Windows.Forms.Cursor.Position.X - Me.Left
            mousey = Windows.Forms.Cursor.Position.Y - Me.Top

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub sstMove_MouseMove(sender As Object, e As MouseEventArgs) Handles sstMove.MouseMove
        Try
            If drag = True Then
                ' The short sleep throttles how often the window is moved while dragging.
                Thread.Sleep(10)
                Me.Top = Windows.Forms.Cursor.Position.Y - mousey
                Me.Left = Windows.Forms.Cursor.Position.X - mousex
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub sstMove_MouseUp(sender As Object, e As MouseEventArgs) Handles sstMove.MouseUp
        Try
            drag = False
            btnOptions.Focus()
            ' The strip hides after a drag and shows again when the pointer moves back into the
            ' top band.
            sstMove.Visible = False

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub tStatusStrip_MouseLeave(sender As Object, e As EventArgs) Handles sstMove.MouseLeave
        Try
            ' Leaving the strip ends the drag, so a fast pointer movement that outruns the strip
            ' stops the move.
            drag = False
            sstMove.Visible = False
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub frmScreenRect_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            btnOptions.Location = New System.Drawing.Point(0, 0)
            ' The strip starts 3 pixels right of the button and ends 30 pixels short of the
            ' window's outer width.
            sstMove.Left = btnOptions.Width + 3
            sstMove.Width = Me.Width - sstMove.Left - 30

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub mnuHide_Click(sender As Object, e As EventArgs) Handles mnuHide.Click
        Try
            cmsOption.Hide()
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub frmScreenRect_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        Try
            ' Shows the strip while the pointer is within the top 50 pixels of the client area.
            If (e.Y > -10) And (e.Y < 50) Then
                sstMove.Visible = True
            Else
                sstMove.Visible = False
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub sstMove_Paint(sender As Object, e As PaintEventArgs) Handles sstMove.Paint
        Try
            ' nudge serves both as the 1-pixel inset adjustment and as the border width on every
            ' side.
            Dim nudge As Integer = 2
            Dim rStartDimension As New Point(1, 1)
            Dim rEndDimension As New Size(sstMove.ClientRectangle.Width - nudge, sstMove.ClientRectangle.Height - nudge)
            Dim rectDimmension As New Rectangle(rStartDimension, rEndDimension)

            ' Draws a 2-pixel dotted black border on all four sides of the strip.
            ControlPaint.DrawBorder(e.Graphics, rectDimmension, Color.Black, nudge, ButtonBorderStyle.Dotted, Color.Black, nudge, ButtonBorderStyle.Dotted, Color.Black, nudge, ButtonBorderStyle.Dotted, Color.Black, nudge, ButtonBorderStyle.Dotted)

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

End Class
