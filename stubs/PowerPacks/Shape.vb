' Stand-in for the Visual Basic PowerPacks shapes (Microsoft.VisualBasic.PowerPacks.Vs), which are
' not available here. Only the members the program uses are written.

''' <summary>
''' A shape drawn by its ShapeContainer. Changing how it looks repaints the container.
''' </summary>
Public MustInherit Class Shape

    Private mBorderColor As Color = SystemColors.WindowText
    Private mBorderStyle As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
    Private mBorderWidth As Integer = 1
    Private mCursor As Cursor = Cursors.Default

    Public Property Name As String
    Public Property ContextMenuStrip As ContextMenuStrip
    Public Property Parent As ShapeContainer

    Public Property BorderColor As Color
        Get
            Return mBorderColor
        End Get
        Set(value As Color)
            mBorderColor = value
            Refresh()
        End Set
    End Property

    Public Property BorderStyle As Drawing2D.DashStyle
        Get
            Return mBorderStyle
        End Get
        Set(value As Drawing2D.DashStyle)
            mBorderStyle = value
            Refresh()
        End Set
    End Property

    Public Property BorderWidth As Integer
        Get
            Return mBorderWidth
        End Get
        Set(value As Integer)
            mBorderWidth = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' The container's pointer; the program sets it from the container's MouseMove.
    ''' </summary>
    Public Property Cursor As Cursor
        Get
            Return mCursor
        End Get
        Set(value As Cursor)
            mCursor = value
            If Parent IsNot Nothing Then Parent.Cursor = value
        End Set
    End Property

    ''' <summary>
    ''' Repaints the container, which draws this shape again and wipes anything drawn over it.
    ''' </summary>
    Public Sub Refresh()
        If Parent IsNot Nothing Then Parent.Refresh()
    End Sub

    Friend MustOverride Sub DrawShape(ByVal g As Graphics)

    Friend MustOverride Function HitTest(ByVal p As Point) As Boolean

End Class
