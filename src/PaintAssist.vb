''' <summary>
''' Paints DataGridView cells by hand from CellPainting event data so that one cell can cover
''' neighbouring columns. Both painters widen the cell bounds by the listed columns' widths, fill
''' the area with the normal or selection back colour, and outline it in the grid colour. They then
''' inset the text for top and left alignments, draw it with getAlignment's flags plus the caller's
''' flags, and set Handled so the grid skips its own painting. DataGridViewCellPaint extends only
''' rightward and uses the painted cell's alignment and value. DataGridViewCellPaint2 extends in
''' both directions, takes alignment and value from the leftmost column in its array, and needs that
''' array to be non-empty.
''' </summary>
Public Class PaintAssist
  ''' <summary>
  ''' Cell再描画
  ''' </summary>
  ''' <param name="index"></param>
  ''' <param name="e"></param>
  Public Shared Sub DataGridViewCellPaint(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs,
                                          ByVal index As Integer(),
                                          Optional ByVal add_flags As TextFormatFlags = TextFormatFlags.Default,
                                          Optional ByVal draw_text As String = Nothing)
    Dim dgv As DataGridView = CType(sender, DataGridView)
    Dim selected As Boolean = ((e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected)
    Dim r As Rectangle = e.CellBounds
    If index IsNot Nothing Then
      For Each i As Integer In index
        Dim cell As DataGridViewCell = dgv(i, e.RowIndex)
        r.Width += cell.Size.Width
      Next
    End If
    If 0 < e.ColumnIndex Then
      r.X -= 1
    Else
      r.Width -= 1
    End If
    If 0 <= e.RowIndex Then
      r.Y -= 1
    End If
    Dim backcolor As Color = If(selected, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor)
    Dim forecolor As Color = If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor)
    Using backbrush As New SolidBrush(backcolor)
      e.Graphics.FillRectangle(backbrush, r)
    End Using
    Using p As New Pen(dgv.GridColor, 1)
      e.Graphics.DrawRectangle(p, r)
    End Using

    Dim flags As TextFormatFlags = PaintAssist.getAlignment(e.CellStyle.Alignment)
    If e.CellStyle.Alignment = DataGridViewContentAlignment.TopLeft _
      OrElse e.CellStyle.Alignment = DataGridViewContentAlignment.TopCenter _
      OrElse e.CellStyle.Alignment = DataGridViewContentAlignment.TopRight _
      Then
      r.Y += 4
      r.Height -= 4
    End If
    If e.CellStyle.Alignment = DataGridViewContentAlignment.TopLeft _
      OrElse e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft _
      OrElse e.CellStyle.Alignment = DataGridViewContentAlignment.BottomLeft _
      Then
      r.X += 1
      r.Width -= 1
    End If
    flags = flags Or add_flags
    Dim text As String = e.FormattedValue
    If draw_text IsNot Nothing Then
      text = draw_text
    End If
    TextRenderer.DrawText(e.Graphics, text, e.CellStyle.Font, r, forecolor, flags)
    e.Handled = True
  End Sub

  ''' <summary>
  ''' Cell再描画
  ''' </summary>
  ''' <param name="indexes"></param>
  ''' <param name="e"></param>
  Public Shared Sub DataGridViewCellPaint2(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs,
                                           ByVal indexes As Integer(),
                                           Optional ByVal addFlags As TextFormatFlags = TextFormatFlags.Default,
                                           Optional ByVal drawText As String = Nothing)
    Dim dgv As DataGridView = CType(sender, DataGridView)
    Dim selected As Boolean = ((e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected)
    Dim r As Rectangle = e.CellBounds
    Dim cell2 As DataGridViewCell = Nothing
    ''セル幅を計算
    ''指定に含まれる列のうち最も左の列を「基準」とする
    Dim c0 As Integer = indexes(0)
    For i As Integer = 1 To indexes.Length - 1
      If indexes(i) < c0 Then c0 = indexes(i)
    Next
    ''「基準」の列を取得
    ''（後にその列のStyleを使用する）
    cell2 = dgv(c0, e.RowIndex)

    ''描画中の列の左右にある列の幅を加算
    For Each i As Integer In indexes
      If i < e.ColumnIndex Then
        r.Width += dgv(i, e.RowIndex).Size.Width
        r.X -= dgv.Columns(i).Width
      ElseIf e.ColumnIndex < i Then
        r.Width += dgv(i, e.RowIndex).Size.Width
      End If
    Next

    If 0 < e.ColumnIndex Then
      r.X -= 1
    Else
      r.Width -= 1
    End If
    If 0 <= e.RowIndex Then
      r.Y -= 1
    End If

    ' This reads the cell's inherited style, which includes the column and grid defaults.
    Dim s As DataGridViewCellStyle = cell2.InheritedStyle
    Dim backcolor As Color = If(selected, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor)
    Dim forecolor As Color = If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor)
    Using backbrush As New SolidBrush(backcolor)
      e.Graphics.FillRectangle(backbrush, r)
    End Using
    Using p As New Pen(dgv.GridColor, 1)
      e.Graphics.DrawRectangle(p, r)
    End Using

    Dim flags As TextFormatFlags = PaintAssist.getAlignment(s.Alignment)
    If s.Alignment = DataGridViewContentAlignment.TopLeft _
      OrElse s.Alignment = DataGridViewContentAlignment.TopCenter _
      OrElse s.Alignment = DataGridViewContentAlignment.TopRight _
      Then
      r.Y += 4
      r.Height -= 4
    End If
    If s.Alignment = DataGridViewContentAlignment.TopLeft _
      OrElse s.Alignment = DataGridViewContentAlignment.MiddleLeft _
      OrElse s.Alignment = DataGridViewContentAlignment.BottomLeft _
      Then
      r.X += 1
      r.Width -= 1
    End If
    flags = flags Or addFlags

    Dim text As String = cell2.FormattedValue
    If drawText IsNot Nothing Then
      text = drawText
    End If
    TextRenderer.DrawText(e.Graphics, text, e.CellStyle.Font, r, forecolor, flags)
    e.Handled = True
  End Sub

  Public Shared Function getAlignment(ByVal align As DataGridViewContentAlignment) As TextFormatFlags
    Dim flag As TextFormatFlags = System.Windows.Forms.TextFormatFlags.Default
    Select Case align
      Case DataGridViewContentAlignment.TopLeft
        flag = TextFormatFlags.Default
      Case DataGridViewContentAlignment.TopCenter
        flag = TextFormatFlags.HorizontalCenter
      Case DataGridViewContentAlignment.TopRight
        flag = TextFormatFlags.Right
      Case DataGridViewContentAlignment.MiddleLeft
        flag = TextFormatFlags.VerticalCenter
      Case DataGridViewContentAlignment.MiddleCenter
        flag = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
      Case DataGridViewContentAlignment.MiddleRight
        flag = TextFormatFlags.Right Or TextFormatFlags.VerticalCenter
      Case DataGridViewContentAlignment.BottomLeft
        flag = TextFormatFlags.Bottom
      Case DataGridViewContentAlignment.BottomCenter
        flag = TextFormatFlags.Bottom Or TextFormatFlags.HorizontalCenter
      Case DataGridViewContentAlignment.BottomRight
        flag = TextFormatFlags.Bottom Or TextFormatFlags.Right
      Case Else
        flag = TextFormatFlags.Default
    End Select

    Return flag
  End Function
End Class
