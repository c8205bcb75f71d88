''' <summary>
''' Defines three read-only text-box column types, for colors, dates and file sizes, each paired
''' with its own cell class. Each column installs its cell as the template in its constructor, and
''' its CellTemplate setter refuses any other cell type with an InvalidCastException, so the
''' column's template is always of the matching class. The date and file-size cells change only
''' ValueType and the new-row default, and they rely on Cst_DataGridView, which keys formatting and
''' sorting on their class names. The color cell paints itself: border, background, a gray cross for
''' the value ------, focus rectangle, aligned text and error icon.
''' </summary>
Public Class DataGridViewColorColumn
    Inherits DataGridViewTextBoxColumn

    Sub New()
        Me.CellTemplate = New DataGridViewColorCell
        ' Cells in this column cannot be edited by the user, so values must be set from code.
        Me.ReadOnly = True

    End Sub

    Public Overrides Property CellTemplate() As System.Windows.Forms.DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As System.Windows.Forms.DataGridViewCell)
            ' セルテンプレートが DataGridViewColorCell 以外だった
            ' Exception を throw
            If Not (TypeOf value Is DataGridViewColorCell) Then
                ' The message is the cell type name joined to the ObjectSetError resource text.
                Throw New InvalidCastException("DataGridViewColorCell" & My.Resources.ObjectSetError)
            End If
            ' DataGridViewColorCell 型ならば base class にもわたす
            MyBase.CellTemplate = value
        End Set
    End Property

End Class

Public Class DataGridViewColorCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        ' do nothing at this moment
    End Sub


    Public Overrides ReadOnly Property ValueType() As System.Type
        Get
            Return GetType(String)
        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Paints every part itself instead of calling the base text-box painting, so each part the
    ''' grid requests must be handled here; each part is drawn only when its flag is set in
    ''' paintParts.
    ''' </summary>
    Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
        If (paintParts And DataGridViewPaintParts.Border) = DataGridViewPaintParts.Border Then
            Me.PaintBorder(graphics, clipBounds, cellBounds, cellStyle, advancedBorderStyle)
        End If

        Dim backColorBrush As Color
        ' BorderWidths gives the border thickness on each side, and the content rectangle starts
        ' inside the left and top borders.
        Dim valueBounds As Rectangle = Me.BorderWidths(advancedBorderStyle)
        ' Get rectangle for text
        Dim contentBounds As New Rectangle(cellBounds.Left + valueBounds.Left, cellBounds.Top + valueBounds.Top, _
                                           cellBounds.Width - valueBounds.Right, cellBounds.Height - valueBounds.Bottom)
        ' Check if the cell is selected
        Dim bCellIsSelected As Boolean = ((cellState And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected)

        ' The selection color is used only when the cell is selected and the grid asked for the
        ' selection background; otherwise the normal back color is used.
        If bCellIsSelected AndAlso (paintParts And DataGridViewPaintParts.SelectionBackground) = DataGridViewPaintParts.SelectionBackground Then
            ' Selected cell
            backColorBrush = cellStyle.SelectionBackColor
        Else
            ' Not selected
            backColorBrush = cellStyle.BackColor
        End If

        If (paintParts And DataGridViewPaintParts.Background) = DataGridViewPaintParts.Background Then
            ' Paint background
            Dim backColorSolidBrush As New SolidBrush(backColorBrush)
            Try
                graphics.FillRectangle(backColorSolidBrush, contentBounds)
                ' A value whose text is exactly ------ gets two gray diagonals from corner to
                ' corner, an X across the cell. The X is drawn with the background, so it is
                ' skipped when the background part is not requested, and the text itself is still
                ' drawn later.
                If Not value Is Nothing Then
                    If value.ToString = "------" Then
                        graphics.DrawLine(Pens.Gray, contentBounds.Left, contentBounds.Top, contentBounds.Right, contentBounds.Bottom)
                        graphics.DrawLine(Pens.Gray, contentBounds.Left, contentBounds.Bottom, contentBounds.Right, contentBounds.Top)
                    End If
                End If
            Finally
                ' Disposed in Finally so the brush is released even if drawing throws.
                backColorSolidBrush.Dispose()
            End Try
        End If


        ' Paint padding
        contentBounds.Offset(cellStyle.Padding.Left, cellStyle.Padding.Top)
        ' Padding.Horizontal is left plus right, so with padding 2 on each side the area moves 2
        ' pixels right and loses 4 in width.
        contentBounds.Width -= cellStyle.Padding.Horizontal
        contentBounds.Height -= cellStyle.Padding.Vertical

        Dim foreColor As Color
        Dim pt As Point
        pt = Me.DataGridView.CurrentCellAddress

        ' The focus rectangle is drawn only on the current cell, when the Focus part is requested
        ' and the grid itself has focus.
        If pt.X = Me.ColumnIndex Then
            If Me.DataGridView.CurrentCellAddress.Y = Me.RowIndex AndAlso (paintParts And DataGridViewPaintParts.Focus) = DataGridViewPaintParts.Focus AndAlso Me.DataGridView.Focused Then
                ' フォーカスが当っていると、その分セルが大きくなるので修正する
                Dim focusBounds As System.Drawing.Rectangle = contentBounds
                ' Shrinks the rectangle by 3 pixels on each side, so a 100 by 20 area becomes 94
                ' by 14 and the frame stays inside the cell.
                focusBounds.Inflate(-3, -3)

                ' フォーカス枠を描画する領域を縮小
                ControlPaint.DrawFocusRectangle(graphics, focusBounds)
                ' フォーカス枠を描画
                ControlPaint.DrawFocusRectangle(graphics, focusBounds, Color.Empty, backColorBrush)

            End If
        End If

        If (paintParts And DataGridViewPaintParts.ContentForeground) = DataGridViewPaintParts.ContentForeground Then
            Dim drawText As String = ""
            If Not (value Is Nothing) Then
                drawText = value.ToString
            End If
            Dim drawFormat As TextFormatFlags
            Dim algn As DataGridViewContentAlignment = cellStyle.Alignment
            ' Maps the style alignment to TextRenderer flags; left and top are the defaults, so
            ' they need no flag. Any value not listed here, such as NotSet, takes the final
            ' branch.
            If algn = DataGridViewContentAlignment.BottomCenter Then
                drawFormat = TextFormatFlags.HorizontalCenter Or TextFormatFlags.Bottom
            ElseIf algn = DataGridViewContentAlignment.MiddleCenter Then
                drawFormat = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
            ElseIf algn = DataGridViewContentAlignment.TopCenter Then
                drawFormat = TextFormatFlags.HorizontalCenter
                '--
            ElseIf algn = DataGridViewContentAlignment.BottomLeft Then
                drawFormat = TextFormatFlags.Bottom
            ElseIf algn = DataGridViewContentAlignment.MiddleLeft Then
                drawFormat = TextFormatFlags.VerticalCenter
            ElseIf algn = DataGridViewContentAlignment.TopLeft Then
                drawFormat = TextFormatFlags.Default
                '--

            ElseIf algn = DataGridViewContentAlignment.BottomRight Then
                drawFormat = TextFormatFlags.Bottom Or TextFormatFlags.Right
            ElseIf algn = DataGridViewContentAlignment.MiddleRight Then
                drawFormat = TextFormatFlags.Right Or TextFormatFlags.VerticalCenter
            ElseIf algn = DataGridViewContentAlignment.TopRight Then
                drawFormat = TextFormatFlags.Right

            Else
                drawFormat = TextFormatFlags.HorizontalCenter Or TextFormatFlags.Right
            End If


            ' フォアカラーを選択
            foreColor = cellStyle.ForeColor
            ' Selected cells use the selection fore color without checking paintParts, while the
            ' background also checks the SelectionBackground flag.
            If bCellIsSelected Then
                foreColor = cellStyle.SelectionForeColor
            Else
                foreColor = cellStyle.ForeColor
            End If

            ' 文字を書く領域を狭める（多少の間隔をもたせる）
            contentBounds.Inflate(-2, -2)
            ' 文字を描画
            TextRenderer.DrawText(graphics, drawText, cellStyle.Font, _
                contentBounds, foreColor, drawFormat)
        End If  ' ContentForeground部 描画終了

        ' The icon needs the flag, the grid's ShowCellErrors and a non-empty error text. The
        ' bounds from GetErrorIconBounds are offset by the cell's position before painting.
        If (paintParts And DataGridViewPaintParts.ErrorIcon) = DataGridViewPaintParts.ErrorIcon AndAlso Me.DataGridView.ShowCellErrors AndAlso Not String.IsNullOrEmpty(errorText) Then
            Dim iconBounds As Rectangle = Me.GetErrorIconBounds(graphics, cellStyle, rowIndex)
            iconBounds.Offset(cellBounds.X, cellBounds.Y)
            Me.PaintErrorIcon(graphics, iconBounds, cellBounds, errorText)
        End If

    End Sub
End Class

''' <summary>
''' Follows the color column's pattern, installing a DataGridViewDateTimeCell template and rejecting
''' other cell types.
''' </summary>
Public Class DataGridViewDateTimeColumn
    Inherits DataGridViewTextBoxColumn
    Sub New()
        Me.CellTemplate = New DataGridViewDateTimeCell
        Me.ReadOnly = True
    End Sub
    Public Overrides Property CellTemplate() As System.Windows.Forms.DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As System.Windows.Forms.DataGridViewCell)
            ' セルテンプレートが DataGridViewDateTimeCell 以外だった
            ' Exception を throw
            If Not (TypeOf value Is DataGridViewDateTimeCell) Then
                Throw New InvalidCastException("DataGridViewDateTimeCell" & My.Resources.ObjectSetError)
            End If
            ' DataGridViewDateTimeCell 型ならば base class にもわたす
            MyBase.CellTemplate = value
        End Set
    End Property
