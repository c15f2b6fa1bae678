''' <summary>
''' A user control that shows one row of a day view, either a bare time slot or one Schedule with
''' its time, customer, "[person] title" line, detail and a status check box. Clicking any inner
''' label, panel or the check box sets Selected. That recolors the content and raises
''' SelectionChanged only when the value actually flips. Double-clicks on those controls are
''' re-raised as the row's own DoubleClick. The check box mirrors Schedule.Status, and the
''' initializing flag, cleared on Load and set around SetChecked, keeps programmatic changes from
''' raising CheckedChanged.
''' </summary>
Public Class TimeRow
    Private Const DETAILS_HEIGHT As Integer = 45

    Public Event SelectionChanged As EventHandler
    Public Shadows Event DoubleClick As EventHandler
    Public Shadows Event CheckedChanged As EventHandler

    Private clipText As String = String.Empty
    Private todaySchedule As Schedule = Nothing
    Private _Selected As Boolean = False
    Private _Date As Date
    Private _ContentBackColor As Color = Color.White
    Private _ContentForeColor As Color = Color.Black
    ''' <summary>
    ''' Stays True until Load so that setting the check box in the constructor raises no
    ''' CheckedChanged.
    ''' </summary>
    Private initializing As Boolean = True

    ''' <summary>
    ''' 誰の予定でもない、ただの時間行を作る時に使用
    ''' </summary>
    Public Sub New(ByVal dt As DateTime)
        Me.InitializeComponent()

        ' No schedule here, so the check box is hidden, the labels are blanked and todaySchedule
        ' stays Nothing, making HasSchedule False.
        statusCheckBox.Visible = False
        timeLabel.Text = ""
        customerNameLabel.Text = ""
        titleLabel.Text = ""
        detailLabel.Text = ""

        Me._Date = dt
    End Sub

    Public Sub New(ByVal sche As Schedule)
        Me.InitializeComponent()

        todaySchedule = sche
        Me.Date = sche.Date
        ' Runs while initializing is still True, so the initial status raises no CheckedChanged.
        statusCheckBox.Checked = sche.Status

        If sche.IsAllDay = True Then
            customerNameLabel.Text = sche.CustomerName
            ' All-day rows slide the customer label into the time column and widen it by that
            ' column's width, so the name spans both while the time is hidden.
            customerNameLabel.Left = timeLabel.Left
            customerNameLabel.Width += timeLabel.Width
            timeLabel.Visible = False
        Else
            ' 24-hour format, so 9:05 PM shows as "21:05".
            timeLabel.Text = sche.Date.ToString("HH:mm")
            customerNameLabel.Text = sche.CustomerName
        End If

        titleLabel.Text = String.Format("[{0}] {1}", sche.TantouName, sche.Title)
        detailLabel.Text = sche.Detail

        ' One text is shared by all four labels: time and customer on the first line, the
        ' "[person] title" line second and the detail third.
        Dim ttContent As String = timeLabel.Text + " " + customerNameLabel.Text + ControlChars.CrLf + titleLabel.Text + ControlChars.CrLf + detailLabel.Text
        ttHint.SetToolTip(timeLabel, ttContent)
        ttHint.SetToolTip(customerNameLabel, ttContent)
        ttHint.SetToolTip(titleLabel, ttContent)
        ttHint.SetToolTip(detailLabel, ttContent)
    End Sub

    Public Property Selected() As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal value As Boolean)
            Dim beforeVal As Boolean = _Selected
            _Selected = value

            ' Selected rows use white text on the system highlight color; others use black on
            ' white.
            If value = True Then
                Me.ContentForeColor = Color.White
                Me.ContentBackColor = SystemColors.Highlight
            Else
                Me.ContentForeColor = Color.Black
                Me.ContentBackColor = Color.White
            End If


            ' Assigning the current value again still reapplies the colors but raises no event.
            If beforeVal <> value Then
                RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    Private Property ContentForeColor() As Color
        Get
            Return _ContentForeColor
        End Get
        Set(ByVal value As Color)
            _ContentForeColor = value
            If timeLabel IsNot Nothing Then
                timeLabel.ForeColor = value
            End If
            If customerNameLabel IsNot Nothing Then
                customerNameLabel.ForeColor = value
            End If
            If titleLabel IsNot Nothing Then
                titleLabel.ForeColor = value
            End If
            If detailLabel IsNot Nothing Then
                detailLabel.ForeColor = value
            End If
        End Set
    End Property

    Private Property ContentBackColor() As Color
        Get
            Return _ContentBackColor
        End Get
        Set(ByVal value As Color)
            ' The background goes on the two panels, not on the labels.
            _ContentBackColor = value
            If detailPanel IsNot Nothing Then
                detailPanel.BackColor = value
            End If
            If statusPanel IsNot Nothing Then
                statusPanel.BackColor = value
            End If
        End Set
    End Property

    Public Property [Date]() As Date
        Get
            Return _Date
        End Get
        Set(ByVal value As Date)
            _Date = value
        End Set
    End Property

    Public ReadOnly Property HasSchedule() As Boolean
        Get
            Return Me.todaySchedule IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property Schedule() As Schedule
        Get
            Return Me.todaySchedule
        End Get
    End Property

    Public Property Checked() As Boolean
        Get
            Return statusCheckBox.Checked
        End Get

        Set(ByVal value As Boolean)
            ' Updates both the check box and the schedule's Status so they stay in step; the check
            ' box change raises CheckedChanged unless initializing is True.
            statusCheckBox.Checked = value
            Me.Schedule.Status = value
        End Set
    End Property

    Private Sub adjustSize()
        Me.Invalidate()
    End Sub

    Private Sub ucTimeRow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' From now on, user toggles of the check box raise CheckedChanged.
        Me.initializing = False
    End Sub

    Private Sub Controls_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles timeLabel.Click, _
    customerNameLabel.Click, titleLabel.Click, detailLabel.Click, detailPanel.Click, statusPanel.Click, statusCheckBox.Click
        ' A click on the check box both toggles it and selects the row.
        Me.Selected = True
    End Sub

    Private Sub Labels_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles timeLabel.MouseDoubleClick, customerNameLabel.MouseDoubleClick, _
    titleLabel.MouseDoubleClick, detailLabel.MouseDoubleClick
        ' Re-raised with the row as sender, so handlers get the TimeRow rather than the inner
        ' label.
        RaiseEvent DoubleClick(Me, EventArgs.Empty)
    End Sub

    Private Sub Controls_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles detailPanel.DoubleClick, statusPanel.DoubleClick, statusCheckBox.DoubleClick
        RaiseEvent DoubleClick(Me, EventArgs.Empty)
    End Sub

    Private Sub statusCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles statusCheckBox.CheckedChanged
        ' Skips construction and SetChecked, so only user-driven toggles after Load are reported.
        If Me.initializing = True Then Return

        RaiseEvent CheckedChanged(Me, EventArgs.Empty)
    End Sub

    Public Sub SetChecked(ByVal checked As Boolean)
        ' Wraps the change in initializing so that the status update is silent.
        Me.initializing = True
        Me.Checked = checked
        Me.initializing = False
    End Sub
End Class
