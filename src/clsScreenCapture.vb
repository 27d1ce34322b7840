''' <summary>
''' Screen captures: each call returns a new Bitmap copied from the screen.
''' </summary>
Public Class clsScreenCapture

    Private Declare Function GetForegroundWindow Lib "user32" () As IntPtr
    Private Declare Function GetWindowRect Lib "user32" (ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Integer

    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' The whole primary screen.
    ''' </summary>
    Public Function CaptureScreen() As Image
        Return CaptureDeskTopRectangle(Screen.PrimaryScreen.Bounds)
    End Function

    ''' <summary>
    ''' The foreground window; the whole primary screen when its bounds cannot be had.
    ''' </summary>
    Public Function captureActiveWindow() As Image
        Dim r As Rectangle = Screen.PrimaryScreen.Bounds
        Try
            Dim wr As RECT
            If GetWindowRect(GetForegroundWindow(), wr) <> 0 Then r = Rectangle.FromLTRB(wr.Left, wr.Top, wr.Right, wr.Bottom)
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
        Return CaptureDeskTopRectangle(r)
    End Function

    ''' <summary>
    ''' The part of r that lies on the primary screen; copying from outside the screen is not
    ''' allowed to happen.
    ''' </summary>
    Public Function CaptureDeskTopRectangle(ByVal r As Rectangle) As Image
        r.Intersect(Screen.PrimaryScreen.Bounds)
        Dim bmp As New Bitmap(r.Width, r.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(r.Location, Point.Empty, r.Size)
        End Using
        Return bmp
    End Function

End Class
