''' <summary>
''' Class,Structure,Enumなどに付加する拡張プロパティ・メソッド
''' </summary>
''' <remarks></remarks>
Module ComExtend

    ''' <summary>
    ''' 入力された値がnull、空、null値であるか判断する
    ''' </summary>
    ''' <param name="val">入力する値</param>
    ''' <returns>値がnull。空、null値ならTrue </returns>
    ''' <remarks></remarks>
    Function IsNullOrEmptyOrDBNull(ByVal val As Object) As Boolean
        ' DBNull, Nothing and "" all count as empty.
        If DBNull.Value.Equals(val) OrElse String.IsNullOrEmpty(val) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' バイト数を求める
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ByteCount(ByVal str As String) As Integer
        If String.IsNullOrEmpty(str) Then
            Return 0
        Else
            Dim cnt As Integer
            ' Under Shift-JIS, full-width characters count as 2 bytes and ASCII as 1, so "A漢"
            ' gives 3.
            cnt = Utility.MySetting.ShiftJisEncoding.GetByteCount(str)
            Return cnt
        End If
    End Function

    ''' <summary>
    ''' 与えられた文字数になるまで左側にスペースを補完する
    ''' </summary>
    ''' <param name="str">入力された文字列</param>
    ''' <param name="total_width">総文字数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function PadLeftByte(ByVal str As String, ByVal total_width As Integer) As String
        Return PadLeftByte(str, total_width, " "c)
    End Function

    ''' <summary>
    ''' 与えられた文字数になるまで左側に[padding_char]で指定された文字を補完する
    ''' </summary>
    ''' <param name="str">入力された文字列</param>
    ''' <param name="total_width">総文字数</param>
    ''' <param name="padding_char">[total_width]までに足りない文字数分追加する文字</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function PadLeftByte(ByVal str As String, ByVal total_width As Integer, ByVal padding_char As Char) As String
        ' Adds whole characters until the byte count reaches total_width. A string already that
        ' long comes back unchanged, and a double-byte padding_char can overshoot by one byte.
        ' Null str acts as empty. For example, "ab" with width 5 gives "   ab".
        While ByteCount(str) < total_width
            str = padding_char.ToString() & str
        End While
        Return str
    End Function

    ''' <summary>
    ''' 与えられた文字数になるまで右側にスペースを補完する
    ''' </summary>
    ''' <param name="str">入力された文字列</param>
    ''' <param name="total_width">総文字数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function PadRightByte(ByVal str As String, ByVal total_width As Integer) As String
        Return PadRightByte(str, total_width, " "c)
    End Function
    ''' <summary>
    ''' 与えられた文字数になるまで右側に[padding_char]で指定された文字を補完する
    ''' </summary>
    ''' <param name="str">入力された文字列</param>
    ''' <param name="total_width">総文字数</param>
    ''' <param name="padding_char">[total_width]までに足りない文字数分追加する文字</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function PadRightByte(ByVal str As String, ByVal total_width As Integer, ByVal padding_char As Char) As String
        ' Same rule as PadLeftByte, padding on the right.
        While ByteCount(str) < total_width
            str += padding_char.ToString()
        End While
        Return str
    End Function

    ''' <summary>
    ''' 指定された問いか位置から指定されたバイト数に足りる最大の長さの文字列を返す
    ''' </summary>
    ''' <param name="str"></param>
    ''' <param name="start_index"></param>
    ''' <param name="byte_length"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function SubStringByte(ByVal str As String, ByVal start_index As Integer, ByVal byte_length As Integer) As String
        ' Takes characters from start_index until one more would pass byte_length, so a double-byte
        ' character is never split. For example, "あい" with byte_length 3 gives "あ" (2 bytes). Null
        ' or empty input returns "".
        Dim strPart As String = ""
        Dim res As String = ""
        If Not String.IsNullOrEmpty(str) Then str = str.Substring(start_index)
        While ByteCount(strPart) < byte_length AndAlso Not String.IsNullOrEmpty(str)
            res = strPart
            strPart &= str.Substring(0, 1)
            str = str.Substring(1)
        End While
        ' The loop stops either on exactly byte_length or one character over it. Only the exact
        ' fit replaces res.
        If ByteCount(strPart) <= byte_length Then
            res = strPart
        End If
        Return res
    End Function

    ''' <summary>
    ''' TextBoxが空ならTrueを返す
    ''' </summary>
    ''' <param name="tb"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEmpty(ByVal tb As TextBox) As Boolean
        ' Writes the trimmed text back into the TextBox, so a box holding only whitespace is
        ' cleared.
        tb.Text = tb.Text.Trim()
        Return String.IsNullOrEmpty(tb.Text)
    End Function

    ''' <summary>
    ''' 指定された文字列の個数を数える
    ''' </summary>
    ''' <param name="str">数えられる文字列</param>
    ''' <param name="word">探したい文字列</param>
    ''' <returns>[str]の中の[word]個数</returns>
    ''' <remarks></remarks>
    Public Function Count(ByVal str As String, ByVal word As String) As Integer
        Dim str_split() As String = str.Split(New String() {word}, StringSplitOptions.None)
        Return str_split.Length - 1
    End Function

End Module
