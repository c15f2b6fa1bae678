''' <summary>
''' Shows one day's schedule entries as a vertical grid inside bodyPanel: an optional all-day block
''' at the top, then one block per hour, each with a time label on the left and TimeRow controls
''' beside it. RemakeRows rebuilds every control from Items, StartTime, EndTime, TargetDate and
''' ItemHeight. Changing StartTime or EndTime triggers a rebuild; the TargetDate and ItemHeight
''' setters do not, so their row-level effect waits for the next RemakeRows. Each row built gets
''' three handlers attached, and ClearControls detaches them before disposing it. Those handlers
''' turn row selection, double-click and check changes into the control's own SelectedRowChanged,
''' RowDoubleClick and RowCheckedChanged events.
''' </summary>
Public Class TimeLine
    ''' <summary>
    ''' Width reserved for time labels; it is also subtracted, with a 3-pixel margin, when rows are
    ''' widened to fill the panel.
    ''' </summary>
    Private Const Label_Width As Integer = 40

    Public Sub New()
        InitializeComponent()
        RemakeRows()
    End Sub

#Region "  Properties  "
    Public Event SelectedRowChanged As EventHandler
    Public Event RowDoubleClick As EventHandler(Of RowDoubleClickEventArgs)
    Public Event RowCheckedChanged As EventHandler(Of RowCheckedChangedEventArgs)

    Private WithEvents _Items As New ScheduleCollection

    ''' <summary>
    ''' Bottom edge of the last block laid out by the most recent RemakeRows.
    ''' </summary>
    Private lastLabelBottom As Integer = 0

    Private _StartTime As Integer = 9
    ''' <summary>
    ''' Default first hour shown. A timed schedule earlier than this still widens the range during
    ''' RemakeRows. Setting the same value again does not rebuild.
    ''' </summary>
    Public Property StartTime As Integer
        Get
            Return _StartTime
        End Get
        Set(value As Integer)
            Dim before As Integer = _StartTime
            _StartTime = value
            If before <> value Then RemakeRows()
        End Set
    End Property

    Private _EndTime As Integer = 18
    ''' <summary>
    ''' Default last hour shown, inclusive. A timed schedule after this still widens the range
    ''' during RemakeRows.
    ''' </summary>
    Public Property EndTime As Integer
        Get
            Return _EndTime
        End Get
        Set(value As Integer)
            Dim before As Integer = _EndTime
            _EndTime = value
            If before <> value Then RemakeRows()
        End Set
    End Property

    Private _ItemHeight As Integer = 45
    ''' <summary>
    ''' Only stored here. Each row is ItemHeight pixels tall with a 1-pixel gap below it, applied at
    ''' the next RemakeRows.
    ''' </summary>
    Public Property ItemHeight As Integer
        Get
            Return _ItemHeight
        End Get
        Set(value As Integer)
            _ItemHeight = value
        End Set
    End Property

    Private _SelectedRow As TimeRow = Nothing
    Public Property SelectedRow As TimeRow
        Get
            Return _SelectedRow
        End Get
        Set(value As timeRow)
            ' The event is raised when selection goes between nothing and a row, between scheduled
            ' rows with different Ids, or between a scheduled and an unscheduled row. A change
            ' between two unscheduled rows, or to a row with the same schedule Id, is stored
            ' silently.
            Dim before As TimeRow = _SelectedRow
            _SelectedRow = value
            If before Is Nothing AndAlso value Is Nothing Then Return
            If before IsNot Nothing AndAlso value IsNot Nothing Then
                If before.HasSchedule AndAlso value.HasSchedule Then
                    If before.Schedule.Id = value.Schedule.Id Then Return
                    RaiseEvent SelectedRowChanged(Me, EventArgs.Empty)
                    Return
                ElseIf Not (before.HasSchedule) AndAlso Not (value.HasSchedule) Then
                    Return
                End If
            End If
            RaiseEvent SelectedRowChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public ReadOnly Property Items As ScheduleCollection
        Get
            Return _Items
        End Get
    End Property

    Private _TargetDate As Date
    Public Property TargetDate As Date
        Get
            Return _TargetDate
        End Get
        Set(value As Date)
            ' Only the header label follows immediately; hour rows take their dates from
            ' TargetDate when RemakeRows runs.
            _TargetDate = value
            dateLabel.Text = value.ToString("yyyy年M月d日(ddd)")
        End Set
    End Property

    Public ReadOnly Property Rows As IEnumerable(Of TimeRow)
        Get
            ' Builds a new list holding only TimeRow controls and skipping the time labels, so
            ' later rebuilds do not change a list already returned.
            Dim retList As New List(Of TimeRow)
            For Each ctrl As Control In bodyPanel.Controls
                If TypeOf ctrl Is TimeRow Then
                    retList.Add(ctrl)
                End If
            Next
            Return retList
        End Get
    End Property
#End Region

#Region "  Handlers  "
    Private Sub TimeRow_SelectionChanged(sender As Object, e As EventArgs)
        ' Deselections are ignored. For a newly selected row, SelectedRow goes to Nothing and then
        ' to that row, and Selected is turned off on every other row so only the sender stays
        ' selected.
        bodyPanel.Focus()
        Dim tr As TimeRow = sender
        If Not tr.Selected Then Return
        SelectedRow = Nothing
        For Each ctrl As Control In bodyPanel.Controls
            If TypeOf ctrl IsNot TimeRow Then Continue For
            If tr Is ctrl Then
                SelectedRow = ctrl
            Else
                DirectCast(ctrl, TimeRow).Selected = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Carries the date and time of the row that was double-clicked.
    ''' </summary>
    Public Class RowDoubleClickEventArgs
        Inherits EventArgs
        Public Sub New(time As DateTime)
            _Time = time
        End Sub
        Public Property Time As DateTime
    End Class

    Private Sub TimeRow_DoubleClick(sender As Object, e As EventArgs)
        ' This uses SelectedRow rather than sender, so nothing is raised unless a row was selected
        ' beforehand.
        If SelectedRow Is Nothing Then Return
        Dim args As New RowDoubleClickEventArgs(SelectedRow.Date)
        RaiseEvent RowDoubleClick(Me, args)
    End Sub

    ''' <summary>
    ''' Carries the Id of the schedule whose row check state changed, together with that state.
    ''' </summary>
    Public Class RowCheckedChangedEventArgs
        Inherits EventArgs
        Public Sub New(scheduleId As Integer, checked As Integer)
            Me.ScheduleId = scheduleId
            Me.Checked = checked
        End Sub

        Private _ScheduleId As Integer
        Private _Checked As Boolean

        Public Property ScheduleId As Integer
            Get
                Return _ScheduleId
            End Get
            Private Set(value As Integer)
                _ScheduleId = value
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _Checked
            End Get
            Private Set(value As Boolean)
                _Checked = value
            End Set
        End Property
    End Class
    Private Sub TimeRow_CheckedChanged(sender As Object, e As System.EventArgs)
        If sender Is Nothing Then Return
        Dim targetRow As TimeRow = sender
        ' Rows without a schedule are ignored, so the event always carries a real schedule Id.
        If Not targetRow.HasSchedule Then Return
        Dim args As New RowCheckedChangedEventArgs(targetRow.Schedule.Id, targetRow.Checked)
        RaiseEvent RowCheckedChanged(Me, args)
    End Sub
#End Region

#Region "  Public Methods  "
    ''' <summary>
    ''' Re-make rows and its labels
    ''' </summary>
    Public Sub RemakeRows()
        ' Layout is suspended so the many adds and size changes are applied in one pass at
        ' ResumeLayout.
        bodyPanel.SuspendLayout()

        ' ClearControls also resets SelectedRow, which can raise SelectedRowChanged before any new
        ' row exists.
        ClearControls()
        Dim lastBottom As Integer = 0

        'AllDay rows
        Dim adItems = From sche As Schedule In Items.Where(Function(s) s.Type = ScheduleType.Schedule)
                      Order By sche.Date
        ' The hour range widens to cover timed schedules. With 9–18, an entry at 7:30 makes sTime
        ' 7 and one at 20:00 makes eTime 20.
        Dim sTime As Integer = Me.StartTime
        Dim eTime As Integer = Me.EndTime
        For Each sche In adItems
            If Not sche.IsAllDay Then
                If sche.Date.Hour < sTime Then
                    sTime = sche.Date.Hour
                ElseIf eTime < sche.Date.Hour Then
                    eTime = sche.Date.Hour
                End If
            End If
        Next

        ' All-day entries have no meaningful hour, so they are listed in Id order.
        Dim adStatements = From sche As Schedule In adItems
                           Where sche.IsAllDay
                           Order By sche.Id

        ' The all-day block is drawn only when at least one all-day entry exists; otherwise the
        ' hour blocks start at the top.
        If adStatements.Count() > 0 Then
            Dim adLabel = CreateTimeLabel("終日", lastBottom)
            ' Trim undoes the left padding that CreateTimeLabel adds.
            adLabel.Text = adLabel.Text.Trim
            bodyPanel.Controls.Add(adLabel)

            Dim adCount As Integer = 0
            For Each sche In adStatements
                Dim tr = New TimeRow(sche)
                InitializeTimeRow(tr, lastBottom, adCount)
                bodyPanel.Controls.Add(tr)

                adCount += 1
            Next
            ' The label spans all its rows plus the 1-pixel gaps between them. With ItemHeight 45
            ' and 3 rows: 45 + 2*46 = 137, ending level with the third row's bottom.
            adLabel.Height = ItemHeight + ((adCount - 1) * (ItemHeight + 1))
            lastBottom = adLabel.Bottom
        End If


        'The others
        For hour As Integer = sTime To eTime
            ' Builds the hour on TargetDate's calendar day; rows and labels take their time from
            ' this value.
            Dim thisTime = New Date(TargetDate.Year, TargetDate.Month, TargetDate.Day, hour, 0, 0)

            Dim timeLabel = CreateTimeLabel(thisTime.ToString("H:mm"), lastBottom)
            bodyPanel.Controls.Add(timeLabel)

            ' Selects only timed entries starting in this hour; for example, 9:45 lands in the
            ' 9:00 block.
            Dim statements = From sche As Schedule In adItems
                             Where sche.Date.Hour = hour AndAlso sche.IsAllDay = False
                             Order By If(sche.IsAllDay, 0, 1), sche.Date

            Dim count As Integer = 0
            ' データが無い場合も、ダミーの行を表示する
            If statements.Count <= 0 Then
                Dim tr = New TimeRow(thisTime)
                InitializeTimeRow(tr, lastBottom, count)
                bodyPanel.Controls.Add(tr)
                count = count + 1
            Else
                For Each sche In statements
                    Dim tr = New TimeRow(sche)
                    InitializeTimeRow(tr, lastBottom, count)
                    bodyPanel.Controls.Add(tr)

                    count = count + 1
                Next
            End If

            ' Same height formula as the all-day label; a single row gives exactly ItemHeight.
            timeLabel.Height = ItemHeight + ((count - 1) * (ItemHeight + 1))
            lastBottom = timeLabel.Bottom
        Next

        ' lastBottom holds this build's bottom here, while lastLabelBottom is updated after
        ' this loop; 300 - 40 - 3 = 257 without a scroll bar.
        For Each ctrl As Control In bodyPanel.Controls
            If TypeOf ctrl Is TimeRow Then
                ' The scroll bar width is taken off only when the content is taller than the
                ' panel, so rows do not slide under it.
                ctrl.Width = bodyPanel.Width - Label_Width - 3 - _
                (If(bodyPanel.Height < lastBottom, SystemInformation.VerticalScrollBarWidth, 0))
            End If
        Next
        ' Recorded after sizing, once the whole build is laid out.
        lastLabelBottom = lastBottom
        bodyPanel.ResumeLayout()
    End Sub
    Private Function CreateTimeLabel(text As String, lastBottom As Integer) As Label
        Dim newLabel As New Label
        newLabel.Text = text
        ' Padding to 5 characters makes "9:00" become " 9:00" while "10:00" stays unchanged, so
        ' one- and two-digit hours have equal length.
        newLabel.Text = newLabel.Text.PadLeft(5, " ")
        newLabel.Width = Label_Width
        newLabel.Left = 1
        ' The +1 leaves a 1-pixel gap below the previous block, matching the row offset in
        ' InitializeTimeRow.
        newLabel.Top = lastBottom + 1
        newLabel.BackColor = Color.White
        Return newLabel
    End Function
    Private Sub InitializeTimeRow(tr As TimeRow, lastBottom As Integer, count As Integer)
        tr.Height = ItemHeight
        ' Stacks rows within a block. With lastBottom 100, ItemHeight 45 and count 2: 100 + 2*46 +
        ' 1 = 193.
        tr.Top = lastBottom + (count * (ItemHeight + 1)) + 1
        ' 42 is the label's Left of 1, plus Label_Width 40, plus a 1-pixel gap.
        tr.Left = 42
        ' Anchoring to the right makes rows stretch when the control is resized after a build.
        tr.Anchor = AnchorStyles.Left + AnchorStyles.Top + AnchorStyles.Right
        ' Every handler added here must be removed in ClearControls, or disposed rows would keep
        ' references back to this control.
        AddHandler tr.SelectionChanged, AddressOf TimeRow_SelectionChanged
        AddHandler tr.DoubleClick, AddressOf TimeRow_DoubleClick
        AddHandler tr.CheckedChanged, AddressOf TimeRow_CheckedChanged
    End Sub

    ''' <summary>
    ''' Make _Items empty
    ''' </summary>
    Public Sub Clear()
        ' Only empties the collection; rows on screen stay until RemakeRows or ClearControls runs.
        Items.Clear()
    End Sub

    ''' <summary>
    ''' Remove all controls except section For DesignMode
    ''' </summary>
    ''' <remarks>Items (_Items) can't be changed</remarks>
    Public Sub ClearControls()
        ' Cleared first so SelectedRow never points at a disposed row.
        SelectedRow = Nothing

        ' Walks backwards so RemoveAt does not shift indexes that have not yet been visited.
        For i As Integer = bodyPanel.Controls.Count - 1 To 0 Step -1
            Dim ctrl As Control = bodyPanel.Controls(i)
            bodyPanel.Controls.RemoveAt(i)
            If TypeOf ctrl Is TimeRow Then
                RemoveHandler DirectCast(ctrl, TimeRow).SelectionChanged, AddressOf TimeRow_SelectionChanged
                RemoveHandler DirectCast(ctrl, TimeRow).DoubleClick, AddressOf TimeRow_DoubleClick
                RemoveHandler DirectCast(ctrl, TimeRow).CheckedChanged, AddressOf TimeRow_CheckedChanged
            End If
            ' Time labels are disposed here as well as rows.
            ctrl.Dispose()
            ctrl = Nothing
        Next
    End Sub

    Private Sub ClearSelection()
        ' Deselects every row without touching SelectedRow, so no SelectedRowChanged is raised
        ' here.
        For Each ctrl As Control In bodyPanel.Controls
            If TypeOf ctrl IsNot TimeRow Then Continue For

            DirectCast(ctrl, TimeRow).Selected = False
        Next
    End Sub
#End Region
End Class
