' Stand-in for the gListView control (gListviewControl.gListView), an outside ListView with
' coloured rows that no registry serves. The program creates every list with OwnerDraw = True,
' so this control draws its column headers and rows itself: rows alternate ColorRowA/ColorRowB
' when ColorRows is set, item images come from SmallImageList, and each sub-item keeps the text,
' colours and font the code gives it. Rows dragged within the list (the program starts the drag
' from its ItemDrag handler) move to where they are dropped, before the row under the pointer.
' Its other settings are only kept.

Imports System.ComponentModel

Namespace gListviewControl

    Public Class gListView
        Inherits ListView

        Public Enum eAutoScroll
            eSmooth
            VScroll
            VScrollbar
            ePermanent
        End Enum

        Private m_AutoScroll As eAutoScroll = eAutoScroll.eSmooth
        Private m_ColorRowA As Color = Color.White
        Private m_ColorRowB As Color = Color.White
        Private m_bColorRows As Boolean
        Private m_DropBarColor As Color = Color.Red
        Private m_bMatchFont As Boolean
        Private m_bCursorVisible As Boolean
        Private m_CurrCursor As Cursor

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Shadows Property AutoScroll() As eAutoScroll
            Get
                Return m_AutoScroll
            End Get
            Set(ByVal value As eAutoScroll)
                m_AutoScroll = value
            End Set
        End Property

        Public Property ColorRowA() As Color
            Get
                Return m_ColorRowA
            End Get
            Set(ByVal value As Color)
                m_ColorRowA = value
                Invalidate()
            End Set
        End Property

        Public Property ColorRowB() As Color
            Get
                Return m_ColorRowB
            End Get
            Set(ByVal value As Color)
                m_ColorRowB = value
                Invalidate()
            End Set
        End Property

        Public Property ColorRows() As Boolean
            Get
                Return m_bColorRows
            End Get
            Set(ByVal value As Boolean)
                m_bColorRows = value
                Invalidate()
            End Set
        End Property

        Public Property DropBarColor() As Color
            Get
                Return m_DropBarColor
            End Get
            Set(ByVal value As Color)
                m_DropBarColor = value
            End Set
        End Property

        Public Property MatchFont() As Boolean
            Get
                Return m_bMatchFont
            End Get
            Set(ByVal value As Boolean)
                m_bMatchFont = value
            End Set
        End Property

        Public Property gCursorVisible() As Boolean
            Get
                Return m_bCursorVisible
            End Get
            Set(ByVal value As Boolean)
                m_bCursorVisible = value
            End Set
        End Property

        Public Property gCurrCursor() As Cursor
            Get
                Return m_CurrCursor
            End Get
            Set(ByVal value As Cursor)
                m_CurrCursor = value
            End Set
        End Property

        ' While this list's own rows are dragged (the program's ItemDrag handler runs DoDragDrop
        ' inside OnItemDrag), a drop on the list moves them before the row under the pointer, or
        ' after the last row.
        Private m_bDragging As Boolean

        Protected Overrides Sub OnItemDrag(ByVal e As ItemDragEventArgs)
            m_bDragging = True
            Try
                MyBase.OnItemDrag(e)
            Finally
                m_bDragging = False
            End Try
        End Sub

        Protected Overrides Sub OnDragEnter(ByVal e As DragEventArgs)
            If m_bDragging Then e.Effect = DragDropEffects.Move
            MyBase.OnDragEnter(e)
        End Sub

        Protected Overrides Sub OnDragOver(ByVal e As DragEventArgs)
            If m_bDragging Then e.Effect = DragDropEffects.Move
            MyBase.OnDragOver(e)
        End Sub

        Protected Overrides Sub OnDragDrop(ByVal e As DragEventArgs)
            MyBase.OnDragDrop(e)
            If Not m_bDragging Then Return
            Dim target As ListViewItem = GetItemAt(4, PointToClient(New Point(e.X, e.Y)).Y)
            Dim nAt As Integer = If(target Is Nothing, Items.Count, target.Index)
            Dim moved As List(Of ListViewItem) = SelectedItems.Cast(Of ListViewItem)().ToList()
            If moved.Count = 0 Then Return
            BeginUpdate()
            For Each item As ListViewItem In moved
                If item.Index < nAt Then nAt -= 1
                Items.Remove(item)
            Next
            For Each item As ListViewItem In moved
                Items.Insert(nAt, item)
                nAt += 1
            Next
            EndUpdate()
        End Sub

        Protected Overrides Sub OnDrawColumnHeader(ByVal e As DrawListViewColumnHeaderEventArgs)
            e.DrawDefault = True
            MyBase.OnDrawColumnHeader(e)
        End Sub

        ' In the details view the sub-items draw the whole row; other views draw as usual.
        Protected Overrides Sub OnDrawItem(ByVal e As DrawListViewItemEventArgs)
            If View <> System.Windows.Forms.View.Details Then
                e.DrawDefault = True
            End If
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub OnDrawSubItem(ByVal e As DrawListViewSubItemEventArgs)
            Dim item As ListViewItem = e.Item
            Dim subItem As ListViewItem.ListViewSubItem = e.SubItem
            Dim bSelected As Boolean = item.Selected AndAlso (Focused OrElse Not HideSelection)
            Dim back As Color
            Dim fore As Color
            Dim fnt As Font

            If item.UseItemStyleForSubItems Then
                back = item.BackColor
                fore = item.ForeColor
                fnt = item.Font
            Else
                back = subItem.BackColor
                fore = subItem.ForeColor
                fnt = subItem.Font
            End If
            ' A cell the code gave no colour of its own takes the row colour.
            If m_bColorRows AndAlso back.ToArgb() = BackColor.ToArgb() Then
                back = If(e.ItemIndex Mod 2 = 0, m_ColorRowA, m_ColorRowB)
            End If
            If bSelected AndAlso (FullRowSelect OrElse e.ColumnIndex = 0) Then
                back = SystemColors.Highlight
                fore = SystemColors.HighlightText
            End If

            Dim bounds As Rectangle = e.Bounds
            If e.ColumnIndex = 0 AndAlso Columns.Count > 0 Then
                bounds.Width = Columns(0).Width
            End If
            Using br As New SolidBrush(back)
                e.Graphics.FillRectangle(br, bounds)
            End Using

            Dim textBounds As Rectangle = bounds
            If e.ColumnIndex = 0 AndAlso SmallImageList IsNot Nothing Then
                Dim img As Image = Nothing
                If item.ImageIndex >= 0 AndAlso item.ImageIndex < SmallImageList.Images.Count Then
                    img = SmallImageList.Images(item.ImageIndex)
                ElseIf Not String.IsNullOrEmpty(item.ImageKey) AndAlso SmallImageList.Images.ContainsKey(item.ImageKey) Then
                    img = SmallImageList.Images(item.ImageKey)
                End If
                If img IsNot Nothing Then
                    Dim sz As Size = SmallImageList.ImageSize
                    e.Graphics.DrawImage(img, bounds.X + 2, bounds.Y + (bounds.Height - sz.Height) \ 2, sz.Width, sz.Height)
                End If
                ' The text starts after the image column, as in a standard list.
                textBounds.X += SmallImageList.ImageSize.Width + 2
                textBounds.Width -= SmallImageList.ImageSize.Width + 2
            End If

            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or _
                TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix
            Select Case Columns(e.ColumnIndex).TextAlign
                Case HorizontalAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                Case HorizontalAlignment.Right : flags = flags Or TextFormatFlags.Right
            End Select
            textBounds.Inflate(-2, 0)
            TextRenderer.DrawText(e.Graphics, subItem.Text, If(fnt, Font), textBounds, fore, flags)

            MyBase.OnDrawSubItem(e)
        End Sub

    End Class

End Namespace
