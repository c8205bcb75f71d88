' Stand-in for ComponentOne C1DockingTab / C1DockingTabPage (C1.Win.C1Command): a tab control whose
' pages are its child controls in the order they were added. Pages with TabVisible False get no
' tab; clicking a tab shows its page. Only the members ZalroTra uses.
Imports System.ComponentModel

Namespace C1.Win.C1Command

    Public Enum TabStyleEnum
        [Default]
        Flat
        Rounded
        Office2007
    End Enum

    Public Enum VisualStyle
        Custom
        System
        Office2010Blue
        Office2010Black
        Office2010Silver
    End Enum

    Public Class C1DockingTabPageCollection
        Private ReadOnly Owner As C1DockingTab
        Friend Sub New(owner As C1DockingTab)
            Me.Owner = owner
        End Sub
        Private Function Pages() As List(Of C1DockingTabPage)
            Return Owner.Controls.OfType(Of C1DockingTabPage).ToList
        End Function
        Default Public ReadOnly Property Item(index As Integer) As C1DockingTabPage
            Get
                Return Pages()(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As C1DockingTabPage
            Get
                Return Pages().FirstOrDefault(Function(p) p.Name = name)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Pages().Count
            End Get
        End Property
    End Class

    Public Class C1DockingTabPage
        Inherits Panel

        Private _TabVisible As Boolean = True
        Public Property TabVisible As Boolean
            Get
                Return _TabVisible
            End Get
            Set(value As Boolean)
                _TabVisible = value
                TryCast(Parent, C1DockingTab)?.LayoutPages()
            End Set
        End Property
        Public Property TabBackColor As Color = Color.Empty
    End Class

    Public Class C1DockingTab
        Inherits Control
        Implements ISupportInitialize

        Private Const StripHeight As Integer = 24
        Private _SelectedIndex As Integer = -1

        Public ReadOnly Property TabPages As C1DockingTabPageCollection
        Public Property TabsSpacing As Integer
        ''' <summary>
        ''' TabStyle, VisualStyle and VisualStyleBase are only stored in this stub, and every tab is
        ''' drawn as the same flat filled rectangle with a dark outline, unlike ComponentOne, whose
        ''' tab shapes and colours follow these settings.
        ''' </summary>
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Public Sub New()
            TabPages = New C1DockingTabPageCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LayoutPages()
        End Sub

        Public ReadOnly Property TabCount As Integer
            Get
                Return TabPages.Count
            End Get
        End Property

        ''' <summary>The index of the page shown; a hidden tab's page is never shown.</summary>
        Public Property SelectedIndex As Integer
            Get
                Return _SelectedIndex
            End Get
            Set(value As Integer)
                _SelectedIndex = value
                LayoutPages()
            End Set
        End Property

        Private Function VisibleTabs() As List(Of C1DockingTabPage)
            Return Controls.OfType(Of C1DockingTabPage).Where(Function(p) p.TabVisible).ToList
        End Function

        Friend Sub LayoutPages()
            Dim pages = Controls.OfType(Of C1DockingTabPage).ToList
            If _SelectedIndex < 0 OrElse _SelectedIndex >= pages.Count OrElse Not pages(_SelectedIndex).TabVisible Then
                Dim first = pages.FirstOrDefault(Function(p) p.TabVisible)
                _SelectedIndex = If(first Is Nothing, -1, pages.IndexOf(first))
            End If
            For i = 0 To pages.Count - 1
                pages(i).SetBounds(0, StripHeight, Width, Math.Max(0, Height - StripHeight))
                pages(i).Visible = (i = _SelectedIndex)
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            LayoutPages()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutPages()
        End Sub

        Private Function TabBounds() As List(Of Tuple(Of C1DockingTabPage, Rectangle))
            Dim list As New List(Of Tuple(Of C1DockingTabPage, Rectangle))
            Dim x = 0
            For Each p In VisibleTabs()
                Dim w = TextRenderer.MeasureText(p.Text, Font).Width + 16
                list.Add(Tuple.Create(p, New Rectangle(x, 0, w, StripHeight)))
                x += w + TabsSpacing
            Next
            Return list
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim hit = TabBounds().FirstOrDefault(Function(t) t.Item2.Contains(e.Location))
            If hit IsNot Nothing Then SelectedIndex = Controls.OfType(Of C1DockingTabPage).ToList.IndexOf(hit.Item1)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.Clear(BackColor)
            Dim pages = Controls.OfType(Of C1DockingTabPage).ToList
            For Each t In TabBounds()
                Dim selected = pages.IndexOf(t.Item1) = _SelectedIndex
                Dim back = If(selected, SystemColors.Window, If(t.Item1.TabBackColor.IsEmpty, SystemColors.Control, t.Item1.TabBackColor))
                Using b As New SolidBrush(back)
                    e.Graphics.FillRectangle(b, t.Item2)
                End Using
                e.Graphics.DrawRectangle(SystemPens.ControlDark, t.Item2.X, t.Item2.Y, t.Item2.Width - 1, t.Item2.Height - 1)
                TextRenderer.DrawText(e.Graphics, t.Item1.Text, Font, t.Item2, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub
    End Class

End Namespace
