' Stand-in for the Visual Basic PowerPacks shapes (Microsoft.VisualBasic.PowerPacks): a
' ShapeContainer control that paints its rectangles and lines and raises a rectangle's Click (with
' the shape as sender) when the user clicks inside it. The container only covers its shapes, so
' the controls around them stay usable. Only the members ZalroTra uses.
Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Friend Container As ShapeContainer
        Public Property Name As String = ""
        Public Property BorderColor As Color = SystemColors.WindowText
        Public Property BorderWidth As Integer = 1
        Public Property Visible As Boolean = True
        ''' <summary>
        ''' The cursor is stored but never applied, so pointing at a shape leaves the container's
        ''' cursor unchanged in this stub, unlike PowerPacks, which shows the shape's cursor while
        ''' the mouse is over it.
        ''' </summary>
        Public Property Cursor As Cursor
        Public Event Click As EventHandler

        ''' <summary>The area the shape takes in its container.</summary>
        Friend MustOverride Function Bounds() As Rectangle
        Friend MustOverride Sub Paint(g As Graphics)

        Protected Sub Changed()
            Container?.Reshape()
        End Sub

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RectangleShape
        Inherits Shape
        Private _Location As Point
        Private _Size As New Size(75, 23)
        Public Property FillColor As Color = Color.Transparent
        Public Property Location As Point
            Get
                Return _Location
            End Get
            Set(value As Point)
                _Location = value
                Changed()
            End Set
        End Property
        Public Property Size As Size
            Get
                Return _Size
            End Get
            Set(value As Size)
                _Size = value
                Changed()
            End Set
        End Property
        Friend Overrides Function Bounds() As Rectangle
            Return New Rectangle(_Location, _Size)
        End Function
        Friend Overrides Sub Paint(g As Graphics)
            If FillColor.A > 0 Then
                Using b As New SolidBrush(FillColor)
                    g.FillRectangle(b, Bounds())
                End Using
            End If
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawRectangle(p, _Location.X, _Location.Y, _Size.Width - 1, _Size.Height - 1)
            End Using
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape
        Private _X1, _Y1, _X2, _Y2 As Integer
        Public Property X1 As Integer
            Get
                Return _X1
            End Get
            Set(value As Integer)
                _X1 = value
                Changed()
            End Set
        End Property
        Public Property Y1 As Integer
            Get
                Return _Y1
            End Get
            Set(value As Integer)
                _Y1 = value
                Changed()
            End Set
        End Property
        Public Property X2 As Integer
            Get
                Return _X2
            End Get
            Set(value As Integer)
                _X2 = value
                Changed()
            End Set
        End Property
        Public Property Y2 As Integer
            Get
                Return _Y2
            End Get
            Set(value As Integer)
                _Y2 = value
                Changed()
            End Set
        End Property
        Friend Overrides Function Bounds() As Rectangle
            Dim r = Rectangle.FromLTRB(Math.Min(_X1, _X2), Math.Min(_Y1, _Y2), Math.Max(_X1, _X2), Math.Max(_Y1, _Y2))
            r.Inflate(BorderWidth, BorderWidth)
            Return r
        End Function
        Friend Overrides Sub Paint(g As Graphics)
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawLine(p, _X1, _Y1, _X2, _Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Private ReadOnly Owner As ShapeContainer
        Friend Sub New(owner As ShapeContainer)
            Me.Owner = owner
        End Sub
        Public Sub AddRange(shapes As Shape())
            For Each s In shapes
                Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            MyBase.InsertItem(index, item)
            item.Container = Owner
            Owner.Reshape()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        ''' <summary>The container covers only its shapes, so clicks elsewhere reach the controls below.</summary>
        Friend Sub Reshape()
            Dim area As New Region(Rectangle.Empty)
            For Each s In Shapes.Where(Function(x) x.Visible)
                Dim b = s.Bounds()
                b.Inflate(1, 1)
                area.Union(b)
            Next
            Region = area
            Invalidate()
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then BackColor = Parent.BackColor
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s In Shapes.Where(Function(x) x.Visible)
                s.Paint(e.Graphics)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            ' Only rectangle shapes are hit-tested, by their bounding rectangle, so a LineShape's
            ' Click is never raised in this stub, unlike PowerPacks, where clicking on a line
            ' raises it.
            Dim hit = Shapes.OfType(Of RectangleShape).LastOrDefault(Function(s) s.Visible AndAlso s.Bounds().Contains(e.Location))
            hit?.RaiseClick()
        End Sub
    End Class

End Namespace
