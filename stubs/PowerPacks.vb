' Stand-in for Microsoft.VisualBasic.PowerPacks (the line and shape controls), which no registry
' serves: only the members that the print screen's designer and code use. ShapeContainer draws
' its shapes and hands each mouse event to the shape under the pointer, in that shape's own
' coordinates, or else raises it itself.
Namespace Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As New ShapeCollection(Me)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                If s.Visible Then s.Draw(e.Graphics)
            Next
        End Sub

        Private Function ShapeAt(ByVal p As Point) As Shape
            For idx As Integer = Shapes.Count - 1 To 0 Step -1
                If Shapes(idx).Visible AndAlso Shapes(idx).HitTest(p) Then Return Shapes(idx)
            Next
            Return Nothing
        End Function

        Private Function ToShape(ByVal s As Shape, ByVal e As MouseEventArgs) As MouseEventArgs
            Return New MouseEventArgs(e.Button, e.Clicks, e.X - s.Bounds.Left, e.Y - s.Bounds.Top, e.Delta)
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Dim s As Shape = ShapeAt(e.Location)
            If s Is Nothing Then MyBase.OnMouseDown(e) Else s.RaiseMouseDown(ToShape(s, e))
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            Dim s As Shape = ShapeAt(e.Location)
            If s Is Nothing Then MyBase.OnMouseMove(e) Else s.RaiseMouseMove(ToShape(s, e))
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            Dim s As Shape = ShapeAt(e.Location)
            If s Is Nothing Then MyBase.OnMouseUp(e) Else s.RaiseMouseUp(ToShape(s, e))
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits List(Of Shape)
        Private ReadOnly owner As ShapeContainer

        Public Sub New(ByVal container As ShapeContainer)
            owner = container
        End Sub

        Public Shadows Sub AddRange(ByVal items As Shape())
            For Each s As Shape In items
                s.Parent = owner
                Add(s)
            Next
            owner.Invalidate()
        End Sub
    End Class

    Public MustInherit Class Shape
        Private shapeVisible As Boolean = True
        Private color1 As Color = Color.Black
        Private width1 As Integer = 1

        Public Property Name As String
        ''' <summary>
        ''' Setting Parent here only stores the container. In PowerPacks, setting a shape's Parent
        ''' also puts the shape into that container's Shapes. Here a shape is drawn and gets mouse
        ''' events only once ShapeCollection.AddRange has added it.
        ''' </summary>
        Public Property Parent As ShapeContainer

        Public Event MouseDown As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event MouseUp As MouseEventHandler

        Public Property Visible As Boolean
            Get
                Return shapeVisible
            End Get
            Set(ByVal value As Boolean)
                shapeVisible = value
                Redraw()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return color1
            End Get
            Set(ByVal value As Color)
                color1 = value
                Redraw()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return width1
            End Get
            Set(ByVal value As Integer)
                width1 = value
                Redraw()
            End Set
        End Property

        Friend MustOverride ReadOnly Property Bounds As Rectangle
        Friend MustOverride Sub Draw(ByVal g As Graphics)

        Friend Overridable Function HitTest(ByVal p As Point) As Boolean
            Dim r As Rectangle = Bounds
            r.Inflate(BorderWidth, BorderWidth)
            Return r.Contains(p)
        End Function

        Protected Sub Redraw()
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub

        Friend Sub RaiseMouseDown(ByVal e As MouseEventArgs)
            RaiseEvent MouseDown(Me, e)
        End Sub

        Friend Sub RaiseMouseMove(ByVal e As MouseEventArgs)
            RaiseEvent MouseMove(Me, e)
        End Sub

        Friend Sub RaiseMouseUp(ByVal e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub
    End Class

    Public Class RectangleShape
        Inherits Shape
        Private box As Rectangle

        Public Property FillColor As Color = Color.Transparent
        Public Property FillGradientColor As Color = Color.Transparent

        Public Property Location As Point
            Get
                Return box.Location
            End Get
            Set(ByVal value As Point)
                box.Location = value
                Redraw()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return box.Size
            End Get
            Set(ByVal value As Size)
                box.Size = value
                Redraw()
            End Set
        End Property

        Public Property Left As Integer
            Get
                Return box.X
            End Get
            Set(ByVal value As Integer)
                box.X = value
                Redraw()
            End Set
        End Property

        Public Property Top As Integer
            Get
                Return box.Y
            End Get
            Set(ByVal value As Integer)
                box.Y = value
                Redraw()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return box.Width
            End Get
            Set(ByVal value As Integer)
                box.Width = value
                Redraw()
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return box.Height
            End Get
            Set(ByVal value As Integer)
                box.Height = value
                Redraw()
            End Set
        End Property

        Friend Overrides ReadOnly Property Bounds As Rectangle
            Get
                Return box
            End Get
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            If FillColor.A > 0 Then
                Using b As New SolidBrush(FillColor)
                    g.FillRectangle(b, box)
                End Using
            End If
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawRectangle(p, box)
            End Using
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape

        Public Property X1 As Integer
        Public Property X2 As Integer
        Public Property Y1 As Integer
        Public Property Y2 As Integer

        Friend Overrides ReadOnly Property Bounds As Rectangle
            Get
                Return Rectangle.FromLTRB(Math.Min(X1, X2), Math.Min(Y1, Y2), Math.Max(X1, X2), Math.Max(Y1, Y2))
            End Get
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

End Namespace
