' Stand-in for the Visual Basic PowerPacks shapes (Microsoft.VisualBasic.PowerPacks.Vs), which are
' not available here. Only the members the program uses are written.

''' <summary>
''' A transparent control that fills its parent and paints its shapes. Its mouse events cover the
''' whole area in its own coordinates; a right-click inside a shape opens that shape's menu.
''' </summary>
Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes As ShapeCollection

    Public Sub New()
        Shapes = New ShapeCollection(Me)
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        BackColor = Color.Transparent
        Dock = DockStyle.Fill
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        For Each s As Shape In Shapes
            s.DrawShape(e.Graphics)
        Next
        MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If e.Button = MouseButtons.Right Then
            For Each s As Shape In Shapes
                If s.ContextMenuStrip IsNot Nothing AndAlso s.HitTest(e.Location) Then
                    s.ContextMenuStrip.Show(Me, e.Location)
                    Exit For
                End If
            Next
        End If
    End Sub

End Class

''' <summary>
''' The shapes of one container; AddRange makes the container their parent.
''' </summary>
Public Class ShapeCollection
    Inherits System.Collections.ObjectModel.Collection(Of Shape)

    Private mOwner As ShapeContainer

    Friend Sub New(ByVal owner As ShapeContainer)
        mOwner = owner
    End Sub

    Public Sub AddRange(ByVal shapes As Shape())
        For Each s As Shape In shapes
            Add(s)
            s.Parent = mOwner
        Next
    End Sub

End Class
