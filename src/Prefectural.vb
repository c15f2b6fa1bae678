''' <summary>
''' 都道府県（1:北海道 ～ 47:沖縄県、-1:なし）
''' </summary>
Public Class Prefectural

    ''' <summary>
    ''' A prefecture number is its index plus one.
    ''' </summary>
    Private Shared ReadOnly names() As String = {
        "北海道", "青森県", "岩手県", "宮城県", "秋田県", "山形県", "福島県",
        "茨城県", "栃木県", "群馬県", "埼玉県", "千葉県", "東京都", "神奈川県",
        "新潟県", "富山県", "石川県", "福井県", "山梨県", "長野県", "岐阜県",
        "静岡県", "愛知県", "三重県", "滋賀県", "京都府", "大阪府", "兵庫県",
        "奈良県", "和歌山県", "鳥取県", "島根県", "岡山県", "広島県", "山口県",
        "徳島県", "香川県", "愛媛県", "高知県", "福岡県", "佐賀県", "長崎県",
        "熊本県", "大分県", "宮崎県", "鹿児島県", "沖縄県"}

    Public Shared Function ToName(ByVal prefId As Integer) As String
        ' Numbers outside 1 to 47, including -1, give an empty name.
        Return If(1 <= prefId AndAlso prefId <= names.Length, names(prefId - 1), "")
    End Function

    ''' <summary>
    ''' 名前（「都道府県」を省いた名前も可）から番号。見つからないときは -1
    ''' </summary>
    Public Shared Function ToNumber(ByVal name As String) As Integer
        If String.IsNullOrEmpty(name) Then Return -1
        name = name.Trim()
        For i As Integer = 0 To names.Length - 1
            ' The last character of each name is dropped for the short form, so "大阪" gives 27 and
            ' "北海" gives 1.
            If names(i) = name OrElse names(i).Substring(0, names(i).Length - 1) = name Then Return i + 1
        Next
        Return -1
    End Function

    Public Shared Sub InitPrefComboBox(ByVal cmb As ComboBox, ByVal firstItem As String)
        Dim items As New List(Of ComboItem)
        ' The caller's first item carries -1, the same value ToNumber returns for no match.
        items.Add(New ComboItem(-1, firstItem))
        For i As Integer = 1 To names.Length
            items.Add(New ComboItem(i, names(i - 1)))
        Next
        ' DataSource is cleared before ValueMember and DisplayMember are set, then bound to the
        ' new array.
        cmb.DataSource = Nothing
        cmb.ValueMember = "Id"
        cmb.DisplayMember = "Name"
        cmb.DataSource = items.ToArray()
    End Sub

End Class
