' Stand-in for the Visual Basic PowerPacks shapes (Microsoft.VisualBasic.PowerPacks.Vs), which are
' not available here. Only the members the program uses are written.

''' <summary>
''' A rectangle outline in its container's coordinates. The border is drawn inside the bounds.
''' </summary>
Public Class RectangleShape
    Inherits Shape

    Private mBounds As New Rectangle(0, 0, 75, 23)

    Public Sub New()
    End Sub

    Public Sub SetBounds(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer)
        mBounds = New Rectangle(x, y, width, height)
        Refresh()
    End Sub

    Public Property Location As Point
        Get
            Return mBounds.Location
        End Get
        Set(value As Point)
            SetBounds(value.X, value.Y, Width, Height)
        End Set
    End Property

    Public Property Size As Size
        Get
            Return mBounds.Size
        End Get
        Set(value As Size)
            SetBounds(Left, Top, value.Width, value.Height)
        End Set
    End Property

    Public Property Left As Integer
        Get
            Return mBounds.X
        End Get
        Set(value As Integer)
            SetBounds(value, Top, Width, Height)
        End Set
    End Property

    Public Property Top As Integer
        Get
            Return mBounds.Y
        End Get
        Set(value As Integer)
            SetBounds(Left, value, Width, Height)
        End Set
    End Property

    Public Property Width As Integer
        Get
            Return mBounds.Width
        End Get
        Set(value As Integer)
            SetBounds(Left, Top, value, Height)
        End Set
    End Property

    Public Property Height As Integer
        Get
            Return mBounds.Height
        End Get
        Set(value As Integer)
            SetBounds(Left, Top, Width, value)
        End Set
    End Property

    Public ReadOnly Property Right As Integer
        Get
            Return mBounds.Right
        End Get
    End Property

    Public ReadOnly Property Bottom As Integer
        Get
            Return mBounds.Bottom
        End Get
    End Property

    Public ReadOnly Property ClientRectangle As Rectangle
        Get
            Return New Rectangle(0, 0, Width, Height)
        End Get
    End Property

    Friend Overrides Sub DrawShape(ByVal g As Graphics)
        Using p As New Pen(BorderColor, BorderWidth)
            p.DashStyle = BorderStyle
            ' A pen is centred on its line, so the line is moved in by half its width.
            g.DrawRectangle(p, Left + BorderWidth / 2.0F, Top + BorderWidth / 2.0F, Width - BorderWidth, Height - BorderWidth)
        End Using
    End Sub

    Friend Overrides Function HitTest(ByVal p As Point) As Boolean
        Return mBounds.Contains(p)
    End Function

End Class
