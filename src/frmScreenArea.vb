' Lets the user pick a region of a frozen full-screen snapshot and save that region as a PNG
' capture. On load, the form grabs the primary screen into its background image and shows a
' message dialog. The user then moves or resizes the rctCutOut rectangle with the mouse or the
' arrow keys. The MouseDown, MouseMove and MouseUp handlers share mMouseDown and mEdge: MouseMove
' hit-tests which edge is under the pointer while the button is up, then resizes or moves against
' that edge while it is down. Capturing or cancelling both end in screenCapture, which either
' saves and opens the viewer or returns to frmScreenCapture.
Imports Microsoft.VisualBasic.PowerPacks


Public Class frmScreenArea


    ''' <summary>
    ''' -1 and -2 are the special Win32 insert-after handles that put a window into, or take it out
    ''' of, the topmost band.
    ''' </summary>
    Shared ReadOnly HWND_TOPMOST As IntPtr = New IntPtr(-1)
    Shared ReadOnly HWND_NOTOPMOST As IntPtr = New IntPtr(-2)
    Dim tImage As Bitmap
    Public boundsRect As Rectangle

    ' Set window to be on top
    Const SWP_NOSIZE As Integer = &H1
    Const SWP_NOMOVE As Integer = &H2
    Dim sc As New clsScreenCapture
    Dim croppedImage As Drawing.Bitmap
    Private Shared Function SetWindowPos(
      ByVal hWnd As IntPtr,
      ByVal hWndInsertAfter As IntPtr,
      ByVal X As Integer,
      ByVal Y As Integer,
      ByVal cx As Integer,
      ByVal cy As Integer,
      ByVal uFlags As Integer) As Boolean
        Return False
    End Function

    Public Function MakeTopMost()
        Return SetWindowPos(Handle, HWND_TOPMOST, 0, 0, 0, 0, SWP_NOSIZE + SWP_NOMOVE)
    End Function

    ''' <summary>
    ''' Draws pic.Image into a bitmap the size of the client area and reads one pixel from it. It
    ''' returns Nothing for a null box; on an exception the error is logged and the default Color is
    ''' returned.
    ''' </summary>
    Private Function GetColor(ByVal pic As PictureBox, X As Integer, Y As Integer) As Color
        Try
            If pic Is Nothing Then Return Nothing

            Using bm As New Bitmap(pic.ClientSize.Width, pic.ClientSize.Height)
                Dim dest As New Rectangle(0, 0, bm.Width, bm.Height)

                Using gr As Graphics = Graphics.FromImage(bm)
                    gr.DrawImage(pic.Image, dest, dest, GraphicsUnit.Pixel)
                End Using

                Return bm.GetPixel(X, Y)
            End Using

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Function


    Private Sub frmArea_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            ' The form is hidden before CopyFromScreen, so the overlay itself does not appear in
            ' the snapshot.
            Me.Visible = False
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            'store image
            Bounds = Screen.PrimaryScreen.Bounds
            ' Size was just set from Bounds, so the snapshot covers the whole primary screen,
            ' starting at its origin.
            tImage = New Bitmap(Bounds.Width, Bounds.Height)
            Dim g As Graphics = Graphics.FromImage(tImage)
            g.CopyFromScreen(New Point(0, 0), New Point(0, 0), Size)
            g.Dispose()
            ' The snapshot becomes the form background, so the user picks a region from a frozen
            ' image while the live screen stays untouched.
            BackgroundImage = tImage
            Opacity = 90

            Me.Visible = True
            tMessagetype = tMessages.screenCapture
            frmMessage.ShowDialog()


        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The parameter shadows the public boundsRect field. A rectangle with zero or negative width
    ''' or height counts as a cancel: the form closes and the user goes back to frmScreenCapture.
    ''' </summary>
    Public Sub screenCapture(ByVal boundsRect As Rectangle)
        Try
            If boundsRect.Width > 0 AndAlso boundsRect.Height > 0 Then
                ' The file name is a fresh getNowID() value with a .png extension, placed in
                ' easyInfo/Captures under the user's Documents folder.
                captureFileName = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/easyInfo/Captures/", getNowID() & ".png")
                ' The desktop is captured again through clsScreenCapture rather than cropped from
                ' tImage, so the saved image reflects what is on screen at this moment.
                sc.CaptureDeskTopRectangle(boundsRect).Save(captureFileName, System.Drawing.Imaging.ImageFormat.Png)
                Application.DoEvents()
                Me.Close()
                frmTree.showWindow()
                frmViewCapture.Show()
            Else
                Me.Close()
                frmScreenCapture.Show()

            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub frmArea_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        Try

            Hide()

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub


    Private Sub frmArea_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Try

            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Allocates croppedImage at the cutout's size and sets up a Graphics object on it with
    ''' high-quality interpolation, pixel offset and compositing.
    ''' </summary>
    Private Sub viewCroppedImage()

        Try

            ' Set up source/dest bounds.
            Dim shapeBounds As New Rectangle(rctCutOut.Left, rctCutOut.Top, rctCutOut.Width, rctCutOut.Width)
            croppedImage = New Bitmap(rctCutOut.Width, rctCutOut.Height)
            ' Make a Graphics object on the target bitmap.
            Dim target_gr As Graphics = Graphics.FromImage(croppedImage)

            ' Set quality options for the target Graphics.
            target_gr.InterpolationMode = _
                    Drawing2D.InterpolationMode.HighQualityBicubic
            target_gr.PixelOffsetMode = _
                Drawing2D.PixelOffsetMode.HighQuality
            target_gr.CompositingQuality = _
                Drawing2D.CompositingQuality.HighQuality

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub


#Region "Mouse Move Around"


    ''' <summary>
    ''' mMouseDown is True only between a left-button press and its release on ShapeContainer1.
    ''' mEdge holds the grab zone found by the last hover hit test.
    ''' </summary>
    Private mMouseDown As Boolean = False
    Private mEdge As EdgeEnum = EdgeEnum.None
    ''' <summary>
    ''' mWidth is the base unit for the grab zones. With 5, the edge bands are 10 px wide (2×), the
    ''' corner markers 20 px square (4×), and the side bands start 25 px (5×) in from the top-left
    ''' corner.
    ''' </summary>
    Private mWidth As Int32 = 5
    Private mOutlineDrawn As Boolean = False
    Private mMargin As Int32 = 20
    Private pctX As Int32
    Private pctY As Int32


    Private Enum EdgeEnum As Int32

        None = 0
        Right = 1
        Left = 2
        Top = 3
        Bottom = 4
        TopLeft = 5
        BottomRight = 6

    End Enum


    Private Sub mnuCancelCrop_Click(sender As Object, e As EventArgs)
        Try
            croppedImage = Nothing

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub rctCutout_MouseMove(ByVal sender As System.Object, ByVal e As MouseEventArgs) Handles ShapeContainer1.MouseMove
        ' The highlights are painted straight onto the container through CreateGraphics, so they
        ' are temporary and disappear on the next Refresh.
        Dim g As System.Drawing.Graphics = Me.ShapeContainer1.CreateGraphics
        Dim wid As Integer = 0
        Dim hgt As Integer = 0

        Select Case mEdge
            Case EdgeEnum.TopLeft
                g.FillRectangle(System.Drawing.Brushes.Fuchsia, rctCutOut.Left, rctCutOut.Top, (mWidth * 4), (mWidth * 4))
                mOutlineDrawn = True
            Case EdgeEnum.BottomRight
                g.FillRectangle(System.Drawing.Brushes.Fuchsia, (rctCutOut.Right - (mWidth * 4)), (rctCutOut.Bottom - (mWidth * 4)), (mWidth * 4), (mWidth * 4))
                mOutlineDrawn = True

            Case EdgeEnum.Left
                g.FillRectangle(Brushes.OrangeRed, rctCutOut.Left, (rctCutOut.Top + (mWidth * 5)), mWidth, (rctCutOut.Height - (mWidth * 5)))
                mOutlineDrawn = True
            Case EdgeEnum.Right
                g.FillRectangle(Brushes.OrangeRed, (rctCutOut.Right - mWidth), rctCutOut.Top, mWidth, (rctCutOut.Height - (mWidth * 5)))
                mOutlineDrawn = True

            Case EdgeEnum.Top
                g.FillRectangle(Brushes.OrangeRed, (rctCutOut.Left + (mWidth * 5)), rctCutOut.Top, (rctCutOut.Width - (mWidth * 5)), mWidth)
                mOutlineDrawn = True
            Case EdgeEnum.Bottom
                g.FillRectangle(Brushes.OrangeRed, rctCutOut.Left, (rctCutOut.Bottom - mWidth), (rctCutOut.Width - (mWidth * 5)), mWidth)
                mOutlineDrawn = True
            Case EdgeEnum.None
                ' The refresh runs only when a highlight was actually drawn, which avoids
                ' repainting on every mouse move over empty space.
                If mOutlineDrawn Then
                    rctCutOut.Refresh()
                    mOutlineDrawn = False
                End If
        End Select
        g.Dispose()

        ' mEdge is not re-tested during a drag. The grabbed edge stays fixed even if the pointer
        ' outruns the thin hit zone.
        If mMouseDown AndAlso mEdge <> EdgeEnum.None Then

            ShapeContainer1.Refresh()
            ShapeContainer1.SuspendLayout()

            Select Case mEdge

                Case EdgeEnum.TopLeft
                    ' Both corners move the whole rectangle and keep its size; only the sides
                    ' resize it.
                    rctCutOut.SetBounds(e.X, e.Y, rctCutOut.Width, rctCutOut.Height)


                Case EdgeEnum.BottomRight
                    rctCutOut.SetBounds(e.X - rctCutOut.Width, e.Y - rctCutOut.Height, rctCutOut.Width, rctCutOut.Height)

                Case EdgeEnum.Left
                    ' The right edge stays fixed. For example, with Left=100, Width=200 and the
                    ' pointer at X=90, wid becomes 200+(100-90)=210 and Left becomes 90, so the
                    ' right edge is still at 300.
                    wid = rctCutOut.Width + (rctCutOut.Left - e.X)
                    rctCutOut.SetBounds(e.X, rctCutOut.Top, wid, rctCutOut.Height)

                Case EdgeEnum.Right
                    ' The left edge stays fixed. For example, with Left=100 and the pointer at
                    ' X=350, the width becomes 250.
                    wid = e.X - rctCutOut.Left
                    rctCutOut.SetBounds(rctCutOut.Left, rctCutOut.Top, wid, rctCutOut.Height)

                Case EdgeEnum.Top
                    ' The bottom edge stays fixed. For example, with Top=50, Height=100 and the
                    ' pointer at Y=40, hgt becomes 110 and Top becomes 40.
                    hgt = (rctCutOut.Height + (rctCutOut.Top - e.Y))
                    rctCutOut.SetBounds(rctCutOut.Left, e.Y, rctCutOut.Width, hgt)

                Case EdgeEnum.Bottom
                    hgt = e.Y - rctCutOut.Top
                    rctCutOut.SetBounds(rctCutOut.Left, rctCutOut.Top, rctCutOut.Width, hgt)

            End Select

            ShapeContainer1.ResumeLayout()

        Else

            'These if statements remove the condition where the mouse pointer can remain an arrow at the corners of the shape

            If e.X <= rctCutOut.Left + (mWidth * 2) And e.X >= rctCutOut.Left And e.Y <= (rctCutOut.Top + (mWidth * 2)) And e.Y >= rctCutOut.Top Then
                rctCutOut.Cursor = Cursors.SizeAll
                mEdge = EdgeEnum.TopLeft

            ElseIf e.X >= ((rctCutOut.Left + rctCutOut.Width) - (mWidth * 2)) And e.X <= rctCutOut.Left + rctCutOut.Width And e.Y >= ((rctCutOut.Top + rctCutOut.Height) - (mWidth * 2)) And e.Y <= rctCutOut.Top + rctCutOut.Height Then
                rctCutOut.Cursor = Cursors.SizeAll
                mEdge = EdgeEnum.BottomRight


            ElseIf e.X <= (rctCutOut.Left + (mWidth * 2)) And e.X >= rctCutOut.Left And e.Y >= (rctCutOut.Top + (mWidth * 5)) Then
                rctCutOut.Cursor = Cursors.VSplit
                mEdge = EdgeEnum.Left

            ElseIf e.X >= ((rctCutOut.Left + rctCutOut.Width) - (mWidth * 2)) And e.X <= (rctCutOut.Left + rctCutOut.Width) Then
                rctCutOut.Cursor = Cursors.VSplit
                mEdge = EdgeEnum.Right

            ElseIf e.Y <= rctCutOut.Top + (mWidth * 2) And e.Y >= rctCutOut.Top And e.X >= (rctCutOut.Left + (mWidth * 5)) Then
                rctCutOut.Cursor = Cursors.HSplit
                mEdge = EdgeEnum.Top

            ElseIf e.Y >= ((rctCutOut.Top + rctCutOut.Height) - (mWidth * 2)) And e.Y <= (rctCutOut.Top + rctCutOut.Height) Then
                rctCutOut.Cursor = Cursors.HSplit
                mEdge = EdgeEnum.Bottom

            Else
                rctCutOut.Cursor = Cursors.Default
                mEdge = EdgeEnum.None

            End If
        End If

    End Sub

    ''' <summary>
    ''' Clearing mEdge and refreshing erases any highlight left over once the pointer leaves the
    ''' container.
    ''' </summary>
    Private Sub rctCutout_MouseLeave(sender As Object, e As EventArgs) Handles ShapeContainer1.MouseLeave
        mEdge = EdgeEnum.None
        rctCutOut.Refresh()
    End Sub

    Private Sub ShapeContainer1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ShapeContainer1.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If e.Button = MouseButtons.Left Then
                mMouseDown = True
            End If
        End If
    End Sub


    Private Sub rctCutout_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ShapeContainer1.MouseUp
        mMouseDown = False
    End Sub

    ''' <summary>
    ''' Each arrow key nudges the cutout by 1 px. Returning True consumes the key, so it does not
    ''' also move focus between controls. Alt+C runs the capture menu item. An exception returns
    ''' Nothing, which becomes False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Try

            Select Case keyData
                Case Keys.Up
                    ' ...move the control up
                    rctCutOut.Top = rctCutOut.Top - 1
                    Return True
                Case Keys.Right
                    ' ...move the control to the right
                    rctCutOut.Left = rctCutOut.Left + 1
                    Return True
                Case Keys.Down
                    ' ...move the control down
                    rctCutOut.Top = rctCutOut.Top + 1
                    Return True
                Case Keys.Left
                    ' ...move the control to the left
                    rctCutOut.Left = rctCutOut.Left - 1
                    Return True
                Case Keys.Alt + Keys.C
                    mnuCaptureArea.PerformClick()
                    Return True
                Case Else
                    Return MyBase.ProcessCmdKey(msg, keyData)

            End Select


        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

    Private Sub mnuCapture_Click(sender As Object, e As EventArgs) Handles mnuCaptureArea.Click

        Try

            ' The rectangle is inset by rctBorder on every side, so the cutout's own border line
            ' is not captured. For example, if rctBorder is 2, a cutout at (100,50) with a 200×100
            ' client area gives (102,52,196,96). The coordinates are passed on as desktop
            ' coordinates.
            Dim captureRect As Rectangle = New Rectangle(rctCutOut.Left + rctBorder, rctCutOut.Top + rctBorder, rctCutOut.ClientRectangle.Width - (rctBorder * 2), rctCutOut.ClientRectangle.Height - (rctBorder * 2))
            ' Under X11 the menu stays on the screen, and would be in the capture, until the form
            ' has painted over it.
            ContextMenuStrip1.Hide()
            ' Refreshing and then pumping messages lets the form repaint over the closed menu
            ' before the screen is grabbed.
            Me.Refresh()
            Application.DoEvents()
            screenCapture(captureRect)
            Me.Close()

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuCancel_Click(sender As Object, e As EventArgs) Handles mnuCancel.Click

        Try
            ' An empty rectangle sends screenCapture down its cancel branch, which returns to
            ' frmScreenCapture without saving anything.
            Dim captureRect As Rectangle = New Rectangle(0, 0, 0, 0)
            Me.Close()
            screenCapture(captureRect)

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuOrange_Click(sender As Object, e As EventArgs) Handles mnuOrange.Click
        Try

            ' The border colour items only restyle the cutout outline; the captured area does not
            ' change, because the capture rectangle excludes the border.
            rctCutOut.BorderColor = Color.Orange

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuWhite_Click(sender As Object, e As EventArgs) Handles mnuWhite.Click
        Try

            rctCutOut.BorderColor = Color.White

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuBlack_Click(sender As Object, e As EventArgs) Handles mnuBlack.Click
        Try

            rctCutOut.BorderColor = Color.Black

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub


End Class