End Class

Public Class DataGridViewDateTimeCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        ' do nothing at this moment
    End Sub


    Public Overrides ReadOnly Property ValueType() As System.Type
        Get
            ' Cst_DataGridView matches this class's name to show values through CDate and to sort
            ' them as dates.
            Return GetType(DateTime)
        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' In Cst_DataGridView this Integer 0 fails CDate, so a new row's cell shows as empty.
            Return 0
        End Get
    End Property
End Class

''' <summary>
''' Follows the same pattern, installing a DataGridViewFileSizeCell template.
''' </summary>
Public Class DataGridViewFileSizeColumn
    Inherits DataGridViewTextBoxColumn

    Sub New()
        Me.CellTemplate = New DataGridViewFileSizeCell
        Me.ReadOnly = True
    End Sub
    Public Overrides Property CellTemplate() As System.Windows.Forms.DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As System.Windows.Forms.DataGridViewCell)

            If Not (TypeOf value Is DataGridViewFileSizeCell) Then
                Throw New InvalidCastException("DataGridViewFileSizeCell" & My.Resources.ObjectSetError)
            End If

            MyBase.CellTemplate = value
        End Set
    End Property

End Class

Public Class DataGridViewFileSizeCell
    Inherits DataGridViewTextBoxCell

    Public Sub New()
        ' do nothing at this moment
    End Sub


    Public Overrides ReadOnly Property ValueType() As System.Type
        Get
            ' Values are byte counts, which Cst_DataGridView shows as KB text and sorts with CLng.
            Return GetType(Long)
        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' This Integer 0 is neither Long nor String, so Cst_DataGridView shows it as 0 KB.
            Return 0
        End Get
    End Property
End Class
