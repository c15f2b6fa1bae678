''' <summary>
''' Implements a kana-row picker: one set of radio buttons chooses a row of the Japanese syllabary,
''' and a second set offers "全て" plus that row's five kana. Each row button's Tag holds hiragana
''' labels and katakana values. Checking a row copies them onto the child buttons and checks "全て",
''' which then stores the trimmed katakana in SelectedFurigana and raises SelectionChanged. Clear
''' returns the control to the blank row, which gives an empty selection.
''' </summary>
<System.ComponentModel.DefaultEvent("SelectionChanged")> _
Public Class FuriganaConditionBox


#Region "変数"
    '行頭を表すラジオボタンオブジェクトを格納するリスト
    Private parents As New List(Of RadioButton)
    '行頭ではないDのラジオボタンオブジェクトを格納するリスト
    Private children As New List(Of RadioButton)

    ''' <summary>
    ''' Holds katakana: a whole row such as "カキクケコ" for 全て, one character for a single kana, or
    ''' empty for the blank row.
    ''' </summary>
    Private _SelectedFurigana As String = String.Empty
#End Region

#Region "プロパティ"
    '選択されたふりがなのプロパティ
    Public Property SelectedFurigana() As String
        Get
            Return _SelectedFurigana
        End Get
        Private Set(ByVal value As String)
            _SelectedFurigana = value
        End Set
    End Property

    ''' <summary>
    ''' Passes the caption through to the gbMain group box rather than keeping it on the control
    ''' itself.
    ''' </summary>
    <System.ComponentModel.Category("表示")> _
    <System.ComponentModel.DefaultValue("50音検索")> _
    <System.ComponentModel.Description("コントロールに関連付けられた文字列です。")> _
    Overrides Property Text() As String
        Get
            Return gbMain.Text
        End Get
        Set(value As String)
            gbMain.Text = value
        End Set
    End Property
#End Region

#Region "コンストラクタ"
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        parents.Add(rdoNone)
        ' Full-width spaces fill this row, so Trim later gives an empty value for every child of
        ' the blank row.
        rdoNone.Tag = New String() {"　　　　　", "　　　　　"}

        parents.Add(rdoA)
        rdoA.Tag = New String() {"あいうえお", "アイウエオ"}
        parents.Add(rdoK)
        rdoK.Tag = New String() {"かきくけこ", "カキクケコ"}
        parents.Add(rdoS)
        rdoS.Tag = New String() {"さしすせそ", "サシスセソ"}
        parents.Add(rdoT)
        rdoT.Tag = New String() {"たちつてと", "タチツテト"}
        parents.Add(rdoN)
        rdoN.Tag = New String() {"なにぬねの", "ナニヌネノ"}
        parents.Add(rdoH)
        rdoH.Tag = New String() {"はひふへほ", "ハヒフヘホ"}
        parents.Add(rdoM)
        rdoM.Tag = New String() {"まみむめも", "マミムメモ"}
        parents.Add(rdoY)
        ' The gaps in the や and わ rows are full-width spaces, so those child buttons get blank
        ' labels and Tags that trim to empty.
        rdoY.Tag = New String() {"や　ゆ　よ", "ヤ　ユ　ヨ"}
        parents.Add(rdoR)
        rdoR.Tag = New String() {"らりるれろ", "ラリルレロ"}
        parents.Add(rdoW)
        rdoW.Tag = New String() {"わ　を　ん", "ワ　ヲ　ン"}

        children.Add(rdoAll)
        children.Add(rdoChild1)
        ' Child labels stay blank until a row is chosen.
        rdoChild1.Text = ""

        children.Add(rdoChild2)
        rdoChild2.Text = ""

        children.Add(rdoChild3)
        rdoChild3.Text = ""

        children.Add(rdoChild4)
        rdoChild4.Text = ""

        children.Add(rdoChild5)
        rdoChild5.Text = ""

        ' Starts on the blank row. No handler can be attached yet, so the SelectionChanged raised
        ' here reaches no one.
        Clear()

    End Sub
#End Region

#Region "イベント定義"
    Public Event SelectionChanged As EventHandler
#End Region

#Region "メソッド"
    'ラジオボタンの選択処理（親処理のみ）
    Private Sub rdoParent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoS.Click, rdoH.Click, rdoN.Click, rdoM.Click, rdoT.Click, rdoY.Click, rdoR.Click, rdoK.Click, rdoA.Click, rdoW.Click, rdoNone.Click

        ' Unchecks every other row button so that only the clicked one stays checked, whatever
        ' containers the buttons sit in.
        For Each rdoParent As RadioButton In parents
            If sender Is rdoParent Then
                If Not rdoParent.Checked Then
                    rdoParent.Checked = True
                End If
            Else
                If rdoParent.Checked Then
                    rdoParent.Checked = False
                End If
            End If
        Next rdoParent
    End Sub

    'ラジオボタンの選択処理（子処理のみ）
    Private Sub rdoChild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAll.Click, rdoChild1.Click, rdoChild2.Click, rdoChild3.Click, rdoChild4.Click, rdoChild5.Click
        ' Applies the same rule to the child set: only the clicked child stays checked.
        For Each child As RadioButton In children
            If sender Is child Then
                If Not child.Checked Then
                    child.Checked = True
                End If
            Else
                If child.Checked Then
                    child.Checked = False
                End If
            End If
        Next child
    End Sub

    '親ラジオボタンの状態が変わった時の処理
    Private Sub rdoParent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoS.CheckedChanged, rdoH.CheckedChanged, rdoN.CheckedChanged, rdoM.CheckedChanged, rdoT.CheckedChanged, rdoY.CheckedChanged, rdoR.CheckedChanged, rdoK.CheckedChanged, rdoA.CheckedChanged, rdoW.CheckedChanged, rdoNone.CheckedChanged
        Dim c As RadioButton = DirectCast(sender, RadioButton)

        ' Skips the uncheck half of a switch, so only the newly checked row fills the children.
        If c.Checked = False Then
            Return
        End If

        Dim key() As String = DirectCast(c.Tag, String())

        rdoAll.Text = "全て"
        rdoAll.Tag = key(1)

        ' Reading Chars(0) to Chars(4) needs both Tag strings to hold at least five characters,
        ' which every row set in the constructor does.
        rdoChild1.Text = key(0).Chars(0)
        rdoChild1.Tag = key(1).Chars(0)

        rdoChild2.Text = key(0).Chars(1)
        rdoChild2.Tag = key(1).Chars(1)

        rdoChild3.Text = key(0).Chars(2)
        rdoChild3.Tag = key(1).Chars(2)

        rdoChild4.Text = key(0).Chars(3)
        rdoChild4.Tag = key(1).Chars(3)

        rdoChild5.Text = key(0).Chars(4)
        rdoChild5.Tag = key(1).Chars(4)

        ' Unchecking first makes the later rdoAll assignment a real change. Its CheckedChanged
        ' then fires even if 全て was already checked, so the selection moves to the new row.
        rdoAll.Checked = False
        rdoChild1.Checked = False
        rdoChild2.Checked = False
        rdoChild3.Checked = False
        rdoChild4.Checked = False
        rdoChild5.Checked = False

        rdoAll.Checked = True

    End Sub

    '子ラジオボタンの状態が変わった時の処理
    Private Sub rdoChild_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAll.CheckedChanged, rdoChild2.CheckedChanged, rdoChild3.CheckedChanged, rdoChild4.CheckedChanged, rdoChild5.CheckedChanged, rdoChild1.CheckedChanged

        Dim c As RadioButton = DirectCast(sender, RadioButton)

        If c.Checked = False Then
            Return
        End If

        Dim key As String = c.Tag.ToString

        key = key.Trim

        ' A blank gap child, such as the second child of や, is ignored: the previous selection
        ' stays and no event is raised. Empty becomes the selection only under the blank row.
        If key = String.Empty AndAlso Not rdoNone.Checked Then
            Return
        End If

        SelectedFurigana = key

        RaiseEvent SelectionChanged(Me, EventArgs.Empty)

    End Sub

    '選択解除
    Public Sub Clear()
        ' Unchecking everything first means checking rdoNone always fires its CheckedChanged. That
        ' resets the children and sets SelectedFurigana to empty, raising SelectionChanged.
        For Each rdoParent As RadioButton In parents
            rdoParent.Checked = False
        Next rdoParent

        For Each rdoChild As RadioButton In children
            rdoChild.Checked = False
        Next rdoChild

        rdoNone.Checked = True
    End Sub
#End Region
End Class
