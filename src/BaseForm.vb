' Base window for the application's other forms: it gives each window the executable's icon, keeps
' it inside its screen's working area, turns Enter into Tab and Ctrl+A into select-all, and maps
' Escape to a chosen button. With HideOwner set, the owning window is hidden while this one is
' shown and is restored on close at a matching position, with this form's NormalSize and window
' state. With CheckChanged set before Load, edits to input controls set IsChanged, and closing
' then asks whether to save and raises NeedToSave. Load wires handlers over the control tree,
' Shown hides the owner and clamps placement, FormClosing confirms and FormClosed restores the
' owner.
Imports System.ComponentModel
Imports Dsr.Controls

Public Class BaseForm
    ''' <summary>
    ''' Raised when the user answers Yes to the save prompt; a handler is expected to save and set
    ''' IsChanged back to False, or the close is cancelled.
    ''' </summary>
    Public Event NeedToSave As EventHandler

    ''' <summary>
    ''' Shared by every instance and filled lazily by ApplicationIcon.
    ''' </summary>
    Private Shared _ApplicationIcon As Icon
    Private prevWindowState As FormWindowState = FormWindowState.Normal
    ''' <summary>
    ''' Value captured when a tracked date control gets focus, compared in MyControl_Leave; one slot
    ''' serves all such controls on the form, relying on Enter and Leave alternating.
    ''' </summary>
    Private prevValue As Object = Nothing

    ''' <summary>
    ''' 実行ファイルのアプリケーションアイコン情報を取得します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property ApplicationIcon() As System.Drawing.Icon
        Get
            ' A failed extraction is swallowed, leaving the cache Nothing so the next read tries
            ' again.
            If _ApplicationIcon Is Nothing Then
                Try
                    _ApplicationIcon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
                Catch
                End Try
            End If
            Return _ApplicationIcon
        End Get
    End Property

    'Form起動元の位置
    Public Enum OwnerPositions
        LeftTop
        Center
    End Enum
    Private _ownerPosition As OwnerPositions = OwnerPositions.LeftTop
    Private _hideOwner As Boolean
    Private _isMainForm As Boolean = False
    Private _escapeButton As Object = Nothing

    Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _normalSize = Me.Size
        ' Running the setter ties ShowInTaskbar and MinimizeBox to IsMainForm, which is False
        ' here, so a derived form starts without a taskbar entry or minimize box until HideOwner
        ' or IsMainForm is set True.
        Me.HideOwner = False
        ' The icon is disposed before being replaced by the executable's icon.
        Try
            If Me.Icon IsNot Nothing Then
                Me.Icon.Dispose()
                Me.Icon = Nothing
            End If
        Catch
        End Try
        Try
            Dim ExePath = Application.ExecutablePath
            ' The icon is assigned only when the executable file exists.
            If System.IO.File.Exists(ExePath) Then
                Icon = ApplicationIcon
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Also switches the taskbar entry and minimize box, which stay on while either this or
    ''' IsMainForm is True.
    ''' </summary>
    <Category("BaseForm")> <DefaultValue(False)> <Description("親ウィンドウを非表示にする場合はTrueを設定してください。")> Public Property HideOwner() As Boolean
        Get
            Return _hideOwner
        End Get
        Set(ByVal value As Boolean)
            _hideOwner = value
            Me.ShowInTaskbar = value OrElse Me.IsMainForm 'あらかじめ非表示にしてないと小アイコンが初期位置に戻ってしまう
            Me.MinimizeBox = value OrElse Me.IsMainForm
        End Set
    End Property

    <Category("BaseForm")> <DefaultValue(OwnerPositions.LeftTop)> <Description("親フォームを再表示する際の位置を設定できます。")> Public Property OwnerPosition() As OwnerPositions
        Get
            Return _ownerPosition
        End Get
        Set(ByVal value As OwnerPositions)
            _ownerPosition = value
        End Set
    End Property
    ''' <summary>
    ''' Set by the change handlers and read by FormClosing; nothing in this class clears it.
    ''' </summary>
    Private _isChanged As Boolean = False
    <Category("BaseForm")> <DefaultValue(False)> <Description("内容の変更を監視する場合はTrueを設定してください。")> Public Property CheckChanged() As Boolean
        Get
            Return _checkChanged
        End Get
        Set(ByVal value As Boolean)
            _checkChanged = value
        End Set
    End Property
    Private _checkChanged As Boolean = False
    ''' <summary>
    ''' Public so derived code can reset it to False after a successful save.
    ''' </summary>
    Public Property IsChanged() As Boolean
        Get
            Return _isChanged
        End Get
        Set(ByVal value As Boolean)
            _isChanged = value
        End Set
    End Property
    ''' <summary>
    ''' Setting SaveConfirmMessage to Nothing or an empty string turns the close prompt off.
    ''' </summary>
    Private _changedConfirmMessage As String = "内容が変更されています。" & vbCrLf & "保存しますか？"
    Public Property SaveConfirmMessage() As String
        Get
            Return _changedConfirmMessage
        End Get
        Set(ByVal value As String)
            _changedConfirmMessage = value
        End Set
    End Property

    ''' <summary>
    ''' Mirrors HideOwner: ShowInTaskbar and MinimizeBox are True when either property is True.
    ''' </summary>
    <Category("BaseForm")> <DefaultValue(False)> <Description("メインフォームはTrueを設定してください。")> Public Property IsMainForm() As Boolean
        Get
            Return _isMainForm
        End Get
        Set(ByVal value As Boolean)
            _isMainForm = value
            Me.ShowInTaskbar = value OrElse Me.HideOwner
            Me.MinimizeBox = value OrElse Me.HideOwner
        End Set
    End Property

    ''' <summary>
    ''' Last size seen while WindowState was Normal, so maximizing or minimizing does not overwrite
    ''' it; owned forms and the restored owner take this size.
    ''' </summary>
    Private _normalSize As Size
    Public ReadOnly Property NormalSize() As Size
        Get
            Return _normalSize
        End Get
    End Property

    ''' <summary>
    ''' Only a Button or ToolStripButton is kept; any other value is stored as Nothing, which makes
    ''' Escape do nothing.
    ''' </summary>
    Public Property EscapeButton() As Object
        Get
            Return _escapeButton
        End Get
        Set(ByVal value As Object)
            If TypeOf value Is Button Then
                _escapeButton = value
            ElseIf TypeOf value Is ToolStripButton Then
                _escapeButton = value
            Else
                _escapeButton = Nothing
            End If
        End Set
    End Property

    ''' <summary>
    ''' Handlers are attached once here, so controls added after Load are not covered, and
    ''' CheckChanged must already be True for change tracking to be wired.
    ''' </summary>
    Private Sub BaseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AutoAddHandlerTextBoxKeyDown(Me)
        AutoAddHandlerTextBoxEnter(Me)
        If CheckChanged Then
            autoAddHandlerCheckChanged()
        End If


        ' The owner must derive from BaseForm when HideOwner is True, since its NormalSize and
        ' WindowState are read through the cast.
        If Me.Owner IsNot Nothing AndAlso Me.HideOwner Then
            With CType(Me.Owner, BaseForm)
                ' The child takes the owner's normal size and window state so it occupies the same
                ' place as the owner it replaces.
                Me.Size = .NormalSize
                Select Case StartPosition
                    Case Windows.Forms.FormStartPosition.CenterParent
                        ' This offsets by half the size difference. With owner Left 100 and
                        ' Width 800 and this form 600 wide, Left becomes 200, which centres it
                        ' on the owner.
                        Me.Left = Me.Owner.Left + (Me.Owner.Width - Me.Width) \ 2
                        Me.Top = Me.Owner.Top + (Me.Owner.Height - Me.Height) \ 2
                    ' Other start positions keep the location the framework chose.
                    Case Else
                End Select
                Me.WindowState = .WindowState
            End With
        End If
    End Sub

    ''' <summary>
    ''' The owner is hidden only here, after this form is visible, so one of the two windows is
    ''' always on screen.
    ''' </summary>
    Private Sub BaseForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Me.DesignMode Then Exit Sub

        If Me.Owner IsNot Nothing Then
            If Me.Owner.Icon IsNot Nothing Then
                Me.Icon = Me.Owner.Icon
            End If
            If Me.HideOwner Then
                Me.Owner.Hide()
            End If
        Else
            Me.Icon = ApplicationIcon
        End If


        Dim _screenHeight As Integer
        Dim _screenLeft As Integer
        Dim _screenWidth As Integer
        Dim _screenTop As Integer
        ' WorkingArea excludes the taskbar, so the form is kept clear of it.
        Dim _screen As System.Windows.Forms.Screen = _
            System.Windows.Forms.Screen.FromControl(Me)
        With _screen.WorkingArea
            _screenTop = .Top
            _screenLeft = .Left
            _screenWidth = .Width
            _screenHeight = .Height
        End With

        'ウィンドウの位置調整
        If Me.Left < _screenLeft Then
            Me.Left = _screenLeft
        ElseIf _screenLeft + _screenWidth < Me.Right Then
            Me.Left = _screenLeft + _screenWidth - Me.Width
            ' A form wider than the area ends up with a negative Left, which is reset to 0: area
            ' width 1280 and form width 1400 give Left -120, then 0.
            Me.Left += If(Me.Left < 0, -Me.Left, 0)
        End If
        If Me.Top < _screenTop Then
            Me.Top = _screenTop
        ElseIf _screenTop + _screenHeight < Me.Bottom Then
            Me.Top = _screenTop + _screenHeight - Me.Height
            Me.Top += If(Me.Top < 0, -Me.Top, 0)
        End If

        'ウィンドウサイズ調整
        If _screenLeft + _screenWidth < Me.Right Then
            Me.Width = If(Me.MinimumSize.Width <= _screenWidth, _screenWidth, Me.MinimumSize.Width)
        End If
        If _screenTop + _screenHeight < Me.Bottom Then
            Me.Height = If(Me.MinimumSize.Height <= _screenHeight, _screenHeight, Me.MinimumSize.Height)
        End If
    End Sub

    Private Sub BaseForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Asks only when tracking is on, something changed and a message is set.
        If CheckChanged AndAlso IsChanged AndAlso Not String.IsNullOrEmpty(SaveConfirmMessage) Then
            Select Case MsgBox(SaveConfirmMessage, _
                               MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, _
                               "保存確認")
                Case MsgBoxResult.Yes
                    RaiseEvent NeedToSave(Me, EventArgs.Empty)
                    ' IsChanged still True after the handlers ran means nothing was saved, so
                    ' closing is cancelled to keep the edits.
                    If IsChanged Then
                        e.Cancel = True
                        Exit Sub
                    End If
                ' No closes without saving.
                Case MsgBoxResult.No

                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Restores the owner hidden in Shown, placing it relative to where this form now is.
    ''' </summary>
    Private Sub BaseForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing AndAlso Me.HideOwner Then
            Select Case Me.OwnerPosition
                Case OwnerPositions.LeftTop
                    Me.Owner.Left = Me.Left
                    Me.Owner.Top = Me.Top
                Case OwnerPositions.Center
                    ' Centres the owner on this form: Left 200, width 600 and owner width 800 give
                    ' 200 + (600 - 800) / 2 = 100; the Double result is rounded back to an
                    ' integer, and negative values are clamped to 0.
                    Me.Owner.Left = Me.Left + ((Me.Width - Me.Owner.Width) / 2.0#)
                    Me.Owner.Top = Me.Top + ((Me.Height - Me.Owner.Height) / 2.0#)
                    If Me.Owner.Left < 0 Then
                        Me.Owner.Left = 0
                    End If
                    If Me.Owner.Top < 0 Then
                        Me.Owner.Top = 0
                    End If
            End Select
            Me.Owner.Show()
            Me.Owner.Refresh()
            ' Size and state are applied after Show, so a resize or maximize done in the child
            ' carries back to the owner.
            Me.Owner.Size = Me.NormalSize
            Me.Owner.WindowState = Me.WindowState
        End If
    End Sub

    Private Sub BaseForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Only Normal-state sizes are recorded, which keeps NormalSize usable for restoring.
        If WindowState = FormWindowState.Normal Then
            _normalSize = Me.Size
        End If
        ' Repaints once when coming back from the minimized state.
        If prevWindowState = FormWindowState.Minimized Then
            Me.Refresh()
        End If
        prevWindowState = WindowState
    End Sub

    ''' <summary>
    ''' Form-level key events arrive only while KeyPreview is True; txt_Enter turns it off inside
    ''' multiline text boxes so Enter there inserts a line break instead of moving focus.
    ''' </summary>
    Private Sub BaseForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Ctrl+A selects all in an active TextBox; Escape clicks EscapeButton when one is set.
    ''' </summary>
    Private Sub BaseForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.A Then
            If Me.ActiveControl IsNot Nothing AndAlso TypeOf Me.ActiveControl Is TextBox Then
                CType(Me.ActiveControl, TextBox).SelectAll()
            End If
        ElseIf e.KeyCode = Keys.Escape AndAlso EscapeButton IsNot Nothing Then
            If TypeOf EscapeButton Is Button Then
                CType(EscapeButton, Button).PerformClick()
            ElseIf TypeOf EscapeButton Is ToolStripButton Then
                CType(EscapeButton, ToolStripButton).PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Attached to each text box, LimitedTextBox and ComboBox so Ctrl+A works even when the form
    ''' does not see the key first; the first matching type case wins.
    ''' </summary>
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.Control AndAlso e.KeyCode = Keys.A Then
            Select Case True
                Case TypeOf sender Is TextBox
                    DirectCast(sender, TextBox).SelectAll()
                Case TypeOf sender Is LimitedTextBox
                    DirectCast(sender, LimitedTextBox).SelectAll()
                Case TypeOf sender Is ComboBox
                    CType(sender, ComboBox).SelectAll()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Walks up the parent chain to the containing Form and turns off KeyPreview so the multiline
    ''' box gets Enter itself.
    ''' </summary>
    Private Sub txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txt As TextBox = DirectCast(sender, TextBox)
        Dim parent As Control = txt.Parent
        Do While TypeOf parent Is Form = False
            If parent.Parent Is Nothing Then
                Exit Do
            End If
            parent = parent.Parent
        Loop
        DirectCast(parent, Form).KeyPreview = False
    End Sub
    ''' <summary>
    ''' Turns KeyPreview back on, whatever its value was before the box got focus.
    ''' </summary>
    Private Sub txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txt As TextBox = DirectCast(sender, TextBox)
        Dim parent As Control = txt.Parent
        Do While TypeOf parent Is Form = False
            If parent.Parent Is Nothing Then
                Exit Do
            End If
            parent = parent.Parent
        Loop
        DirectCast(parent, Form).KeyPreview = True
    End Sub

    ''' <summary>
    ''' Depth-first over the whole tree: children are visited before the control itself.
    ''' </summary>
    Private Sub AutoAddHandlerTextBoxKeyDown(ByVal c As Control)
        If c.HasChildren Then
            For Each child As Control In c.Controls
                AutoAddHandlerTextBoxKeyDown(child)
            Next
        End If
        If TypeOf c Is TextBox OrElse TypeOf c Is LimitedTextBox OrElse TypeOf c Is ComboBox Then
            AddHandler c.KeyDown, AddressOf txt_KeyDown
        End If
    End Sub
    ''' <summary>
    ''' Mirror of AutoAddHandlerTextBoxKeyDown that detaches the same handler from the same set of
    ''' controls.
    ''' </summary>
    Private Sub AutoRemoveHandlerTextBoxKeyDown(ByVal c As Control)
        If c.HasChildren Then
            For Each child As Control In c.Controls
                AutoRemoveHandlerTextBoxKeyDown(child)
            Next
        End If
        If TypeOf c Is TextBox OrElse TypeOf c Is LimitedTextBox OrElse TypeOf c Is ComboBox Then
            RemoveHandler c.KeyDown, AddressOf txt_KeyDown
        End If
    End Sub
    ''' <summary>
    ''' Only multiline text boxes get the Enter/Leave pair.
    ''' </summary>
    Private Sub AutoAddHandlerTextBoxEnter(ByVal c As Control)
        If c.HasChildren Then
            For Each child As Control In c.Controls
                AutoAddHandlerTextBoxEnter(child)
            Next
        End If
        If TypeOf c Is TextBox Then
            Dim txt As TextBox = DirectCast(c, TextBox)
            If txt.Multiline = True Then
                AddHandler c.Enter, AddressOf txt_Enter
                AddHandler c.Leave, AddressOf txt_Leave
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts the change wiring from the form's top-level controls.
    ''' </summary>
    Private Sub autoAddHandlerCheckChanged()
        For Each c As Control In Me.Controls
            autoAddHandlerCheckChanged(c)
        Next
    End Sub
    ''' <summary>
    ''' Input controls get handlers and are not searched further; Label and the two uc types are
    ''' skipped along with their children; any other control with children is treated as a container
    ''' and searched.
    ''' </summary>
    Private Sub autoAddHandlerCheckChanged(ByVal c As Control)
        Select Case True
            Case TypeOf c Is TextBox
                AddHandler DirectCast(c, TextBox).TextChanged, AddressOf MyControl_ValueChanged
                Dim txt As TextBox = CType(c, TextBox)
                ' Side effect of tracking: a multiline box without scrollbars gets both.
                If txt.Multiline AndAlso txt.ScrollBars = System.Windows.Forms.ScrollBars.None Then _
                    txt.ScrollBars = System.Windows.Forms.ScrollBars.Both
            Case TypeOf c Is ComboBox
                AddHandler DirectCast(c, ComboBox).TextChanged, AddressOf MyControl_ValueChanged
                AddHandler DirectCast(c, ComboBox).SelectedIndexChanged, AddressOf MyControl_ValueChanged
            Case TypeOf c Is CheckBox
                AddHandler DirectCast(c, CheckBox).CheckedChanged, AddressOf MyControl_ValueChanged
            Case TypeOf c Is RadioButton
                AddHandler DirectCast(c, RadioButton).CheckedChanged, AddressOf MyControl_ValueChanged
            ' Date controls are compared once on Leave instead of flagging on every intermediate
            ' edit.
            Case TypeOf c Is DateTimeTextBox
                AddHandler c.Enter, AddressOf MyControl_Enter
                AddHandler c.Leave, AddressOf MyControl_Leave
            Case TypeOf c Is DateTimePicker
                AddHandler c.Enter, AddressOf MyControl_Enter
                AddHandler c.Leave, AddressOf MyControl_Leave
            Case TypeOf c Is DataGridView
                AddHandler DirectCast(c, DataGridView).CellValueChanged, AddressOf MyControl_ValueChanged
                AddHandler DirectCast(c, DataGridView).RowsAdded, AddressOf MyControl_ValueChanged
                AddHandler DirectCast(c, DataGridView).RowsRemoved, AddressOf MyControl_ValueChanged
            Case TypeOf c Is ucAttachment
                AddHandler CType(c, ucAttachment).ItemChanged, AddressOf MyControl_ValueChanged
            Case TypeOf c Is Label
            Case TypeOf c Is ucSelectCustomer
            Case TypeOf c Is ucSelectCustomerMini
            Case Else
                If 0 < c.Controls.Count Then
                    For Each child As Control In c.Controls
                        autoAddHandlerCheckChanged(child)
                    Next
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Any change event sets the flag; it stays set until other code clears it.
    ''' </summary>
    Private Sub MyControl_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If CheckChanged Then
            IsChanged = True
        End If
    End Sub
    ''' <summary>
    ''' Snapshot taken on focus: Text for a DateTimeTextBox, Value for a DateTimePicker.
    ''' </summary>
    Private Sub MyControl_Enter(ByVal sender As Object, ByVal e As EventArgs)
        If CheckChanged Then
            Select Case True
                Case TypeOf sender Is DateTimeTextBox
                    prevValue = CType(sender, DateTimeTextBox).Text
                Case TypeOf sender Is DateTimePicker
                    prevValue = CType(sender, DateTimePicker).Value
            End Select
        End If
    End Sub
    Private Sub MyControl_Leave(ByVal sender As Object, ByVal e As EventArgs)
        If CheckChanged Then
            Dim newValue As Object = Nothing
            Select Case True
                Case TypeOf sender Is DateTimeTextBox
                    newValue = CType(sender, DateTimeTextBox).Text
                Case TypeOf sender Is DateTimePicker
                    newValue = CType(sender, DateTimePicker).Value
            End Select
            ' Both Nothing means no change; both present are compared with Equals, so reopening a
            ' picker and leaving it on the same date flags nothing; exactly one Nothing counts as
            ' a change.
            If prevValue Is Nothing AndAlso newValue Is Nothing Then
                Exit Sub
            End If
            If prevValue IsNot Nothing AndAlso newValue IsNot Nothing Then
                If Not prevValue.Equals(newValue) Then
                    IsChanged = True
                End If
            ElseIf prevValue Is Nothing OrElse newValue Is Nothing Then
                IsChanged = True
            End If
        End If
    End Sub

End Class
