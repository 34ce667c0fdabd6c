' Stand-in for Microsoft.VisualBasic.PowerPacks, which is not to be had here: only the members that
' the program calls. A ShapeContainer paints its shapes; an OvalShape is an ellipse at its Location
' and Size, outlined in BorderColor and filled with BackColor when BackStyle is Opaque.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public Enum BackStyle
        Transparent
        Opaque
    End Enum

    Public Class ShapeContainer
        Inherits Control
        Public ReadOnly Shapes As New ShapeCollection(Me)

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            For Each s As Shape In Shapes.Items
                If s.Visible Then s.Paint(e.Graphics)
            Next
        End Sub

        ' The shapes scale with the form, as the controls around them do.
        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            For Each s As Shape In Shapes.Items
                s.Location = New Point(CInt(s.Location.X * factor.Width), CInt(s.Location.Y * factor.Height))
                s.Size = New Size(CInt(s.Size.Width * factor.Width), CInt(s.Size.Height * factor.Height))
            Next
        End Sub
    End Class

    Public Class ShapeCollection
        Friend ReadOnly Items As New List(Of Shape)
        Private ReadOnly owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            Me.owner = owner
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                s.Container = owner
                Items.Add(s)
            Next
        End Sub
    End Class

    Public MustInherit Class Shape
        Friend Container As ShapeContainer
        Private shown As Boolean = True
        Public Name As String
        Public BackColor As Color
        Public BackStyle As BackStyle
        Public BorderColor As Color
        Public Location As Point
        Public Size As Size

        ' Showing or hiding a shape repaints its container.
        Public Property Visible As Boolean
            Get
                Return shown
            End Get
            Set(ByVal value As Boolean)
                shown = value
                If Container IsNot Nothing Then Container.Invalidate()
            End Set
        End Property

        Friend MustOverride Sub Paint(ByVal g As Graphics)
    End Class

    Public Class OvalShape
        Inherits Shape

        Friend Overrides Sub Paint(ByVal g As Graphics)
            Dim bounds As New Rectangle(Location, Size)
            If BackStyle = BackStyle.Opaque Then
                Using fill As New SolidBrush(BackColor)
                    g.FillEllipse(fill, bounds)
                End Using
            End If
            Using outline As New Pen(BorderColor)
                g.DrawEllipse(outline, bounds)
            End Using
        End Sub
    End Class

End Namespace
