' Sends form data as an HTTP POST and returns the response body as text. The dictionary overloads
' join key/value pairs into one string, while the string overload sends its text as given. Both
' encode the body with the named encoding, or with MySetting.ShiftJisEncoding when no name is
' given, before passing the bytes to submit. submit tries a direct connection first and, on a
' WebException, retries once with the default proxy; if that also fails, it returns an empty
' string.
Imports System.Net
Imports System.Text
Imports System.IO

Namespace Utility
    
    ''' <summary>
    ''' HTTP通信にかかわるユーティリティ関数
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Communications
        Private Const METHOD As String = "POST"
        Private Const CONTENT_TYPE As String = "application/x-www-form-urlencoded"

        '''<summary>
        '''指定されたターゲットURLにフォームのデータをPOSTする
        '''</summary>
        '''<param name="target_url">ターゲットURL</param>
        '''<param name="post_data">ポストデータ</param>
        '''<param name="encode_name">エンコードの名前</param>
        '''<returns>処理後の文字列</returns>
        '''<remarks></remarks>
        Public Shared Function SubmitPostData(ByVal target_url As String _
                                              , ByVal post_data As Dictionary(Of String, String) _
                                              , Optional ByVal encode_name As String = "") As String
            Dim encode As Encoding = Nothing
            Dim ret As String = ""

            encode = getEncoding(encode_name)

            ret = SubmitPostData(target_url, post_data, encode)

            Return ret
        End Function

        '''<summary>
        '''指定されたターゲットURLにフォームのデータをPOSTする
        '''</summary>
        '''<param name="target_url">ターゲットURL</param>
        '''<param name="post_data">ポストデータ</param>
        '''<param name="encode">エンコード</param>
        '''<returns>処理後の文字列</returns>
        '''<remarks></remarks>
        Public Shared Function SubmitPostData(ByVal target_url As String _
                                              , ByVal post_data As Dictionary(Of String, String) _
                                              , ByVal encode As Encoding) As String
            Dim post_str As String = ""
            Dim byte_array As Byte() = Nothing
            Dim ret As String = ""
            Dim comma_data As New List(Of String)

            ' Keys and values are inserted without URL-encoding, so callers must escape them. For
            ' example, a=1 and b=x become a=1&b=x, in the dictionary's enumeration order.
            For Each key As String In post_data.Keys
                comma_data.Add(key & "=" & post_data.Item(key))
            Next

            post_str = String.Join("&", comma_data.ToArray)
            ' The same encoding is used for the request body and for decoding the response.
            byte_array = encode.GetBytes(post_str)
            ret = submit(target_url, byte_array, encode)

            Return ret
        End Function

        '''<summary>
        '''指定されたターゲットURLにフォームのデータをPOSTする
        '''</summary>
        '''<param name="target_url">ターゲットURL</param>
        '''<param name="post_string">ポストデータ</param>
        '''<param name="encode_name">エンコード名</param>
        '''<returns>処理後の文字列</returns>
        '''<remarks></remarks>
        Public Shared Function SubmitPostData(ByVal target_url As String _
                                              , ByVal post_string As String _
                                              , Optional ByVal encode_name As String = "") As String
            Dim encode As Encoding = Nothing
            Dim byte_array As Byte() = Nothing
            Dim ret As String = ""

            encode = getEncoding(encode_name)
            byte_array = encode.GetBytes(post_string)
            ret = submit(target_url, byte_array, encode)

            Return ret
        End Function

        ''' <summary>
        ''' エンコード文字名を指定してEncodingのオブジェクトを返す
        ''' </summary>
        ''' <param name="encode_name"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function getEncoding(ByVal encode_name As String) As Encoding
            Dim ret As Encoding = Nothing
            ' An empty name selects MySetting.ShiftJisEncoding. Any other name goes to
            ' Encoding.GetEncoding, which throws ArgumentException for names it does not know.
            If encode_name = "" Then
                ret = MySetting.ShiftJisEncoding
            Else
                ret = Encoding.GetEncoding(encode_name)
            End If
            Return ret
        End Function

        '''<summary>
        '''POSTによるデータ送信を行う
        '''</summary>
        '''<param name="url">送信先URL</param>
        '''<param name="data">送信するデータの配列</param>
        '''<param name="enc">エンコード</param>
        '''<param name="use_proxy">プロキシ処理をするかどうか</param>
        '''<returns>送信後のレスポンスボディ</returns>
        '''<remarks></remarks>
        Private Shared Function submit(ByVal url As String _
                                  , ByVal data() As Byte _
                                  , ByVal enc As Encoding _
                                  , Optional ByVal use_proxy As Boolean = False) As String
            Dim ret As String = ""
            ' Create sits outside the Try, so an unsupported or malformed URL throws to the caller
            ' instead of triggering the proxy retry.
            Dim request As WebRequest = System.Net.WebRequest.Create(url)
            With request
                .Method = METHOD
                .ContentType = CONTENT_TYPE
                ' ContentLength must equal the number of bytes written to the request stream
                ' below.
                .ContentLength = data.Length
                If Not use_proxy Then
                    ' Setting Proxy to Nothing forces a direct connection. With use_proxy True,
                    ' the request keeps the default system proxy.
                    .Proxy = Nothing
                End If
            End With
            Try
                Using br As Stream = _
                    request.GetRequestStream()
                    br.Write(data, 0, data.Length)
                End Using
                ' An error status from the server surfaces as a WebException from GetResponse and
                ' is handled like a connection failure.
                Using response As WebResponse = request.GetResponse()
                    Using st_response As Stream = _
                        response.GetResponseStream()
                        Using sr As StreamReader = _
                            New StreamReader(st_response, enc)
                            ret = sr.ReadToEnd()
                        End Using
                    End Using
                End Using

            Catch ex As WebException
                If ex.Response IsNot Nothing Then
                    ' Closing the error response releases its connection before the retry.
                    ex.Response.Close()
                End If
                ' The retry passes use_proxy True, so recursion goes at most one level deep. A
                ' failure through the proxy returns an empty string, which callers cannot tell
                ' apart from an empty body. Exceptions other than WebException propagate.
                If use_proxy Then
                    ret = ""
                Else
                    ret = submit(url, data, enc, True)
                End If
            End Try
            Return ret
        End Function

    End Class

End Namespace
