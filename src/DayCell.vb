' A calendar day cell control that shows the day number, a holiday caption and one row per
' schedule, with an icon for each row. Rows that do not fit are replaced by a count on the last
' visible row. Adding or removing entries in the held ScheduleCollection rebuilds the body tooltip
' and repaints the body. Selected, IsOtherMonth, IsHoliday and NormalBackColor all feed
' AdjustColor, which sets the background and derives a matching label text color. Clicks on any
' child part are re-raised as the cell's own Click and DoubleClick events. Double-clicking a label
' writes back the clipboard text that was captured when the mouse entered a label.
Imports System.Windows.Forms
''' <summary>
''' スケジュールのリストを保持するクラス。指定されたスケジュールリストをカレンダーとして表現します。
''' </summary>
''' <remarks></remarks>
<System.ComponentModel.DefaultEvent("SelectedChanged")> _
Public Class DayCell

    Private Const DAY_FORMAT As String = "d"
    ''' <summary>
    ''' Composite format for the overflow row; the N0 specifier formats the count with group
    ''' separators and no decimals.
    ''' </summary>
    Private Const OVER_TEXT_FORMAT As String = "他 {0:N0}件"
    Private Const DEFAULT_IMAGE_KEY As String = "None"
    Private Const LENGTH_OF_SIDE As Integer = 13 '一日一覧の一行の高さ
    Private Const IMAGE_LENGTH As Integer = 8 'アイコンのサイズ
    Private Const IMAGE_WIDTH As Integer = 8
    Private Const IMAGE_HEIGHT As Integer = 12

    ''' <summary>
    ''' These icons are shared by every cell, and bodyPanel_Paint picks one from each item's Type.
    ''' Each stays Nothing until it is assigned.
    ''' </summary>
    Public Shared Property ScheduleIcon As Image = Nothing 'DesignModeDummy
    Public Shared Property ContactIcon As Image = Nothing 'DesignModeDummy
    Public Shared Property EventIcon As Image = Nothing 'DesignModeDummy
    Public Shared Property ProjectIcon As Image = Nothing 'DesignModeDummy
    ''' <summary>
    ''' Holds the clipboard text read in Label_MouseEnter, which umDayCell_DoubleClick puts back on
    ''' the clipboard.
    ''' </summary>
    Dim clipText As String = String.Empty

    ''' <summary>
    ''' Event data for SelectedChanged, carrying the new selection state and the cell's date.
    ''' </summary>
    Public Class DayCellSelectedEventArgs
        Inherits EventArgs
        Private _selected As Boolean = False
        Private _date As Date
        Public ReadOnly Property Selected() As Boolean
            Get
                Return Me._selected
            End Get
        End Property
        Public ReadOnly Property [Date]() As Date
            Get
                Return Me._date
            End Get
        End Property
        Public Sub New(ByVal selected As Boolean, ByVal dt As Date)
            Me._selected = selected
            Me._date = dt
        End Sub
    End Class

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

    Public Sub New(ByVal dt As Date)
        MyBase.New()
        InitializeComponent()
        Init()
        Me.Date = dt
        detailToolTip.ToolTipTitle = String.Format("{0:M月d日}のスケジュール", dt)
        dayLabel.Text = dt.Day
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

    ''' <summary>
    ''' Declared WithEvents so the collection's Added and Removed events reach Items_Added and
    ''' Items_Removed.
    ''' </summary>
    Private WithEvents _items As New ScheduleCollection

    Public Event SelectedChanged As EventHandler(Of DayCellSelectedEventArgs)
    Public Shadows Event Click As EventHandler
    Public Shadows Event DoubleClick As EventHandler

    Private _NormalBackColor As System.Drawing.Color
    Private _SelectionBackColor As System.Drawing.Color
    ''' <summary>
    ''' The setter applies the color to BackColor at once only when the cell is not selected,
    ''' because AdjustColor gives the selection color priority.
    ''' </summary>
    Public Overloads Property NormalBackColor() _
    As System.Drawing.Color
        Get
            Return Me._NormalBackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me._NormalBackColor = value
            If Not Selected Then
                Me.BackColor = value
            End If
        End Set
    End Property

    Public ReadOnly Property SelectionColor() As System.Drawing.Color
        Get
            Return ScheduleColors.Selected
        End Get
    End Property

    Private _Selected As Boolean = False
    Public Overloads Property Selected() As Boolean
        Get
            Return Me._Selected
        End Get
        Set(ByVal value As Boolean)
            ' AdjustColor runs on every assignment, but SelectedChanged is raised only when the
            ' value actually changes.
            Dim oldValue As Boolean = Me._Selected
            Me._Selected = value
            Me.AdjustColor()
            If oldValue <> value Then
                RaiseEvent SelectedChanged(Me, New DayCellSelectedEventArgs(value, Me.Date))
            End If
        End Set
    End Property

    Private _IsOtherMonth As Boolean = False
    Public Property IsOtherMonth As Boolean
        Get
            IsOtherMonth = Me._IsOtherMonth
        End Get
        Set(ByVal value As Boolean)
            Dim oldValue As Boolean = Me._IsOtherMonth
            Me._IsOtherMonth = value
            Me.AdjustColor()
        End Set
    End Property

    Public ReadOnly Property Items As ScheduleCollection
        Get
            Return _items
        End Get
    End Property


    Private _Date As Date = Now
    Public Property [Date] As Date
        Get
            [Date] = Me._Date
        End Get
        Set(ByVal value As Date)
            Dim oldValue As Date = Me._Date
            Me._Date = value
            ' The day label is rewritten only when the date actually changes.
            If oldValue <> value Then
                dayLabel.Text = value.Day
            End If
        End Set
    End Property

    Private _IsHoliday As Boolean = False
    Public Property IsHoliday As Boolean
        Get
            IsHoliday = Me._IsHoliday
        End Get
        Set(ByVal value As Boolean)
            ' Unlike Selected and IsOtherMonth, this setter does not call AdjustColor. The holiday
            ' color appears the next time AdjustColor runs, for example at the end of each body
            ' paint.
            Me._IsHoliday = value
        End Set
    End Property

    Public Property HolidayText As String
        Get
            HolidayText = Me.infoLabel.Text
        End Get
        Set(ByVal value As String)
            Me.infoLabel.Text = value
        End Set
    End Property

    Public Property HeaderVisible As Boolean
        Set(ByVal value As Boolean)
            headPanel.Visible = value
        End Set
        Get
            Return headPanel.Visible
        End Get
    End Property

    Public ReadOnly Property IsFinished As Boolean
        Get
            ' The result is False as soon as any item has a false Status, and True when the
            ' collection is empty.
            For Each c As Schedule In Me.Items
                If Not c.Status Then Return False
            Next
            Return True
        End Get
    End Property

    Private Sub Items_Added(sender As Object, e As System.EventArgs) Handles _items.Added
        ResetHint()
        bodyPanel.Invalidate()
    End Sub

    Private Sub Items_Removed(sender As Object, e As System.EventArgs) Handles _items.Removed
        ResetHint()

        bodyPanel.Invalidate()
    End Sub

    'ちらつきを抑えるため背景消去を行わない
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Private Sub bodyPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles bodyPanel.Paint
        ' Long lines are cut with an ellipsis and centered vertically in their row.
        Dim TextFlags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.VerticalCenter

        Dim rct As Rectangle

        For id As Integer = 0 To Items.Count - 1
            Dim x As Integer = 10
            ' Each item gets a fixed row 13 px high starting at x=10, which leaves the left strip
            ' free for the icon.
            Dim y As Integer = 0 + id * LENGTH_OF_SIDE
            Dim width As Integer = bodyPanel.Width - 10
            Dim height As Integer = LENGTH_OF_SIDE
            rct = New Drawing.Rectangle(x, y, width, height)

            ' Example: with 5 items and a body 40 px high, rows 0 to 2 end at 13, 26 and 39 and
            ' fit. Row 3 would end at 52, so the loop steps back to row 2 at y=26, clears it and
            ' writes the overflow text there.
            If bodyPanel.Height < rct.Bottom Then
                ' すでに描画できるスペースが無い場合
                'つまり、これ以降の表示をあきらめることにする

                '最後の一行は「他n件」と表示
                rct.X = 0
                rct.Y = rct.Y - LENGTH_OF_SIDE
                rct.Width = rct.Width + LENGTH_OF_SIDE
                Using bgs As New SolidBrush(bodyPanel.BackColor)
                    e.Graphics.FillRectangle(bgs, rct)
                End Using
                ' The count includes the overwritten previous row. Continuing the example, 5 - 3 +
                ' 1 = 3 items, namely items 2, 3 and 4.
                Dim dstText As String = String.Format(OVER_TEXT_FORMAT, Items.Count - id + 1)
                TextRenderer.DrawText(e.Graphics, dstText, Me.Font, rct, Me.ForeColor, TextFlags)
                Exit For

            End If
            Dim text As String = Items(id).Line

            TextRenderer.DrawText(e.Graphics, text, Me.Font, rct, Me.ForeColor, TextFlags)

            'アイコンを表示します。
            Dim ico As Image = Nothing
            Select Case Items(id).Type
                Case ScheduleType.Schedule
                    ico = ScheduleIcon
                Case ScheduleType.Contact
                    ico = ContactIcon
                Case ScheduleType.Event
                    ico = EventIcon
                Case ScheduleType.Project
                    ico = ProjectIcon
                Case Else
                    ' An item whose type matches none of the four cases keeps its text row but
                    ' gets no icon.
                    Continue For
            End Select

            Dim top As Integer = Math.Floor(y + 0.5)
            e.Graphics.DrawImage(ico, 2, top, IMAGE_LENGTH, IMAGE_HEIGHT)

        Next
        ' Colors are reapplied after every body paint, which also picks up changes to IsHoliday.
        AdjustColor()

    End Sub

    Private Sub bodyPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles bodyPanel.Resize
        Me.bodyPanel.Invalidate()
    End Sub

    Private Sub umDayCell_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bodyPanel.Click, headPanel.Click, infoLabel.Click, dayLabel.Click
        RaiseEvent Click(Me, EventArgs.Empty)
    End Sub
    Private Sub umDayCell_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles bodyPanel.DoubleClick, headPanel.DoubleClick, infoLabel.DoubleClick, dayLabel.DoubleClick
        ' Only the labels copy text; double-clicks on the panels just raise DoubleClick.
        If TypeOf sender Is Label Then
            If Not String.IsNullOrEmpty(clipText) Then
                Clipboard.SetText(clipText)
            End If
        End If
        RaiseEvent DoubleClick(Me, EventArgs.Empty)
    End Sub

    '############################
    Public Sub Init()

        Me.SetStyle(ControlStyles.ResizeRedraw, True)

    End Sub

    ''' <summary>
    ''' Priority order is selection, then holiday, then the normal color. Cells outside the current
    ''' month get a darker version of whichever color applies.
    ''' </summary>
    Private Sub AdjustColor()

        Dim col As Color = Color.Transparent
        ''日付や休日によって、呼ばれる背景色(基底クラス)をオーバーライドします。
        If Selected Then
            If IsOtherMonth Then
                '選択且つ、当月以外のセル。更に暗く
                col = GetDarkColor(ScheduleColors.Selected)
            Else
                '選択且つ、当月のセル
                col = ScheduleColors.Selected
            End If
        ElseIf IsHoliday Then
            If IsOtherMonth Then
                col = GetDarkColor(ScheduleColors.Sunday)
            Else
                col = ScheduleColors.Sunday
            End If
        Else
            If IsOtherMonth Then
                col = GetDarkColor(NormalBackColor)
            Else
                col = NormalBackColor
            End If
        End If
        Me.BackColor = col
        ' The info label always shares the day label's text color.
        dayLabel.ForeColor = GetForeColor(col)
        infoLabel.ForeColor = dayLabel.ForeColor

    End Sub

    '暗い色を取得します。
    Private Function GetDarkColor(ByVal col As Color) As Color
        Dim r As Integer = col.R
        Dim g As Integer = col.G
        Dim b As Integer = col.B

        ' Each channel drops by 32 and is clamped at 0, and the result is fully opaque. For
        ' example, (40,200,20) becomes (8,168,0).
        r = r - 32
        g = g - 32
        b = b - 32

        If r < 0 Then
            r = 0
        End If
        If g < 0 Then
            g = 0
        End If
        If b < 0 Then
            b = 0
        End If

        Return Color.FromArgb(r, g, b)
    End Function

    'テキストの色を、指定された背景色から取得します。
    Private Function GetForeColor(ByVal col As Color) As Color
        Dim r As Integer = col.R
        Dim g As Integer = col.G
        Dim b As Integer = col.B

        ' A gray background gives black text. Otherwise each channel is set to 153 if it is not
        ' below either of the other two, else 0. For example, (255,200,200) gives dark red
        ' (153,0,0), and the tie (200,200,100) gives (153,153,0).
        If r = g AndAlso r = b Then
            r = 0
            g = 0
            b = 0
        Else
            r = If(r < col.G OrElse r < col.B, 0, 153)
            g = If(g < col.R OrElse g < col.B, 0, 153)
            b = If(b < col.G OrElse b < col.R, 0, 153)
        End If

        If r < 0 Then
            r = 0
        End If
        If g < 0 Then
            g = 0
        End If
        If b < 0 Then
            b = 0
        End If

        Return Color.FromArgb(r, g, b)
    End Function

    Private Sub ResetHint()
        Dim ary As New List(Of String)
        ' OrderBy sorts by the type's numeric value and is stable, so items of the same type keep
        ' their collection order.
        For Each s As Schedule In Me.Items.OrderBy(Function(sc) CInt(sc.Type))
            ary.Add(s.Line)
        Next
        ' One line per item, shown as the tooltip for the whole body panel.
        Dim msg As String = String.Join(vbCrLf, ary.ToArray)
        detailToolTip.SetToolTip(bodyPanel, msg)
    End Sub
    Private Sub Label_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dayLabel.MouseEnter, infoLabel.MouseEnter
        ' The clipboard is read again on each hover, so a later label double-click re-copies
        ' whatever text was present at that moment.
        If Clipboard.ContainsText Then
            '貼り付け可能なクリップボードデータが含まれている場合、内容を取得
            Dim b As String = Clipboard.GetText
            '前回DoubleClickされた時の内容から更新されている場合
            If String.IsNullOrEmpty(clipText) OrElse clipText <> b Then
                '内容を更新
                clipText = b
            End If
            '貼り付け可能なクリップボードデータが含まれていない場合、クリア
        Else
            clipText = String.Empty
        End If
    End Sub
End Class
